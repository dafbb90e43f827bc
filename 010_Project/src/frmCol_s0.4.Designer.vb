Partial Class frmCol_s0
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCol_s0))
		Me.mnuClose = New System.Windows.Forms.MenuItem
		Me.mnuReturn = New System.Windows.Forms.MenuItem
		Me.mnuErase = New System.Windows.Forms.MenuItem
		Me.mnuAdd = New System.Windows.Forms.MenuItem
		Me.mnuBefore = New System.Windows.Forms.MenuItem
		Me.mnuNext = New System.Windows.Forms.MenuItem
		Me.cboTitle = New System.Windows.Forms.ComboBox
		Me.btnAdd = New System.Windows.Forms.ToolBarButton
		Me.btnBefore = New System.Windows.Forms.ToolBarButton
		Me.btnNext = New System.Windows.Forms.ToolBarButton
		Me.ImgTool21 = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.TabResult = New System.Windows.Forms.TabControl
		Me.TabPageResult = New System.Windows.Forms.TabPage
		Me.btnCalc = New System.Windows.Forms.Button
		Me.PanelResult1 = New System.Windows.Forms.Panel
		Me.lblResf10 = New System.Windows.Forms.Label
		Me.Label32 = New System.Windows.Forms.Label
		Me.lblResf12 = New System.Windows.Forms.Label
		Me.lblResf11 = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.lblResf9 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.lblResf8 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.lblResf7 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.lblResf6 = New System.Windows.Forms.Label
		Me.lblResf5 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.lblResf4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.Label45 = New System.Windows.Forms.Label
		Me.lblResf3 = New System.Windows.Forms.Label
		Me.lblResf2 = New System.Windows.Forms.Label
		Me.lblResf1 = New System.Windows.Forms.Label
		Me.lblResf0 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(components)
		Me.mnuFile = New System.Windows.Forms.MenuItem
		Me.mnuNew = New System.Windows.Forms.MenuItem
		Me.mnuOpen = New System.Windows.Forms.MenuItem
		Me.mnuName = New System.Windows.Forms.MenuItem
		Me.mnuSave = New System.Windows.Forms.MenuItem
		Me.mnuNameOld = New System.Windows.Forms.MenuItem
		Me.mnuSaveMat = New System.Windows.Forms.MenuItem
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuOpenZip = New System.Windows.Forms.MenuItem
		Me.mnuSaveZip = New System.Windows.Forms.MenuItem
		Me.MenuItem6 = New System.Windows.Forms.MenuItem
		Me.mnuExpXml = New System.Windows.Forms.MenuItem
		Me.mnuImpXml = New System.Windows.Forms.MenuItem
		Me.mnuPdf = New System.Windows.Forms.MenuItem
		Me.MenuItem8 = New System.Windows.Forms.MenuItem
		Me.mnuPrnset = New System.Windows.Forms.MenuItem
		Me.mnuPrint = New System.Windows.Forms.MenuItem
		Me.mnuDataPrint = New System.Windows.Forms.MenuItem
		Me.mnuPreview = New System.Windows.Forms.MenuItem
		Me.MenuItem13 = New System.Windows.Forms.MenuItem
		Me.mnuEnd = New System.Windows.Forms.MenuItem
		Me.mnuEdit = New System.Windows.Forms.MenuItem
		Me.mnuSort = New System.Windows.Forms.MenuItem
		Me.mnuDelete = New System.Windows.Forms.MenuItem
		Me.MenuItem7 = New System.Windows.Forms.MenuItem
		Me.mnuRun = New System.Windows.Forms.MenuItem
		Me.mnuCalc = New System.Windows.Forms.MenuItem
		Me.mnuTool = New System.Windows.Forms.MenuItem
		Me.mnuJIS = New System.Windows.Forms.MenuItem
		Me.mnuHelp = New System.Windows.Forms.MenuItem
		Me.mnuContents = New System.Windows.Forms.MenuItem
		Me.mnuSearch = New System.Windows.Forms.MenuItem
		Me.PanelTool1 = New System.Windows.Forms.Panel
		Me.ToolBar1 = New System.Windows.Forms.ToolBar
		Me.btnOpen = New System.Windows.Forms.ToolBarButton
		Me.btnSave = New System.Windows.Forms.ToolBarButton
		Me.btnPrint = New System.Windows.Forms.ToolBarButton
		Me.btnPreview = New System.Windows.Forms.ToolBarButton
		Me.ImgTool1 = New System.Windows.Forms.ImageList(components)
		Me.PanelTool2 = New System.Windows.Forms.Panel
		Me.ToolBar2 = New System.Windows.Forms.ToolBar
		Me.PanelTool3 = New System.Windows.Forms.Panel
		Me.lblCount = New System.Windows.Forms.Label
		Me.lblData = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.TabInp = New System.Windows.Forms.TabControl
		Me.TabPageInp1 = New System.Windows.Forms.TabPage
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.LinkMembShow = New System.Windows.Forms.LinkLabel
		Me.lblSection = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.txtDatf33 = New System.Windows.Forms.TextBox
		Me.txtDatf32 = New System.Windows.Forms.TextBox
		Me.txtDatf31 = New System.Windows.Forms.TextBox
		Me.txtDatf30 = New System.Windows.Forms.TextBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.cboBolt = New System.Windows.Forms.ComboBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.txtDati30 = New System.Windows.Forms.NumericUpDown
		Me.Label15 = New System.Windows.Forms.Label
		Me.cboShape = New System.Windows.Forms.ComboBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.txtDatf12 = New System.Windows.Forms.TextBox
		Me.LabelL = New System.Windows.Forms.Label
		Me.txtDatf10 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.LabelLb = New System.Windows.Forms.Label
		Me.txtDatf11 = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.LabelTheta = New System.Windows.Forms.Label
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.LabelM = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.txtDatf15 = New System.Windows.Forms.TextBox
		Me.txtDatf14 = New System.Windows.Forms.TextBox
		Me.txtDatf13 = New System.Windows.Forms.TextBox
		Me.LabelN = New System.Windows.Forms.Label
		Me.LabelQ = New System.Windows.Forms.Label
		Me.LabelStress = New System.Windows.Forms.Label
		Me.chkStress = New System.Windows.Forms.CheckBox
		Me.cboLoad = New System.Windows.Forms.ComboBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.cboSupport = New System.Windows.Forms.ComboBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.TabPageInp2 = New System.Windows.Forms.TabPage
		Me.chkZakutsu = New System.Windows.Forms.CheckBox
		Me.LabelM0 = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me.lblSvf14 = New System.Windows.Forms.Label
		Me.txtSvf14 = New System.Windows.Forms.TextBox
		Me.txtSvf13 = New System.Windows.Forms.TextBox
		Me.lblSvf13 = New System.Windows.Forms.Label
		Me.cboM0 = New System.Windows.Forms.ComboBox
		Me.TabPageInp4 = New System.Windows.Forms.TabPage
		Me.Label44 = New System.Windows.Forms.Label
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.Label51 = New System.Windows.Forms.Label
		Me.txtSvf10 = New System.Windows.Forms.TextBox
		Me.Label50 = New System.Windows.Forms.Label
		Me.cboMasatsu = New System.Windows.Forms.ComboBox
		Me.Label49 = New System.Windows.Forms.Label
		Me.cboHTB = New System.Windows.Forms.ComboBox
		Me.Label48 = New System.Windows.Forms.Label
		Me.cboBoltMat = New System.Windows.Forms.ComboBox
		Me.Label47 = New System.Windows.Forms.Label
		Me.cboSteelMat = New System.Windows.Forms.ComboBox
		Me.LinkCmqShow = New System.Windows.Forms.LinkLabel
		Me.txtDatf0_3 = New System.Windows.Forms.TextBox
		Me.txtDatf0_2 = New System.Windows.Forms.TextBox
		Me.txtDatf0_4 = New System.Windows.Forms.TextBox
		Me.txtDatf0_0 = New System.Windows.Forms.TextBox
		Me.txtDatf0_1 = New System.Windows.Forms.TextBox
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.PanelCmq1 = New System.Windows.Forms.Panel
		Me.LinkRedraw1 = New System.Windows.Forms.LinkLabel
		Me.radPic1_1 = New System.Windows.Forms.RadioButton
		Me.radPic1_0 = New System.Windows.Forms.RadioButton
		Me.chkDati21 = New System.Windows.Forms.CheckBox
		Me.cboCmqNum1 = New System.Windows.Forms.ComboBox
		Me.lblInp21_4 = New System.Windows.Forms.Label
		Me.lblInp21_3 = New System.Windows.Forms.Label
		Me.lblInp21_2 = New System.Windows.Forms.Label
		Me.lblInp21_1 = New System.Windows.Forms.Label
		Me.lblInp21_0 = New System.Windows.Forms.Label
		Me.lblInp11_4 = New System.Windows.Forms.Label
		Me.lblInp11_3 = New System.Windows.Forms.Label
		Me.lblInp11_2 = New System.Windows.Forms.Label
		Me.lblInp11_1 = New System.Windows.Forms.Label
		Me.lblInp11_0 = New System.Windows.Forms.Label
		Me.txtDatf1_0 = New System.Windows.Forms.TextBox
		Me.txtDatf1_1 = New System.Windows.Forms.TextBox
		Me.txtDatf1_2 = New System.Windows.Forms.TextBox
		Me.txtDatf1_3 = New System.Windows.Forms.TextBox
		Me.txtDatf1_4 = New System.Windows.Forms.TextBox
		Me.picCmq1 = New System.Windows.Forms.PictureBox
		Me.PanelCmq0 = New System.Windows.Forms.Panel
		Me.LinkRedraw0 = New System.Windows.Forms.LinkLabel
		Me.radPic0_1 = New System.Windows.Forms.RadioButton
		Me.radPic0_0 = New System.Windows.Forms.RadioButton
		Me.chkDati20 = New System.Windows.Forms.CheckBox
		Me.cboCmqNum0 = New System.Windows.Forms.ComboBox
		Me.lblInp20_4 = New System.Windows.Forms.Label
		Me.lblInp20_3 = New System.Windows.Forms.Label
		Me.lblInp20_2 = New System.Windows.Forms.Label
		Me.lblInp20_1 = New System.Windows.Forms.Label
		Me.lblInp20_0 = New System.Windows.Forms.Label
		Me.lblInp10_4 = New System.Windows.Forms.Label
		Me.lblInp10_3 = New System.Windows.Forms.Label
		Me.lblInp10_2 = New System.Windows.Forms.Label
		Me.lblInp10_1 = New System.Windows.Forms.Label
		Me.lblInp10_0 = New System.Windows.Forms.Label
		Me.picCmq0 = New System.Windows.Forms.PictureBox
		Me.ImageListCmq = New System.Windows.Forms.ImageList(components)
		Me.PanelCmq2 = New System.Windows.Forms.Panel
		Me.LinkRedraw2 = New System.Windows.Forms.LinkLabel
		Me.radPic2_1 = New System.Windows.Forms.RadioButton
		Me.radPic2_0 = New System.Windows.Forms.RadioButton
		Me.chkDati22 = New System.Windows.Forms.CheckBox
		Me.cboCmqNum2 = New System.Windows.Forms.ComboBox
		Me.lblInp22_4 = New System.Windows.Forms.Label
		Me.lblInp22_3 = New System.Windows.Forms.Label
		Me.lblInp22_2 = New System.Windows.Forms.Label
		Me.lblInp22_1 = New System.Windows.Forms.Label
		Me.lblInp22_0 = New System.Windows.Forms.Label
		Me.lblInp12_4 = New System.Windows.Forms.Label
		Me.lblInp12_3 = New System.Windows.Forms.Label
		Me.lblInp12_2 = New System.Windows.Forms.Label
		Me.lblInp12_1 = New System.Windows.Forms.Label
		Me.lblInp12_0 = New System.Windows.Forms.Label
		Me.picCmq2 = New System.Windows.Forms.PictureBox
		Me.txtDatf2_0 = New System.Windows.Forms.TextBox
		Me.txtDatf2_1 = New System.Windows.Forms.TextBox
		Me.txtDatf2_2 = New System.Windows.Forms.TextBox
		Me.txtDatf2_3 = New System.Windows.Forms.TextBox
		Me.txtDatf2_4 = New System.Windows.Forms.TextBox
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabCmqPage1 = New System.Windows.Forms.TabPage
		Me.TabCmqPage2 = New System.Windows.Forms.TabPage
		Me.LinkCmqShow2 = New System.Windows.Forms.LinkLabel
		Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
		Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
		Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
		Me.TabResult.SuspendLayout()
		Me.TabPageResult.SuspendLayout()
		Me.PanelResult1.SuspendLayout()
		Me.PanelTool1.SuspendLayout()
		Me.PanelTool2.SuspendLayout()
		Me.PanelTool3.SuspendLayout()
		Me.TabInp.SuspendLayout()
		Me.TabPageInp1.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		CType(Me.txtDati30, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.TabPageInp2.SuspendLayout()
		Me.TabPageInp4.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.PanelCmq1.SuspendLayout()
		CType(Me.picCmq1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelCmq0.SuspendLayout()
		CType(Me.picCmq0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelCmq2.SuspendLayout()
		CType(Me.picCmq2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabControl1.SuspendLayout()
		Me.TabCmqPage1.SuspendLayout()
		Me.TabCmqPage2.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabResult
		'
		Me.TabResult.Controls.Add(Me.TabPageResult)
		Me.TabResult.Location = New System.Drawing.Point(248, 304)
		Me.TabResult.Name = "TabResult"
		Me.TabResult.SelectedIndex = 0
		Me.TabResult.Size = New System.Drawing.Size(452, 176)
		Me.TabResult.TabIndex = 2
		Me.TabResult.TabStop = False
		'
		'TabPageResult
		'
		Me.TabPageResult.Controls.Add(Me.btnCalc)
		Me.TabPageResult.Controls.Add(Me.PanelResult1)
		Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
		Me.TabPageResult.Name = "TabPageResult"
		Me.TabPageResult.Size = New System.Drawing.Size(444, 151)
		Me.TabPageResult.TabIndex = 0
		Me.TabPageResult.Text = "計算結果"
		Me.TabPageResult.UseVisualStyleBackColor = True
		'
		'btnCalc
		'
		Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnCalc.Location = New System.Drawing.Point(364, 8)
		Me.btnCalc.Name = "btnCalc"
		Me.btnCalc.Size = New System.Drawing.Size(72, 24)
		Me.btnCalc.TabIndex = 0
		Me.btnCalc.Text = "計算 (F5)"
		'
		'PanelResult1
		'
		Me.PanelResult1.BackColor = System.Drawing.Color.White
		Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PanelResult1.Controls.Add(Me.lblResf10)
		Me.PanelResult1.Controls.Add(Me.Label32)
		Me.PanelResult1.Controls.Add(Me.lblResf12)
		Me.PanelResult1.Controls.Add(Me.lblResf11)
		Me.PanelResult1.Controls.Add(Me.Label31)
		Me.PanelResult1.Controls.Add(Me.Label29)
		Me.PanelResult1.Controls.Add(Me.lblResf9)
		Me.PanelResult1.Controls.Add(Me.Label28)
		Me.PanelResult1.Controls.Add(Me.lblResf8)
		Me.PanelResult1.Controls.Add(Me.Label27)
		Me.PanelResult1.Controls.Add(Me.lblResf7)
		Me.PanelResult1.Controls.Add(Me.Label26)
		Me.PanelResult1.Controls.Add(Me.lblResf6)
		Me.PanelResult1.Controls.Add(Me.lblResf5)
		Me.PanelResult1.Controls.Add(Me.Label25)
		Me.PanelResult1.Controls.Add(Me.Label24)
		Me.PanelResult1.Controls.Add(Me.Label23)
		Me.PanelResult1.Controls.Add(Me.lblResf4)
		Me.PanelResult1.Controls.Add(Me.Label3)
		Me.PanelResult1.Controls.Add(Me.Label8)
		Me.PanelResult1.Controls.Add(Me.Label6)
		Me.PanelResult1.Controls.Add(Me.Label4)
		Me.PanelResult1.Controls.Add(Me.Label46)
		Me.PanelResult1.Controls.Add(Me.Label45)
		Me.PanelResult1.Controls.Add(Me.lblResf3)
		Me.PanelResult1.Controls.Add(Me.lblResf2)
		Me.PanelResult1.Controls.Add(Me.lblResf1)
		Me.PanelResult1.Controls.Add(Me.lblResf0)
		Me.PanelResult1.Location = New System.Drawing.Point(4, 4)
		Me.PanelResult1.Name = "PanelResult1"
		Me.PanelResult1.Size = New System.Drawing.Size(352, 144)
		Me.PanelResult1.TabIndex = 0
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'lblResf10
		'
		Me.lblResf10.Location = New System.Drawing.Point(80, 84)
		Me.lblResf10.Name = "lblResf10"
		Me.lblResf10.Size = New System.Drawing.Size(40, 16)
		Me.lblResf10.TabIndex = 55
		Me.lblResf10.Text = "13"
		'
		'
		'
		'Label32
		'
		Me.Label32.AutoSize = True
		Me.Label32.ForeColor = System.Drawing.Color.Green
		Me.Label32.Location = New System.Drawing.Point(252, 84)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(26, 12)
		Me.Label32.TabIndex = 53
		Me.Label32.Text = "λ1"
		'
		'lblResf12
		'
		Me.lblResf12.Location = New System.Drawing.Point(284, 84)
		Me.lblResf12.Name = "lblResf12"
		Me.lblResf12.Size = New System.Drawing.Size(40, 16)
		Me.lblResf12.TabIndex = 52
		Me.lblResf12.Text = "12"
		'
		'lblResf11
		'
		Me.lblResf11.Location = New System.Drawing.Point(148, 84)
		Me.lblResf11.Name = "lblResf11"
		Me.lblResf11.Size = New System.Drawing.Size(40, 16)
		Me.lblResf11.TabIndex = 51
		Me.lblResf11.Text = "11"
		'
		'Label31
		'
		Me.Label31.AutoSize = True
		Me.Label31.ForeColor = System.Drawing.Color.Green
		Me.Label31.Location = New System.Drawing.Point(132, 84)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(12, 12)
		Me.Label31.TabIndex = 50
		Me.Label31.Text = "λy"
		'
		'Label29
		'
		Me.Label29.AutoSize = True
		Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label29.ForeColor = System.Drawing.Color.Green
		Me.Label29.Location = New System.Drawing.Point(4, 84)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(123, 12)
		Me.Label29.TabIndex = 49
		Me.Label29.Text = "細長比 λx"
		'
		'lblResf9
		'
		Me.lblResf9.Location = New System.Drawing.Point(184, 64)
		Me.lblResf9.Name = "lblResf9"
		Me.lblResf9.Size = New System.Drawing.Size(68, 16)
		Me.lblResf9.TabIndex = 48
		Me.lblResf9.Text = "10"
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.ForeColor = System.Drawing.Color.Green
		Me.Label28.Location = New System.Drawing.Point(108, 44)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(28, 12)
		Me.Label28.TabIndex = 47
		Me.Label28.Text = "M+N"
		'
		'lblResf8
		'
		Me.lblResf8.Location = New System.Drawing.Point(96, 64)
		Me.lblResf8.Name = "lblResf8"
		Me.lblResf8.Size = New System.Drawing.Size(40, 16)
		Me.lblResf8.TabIndex = 46
		Me.lblResf8.Text = "9"
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.ForeColor = System.Drawing.Color.Green
		Me.Label27.Location = New System.Drawing.Point(140, 64)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(37, 12)
		Me.Label27.TabIndex = 45
		Me.Label27.Text = "δ / L"
		'
		'lblResf7
		'
		Me.lblResf7.Location = New System.Drawing.Point(204, 44)
		Me.lblResf7.Name = "lblResf7"
		Me.lblResf7.Size = New System.Drawing.Size(40, 16)
		Me.lblResf7.TabIndex = 44
		Me.lblResf7.Text = "8"
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.ForeColor = System.Drawing.Color.Green
		Me.Label26.Location = New System.Drawing.Point(4, 64)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(87, 12)
		Me.Label26.TabIndex = 43
		Me.Label26.Text = "変位量 δ (mm)"
		'
		'lblResf6
		'
		Me.lblResf6.Location = New System.Drawing.Point(140, 44)
		Me.lblResf6.Name = "lblResf6"
		Me.lblResf6.Size = New System.Drawing.Size(40, 16)
		Me.lblResf6.TabIndex = 42
		Me.lblResf6.Text = "7"
		'
		'lblResf5
		'
		Me.lblResf5.Location = New System.Drawing.Point(68, 44)
		Me.lblResf5.Name = "lblResf5"
		Me.lblResf5.Size = New System.Drawing.Size(36, 16)
		Me.lblResf5.TabIndex = 41
		Me.lblResf5.Text = "6"
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.ForeColor = System.Drawing.Color.Green
		Me.Label25.Location = New System.Drawing.Point(184, 44)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(13, 12)
		Me.Label25.TabIndex = 40
		Me.Label25.Text = "Q"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.ForeColor = System.Drawing.Color.Green
		Me.Label24.Location = New System.Drawing.Point(48, 44)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(14, 12)
		Me.Label24.TabIndex = 39
		Me.Label24.Text = "M"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.ForeColor = System.Drawing.Color.Green
		Me.Label23.Location = New System.Drawing.Point(4, 44)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(41, 12)
		Me.Label23.TabIndex = 38
		Me.Label23.Text = "検定比"
		'
		'lblResf4
		'
		Me.lblResf4.Location = New System.Drawing.Point(224, 24)
		Me.lblResf4.Name = "lblResf4"
		Me.lblResf4.Size = New System.Drawing.Size(36, 16)
		Me.lblResf4.TabIndex = 37
		Me.lblResf4.Text = "5"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Green
		Me.Label3.Location = New System.Drawing.Point(200, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(20, 16)
		Me.Label3.TabIndex = 36
		Me.Label3.Text = "fc"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Green
		Me.Label8.Location = New System.Drawing.Point(136, 24)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(17, 12)
		Me.Label8.TabIndex = 35
		Me.Label8.Text = "fb"
		'
		'
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.ForeColor = System.Drawing.Color.Green
		Me.Label6.Location = New System.Drawing.Point(124, 4)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(13, 12)
		Me.Label6.TabIndex = 33
		Me.Label6.Text = "Q"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.ForeColor = System.Drawing.Color.Green
		Me.Label4.Location = New System.Drawing.Point(4, 4)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(66, 12)
		Me.Label4.TabIndex = 31
		Me.Label4.Text = "設計応力 M"
		'
		'Label46
		'
		Me.Label46.AutoSize = True
		Me.Label46.BackColor = System.Drawing.Color.White
		Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label46.ForeColor = System.Drawing.Color.Green
		Me.Label46.Location = New System.Drawing.Point(72, 24)
		Me.Label46.Name = "Label46"
		Me.Label46.Size = New System.Drawing.Size(17, 12)
		Me.Label46.TabIndex = 30
		Me.Label46.Text = "ft"
		'
		'Label45
		'
		Me.Label45.AutoSize = True
		Me.Label45.BackColor = System.Drawing.Color.White
		Me.Label45.ForeColor = System.Drawing.Color.Green
		Me.Label45.Location = New System.Drawing.Point(4, 24)
		Me.Label45.Name = "Label45"
		Me.Label45.Size = New System.Drawing.Size(65, 12)
		Me.Label45.TabIndex = 29
		Me.Label45.Text = "許容応力度"
		'
		'lblResf3
		'
		Me.lblResf3.BackColor = System.Drawing.Color.White
		Me.lblResf3.Location = New System.Drawing.Point(160, 24)
		Me.lblResf3.Name = "lblResf3"
		Me.lblResf3.Size = New System.Drawing.Size(36, 16)
		Me.lblResf3.TabIndex = 5
		Me.lblResf3.Text = "4"
		'
		'lblResf2
		'
		Me.lblResf2.BackColor = System.Drawing.Color.White
		Me.lblResf2.Location = New System.Drawing.Point(96, 24)
		Me.lblResf2.Name = "lblResf2"
		Me.lblResf2.Size = New System.Drawing.Size(36, 16)
		Me.lblResf2.TabIndex = 4
		Me.lblResf2.Text = "3"
		'
		'
		'
		'lblResf1
		'
		Me.lblResf1.BackColor = System.Drawing.Color.White
		Me.lblResf1.Location = New System.Drawing.Point(144, 4)
		Me.lblResf1.Name = "lblResf1"
		Me.lblResf1.Size = New System.Drawing.Size(44, 16)
		Me.lblResf1.TabIndex = 2
		Me.lblResf1.Text = "1"
		'
		'lblResf0
		'
		Me.lblResf0.BackColor = System.Drawing.Color.White
		Me.lblResf0.Location = New System.Drawing.Point(76, 4)
		Me.lblResf0.Name = "lblResf0"
		Me.lblResf0.Size = New System.Drawing.Size(44, 16)
		Me.lblResf0.TabIndex = 1
		Me.lblResf0.Text = "0"
		'
		'
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.ForeColor = System.Drawing.Color.Purple
		Me.Label9.Location = New System.Drawing.Point(272, 48)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(19, 12)
		Me.Label9.TabIndex = 11
		Me.Label9.Text = "kN"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.ForeColor = System.Drawing.Color.Purple
		Me.Label5.Location = New System.Drawing.Point(272, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(34, 12)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "kN・m"
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuTool, Me.mnuHelp})
		'
		'mnuFile
		'
		Me.mnuFile.Index = 0
		Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.mnuNameOld, Me.mnuSaveMat, Me.MenuItem1, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem6, Me.mnuExpXml, Me.mnuImpXml, Me.mnuPdf, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuDataPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuClose, Me.mnuEnd})
		Me.mnuFile.Text = "ファイル(&F)"
		'
		'mnuNew
		'
		Me.mnuNew.Index = 0
		Me.mnuNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
		Me.mnuNew.Text = "新規作成(&N)"
		'
		'mnuOpen
		'
		Me.mnuOpen.Index = 1
		Me.mnuOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
		Me.mnuOpen.Text = "開く(&O)..."
		'
		'mnuName
		'
		Me.mnuName.Index = 2
		Me.mnuName.Shortcut = System.Windows.Forms.Shortcut.CtrlA
		Me.mnuName.Text = "名前をつけて保存(&A)..."
		'
		'mnuSave
		'
		Me.mnuSave.Index = 3
		Me.mnuSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
		Me.mnuSave.Text = "上書き保存(&S)"
		'
		'mnuNameOld
		'
		Me.mnuNameOld.Index = 4
		Me.mnuNameOld.Text = "旧版の形式で保存(&L)..."
		'
		'mnuSaveMat
		'
		Me.mnuSaveMat.Index = 5
		Me.mnuSaveMat.Text = "形鋼リストを含めて保存(&T)..."
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 6
		Me.MenuItem1.Text = "-"
		'
		'mnuOpenZip
		'
		Me.mnuOpenZip.Index = 7
		Me.mnuOpenZip.Text = "書庫ファイルを開く(&E)..."
		'
		'mnuSaveZip
		'
		Me.mnuSaveZip.Index = 8
		Me.mnuSaveZip.Text = "書庫ファイルに保存(&Z)..."
		'
		'MenuItem6
		'
		Me.MenuItem6.Index = 9
		Me.MenuItem6.Text = "-"
		'
		'mnuExpXml
		'
		Me.mnuExpXml.Index = 10
		Me.mnuExpXml.Text = "XML/HTML文書の作成(&W)..."
		'
		'mnuImpXml
		'
		Me.mnuImpXml.Index = 11
		Me.mnuImpXml.Text = "XML文書の読込み(&R)..."
		'
		'mnuPdf
		'
		Me.mnuPdf.Index = 12
		Me.mnuPdf.Text = "PDF文書の作成(&M)..."
		'
		'MenuItem8
		'
		Me.MenuItem8.Index = 13
		Me.MenuItem8.Text = "-"
		'
		'mnuPrnset
		'
		Me.mnuPrnset.Index = 14
		Me.mnuPrnset.Text = "印刷書式の設定(&U)..."
		'
		'mnuPrint
		'
		Me.mnuPrint.Index = 15
		Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
		Me.mnuPrint.Text = "印刷(&P)..."
		'
		'mnuDataPrint
		'
		Me.mnuDataPrint.Index = 16
		Me.mnuDataPrint.Text = "データを選択して印刷(&D)..."
		'
		'mnuPreview
		'
		Me.mnuPreview.Index = 17
		Me.mnuPreview.Text = "印刷プレビュー(&V)..."
		'
		'MenuItem13
		'
		Me.MenuItem13.Index = 18
		Me.MenuItem13.Text = "-"
		'
		'mnuEnd
		'
		Me.mnuEnd.Index = 20
		Me.mnuEnd.Text = "終了(&X)"
		'
		'mnuEdit
		'
		Me.mnuEdit.Index = 1
		Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReturn, Me.mnuErase, Me.mnuSort, Me.mnuDelete, Me.MenuItem7, Me.mnuAdd, Me.mnuBefore, Me.mnuNext})
		Me.mnuEdit.Text = "編集(&E)"
		'
		'
		'
		'
		'
		'mnuSort
		'
		Me.mnuSort.Index = 2
		Me.mnuSort.Text = "データの並べ替え(&S)..."
		'
		'mnuDelete
		'
		Me.mnuDelete.Index = 3
		Me.mnuDelete.Text = "任意のデータを削除(&D)..."
		'
		'MenuItem7
		'
		Me.MenuItem7.Index = 4
		Me.MenuItem7.Text = "-"
		'
		'
		'
		'mnuRun
		'
		Me.mnuRun.Index = 2
		Me.mnuRun.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCalc})
		Me.mnuRun.Text = "実行(&R)"
		'
		'mnuCalc
		'
		Me.mnuCalc.Index = 0
		Me.mnuCalc.Shortcut = System.Windows.Forms.Shortcut.F5
		Me.mnuCalc.Text = "計算(&C)"
		'
		'
		'
		'mnuTool
		'
		Me.mnuTool.Index = 3
		Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuJIS})
		Me.mnuTool.Text = "ツール(&T)"
		'
		'mnuJIS
		'
		Me.mnuJIS.Index = 0
		Me.mnuJIS.Text = "オプション(&O)..."
		'
		'mnuHelp
		'
		Me.mnuHelp.Index = 4
		Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuContents, Me.mnuSearch})
		Me.mnuHelp.Text = "ヘルプ(&H)"
		'
		'mnuContents
		'
		Me.mnuContents.Index = 0
		Me.mnuContents.Text = "目次(&C)..."
		'
		'mnuSearch
		'
		Me.mnuSearch.Index = 1
		Me.mnuSearch.Text = "検索(&S)..."
		'
		'PanelTool1
		'
		Me.PanelTool1.Controls.Add(Me.ToolBar1)
		Me.PanelTool1.Location = New System.Drawing.Point(0, 0)
		Me.PanelTool1.Name = "PanelTool1"
		Me.PanelTool1.Size = New System.Drawing.Size(152, 28)
		Me.PanelTool1.TabIndex = 3
		'
		'ToolBar1
		'
		Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnOpen, Me.btnSave, Me.btnPrint, Me.btnPreview})
		Me.ToolBar1.DropDownArrows = True
		Me.ToolBar1.ImageList = Me.ImgTool1
		Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
		Me.ToolBar1.Name = "ToolBar1"
		Me.ToolBar1.ShowToolTips = True
		Me.ToolBar1.Size = New System.Drawing.Size(152, 28)
		Me.ToolBar1.TabIndex = 0
		'
		'btnOpen
		'
		Me.btnOpen.ImageIndex = 0
		Me.btnOpen.Name = "btnOpen"
		Me.btnOpen.ToolTipText = "開く"
		'
		'btnSave
		'
		Me.btnSave.ImageIndex = 1
		Me.btnSave.Name = "btnSave"
		Me.btnSave.ToolTipText = "上書き保存"
		'
		'btnPrint
		'
		Me.btnPrint.ImageIndex = 2
		Me.btnPrint.Name = "btnPrint"
		Me.btnPrint.ToolTipText = "印刷"
		'
		'btnPreview
		'
		Me.btnPreview.ImageIndex = 3
		Me.btnPreview.Name = "btnPreview"
		Me.btnPreview.ToolTipText = "印刷プレビュー"
		'
		'
		'
		'ImgTool1
		'
		Me.ImgTool1.ImageStream = CType(resources.GetObject("ImgTool1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImgTool1.TransparentColor = System.Drawing.Color.Fuchsia
		Me.ImgTool1.Images.SetKeyName(0, "Open1.bmp")
		Me.ImgTool1.Images.SetKeyName(1, "Save1.bmp")
		Me.ImgTool1.Images.SetKeyName(2, "Print1.bmp")
		Me.ImgTool1.Images.SetKeyName(3, "Preview2.bmp")
		Me.ImgTool1.Images.SetKeyName(4, "Copy2.bmp")
		'
		'PanelTool2
		'
		Me.PanelTool2.Controls.Add(Me.ToolBar2)
		Me.PanelTool2.Location = New System.Drawing.Point(152, 0)
		Me.PanelTool2.Name = "PanelTool2"
		Me.PanelTool2.Size = New System.Drawing.Size(608, 28)
		Me.PanelTool2.TabIndex = 4
		'
		'ToolBar2
		'
		Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnAdd, Me.btnBefore, Me.btnNext})
		Me.ToolBar2.DropDownArrows = True
		Me.ToolBar2.ImageList = Me.ImgTool21
		Me.ToolBar2.Location = New System.Drawing.Point(0, 0)
		Me.ToolBar2.Name = "ToolBar2"
		Me.ToolBar2.ShowToolTips = True
		Me.ToolBar2.Size = New System.Drawing.Size(608, 28)
		Me.ToolBar2.TabIndex = 0
		Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
		'
		'
		'
		'
		'
		'
		'
		'PanelTool3
		'
		Me.PanelTool3.Controls.Add(Me.lblCount)
		Me.PanelTool3.Controls.Add(Me.lblData)
		Me.PanelTool3.Controls.Add(Me.cboTitle)
		Me.PanelTool3.Controls.Add(Me.lblTitle)
		Me.PanelTool3.Location = New System.Drawing.Point(0, 28)
		Me.PanelTool3.Name = "PanelTool3"
		Me.PanelTool3.Size = New System.Drawing.Size(760, 28)
		Me.PanelTool3.TabIndex = 3
		'
		'lblCount
		'
		Me.lblCount.AutoSize = True
		Me.lblCount.Location = New System.Drawing.Point(460, 8)
		Me.lblCount.Name = "lblCount"
		Me.lblCount.Size = New System.Drawing.Size(11, 12)
		Me.lblCount.TabIndex = 3
		Me.lblCount.Text = "0"
		'
		'lblData
		'
		Me.lblData.AutoSize = True
		Me.lblData.Location = New System.Drawing.Point(364, 8)
		Me.lblData.Name = "lblData"
		Me.lblData.Size = New System.Drawing.Size(89, 12)
		Me.lblData.TabIndex = 2
		Me.lblData.Text = "現在のデータ数 ："
		'
		'
		'
		'lblTitle
		'
		Me.lblTitle.AutoSize = True
		Me.lblTitle.Location = New System.Drawing.Point(4, 6)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Size = New System.Drawing.Size(40, 12)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "タイトル"
		'
		'TabInp
		'
		Me.TabInp.Controls.Add(Me.TabPageInp1)
		Me.TabInp.Controls.Add(Me.TabPageInp2)
		Me.TabInp.Controls.Add(Me.TabPageInp4)
		Me.TabInp.Location = New System.Drawing.Point(248, 64)
		Me.TabInp.Name = "TabInp"
		Me.TabInp.SelectedIndex = 0
		Me.TabInp.Size = New System.Drawing.Size(452, 236)
		Me.TabInp.TabIndex = 0
		Me.TabInp.TabStop = False
		'
		'TabPageInp1
		'
		Me.TabPageInp1.Controls.Add(Me.GroupBox3)
		Me.TabPageInp1.Controls.Add(Me.GroupBox1)
		Me.TabPageInp1.Controls.Add(Me.GroupBox2)
		Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
		Me.TabPageInp1.Name = "TabPageInp1"
		Me.TabPageInp1.Size = New System.Drawing.Size(444, 211)
		Me.TabPageInp1.TabIndex = 0
		Me.TabPageInp1.Text = "基本入力"
		Me.TabPageInp1.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.LinkMembShow)
		Me.GroupBox3.Controls.Add(Me.lblSection)
		Me.GroupBox3.Controls.Add(Me.Label22)
		Me.GroupBox3.Controls.Add(Me.Label21)
		Me.GroupBox3.Controls.Add(Me.Label20)
		Me.GroupBox3.Controls.Add(Me.Label19)
		Me.GroupBox3.Controls.Add(Me.txtDatf33)
		Me.GroupBox3.Controls.Add(Me.txtDatf32)
		Me.GroupBox3.Controls.Add(Me.txtDatf31)
		Me.GroupBox3.Controls.Add(Me.txtDatf30)
		Me.GroupBox3.Controls.Add(Me.Label18)
		Me.GroupBox3.Controls.Add(Me.cboBolt)
		Me.GroupBox3.Controls.Add(Me.Label17)
		Me.GroupBox3.Controls.Add(Me.txtDati30)
		Me.GroupBox3.Controls.Add(Me.Label15)
		Me.GroupBox3.Controls.Add(Me.cboShape)
		Me.GroupBox3.Controls.Add(Me.Label14)
		Me.GroupBox3.Location = New System.Drawing.Point(8, 112)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(428, 92)
		Me.GroupBox3.TabIndex = 2
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "部材"
		'
		'LinkMembShow
		'
		Me.LinkMembShow.AutoSize = True
		Me.LinkMembShow.Location = New System.Drawing.Point(132, 24)
		Me.LinkMembShow.Name = "LinkMembShow"
		Me.LinkMembShow.Size = New System.Drawing.Size(87, 12)
		Me.LinkMembShow.TabIndex = 2
		Me.LinkMembShow.TabStop = True
		Me.LinkMembShow.Text = "部材一覧の表示"
		'
		'lblSection
		'
		Me.lblSection.Location = New System.Drawing.Point(56, 72)
		Me.lblSection.Name = "lblSection"
		Me.lblSection.Size = New System.Drawing.Size(252, 16)
		Me.lblSection.TabIndex = 16
		Me.lblSection.Text = "Section"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.ForeColor = System.Drawing.Color.Purple
		Me.Label22.Location = New System.Drawing.Point(312, 52)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(23, 12)
		Me.Label22.TabIndex = 15
		Me.Label22.Text = "mm"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Location = New System.Drawing.Point(244, 52)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(11, 12)
		Me.Label21.TabIndex = 13
		Me.Label21.Text = "x"
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(176, 52)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(11, 12)
		Me.Label20.TabIndex = 11
		Me.Label20.Text = "x"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Location = New System.Drawing.Point(108, 52)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(11, 12)
		Me.Label19.TabIndex = 9
		Me.Label19.Text = "x"
		'
		'txtDatf33
		'
		Me.txtDatf33.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf33.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf33.Location = New System.Drawing.Point(260, 48)
		Me.txtDatf33.Name = "txtDatf33"
		Me.txtDatf33.Size = New System.Drawing.Size(48, 20)
		Me.txtDatf33.TabIndex = 14
		Me.txtDatf33.Text = "Datf33"
		Me.txtDatf33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf32
		'
		Me.txtDatf32.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf32.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf32.Location = New System.Drawing.Point(192, 48)
		Me.txtDatf32.Name = "txtDatf32"
		Me.txtDatf32.Size = New System.Drawing.Size(48, 20)
		Me.txtDatf32.TabIndex = 12
		Me.txtDatf32.Text = "Datf32"
		Me.txtDatf32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf31
		'
		Me.txtDatf31.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf31.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf31.Location = New System.Drawing.Point(124, 48)
		Me.txtDatf31.Name = "txtDatf31"
		Me.txtDatf31.Size = New System.Drawing.Size(48, 20)
		Me.txtDatf31.TabIndex = 10
		Me.txtDatf31.Text = "Datf31"
		Me.txtDatf31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf30
		'
		Me.txtDatf30.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf30.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf30.Location = New System.Drawing.Point(56, 48)
		Me.txtDatf30.Name = "txtDatf30"
		Me.txtDatf30.Size = New System.Drawing.Size(48, 20)
		Me.txtDatf30.TabIndex = 8
		Me.txtDatf30.Text = "Datf30"
		Me.txtDatf30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Location = New System.Drawing.Point(12, 52)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(34, 12)
		Me.Label18.TabIndex = 7
		Me.Label18.Text = "サイズ"
		'
		'cboBolt
		'
		Me.cboBolt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBolt.Location = New System.Drawing.Point(356, 20)
		Me.cboBolt.Name = "cboBolt"
		Me.cboBolt.Size = New System.Drawing.Size(56, 20)
		Me.cboBolt.TabIndex = 6
		'
		'Label17
		'
		Me.Label17.Location = New System.Drawing.Point(340, 24)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(12, 12)
		Me.Label17.TabIndex = 5
		Me.Label17.Text = "-"
		'
		'txtDati30
		'
		Me.txtDati30.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDati30.Location = New System.Drawing.Point(296, 20)
		Me.txtDati30.Name = "txtDati30"
		Me.txtDati30.Size = New System.Drawing.Size(40, 20)
		Me.txtDati30.TabIndex = 4
		Me.txtDati30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label15
		'
		Me.Label15.Location = New System.Drawing.Point(232, 24)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(60, 16)
		Me.Label15.TabIndex = 3
		Me.Label15.Text = "端部ボルト"
		'
		'cboShape
		'
		Me.cboShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboShape.Items.AddRange(New Object() {"H-細幅", "H-中幅", "H-広幅", "BH", "[", "C", "L", "CT", "2[", "2C", "2L", "2CT", "□", "○"})
		Me.cboShape.Location = New System.Drawing.Point(56, 20)
		Me.cboShape.Name = "cboShape"
		Me.cboShape.Size = New System.Drawing.Size(68, 20)
		Me.cboShape.TabIndex = 1
		'
		'Label14
		'
		Me.Label14.Location = New System.Drawing.Point(12, 20)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(32, 20)
		Me.Label14.TabIndex = 0
		Me.Label14.Text = "種別"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Label10)
		Me.GroupBox1.Controls.Add(Me.txtDatf12)
		Me.GroupBox1.Controls.Add(Me.LabelL)
		Me.GroupBox1.Controls.Add(Me.txtDatf10)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Controls.Add(Me.LabelLb)
		Me.GroupBox1.Controls.Add(Me.txtDatf11)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.LabelTheta)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(112, 96)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "スパン長等"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.ForeColor = System.Drawing.Color.Purple
		Me.Label10.Location = New System.Drawing.Point(92, 72)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(11, 12)
		Me.Label10.TabIndex = 8
		Me.Label10.Text = "m"
		'
		'txtDatf12
		'
		Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf12.Location = New System.Drawing.Point(36, 68)
		Me.txtDatf12.Name = "txtDatf12"
		Me.txtDatf12.Size = New System.Drawing.Size(48, 20)
		Me.txtDatf12.TabIndex = 7
		Me.txtDatf12.Text = "Datf2"
		Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'LabelL
		'
		Me.LabelL.AutoSize = True
		Me.LabelL.Location = New System.Drawing.Point(12, 24)
		Me.LabelL.Name = "LabelL"
		Me.LabelL.Size = New System.Drawing.Size(11, 12)
		Me.LabelL.TabIndex = 0
		Me.LabelL.Text = "L"
		'
		'txtDatf10
		'
		Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf10.Location = New System.Drawing.Point(36, 20)
		Me.txtDatf10.Name = "txtDatf10"
		Me.txtDatf10.Size = New System.Drawing.Size(48, 20)
		Me.txtDatf10.TabIndex = 1
		Me.txtDatf10.Text = "Datf0"
		Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.ForeColor = System.Drawing.Color.Purple
		Me.Label1.Location = New System.Drawing.Point(88, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(14, 12)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "m"
		'
		'LabelLb
		'
		Me.LabelLb.AutoSize = True
		Me.LabelLb.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.LabelLb.Location = New System.Drawing.Point(12, 48)
		Me.LabelLb.Name = "LabelLb"
		Me.LabelLb.Size = New System.Drawing.Size(17, 12)
		Me.LabelLb.TabIndex = 3
		Me.LabelLb.Text = "lkx"
		'
		'txtDatf11
		'
		Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf11.Location = New System.Drawing.Point(36, 44)
		Me.txtDatf11.Name = "txtDatf11"
		Me.txtDatf11.Size = New System.Drawing.Size(48, 20)
		Me.txtDatf11.TabIndex = 4
		Me.txtDatf11.Text = "Datf1"
		Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.ForeColor = System.Drawing.Color.Purple
		Me.Label2.Location = New System.Drawing.Point(88, 48)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(14, 12)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "m"
		'
		'LabelTheta
		'
		Me.LabelTheta.AutoSize = True
		Me.LabelTheta.Location = New System.Drawing.Point(12, 72)
		Me.LabelTheta.Name = "LabelTheta"
		Me.LabelTheta.Size = New System.Drawing.Size(17, 12)
		Me.LabelTheta.TabIndex = 6
		Me.LabelTheta.Text = "lky"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.LabelM)
		Me.GroupBox2.Controls.Add(Me.Label13)
		Me.GroupBox2.Controls.Add(Me.txtDatf15)
		Me.GroupBox2.Controls.Add(Me.txtDatf14)
		Me.GroupBox2.Controls.Add(Me.txtDatf13)
		Me.GroupBox2.Controls.Add(Me.LabelN)
		Me.GroupBox2.Controls.Add(Me.LabelQ)
		Me.GroupBox2.Controls.Add(Me.LabelStress)
		Me.GroupBox2.Controls.Add(Me.chkStress)
		Me.GroupBox2.Controls.Add(Me.cboLoad)
		Me.GroupBox2.Controls.Add(Me.Label12)
		Me.GroupBox2.Controls.Add(Me.cboSupport)
		Me.GroupBox2.Controls.Add(Me.Label11)
		Me.GroupBox2.Controls.Add(Me.Label5)
		Me.GroupBox2.Controls.Add(Me.Label9)
		Me.GroupBox2.Location = New System.Drawing.Point(124, 8)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(312, 96)
		Me.GroupBox2.TabIndex = 1
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "応力計算"
		'
		'LabelM
		'
		Me.LabelM.AutoSize = True
		Me.LabelM.Location = New System.Drawing.Point(204, 24)
		Me.LabelM.Name = "LabelM"
		Me.LabelM.Size = New System.Drawing.Size(14, 12)
		Me.LabelM.TabIndex = 6
		Me.LabelM.Text = "M"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.ForeColor = System.Drawing.Color.Purple
		Me.Label13.Location = New System.Drawing.Point(272, 72)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(19, 12)
		Me.Label13.TabIndex = 14
		Me.Label13.Text = "kN"
		'
		'txtDatf15
		'
		Me.txtDatf15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf15.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf15.Location = New System.Drawing.Point(224, 68)
		Me.txtDatf15.Name = "txtDatf15"
		Me.txtDatf15.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf15.TabIndex = 13
		Me.txtDatf15.Text = "Datf5"
		Me.txtDatf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf14
		'
		Me.txtDatf14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf14.Location = New System.Drawing.Point(224, 44)
		Me.txtDatf14.Name = "txtDatf14"
		Me.txtDatf14.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf14.TabIndex = 10
		Me.txtDatf14.Text = "Datf4"
		Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf13
		'
		Me.txtDatf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf13.Location = New System.Drawing.Point(224, 20)
		Me.txtDatf13.Name = "txtDatf13"
		Me.txtDatf13.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf13.TabIndex = 7
		Me.txtDatf13.Text = "Datf3"
		Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'LabelN
		'
		Me.LabelN.AutoSize = True
		Me.LabelN.Location = New System.Drawing.Point(204, 72)
		Me.LabelN.Name = "LabelN"
		Me.LabelN.Size = New System.Drawing.Size(13, 12)
		Me.LabelN.TabIndex = 12
		Me.LabelN.Text = "N"
		'
		'LabelQ
		'
		Me.LabelQ.AutoSize = True
		Me.LabelQ.Location = New System.Drawing.Point(204, 48)
		Me.LabelQ.Name = "LabelQ"
		Me.LabelQ.Size = New System.Drawing.Size(13, 12)
		Me.LabelQ.TabIndex = 9
		Me.LabelQ.Text = "Q"
		'
		'LabelStress
		'
		Me.LabelStress.AutoSize = True
		Me.LabelStress.Location = New System.Drawing.Point(148, 24)
		Me.LabelStress.Name = "LabelStress"
		Me.LabelStress.Size = New System.Drawing.Size(53, 12)
		Me.LabelStress.TabIndex = 5
		Me.LabelStress.Text = "設計応力"
		'
		'chkStress
		'
		Me.chkStress.Location = New System.Drawing.Point(12, 72)
		Me.chkStress.Name = "chkStress"
		Me.chkStress.Size = New System.Drawing.Size(176, 16)
		Me.chkStress.TabIndex = 4
		Me.chkStress.Text = "設計応力M・Qを直接入力する"
		'
		'cboLoad
		'
		Me.cboLoad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboLoad.Items.AddRange(New Object() {"長期", "短期"})
		Me.cboLoad.Location = New System.Drawing.Point(72, 44)
		Me.cboLoad.Name = "cboLoad"
		Me.cboLoad.Size = New System.Drawing.Size(68, 20)
		Me.cboLoad.TabIndex = 3
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(12, 44)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(56, 20)
		Me.Label12.TabIndex = 2
		Me.Label12.Text = "荷重種別"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboSupport
		'
		Me.cboSupport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSupport.Items.AddRange(New Object() {"強軸", "弱軸"})
		Me.cboSupport.Location = New System.Drawing.Point(72, 20)
		Me.cboSupport.Name = "cboSupport"
		Me.cboSupport.Size = New System.Drawing.Size(68, 20)
		Me.cboSupport.TabIndex = 1
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(12, 20)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(56, 20)
		Me.Label11.TabIndex = 0
		Me.Label11.Text = "作用方向"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TabPageInp2
		'
		Me.TabPageInp2.Controls.Add(Me.chkZakutsu)
		Me.TabPageInp2.Controls.Add(Me.LabelM0)
		Me.TabPageInp2.Controls.Add(Me.Label33)
		Me.TabPageInp2.Controls.Add(Me.lblSvf14)
		Me.TabPageInp2.Controls.Add(Me.txtSvf14)
		Me.TabPageInp2.Controls.Add(Me.txtSvf13)
		Me.TabPageInp2.Controls.Add(Me.lblSvf13)
		Me.TabPageInp2.Controls.Add(Me.cboM0)
		Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
		Me.TabPageInp2.Name = "TabPageInp2"
		Me.TabPageInp2.Size = New System.Drawing.Size(444, 211)
		Me.TabPageInp2.TabIndex = 1
		Me.TabPageInp2.Text = "補助設定"
		Me.TabPageInp2.UseVisualStyleBackColor = True
		'
		'chkZakutsu
		'
		Me.chkZakutsu.Location = New System.Drawing.Point(16, 172)
		Me.chkZakutsu.Name = "chkZakutsu"
		Me.chkZakutsu.Size = New System.Drawing.Size(176, 20)
		Me.chkZakutsu.TabIndex = 9
		Me.chkZakutsu.Text = "端部ボルトの検討を行う"
		'
		'
		'
		'LabelM0
		'
		Me.LabelM0.AutoSize = True
		Me.LabelM0.Location = New System.Drawing.Point(12, 128)
		Me.LabelM0.Name = "LabelM0"
		Me.LabelM0.Size = New System.Drawing.Size(179, 12)
		Me.LabelM0.TabIndex = 6
		Me.LabelM0.Text = "単純梁の設計曲げモーメントのとり方"
		'
		'Label33
		'
		Me.Label33.AutoSize = True
		Me.Label33.ForeColor = System.Drawing.Color.Purple
		Me.Label33.Location = New System.Drawing.Point(292, 100)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(34, 12)
		Me.Label33.TabIndex = 5
		Me.Label33.Text = "cm"
		'
		'lblSvf14
		'
		Me.lblSvf14.AutoSize = True
		Me.lblSvf14.Location = New System.Drawing.Point(204, 100)
		Me.lblSvf14.Name = "lblSvf14"
		Me.lblSvf14.Size = New System.Drawing.Size(29, 12)
		Me.lblSvf14.TabIndex = 3
		Me.lblSvf14.Text = "t"
		'
		'txtSvf14
		'
		Me.txtSvf14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtSvf14.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtSvf14.Location = New System.Drawing.Point(240, 96)
		Me.txtSvf14.Name = "txtSvf14"
		Me.txtSvf14.Size = New System.Drawing.Size(48, 20)
		Me.txtSvf14.TabIndex = 4
		Me.txtSvf14.Text = "Svf14"
		Me.txtSvf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtSvf13
		'
		Me.txtSvf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtSvf13.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtSvf13.Location = New System.Drawing.Point(148, 96)
		Me.txtSvf13.Name = "txtSvf13"
		Me.txtSvf13.Size = New System.Drawing.Size(48, 20)
		Me.txtSvf13.TabIndex = 2
		Me.txtSvf13.Text = "Svf13"
		Me.txtSvf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblSvf13
		'
		Me.lblSvf13.AutoSize = True
		Me.lblSvf13.Location = New System.Drawing.Point(12, 100)
		Me.lblSvf13.Name = "lblSvf13"
		Me.lblSvf13.Size = New System.Drawing.Size(127, 12)
		Me.lblSvf13.TabIndex = 1
		Me.lblSvf13.Text = "組立材のつづり間隔 l1"
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'cboM0
		'
		Me.cboM0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboM0.Items.AddRange(New Object() {"中央モーメント", "最大モーメントの単純合計"})
		Me.cboM0.Location = New System.Drawing.Point(204, 124)
		Me.cboM0.Name = "cboM0"
		Me.cboM0.Size = New System.Drawing.Size(152, 20)
		Me.cboM0.TabIndex = 7
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'TabPageInp4
		'
		Me.TabPageInp4.Controls.Add(Me.Label44)
		Me.TabPageInp4.Controls.Add(Me.GroupBox5)
		Me.TabPageInp4.Controls.Add(Me.cboSteelMat)
		Me.TabPageInp4.Location = New System.Drawing.Point(4, 21)
		Me.TabPageInp4.Name = "TabPageInp4"
		Me.TabPageInp4.Size = New System.Drawing.Size(444, 211)
		Me.TabPageInp4.TabIndex = 3
		Me.TabPageInp4.Text = "使用材料"
		Me.TabPageInp4.UseVisualStyleBackColor = True
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'Label44
		'
		Me.Label44.Location = New System.Drawing.Point(12, 8)
		Me.Label44.Name = "Label44"
		Me.Label44.Size = New System.Drawing.Size(56, 20)
		Me.Label44.TabIndex = 0
		Me.Label44.Text = "使用鋼材"
		Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.Label51)
		Me.GroupBox5.Controls.Add(Me.txtSvf10)
		Me.GroupBox5.Controls.Add(Me.Label50)
		Me.GroupBox5.Controls.Add(Me.cboMasatsu)
		Me.GroupBox5.Controls.Add(Me.Label49)
		Me.GroupBox5.Controls.Add(Me.cboHTB)
		Me.GroupBox5.Controls.Add(Me.Label48)
		Me.GroupBox5.Controls.Add(Me.cboBoltMat)
		Me.GroupBox5.Controls.Add(Me.Label47)
		Me.GroupBox5.Location = New System.Drawing.Point(8, 36)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(244, 136)
		Me.GroupBox5.TabIndex = 2
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "ボルト関連"
		'
		'Label51
		'
		Me.Label51.AutoSize = True
		Me.Label51.ForeColor = System.Drawing.Color.Purple
		Me.Label51.Location = New System.Drawing.Point(200, 108)
		Me.Label51.Name = "Label51"
		Me.Label51.Size = New System.Drawing.Size(23, 12)
		Me.Label51.TabIndex = 8
		Me.Label51.Text = "mm"
		'
		'txtSvf10
		'
		Me.txtSvf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtSvf10.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtSvf10.Location = New System.Drawing.Point(148, 104)
		Me.txtSvf10.Name = "txtSvf10"
		Me.txtSvf10.Size = New System.Drawing.Size(48, 20)
		Me.txtSvf10.TabIndex = 7
		Me.txtSvf10.Text = "Svf10"
		Me.txtSvf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label50
		'
		Me.Label50.Location = New System.Drawing.Point(12, 108)
		Me.Label50.Name = "Label50"
		Me.Label50.Size = New System.Drawing.Size(132, 16)
		Me.Label50.TabIndex = 6
		Me.Label50.Text = "ボルト穴径 = ボルト径 ＋"
		'
		'cboMasatsu
		'
		Me.cboMasatsu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMasatsu.Items.AddRange(New Object() {"一面", "二面"})
		Me.cboMasatsu.Location = New System.Drawing.Point(148, 76)
		Me.cboMasatsu.Name = "cboMasatsu"
		Me.cboMasatsu.Size = New System.Drawing.Size(84, 20)
		Me.cboMasatsu.TabIndex = 5
		'
		'Label49
		'
		Me.Label49.Location = New System.Drawing.Point(12, 76)
		Me.Label49.Name = "Label49"
		Me.Label49.Size = New System.Drawing.Size(128, 20)
		Me.Label49.TabIndex = 4
		Me.Label49.Text = "摩擦面（せん断面）の数"
		Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboHTB
		'
		Me.cboHTB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboHTB.Items.AddRange(New Object() {"F8T", "F10T", "F11T"})
		Me.cboHTB.Location = New System.Drawing.Point(148, 48)
		Me.cboHTB.Name = "cboHTB"
		Me.cboHTB.Size = New System.Drawing.Size(84, 20)
		Me.cboHTB.TabIndex = 3
		'
		'Label48
		'
		Me.Label48.Location = New System.Drawing.Point(12, 48)
		Me.Label48.Name = "Label48"
		Me.Label48.Size = New System.Drawing.Size(96, 20)
		Me.Label48.TabIndex = 2
		Me.Label48.Text = "高力ボルトの材質"
		Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboBoltMat
		'
		Me.cboBoltMat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBoltMat.Items.AddRange(New Object() {"高力ボルト", "中ボルト"})
		Me.cboBoltMat.Location = New System.Drawing.Point(148, 20)
		Me.cboBoltMat.Name = "cboBoltMat"
		Me.cboBoltMat.Size = New System.Drawing.Size(84, 20)
		Me.cboBoltMat.TabIndex = 1
		'
		'Label47
		'
		Me.Label47.Location = New System.Drawing.Point(12, 20)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(68, 20)
		Me.Label47.TabIndex = 0
		Me.Label47.Text = "ボルトの種別"
		Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboSteelMat
		'
		Me.cboSteelMat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSteelMat.Items.AddRange(New Object() {"SS400", "SN400", "SM490", "SN490", "SM520", "SA440", "BCP235", "BCP325", "BCR295"})
		Me.cboSteelMat.Location = New System.Drawing.Point(76, 8)
		Me.cboSteelMat.Name = "cboSteelMat"
		Me.cboSteelMat.Size = New System.Drawing.Size(72, 20)
		Me.cboSteelMat.TabIndex = 1
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'
		'LinkCmqShow
		'
		Me.LinkCmqShow.Location = New System.Drawing.Point(112, 352)
		Me.LinkCmqShow.Name = "LinkCmqShow"
		Me.LinkCmqShow.Size = New System.Drawing.Size(108, 16)
		Me.LinkCmqShow.TabIndex = 12
		Me.LinkCmqShow.TabStop = True
		Me.LinkCmqShow.Text = "荷重形一覧の表示"
		'
		'txtDatf0_3
		'
		Me.txtDatf0_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf0_3.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf0_3.Location = New System.Drawing.Point(124, 68)
		Me.txtDatf0_3.Multiline = True
		Me.txtDatf0_3.Name = "txtDatf0_3"
		Me.txtDatf0_3.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf0_3.TabIndex = 11
		Me.txtDatf0_3.Text = "Datf3"
		Me.txtDatf0_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf0_2
		'
		Me.txtDatf0_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf0_2.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf0_2.Location = New System.Drawing.Point(124, 48)
		Me.txtDatf0_2.Multiline = True
		Me.txtDatf0_2.Name = "txtDatf0_2"
		Me.txtDatf0_2.Size = New System.Drawing.Size(44, 19)
		Me.txtDatf0_2.TabIndex = 8
		Me.txtDatf0_2.Text = "Datf2"
		Me.txtDatf0_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf0_4
		'
		Me.txtDatf0_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf0_4.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf0_4.Location = New System.Drawing.Point(124, 88)
		Me.txtDatf0_4.Multiline = True
		Me.txtDatf0_4.Name = "txtDatf0_4"
		Me.txtDatf0_4.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf0_4.TabIndex = 14
		Me.txtDatf0_4.Text = "Datf4"
		Me.txtDatf0_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf0_0
		'
		Me.txtDatf0_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf0_0.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf0_0.Location = New System.Drawing.Point(124, 8)
		Me.txtDatf0_0.Multiline = True
		Me.txtDatf0_0.Name = "txtDatf0_0"
		Me.txtDatf0_0.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf0_0.TabIndex = 2
		Me.txtDatf0_0.Text = "Datf0"
		Me.txtDatf0_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf0_1
		'
		Me.txtDatf0_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf0_1.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf0_1.Location = New System.Drawing.Point(124, 28)
		Me.txtDatf0_1.Multiline = True
		Me.txtDatf0_1.Name = "txtDatf0_1"
		Me.txtDatf0_1.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf0_1.TabIndex = 5
		Me.txtDatf0_1.Text = "Datf1"
		Me.txtDatf0_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'PanelCmq1
		'
		Me.PanelCmq1.Controls.Add(Me.LinkRedraw1)
		Me.PanelCmq1.Controls.Add(Me.radPic1_1)
		Me.PanelCmq1.Controls.Add(Me.radPic1_0)
		Me.PanelCmq1.Controls.Add(Me.chkDati21)
		Me.PanelCmq1.Controls.Add(Me.cboCmqNum1)
		Me.PanelCmq1.Controls.Add(Me.lblInp21_4)
		Me.PanelCmq1.Controls.Add(Me.lblInp21_3)
		Me.PanelCmq1.Controls.Add(Me.lblInp21_2)
		Me.PanelCmq1.Controls.Add(Me.lblInp21_1)
		Me.PanelCmq1.Controls.Add(Me.lblInp21_0)
		Me.PanelCmq1.Controls.Add(Me.lblInp11_4)
		Me.PanelCmq1.Controls.Add(Me.lblInp11_3)
		Me.PanelCmq1.Controls.Add(Me.lblInp11_2)
		Me.PanelCmq1.Controls.Add(Me.lblInp11_1)
		Me.PanelCmq1.Controls.Add(Me.lblInp11_0)
		Me.PanelCmq1.Controls.Add(Me.txtDatf1_0)
		Me.PanelCmq1.Controls.Add(Me.txtDatf1_1)
		Me.PanelCmq1.Controls.Add(Me.txtDatf1_2)
		Me.PanelCmq1.Controls.Add(Me.txtDatf1_3)
		Me.PanelCmq1.Controls.Add(Me.txtDatf1_4)
		Me.PanelCmq1.Controls.Add(Me.picCmq1)
		Me.PanelCmq1.Location = New System.Drawing.Point(4, 176)
		Me.PanelCmq1.Name = "PanelCmq1"
		Me.PanelCmq1.Size = New System.Drawing.Size(216, 168)
		Me.PanelCmq1.TabIndex = 1
		'
		'
		'
		'
		'
		'LinkRedraw1
		'
		Me.LinkRedraw1.AutoSize = True
		Me.LinkRedraw1.BackColor = System.Drawing.Color.White
		Me.LinkRedraw1.Location = New System.Drawing.Point(56, 98)
		Me.LinkRedraw1.Name = "LinkRedraw1"
		Me.LinkRedraw1.Size = New System.Drawing.Size(41, 12)
		Me.LinkRedraw1.TabIndex = 19
		Me.LinkRedraw1.TabStop = True
		Me.LinkRedraw1.Tag = "1"
		Me.LinkRedraw1.Text = "再描画"
		'
		'radPic1_1
		'
		Me.radPic1_1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radPic1_1.Location = New System.Drawing.Point(168, 124)
		Me.radPic1_1.Name = "radPic1_1"
		Me.radPic1_1.Size = New System.Drawing.Size(48, 16)
		Me.radPic1_1.TabIndex = 17
		Me.radPic1_1.Tag = "1"
		Me.radPic1_1.Text = "姿図"
		'
		'radPic1_0
		'
		Me.radPic1_0.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radPic1_0.Location = New System.Drawing.Point(108, 124)
		Me.radPic1_0.Name = "radPic1_0"
		Me.radPic1_0.Size = New System.Drawing.Size(60, 16)
		Me.radPic1_0.TabIndex = 16
		Me.radPic1_0.Tag = "1"
		Me.radPic1_0.Text = "凡例図"
		'
		'chkDati21
		'
		Me.chkDati21.BackColor = System.Drawing.Color.White
		Me.chkDati21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.chkDati21.Location = New System.Drawing.Point(12, 8)
		Me.chkDati21.Name = "chkDati21"
		Me.chkDati21.Size = New System.Drawing.Size(48, 16)
		Me.chkDati21.TabIndex = 18
		Me.chkDati21.Text = "両側"
		Me.chkDati21.UseVisualStyleBackColor = False
		'
		'cboCmqNum1
		'
		Me.cboCmqNum1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCmqNum1.Location = New System.Drawing.Point(4, 120)
		Me.cboCmqNum1.Name = "cboCmqNum1"
		Me.cboCmqNum1.Size = New System.Drawing.Size(100, 20)
		Me.cboCmqNum1.TabIndex = 0
		Me.cboCmqNum1.Tag = "1"
		'
		'lblInp21_4
		'
		Me.lblInp21_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp21_4.ForeColor = System.Drawing.Color.Purple
		Me.lblInp21_4.Location = New System.Drawing.Point(172, 96)
		Me.lblInp21_4.Name = "lblInp21_4"
		Me.lblInp21_4.Size = New System.Drawing.Size(40, 16)
		Me.lblInp21_4.TabIndex = 15
		Me.lblInp21_4.Text = "24"
		'
		'lblInp21_3
		'
		Me.lblInp21_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp21_3.ForeColor = System.Drawing.Color.Purple
		Me.lblInp21_3.Location = New System.Drawing.Point(172, 76)
		Me.lblInp21_3.Name = "lblInp21_3"
		Me.lblInp21_3.Size = New System.Drawing.Size(40, 16)
		Me.lblInp21_3.TabIndex = 12
		Me.lblInp21_3.Text = "23"
		'
		'lblInp21_2
		'
		Me.lblInp21_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp21_2.ForeColor = System.Drawing.Color.Purple
		Me.lblInp21_2.Location = New System.Drawing.Point(172, 56)
		Me.lblInp21_2.Name = "lblInp21_2"
		Me.lblInp21_2.Size = New System.Drawing.Size(40, 16)
		Me.lblInp21_2.TabIndex = 9
		Me.lblInp21_2.Text = "22"
		'
		'lblInp21_1
		'
		Me.lblInp21_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp21_1.ForeColor = System.Drawing.Color.Purple
		Me.lblInp21_1.Location = New System.Drawing.Point(172, 36)
		Me.lblInp21_1.Name = "lblInp21_1"
		Me.lblInp21_1.Size = New System.Drawing.Size(40, 16)
		Me.lblInp21_1.TabIndex = 6
		Me.lblInp21_1.Text = "21"
		'
		'lblInp21_0
		'
		Me.lblInp21_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp21_0.ForeColor = System.Drawing.Color.Purple
		Me.lblInp21_0.Location = New System.Drawing.Point(172, 16)
		Me.lblInp21_0.Name = "lblInp21_0"
		Me.lblInp21_0.Size = New System.Drawing.Size(40, 16)
		Me.lblInp21_0.TabIndex = 3
		Me.lblInp21_0.Text = "20"
		'
		'lblInp11_4
		'
		Me.lblInp11_4.Location = New System.Drawing.Point(104, 92)
		Me.lblInp11_4.Name = "lblInp11_4"
		Me.lblInp11_4.Size = New System.Drawing.Size(20, 16)
		Me.lblInp11_4.TabIndex = 13
		Me.lblInp11_4.Text = "14"
		'
		'lblInp11_3
		'
		Me.lblInp11_3.Location = New System.Drawing.Point(104, 72)
		Me.lblInp11_3.Name = "lblInp11_3"
		Me.lblInp11_3.Size = New System.Drawing.Size(20, 16)
		Me.lblInp11_3.TabIndex = 10
		Me.lblInp11_3.Text = "13"
		'
		'lblInp11_2
		'
		Me.lblInp11_2.Location = New System.Drawing.Point(104, 52)
		Me.lblInp11_2.Name = "lblInp11_2"
		Me.lblInp11_2.Size = New System.Drawing.Size(20, 16)
		Me.lblInp11_2.TabIndex = 7
		Me.lblInp11_2.Text = "12"
		'
		'lblInp11_1
		'
		Me.lblInp11_1.Location = New System.Drawing.Point(104, 32)
		Me.lblInp11_1.Name = "lblInp11_1"
		Me.lblInp11_1.Size = New System.Drawing.Size(20, 16)
		Me.lblInp11_1.TabIndex = 4
		Me.lblInp11_1.Text = "11"
		'
		'lblInp11_0
		'
		Me.lblInp11_0.Location = New System.Drawing.Point(104, 12)
		Me.lblInp11_0.Name = "lblInp11_0"
		Me.lblInp11_0.Size = New System.Drawing.Size(20, 16)
		Me.lblInp11_0.TabIndex = 1
		Me.lblInp11_0.Text = "10"
		'
		'txtDatf1_0
		'
		Me.txtDatf1_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf1_0.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf1_0.Location = New System.Drawing.Point(124, 8)
		Me.txtDatf1_0.Multiline = True
		Me.txtDatf1_0.Name = "txtDatf1_0"
		Me.txtDatf1_0.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf1_0.TabIndex = 2
		Me.txtDatf1_0.Text = "Datf0"
		Me.txtDatf1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf1_1
		'
		Me.txtDatf1_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf1_1.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf1_1.Location = New System.Drawing.Point(124, 28)
		Me.txtDatf1_1.Multiline = True
		Me.txtDatf1_1.Name = "txtDatf1_1"
		Me.txtDatf1_1.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf1_1.TabIndex = 5
		Me.txtDatf1_1.Text = "Datf1"
		Me.txtDatf1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf1_2
		'
		Me.txtDatf1_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf1_2.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf1_2.Location = New System.Drawing.Point(124, 48)
		Me.txtDatf1_2.Multiline = True
		Me.txtDatf1_2.Name = "txtDatf1_2"
		Me.txtDatf1_2.Size = New System.Drawing.Size(44, 19)
		Me.txtDatf1_2.TabIndex = 8
		Me.txtDatf1_2.Text = "Datf2"
		Me.txtDatf1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf1_3
		'
		Me.txtDatf1_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf1_3.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf1_3.Location = New System.Drawing.Point(124, 68)
		Me.txtDatf1_3.Multiline = True
		Me.txtDatf1_3.Name = "txtDatf1_3"
		Me.txtDatf1_3.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf1_3.TabIndex = 11
		Me.txtDatf1_3.Text = "Datf3"
		Me.txtDatf1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf1_4
		'
		Me.txtDatf1_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf1_4.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf1_4.Location = New System.Drawing.Point(124, 88)
		Me.txtDatf1_4.Multiline = True
		Me.txtDatf1_4.Name = "txtDatf1_4"
		Me.txtDatf1_4.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf1_4.TabIndex = 14
		Me.txtDatf1_4.Text = "Datf4"
		Me.txtDatf1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'picCmq1
		'
		Me.picCmq1.BackColor = System.Drawing.Color.White
		Me.picCmq1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picCmq1.Location = New System.Drawing.Point(4, 4)
		Me.picCmq1.Name = "picCmq1"
		Me.picCmq1.Size = New System.Drawing.Size(96, 112)
		Me.picCmq1.TabIndex = 0
		Me.picCmq1.TabStop = False
		Me.picCmq1.Tag = "1"
		'
		'PanelCmq0
		'
		Me.PanelCmq0.Controls.Add(Me.LinkRedraw0)
		Me.PanelCmq0.Controls.Add(Me.radPic0_1)
		Me.PanelCmq0.Controls.Add(Me.radPic0_0)
		Me.PanelCmq0.Controls.Add(Me.chkDati20)
		Me.PanelCmq0.Controls.Add(Me.cboCmqNum0)
		Me.PanelCmq0.Controls.Add(Me.lblInp20_4)
		Me.PanelCmq0.Controls.Add(Me.lblInp20_3)
		Me.PanelCmq0.Controls.Add(Me.lblInp20_2)
		Me.PanelCmq0.Controls.Add(Me.lblInp20_1)
		Me.PanelCmq0.Controls.Add(Me.lblInp20_0)
		Me.PanelCmq0.Controls.Add(Me.lblInp10_4)
		Me.PanelCmq0.Controls.Add(Me.lblInp10_3)
		Me.PanelCmq0.Controls.Add(Me.lblInp10_2)
		Me.PanelCmq0.Controls.Add(Me.lblInp10_1)
		Me.PanelCmq0.Controls.Add(Me.lblInp10_0)
		Me.PanelCmq0.Controls.Add(Me.picCmq0)
		Me.PanelCmq0.Controls.Add(Me.txtDatf0_0)
		Me.PanelCmq0.Controls.Add(Me.txtDatf0_1)
		Me.PanelCmq0.Controls.Add(Me.txtDatf0_2)
		Me.PanelCmq0.Controls.Add(Me.txtDatf0_3)
		Me.PanelCmq0.Controls.Add(Me.txtDatf0_4)
		Me.PanelCmq0.Location = New System.Drawing.Point(4, 4)
		Me.PanelCmq0.Name = "PanelCmq0"
		Me.PanelCmq0.Size = New System.Drawing.Size(216, 168)
		Me.PanelCmq0.TabIndex = 0
		'
		'
		'
		'
		'
		'LinkRedraw0
		'
		Me.LinkRedraw0.AutoSize = True
		Me.LinkRedraw0.BackColor = System.Drawing.Color.White
		Me.LinkRedraw0.Location = New System.Drawing.Point(56, 98)
		Me.LinkRedraw0.Name = "LinkRedraw0"
		Me.LinkRedraw0.Size = New System.Drawing.Size(41, 12)
		Me.LinkRedraw0.TabIndex = 19
		Me.LinkRedraw0.TabStop = True
		Me.LinkRedraw0.Tag = "0"
		Me.LinkRedraw0.Text = "再描画"
		'
		'radPic0_1
		'
		Me.radPic0_1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radPic0_1.Location = New System.Drawing.Point(168, 124)
		Me.radPic0_1.Name = "radPic0_1"
		Me.radPic0_1.Size = New System.Drawing.Size(48, 16)
		Me.radPic0_1.TabIndex = 17
		Me.radPic0_1.Tag = "0"
		Me.radPic0_1.Text = "姿図"
		'
		'radPic0_0
		'
		Me.radPic0_0.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radPic0_0.Location = New System.Drawing.Point(108, 124)
		Me.radPic0_0.Name = "radPic0_0"
		Me.radPic0_0.Size = New System.Drawing.Size(60, 16)
		Me.radPic0_0.TabIndex = 16
		Me.radPic0_0.Tag = "0"
		Me.radPic0_0.Text = "凡例図"
		'
		'chkDati20
		'
		Me.chkDati20.BackColor = System.Drawing.Color.White
		Me.chkDati20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.chkDati20.Location = New System.Drawing.Point(12, 8)
		Me.chkDati20.Name = "chkDati20"
		Me.chkDati20.Size = New System.Drawing.Size(48, 16)
		Me.chkDati20.TabIndex = 18
		Me.chkDati20.Text = "両側"
		Me.chkDati20.UseVisualStyleBackColor = False
		'
		'cboCmqNum0
		'
		Me.cboCmqNum0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCmqNum0.Location = New System.Drawing.Point(4, 120)
		Me.cboCmqNum0.Name = "cboCmqNum0"
		Me.cboCmqNum0.Size = New System.Drawing.Size(100, 20)
		Me.cboCmqNum0.TabIndex = 0
		Me.cboCmqNum0.Tag = "0"
		'
		'lblInp20_4
		'
		Me.lblInp20_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp20_4.ForeColor = System.Drawing.Color.Purple
		Me.lblInp20_4.Location = New System.Drawing.Point(172, 96)
		Me.lblInp20_4.Name = "lblInp20_4"
		Me.lblInp20_4.Size = New System.Drawing.Size(40, 16)
		Me.lblInp20_4.TabIndex = 15
		Me.lblInp20_4.Text = "24"
		'
		'lblInp20_3
		'
		Me.lblInp20_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp20_3.ForeColor = System.Drawing.Color.Purple
		Me.lblInp20_3.Location = New System.Drawing.Point(172, 76)
		Me.lblInp20_3.Name = "lblInp20_3"
		Me.lblInp20_3.Size = New System.Drawing.Size(40, 16)
		Me.lblInp20_3.TabIndex = 12
		Me.lblInp20_3.Text = "23"
		'
		'lblInp20_2
		'
		Me.lblInp20_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp20_2.ForeColor = System.Drawing.Color.Purple
		Me.lblInp20_2.Location = New System.Drawing.Point(172, 56)
		Me.lblInp20_2.Name = "lblInp20_2"
		Me.lblInp20_2.Size = New System.Drawing.Size(40, 16)
		Me.lblInp20_2.TabIndex = 9
		Me.lblInp20_2.Text = "22"
		'
		'lblInp20_1
		'
		Me.lblInp20_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp20_1.ForeColor = System.Drawing.Color.Purple
		Me.lblInp20_1.Location = New System.Drawing.Point(172, 36)
		Me.lblInp20_1.Name = "lblInp20_1"
		Me.lblInp20_1.Size = New System.Drawing.Size(40, 16)
		Me.lblInp20_1.TabIndex = 6
		Me.lblInp20_1.Text = "21"
		'
		'lblInp20_0
		'
		Me.lblInp20_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp20_0.ForeColor = System.Drawing.Color.Purple
		Me.lblInp20_0.Location = New System.Drawing.Point(172, 16)
		Me.lblInp20_0.Name = "lblInp20_0"
		Me.lblInp20_0.Size = New System.Drawing.Size(40, 16)
		Me.lblInp20_0.TabIndex = 3
		Me.lblInp20_0.Text = "20"
		'
		'lblInp10_4
		'
		Me.lblInp10_4.Location = New System.Drawing.Point(104, 92)
		Me.lblInp10_4.Name = "lblInp10_4"
		Me.lblInp10_4.Size = New System.Drawing.Size(20, 16)
		Me.lblInp10_4.TabIndex = 13
		Me.lblInp10_4.Text = "14"
		'
		'lblInp10_3
		'
		Me.lblInp10_3.Location = New System.Drawing.Point(104, 72)
		Me.lblInp10_3.Name = "lblInp10_3"
		Me.lblInp10_3.Size = New System.Drawing.Size(20, 16)
		Me.lblInp10_3.TabIndex = 10
		Me.lblInp10_3.Text = "13"
		'
		'lblInp10_2
		'
		Me.lblInp10_2.Location = New System.Drawing.Point(104, 52)
		Me.lblInp10_2.Name = "lblInp10_2"
		Me.lblInp10_2.Size = New System.Drawing.Size(20, 16)
		Me.lblInp10_2.TabIndex = 7
		Me.lblInp10_2.Text = "12"
		'
		'lblInp10_1
		'
		Me.lblInp10_1.Location = New System.Drawing.Point(104, 32)
		Me.lblInp10_1.Name = "lblInp10_1"
		Me.lblInp10_1.Size = New System.Drawing.Size(20, 16)
		Me.lblInp10_1.TabIndex = 4
		Me.lblInp10_1.Text = "11"
		'
		'lblInp10_0
		'
		Me.lblInp10_0.Location = New System.Drawing.Point(104, 12)
		Me.lblInp10_0.Name = "lblInp10_0"
		Me.lblInp10_0.Size = New System.Drawing.Size(20, 16)
		Me.lblInp10_0.TabIndex = 1
		Me.lblInp10_0.Text = "10"
		'
		'picCmq0
		'
		Me.picCmq0.BackColor = System.Drawing.Color.White
		Me.picCmq0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picCmq0.Location = New System.Drawing.Point(4, 4)
		Me.picCmq0.Name = "picCmq0"
		Me.picCmq0.Size = New System.Drawing.Size(96, 112)
		Me.picCmq0.TabIndex = 0
		Me.picCmq0.TabStop = False
		Me.picCmq0.Tag = "0"
		'
		'ImageListCmq
		'
		Me.ImageListCmq.ImageStream = CType(resources.GetObject("ImageListCmq.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageListCmq.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageListCmq.Images.SetKeyName(0, "")
		Me.ImageListCmq.Images.SetKeyName(1, "")
		Me.ImageListCmq.Images.SetKeyName(2, "")
		Me.ImageListCmq.Images.SetKeyName(3, "")
		Me.ImageListCmq.Images.SetKeyName(4, "")
		Me.ImageListCmq.Images.SetKeyName(5, "")
		Me.ImageListCmq.Images.SetKeyName(6, "")
		Me.ImageListCmq.Images.SetKeyName(7, "")
		Me.ImageListCmq.Images.SetKeyName(8, "")
		Me.ImageListCmq.Images.SetKeyName(9, "")
		Me.ImageListCmq.Images.SetKeyName(10, "")
		Me.ImageListCmq.Images.SetKeyName(11, "")
		Me.ImageListCmq.Images.SetKeyName(12, "")
		Me.ImageListCmq.Images.SetKeyName(13, "")
		Me.ImageListCmq.Images.SetKeyName(14, "")
		Me.ImageListCmq.Images.SetKeyName(15, "")
		Me.ImageListCmq.Images.SetKeyName(16, "")
		Me.ImageListCmq.Images.SetKeyName(17, "")
		Me.ImageListCmq.Images.SetKeyName(18, "")
		Me.ImageListCmq.Images.SetKeyName(19, "")
		'
		'PanelCmq2
		'
		Me.PanelCmq2.Controls.Add(Me.LinkRedraw2)
		Me.PanelCmq2.Controls.Add(Me.radPic2_1)
		Me.PanelCmq2.Controls.Add(Me.radPic2_0)
		Me.PanelCmq2.Controls.Add(Me.chkDati22)
		Me.PanelCmq2.Controls.Add(Me.cboCmqNum2)
		Me.PanelCmq2.Controls.Add(Me.lblInp22_4)
		Me.PanelCmq2.Controls.Add(Me.lblInp22_3)
		Me.PanelCmq2.Controls.Add(Me.lblInp22_2)
		Me.PanelCmq2.Controls.Add(Me.lblInp22_1)
		Me.PanelCmq2.Controls.Add(Me.lblInp22_0)
		Me.PanelCmq2.Controls.Add(Me.lblInp12_4)
		Me.PanelCmq2.Controls.Add(Me.lblInp12_3)
		Me.PanelCmq2.Controls.Add(Me.lblInp12_2)
		Me.PanelCmq2.Controls.Add(Me.lblInp12_1)
		Me.PanelCmq2.Controls.Add(Me.lblInp12_0)
		Me.PanelCmq2.Controls.Add(Me.picCmq2)
		Me.PanelCmq2.Controls.Add(Me.txtDatf2_0)
		Me.PanelCmq2.Controls.Add(Me.txtDatf2_1)
		Me.PanelCmq2.Controls.Add(Me.txtDatf2_2)
		Me.PanelCmq2.Controls.Add(Me.txtDatf2_3)
		Me.PanelCmq2.Controls.Add(Me.txtDatf2_4)
		Me.PanelCmq2.Location = New System.Drawing.Point(4, 4)
		Me.PanelCmq2.Name = "PanelCmq2"
		Me.PanelCmq2.Size = New System.Drawing.Size(216, 168)
		Me.PanelCmq2.TabIndex = 3
		'
		'
		'
		'
		'
		'LinkRedraw2
		'
		Me.LinkRedraw2.AutoSize = True
		Me.LinkRedraw2.BackColor = System.Drawing.Color.White
		Me.LinkRedraw2.Location = New System.Drawing.Point(56, 98)
		Me.LinkRedraw2.Name = "LinkRedraw2"
		Me.LinkRedraw2.Size = New System.Drawing.Size(41, 12)
		Me.LinkRedraw2.TabIndex = 19
		Me.LinkRedraw2.TabStop = True
		Me.LinkRedraw2.Tag = "2"
		Me.LinkRedraw2.Text = "再描画"
		'
		'radPic2_1
		'
		Me.radPic2_1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radPic2_1.Location = New System.Drawing.Point(168, 124)
		Me.radPic2_1.Name = "radPic2_1"
		Me.radPic2_1.Size = New System.Drawing.Size(48, 16)
		Me.radPic2_1.TabIndex = 17
		Me.radPic2_1.Tag = "2"
		Me.radPic2_1.Text = "姿図"
		'
		'radPic2_0
		'
		Me.radPic2_0.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radPic2_0.Location = New System.Drawing.Point(108, 124)
		Me.radPic2_0.Name = "radPic2_0"
		Me.radPic2_0.Size = New System.Drawing.Size(60, 16)
		Me.radPic2_0.TabIndex = 16
		Me.radPic2_0.Tag = "2"
		Me.radPic2_0.Text = "凡例図"
		'
		'chkDati22
		'
		Me.chkDati22.BackColor = System.Drawing.Color.White
		Me.chkDati22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.chkDati22.Location = New System.Drawing.Point(12, 8)
		Me.chkDati22.Name = "chkDati22"
		Me.chkDati22.Size = New System.Drawing.Size(48, 16)
		Me.chkDati22.TabIndex = 18
		Me.chkDati22.Text = "両側"
		Me.chkDati22.UseVisualStyleBackColor = False
		'
		'cboCmqNum2
		'
		Me.cboCmqNum2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCmqNum2.Location = New System.Drawing.Point(4, 120)
		Me.cboCmqNum2.Name = "cboCmqNum2"
		Me.cboCmqNum2.Size = New System.Drawing.Size(100, 20)
		Me.cboCmqNum2.TabIndex = 0
		Me.cboCmqNum2.Tag = "2"
		'
		'lblInp22_4
		'
		Me.lblInp22_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp22_4.ForeColor = System.Drawing.Color.Purple
		Me.lblInp22_4.Location = New System.Drawing.Point(172, 96)
		Me.lblInp22_4.Name = "lblInp22_4"
		Me.lblInp22_4.Size = New System.Drawing.Size(40, 16)
		Me.lblInp22_4.TabIndex = 15
		Me.lblInp22_4.Text = "24"
		'
		'lblInp22_3
		'
		Me.lblInp22_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp22_3.ForeColor = System.Drawing.Color.Purple
		Me.lblInp22_3.Location = New System.Drawing.Point(172, 76)
		Me.lblInp22_3.Name = "lblInp22_3"
		Me.lblInp22_3.Size = New System.Drawing.Size(40, 16)
		Me.lblInp22_3.TabIndex = 12
		Me.lblInp22_3.Text = "23"
		'
		'lblInp22_2
		'
		Me.lblInp22_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp22_2.ForeColor = System.Drawing.Color.Purple
		Me.lblInp22_2.Location = New System.Drawing.Point(172, 56)
		Me.lblInp22_2.Name = "lblInp22_2"
		Me.lblInp22_2.Size = New System.Drawing.Size(40, 16)
		Me.lblInp22_2.TabIndex = 9
		Me.lblInp22_2.Text = "22"
		'
		'lblInp22_1
		'
		Me.lblInp22_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp22_1.ForeColor = System.Drawing.Color.Purple
		Me.lblInp22_1.Location = New System.Drawing.Point(172, 36)
		Me.lblInp22_1.Name = "lblInp22_1"
		Me.lblInp22_1.Size = New System.Drawing.Size(40, 16)
		Me.lblInp22_1.TabIndex = 6
		Me.lblInp22_1.Text = "21"
		'
		'lblInp22_0
		'
		Me.lblInp22_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInp22_0.ForeColor = System.Drawing.Color.Purple
		Me.lblInp22_0.Location = New System.Drawing.Point(172, 16)
		Me.lblInp22_0.Name = "lblInp22_0"
		Me.lblInp22_0.Size = New System.Drawing.Size(40, 16)
		Me.lblInp22_0.TabIndex = 3
		Me.lblInp22_0.Text = "20"
		'
		'lblInp12_4
		'
		Me.lblInp12_4.Location = New System.Drawing.Point(104, 92)
		Me.lblInp12_4.Name = "lblInp12_4"
		Me.lblInp12_4.Size = New System.Drawing.Size(20, 16)
		Me.lblInp12_4.TabIndex = 13
		Me.lblInp12_4.Text = "14"
		'
		'lblInp12_3
		'
		Me.lblInp12_3.Location = New System.Drawing.Point(104, 72)
		Me.lblInp12_3.Name = "lblInp12_3"
		Me.lblInp12_3.Size = New System.Drawing.Size(20, 16)
		Me.lblInp12_3.TabIndex = 10
		Me.lblInp12_3.Text = "13"
		'
		'lblInp12_2
		'
		Me.lblInp12_2.Location = New System.Drawing.Point(104, 52)
		Me.lblInp12_2.Name = "lblInp12_2"
		Me.lblInp12_2.Size = New System.Drawing.Size(20, 16)
		Me.lblInp12_2.TabIndex = 7
		Me.lblInp12_2.Text = "12"
		'
		'lblInp12_1
		'
		Me.lblInp12_1.Location = New System.Drawing.Point(104, 32)
		Me.lblInp12_1.Name = "lblInp12_1"
		Me.lblInp12_1.Size = New System.Drawing.Size(20, 16)
		Me.lblInp12_1.TabIndex = 4
		Me.lblInp12_1.Text = "11"
		'
		'lblInp12_0
		'
		Me.lblInp12_0.Location = New System.Drawing.Point(104, 12)
		Me.lblInp12_0.Name = "lblInp12_0"
		Me.lblInp12_0.Size = New System.Drawing.Size(20, 16)
		Me.lblInp12_0.TabIndex = 1
		Me.lblInp12_0.Text = "10"
		'
		'picCmq2
		'
		Me.picCmq2.BackColor = System.Drawing.Color.White
		Me.picCmq2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picCmq2.Location = New System.Drawing.Point(4, 4)
		Me.picCmq2.Name = "picCmq2"
		Me.picCmq2.Size = New System.Drawing.Size(96, 112)
		Me.picCmq2.TabIndex = 0
		Me.picCmq2.TabStop = False
		Me.picCmq2.Tag = "2"
		'
		'txtDatf2_0
		'
		Me.txtDatf2_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf2_0.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf2_0.Location = New System.Drawing.Point(124, 8)
		Me.txtDatf2_0.Multiline = True
		Me.txtDatf2_0.Name = "txtDatf2_0"
		Me.txtDatf2_0.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf2_0.TabIndex = 2
		Me.txtDatf2_0.Text = "Datf0"
		Me.txtDatf2_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf2_1
		'
		Me.txtDatf2_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf2_1.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf2_1.Location = New System.Drawing.Point(124, 28)
		Me.txtDatf2_1.Multiline = True
		Me.txtDatf2_1.Name = "txtDatf2_1"
		Me.txtDatf2_1.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf2_1.TabIndex = 5
		Me.txtDatf2_1.Text = "Datf1"
		Me.txtDatf2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf2_2
		'
		Me.txtDatf2_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf2_2.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf2_2.Location = New System.Drawing.Point(124, 48)
		Me.txtDatf2_2.Multiline = True
		Me.txtDatf2_2.Name = "txtDatf2_2"
		Me.txtDatf2_2.Size = New System.Drawing.Size(44, 19)
		Me.txtDatf2_2.TabIndex = 8
		Me.txtDatf2_2.Text = "Datf2"
		Me.txtDatf2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf2_3
		'
		Me.txtDatf2_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf2_3.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf2_3.Location = New System.Drawing.Point(124, 68)
		Me.txtDatf2_3.Multiline = True
		Me.txtDatf2_3.Name = "txtDatf2_3"
		Me.txtDatf2_3.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf2_3.TabIndex = 11
		Me.txtDatf2_3.Text = "Datf3"
		Me.txtDatf2_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf2_4
		'
		Me.txtDatf2_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf2_4.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf2_4.Location = New System.Drawing.Point(124, 88)
		Me.txtDatf2_4.Multiline = True
		Me.txtDatf2_4.Name = "txtDatf2_4"
		Me.txtDatf2_4.Size = New System.Drawing.Size(44, 20)
		Me.txtDatf2_4.TabIndex = 14
		Me.txtDatf2_4.Text = "Datf4"
		Me.txtDatf2_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabCmqPage1)
		Me.TabControl1.Controls.Add(Me.TabCmqPage2)
		Me.TabControl1.Location = New System.Drawing.Point(8, 64)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(232, 416)
		Me.TabControl1.TabIndex = 1
		'
		'TabCmqPage1
		'
		Me.TabCmqPage1.Controls.Add(Me.PanelCmq0)
		Me.TabCmqPage1.Controls.Add(Me.PanelCmq1)
		Me.TabCmqPage1.Controls.Add(Me.LinkCmqShow)
		Me.TabCmqPage1.Location = New System.Drawing.Point(4, 21)
		Me.TabCmqPage1.Name = "TabCmqPage1"
		Me.TabCmqPage1.Size = New System.Drawing.Size(224, 391)
		Me.TabCmqPage1.TabIndex = 0
		Me.TabCmqPage1.Text = "荷重形 1-2"
		Me.TabCmqPage1.UseVisualStyleBackColor = True
		'
		'TabCmqPage2
		'
		Me.TabCmqPage2.Controls.Add(Me.LinkCmqShow2)
		Me.TabCmqPage2.Controls.Add(Me.PanelCmq2)
		Me.TabCmqPage2.Location = New System.Drawing.Point(4, 21)
		Me.TabCmqPage2.Name = "TabCmqPage2"
		Me.TabCmqPage2.Size = New System.Drawing.Size(224, 391)
		Me.TabCmqPage2.TabIndex = 1
		Me.TabCmqPage2.Text = "荷重形 3"
		Me.TabCmqPage2.UseVisualStyleBackColor = True
		'
		'LinkCmqShow2
		'
		Me.LinkCmqShow2.AutoSize = True
		Me.LinkCmqShow2.Location = New System.Drawing.Point(112, 348)
		Me.LinkCmqShow2.Name = "LinkCmqShow2"
		Me.LinkCmqShow2.Size = New System.Drawing.Size(99, 12)
		Me.LinkCmqShow2.TabIndex = 6
		Me.LinkCmqShow2.TabStop = True
		Me.LinkCmqShow2.Text = "荷重形一覧の表示"
		'
		'mnuClose
		'
		Me.mnuClose.Index = 19
		Me.mnuClose.Text = "閉じる(&C)"
		'
		'mnuReturn
		'
		Me.mnuReturn.Index = 0
		Me.mnuReturn.Text = "現在のデータを元に戻す(&R)"
		'
		'mnuErase
		'
		Me.mnuErase.Index = 1
		Me.mnuErase.Text = "現在のデータを削除(&E)"
		'
		'mnuAdd
		'
		Me.mnuAdd.Index = 5
		Me.mnuAdd.Shortcut = System.Windows.Forms.Shortcut.F9
		Me.mnuAdd.Text = "データの追加(&A)"
		'
		'mnuBefore
		'
		Me.mnuBefore.Index = 6
		Me.mnuBefore.Shortcut = System.Windows.Forms.Shortcut.CtrlB
		Me.mnuBefore.Text = "前のデータを表示(&B)"
		'
		'mnuNext
		'
		Me.mnuNext.Index = 7
		Me.mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlN
		Me.mnuNext.Text = "次のデータを表示(&N)"
		'
		'cboTitle
		'
		Me.cboTitle.Location = New System.Drawing.Point(52, 4)
		Me.cboTitle.MaxLength = 49
		Me.cboTitle.Name = "cboTitle"
		Me.cboTitle.Size = New System.Drawing.Size(304, 20)
		Me.cboTitle.TabIndex = 4
		'
		'btnAdd
		'
		Me.btnAdd.ImageIndex = 0
		Me.btnAdd.Name = "btnAdd"
		Me.btnAdd.Text = "データの追加"
		'
		'btnBefore
		'
		Me.btnBefore.ImageIndex = 1
		Me.btnBefore.Name = "btnBefore"
		Me.btnBefore.Text = "前のデータ"
		'
		'btnNext
		'
		Me.btnNext.ImageIndex = 2
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Text = "次のデータ"
		'
		'ImgTool21
		'
		Me.ImgTool21.ImageStream = CType(resources.GetObject("ImgTool21.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImgTool21.TransparentColor = System.Drawing.Color.Fuchsia
		Me.ImgTool21.Images.SetKeyName(0, "Tuika1.bmp")
		Me.ImgTool21.Images.SetKeyName(1, "Before2.bmp")
		Me.ImgTool21.Images.SetKeyName(2, "Next2.bmp")
		'
		'frmCol_s0
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(706, 485)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.TabInp)
		Me.Controls.Add(Me.PanelTool3)
		Me.Controls.Add(Me.PanelTool2)
		Me.Controls.Add(Me.PanelTool1)
		Me.Controls.Add(Me.TabResult)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Menu = Me.MainMenu1
		Me.Name = "frmCol_s0"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "小梁の設計（新規）"
		Me.TabResult.ResumeLayout(False)
		Me.TabPageResult.ResumeLayout(False)
		Me.PanelResult1.ResumeLayout(False)
		Me.PanelResult1.PerformLayout()
		Me.PanelTool1.ResumeLayout(False)
		Me.PanelTool1.PerformLayout()
		Me.PanelTool2.ResumeLayout(False)
		Me.PanelTool2.PerformLayout()
		Me.PanelTool3.ResumeLayout(False)
		Me.PanelTool3.PerformLayout()
		Me.TabInp.ResumeLayout(False)
		Me.TabPageInp1.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		CType(Me.txtDati30, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.TabPageInp2.ResumeLayout(False)
		Me.TabPageInp2.PerformLayout()
		Me.TabPageInp4.ResumeLayout(False)
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.PanelCmq1.ResumeLayout(False)
		Me.PanelCmq1.PerformLayout()
		CType(Me.picCmq1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelCmq0.ResumeLayout(False)
		Me.PanelCmq0.PerformLayout()
		CType(Me.picCmq0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelCmq2.ResumeLayout(False)
		Me.PanelCmq2.PerformLayout()
		CType(Me.picCmq2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabControl1.ResumeLayout(False)
		Me.TabCmqPage1.ResumeLayout(False)
		Me.TabCmqPage2.ResumeLayout(False)
		Me.TabCmqPage2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

#End Region
End Class
