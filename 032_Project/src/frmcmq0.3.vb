Option Strict Off
Option Explicit On


Partial Public Class frmCmq0
	Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナ で生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCmq0))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.btnCalc = New System.Windows.Forms.Button
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuName = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuNameOld = New System.Windows.Forms.MenuItem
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
        Me.mnuCopy1 = New System.Windows.Forms.MenuItem
        Me.mnuCopy2 = New System.Windows.Forms.MenuItem
        Me.mnuSort = New System.Windows.Forms.MenuItem
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuUpdate = New System.Windows.Forms.MenuItem
        Me.mnuRun = New System.Windows.Forms.MenuItem
        Me.mnuCalc = New System.Windows.Forms.MenuItem
        Me.mnuWrite = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuContents = New System.Windows.Forms.MenuItem
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.PanelTool1 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnOpen = New System.Windows.Forms.ToolBarButton
        Me.btnSave = New System.Windows.Forms.ToolBarButton
        Me.btnPrint = New System.Windows.Forms.ToolBarButton
        Me.btnPreview = New System.Windows.Forms.ToolBarButton
        Me.btnCopy = New System.Windows.Forms.ToolBarButton
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTool2 = New System.Windows.Forms.Panel
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.btnWrite = New System.Windows.Forms.ToolBarButton
        Me.btnUpdate = New System.Windows.Forms.ToolBarButton
        Me.ImgTool2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTool3 = New System.Windows.Forms.Panel
        Me.lblCount = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.LinkCmqShow = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.radDati10 = New System.Windows.Forms.RadioButton
        Me.radDati11 = New System.Windows.Forms.RadioButton
        Me.cboQ0 = New System.Windows.Forms.ComboBox
        Me.cboM0 = New System.Windows.Forms.ComboBox
        Me.lblDatw0 = New System.Windows.Forms.Label
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.lblDatw1 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDatw2 = New System.Windows.Forms.Label
        Me.lblDatw3 = New System.Windows.Forms.Label
        Me.txtDatf0_3 = New System.Windows.Forms.TextBox
        Me.txtDatf0_2 = New System.Windows.Forms.TextBox
        Me.txtDatf0_4 = New System.Windows.Forms.TextBox
        Me.txtDatf0_0 = New System.Windows.Forms.TextBox
        Me.txtDatf0_1 = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabCmq = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PanelCmq2 = New System.Windows.Forms.Panel
        Me.lblName2 = New System.Windows.Forms.Label
        Me.LinkRedraw2 = New System.Windows.Forms.LinkLabel
        Me.radPic2_1 = New System.Windows.Forms.RadioButton
        Me.LinkName2 = New System.Windows.Forms.LinkLabel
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
        Me.PanelCmq1 = New System.Windows.Forms.Panel
        Me.lblName1 = New System.Windows.Forms.Label
        Me.LinkName1 = New System.Windows.Forms.LinkLabel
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
        Me.picCmq1 = New System.Windows.Forms.PictureBox
        Me.txtDatf1_0 = New System.Windows.Forms.TextBox
        Me.txtDatf1_1 = New System.Windows.Forms.TextBox
        Me.txtDatf1_2 = New System.Windows.Forms.TextBox
        Me.txtDatf1_3 = New System.Windows.Forms.TextBox
        Me.txtDatf1_4 = New System.Windows.Forms.TextBox
        Me.PanelCmq0 = New System.Windows.Forms.Panel
        Me.lblName0 = New System.Windows.Forms.Label
        Me.LinkName0 = New System.Windows.Forms.LinkLabel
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
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PanelCmq4 = New System.Windows.Forms.Panel
        Me.lblName4 = New System.Windows.Forms.Label
        Me.LinkName4 = New System.Windows.Forms.LinkLabel
        Me.LinkRedraw4 = New System.Windows.Forms.LinkLabel
        Me.radPic4_1 = New System.Windows.Forms.RadioButton
        Me.radPic4_0 = New System.Windows.Forms.RadioButton
        Me.chkDati24 = New System.Windows.Forms.CheckBox
        Me.cboCmqNum4 = New System.Windows.Forms.ComboBox
        Me.lblInp24_4 = New System.Windows.Forms.Label
        Me.lblInp24_3 = New System.Windows.Forms.Label
        Me.lblInp24_2 = New System.Windows.Forms.Label
        Me.lblInp24_1 = New System.Windows.Forms.Label
        Me.lblInp24_0 = New System.Windows.Forms.Label
        Me.lblInp14_4 = New System.Windows.Forms.Label
        Me.lblInp14_3 = New System.Windows.Forms.Label
        Me.lblInp14_2 = New System.Windows.Forms.Label
        Me.lblInp14_1 = New System.Windows.Forms.Label
        Me.lblInp14_0 = New System.Windows.Forms.Label
        Me.picCmq4 = New System.Windows.Forms.PictureBox
        Me.txtDatf4_0 = New System.Windows.Forms.TextBox
        Me.txtDatf4_1 = New System.Windows.Forms.TextBox
        Me.txtDatf4_2 = New System.Windows.Forms.TextBox
        Me.txtDatf4_3 = New System.Windows.Forms.TextBox
        Me.txtDatf4_4 = New System.Windows.Forms.TextBox
        Me.PanelCmq3 = New System.Windows.Forms.Panel
        Me.lblName3 = New System.Windows.Forms.Label
        Me.LinkName3 = New System.Windows.Forms.LinkLabel
        Me.LinkRedraw3 = New System.Windows.Forms.LinkLabel
        Me.radPic3_1 = New System.Windows.Forms.RadioButton
        Me.radPic3_0 = New System.Windows.Forms.RadioButton
        Me.chkDati23 = New System.Windows.Forms.CheckBox
        Me.cboCmqNum3 = New System.Windows.Forms.ComboBox
        Me.lblInp23_4 = New System.Windows.Forms.Label
        Me.lblInp23_3 = New System.Windows.Forms.Label
        Me.lblInp23_2 = New System.Windows.Forms.Label
        Me.lblInp23_1 = New System.Windows.Forms.Label
        Me.lblInp23_0 = New System.Windows.Forms.Label
        Me.lblInp13_4 = New System.Windows.Forms.Label
        Me.lblInp13_3 = New System.Windows.Forms.Label
        Me.lblInp13_2 = New System.Windows.Forms.Label
        Me.lblInp13_1 = New System.Windows.Forms.Label
        Me.lblInp13_0 = New System.Windows.Forms.Label
        Me.picCmq3 = New System.Windows.Forms.PictureBox
        Me.txtDatf3_0 = New System.Windows.Forms.TextBox
        Me.txtDatf3_1 = New System.Windows.Forms.TextBox
        Me.txtDatf3_2 = New System.Windows.Forms.TextBox
        Me.txtDatf3_3 = New System.Windows.Forms.TextBox
        Me.txtDatf3_4 = New System.Windows.Forms.TextBox
        Me.ImageListCmq = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabCmq.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelCmq2.SuspendLayout()
        CType(Me.picCmq2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCmq1.SuspendLayout()
        CType(Me.picCmq1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCmq0.SuspendLayout()
        CType(Me.picCmq0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.PanelCmq4.SuspendLayout()
        CType(Me.picCmq4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCmq3.SuspendLayout()
        CType(Me.picCmq3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(356, 64)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(324, 140)
        Me.TabResult.TabIndex = 2
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(316, 115)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(12, 86)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(92, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算 (F5)"
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.Color.White
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.Label9)
        Me.PanelResult1.Controls.Add(Me.Label8)
        Me.PanelResult1.Controls.Add(Me.Label7)
        Me.PanelResult1.Controls.Add(Me.Label6)
        Me.PanelResult1.Controls.Add(Me.Label5)
        Me.PanelResult1.Controls.Add(Me.Label4)
        Me.PanelResult1.Controls.Add(Me.Label46)
        Me.PanelResult1.Controls.Add(Me.Label45)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.Label16)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(300, 72)
        Me.PanelResult1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(260, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(19, 12)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "kN"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(172, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "右端"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(172, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "左端"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(156, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Q"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(112, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 12)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "kN・m"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 12)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "C"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.White
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(8, 48)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(20, 12)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = "M0"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.White
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(24, 28)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 29
        Me.Label45.Text = "右端"
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.Location = New System.Drawing.Point(208, 28)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(48, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Location = New System.Drawing.Point(208, 8)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(48, 16)
        Me.lblResf3.TabIndex = 4
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Location = New System.Drawing.Point(60, 48)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(48, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Location = New System.Drawing.Point(60, 28)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(48, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Location = New System.Drawing.Point(60, 8)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(48, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.ForeColor = System.Drawing.Color.Green
        Me.Label16.Location = New System.Drawing.Point(24, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "左端"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.mnuNameOld, Me.MenuItem1, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem6, Me.mnuExpXml, Me.mnuImpXml, Me.mnuPdf, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuDataPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuEnd})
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
        'MenuItem6
        '
        Me.MenuItem6.Index = 8
        Me.MenuItem6.Text = "-"
        '
        'mnuExpXml
        '
        Me.mnuExpXml.Index = 9
        Me.mnuExpXml.Text = "XML/HTML文書の作成(&W)..."
        '
        'mnuImpXml
        '
        Me.mnuImpXml.Index = 10
        Me.mnuImpXml.Text = "XML文書の読込み(&R)..."
        '
        'mnuPdf
        '
        Me.mnuPdf.Index = 11
        Me.mnuPdf.Text = "PDF文書の作成(&M)..."
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 12
        Me.MenuItem8.Text = "-"
        '
        'mnuPrnset
        '
        Me.mnuPrnset.Index = 13
        Me.mnuPrnset.Text = "印刷書式の設定(&U)..."
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 14
        Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrint.Text = "印刷(&P)..."
        '
        'mnuDataPrint
        '
        Me.mnuDataPrint.Index = 15
        Me.mnuDataPrint.Text = "データを選択して印刷(&D)..."
        '
        'mnuPreview
        '
        Me.mnuPreview.Index = 16
        Me.mnuPreview.Text = "印刷プレビュー(&V)..."
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 17
        Me.MenuItem13.Text = "-"
        '
        'mnuEnd
        '
        Me.mnuEnd.Index = 18
        Me.mnuEnd.Text = "終了(&X)"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCopy1, Me.mnuCopy2, Me.mnuSort, Me.mnuDelete, Me.MenuItem7, Me.mnuUpdate})
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuCopy1
        '
        Me.mnuCopy1.Index = 0
        Me.mnuCopy1.Text = "直前の確定データを複写(&B)"
        '
        'mnuCopy2
        '
        Me.mnuCopy2.Index = 1
        Me.mnuCopy2.Text = "任意の確定データを複写(&A)..."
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
        'mnuUpdate
        '
        Me.mnuUpdate.Index = 5
        Me.mnuUpdate.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.mnuUpdate.Text = "データの更新(&U)"
        '
        'mnuRun
        '
        Me.mnuRun.Index = 2
        Me.mnuRun.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCalc, Me.mnuWrite})
        Me.mnuRun.Text = "実行(&R)"
        '
        'mnuCalc
        '
        Me.mnuCalc.Index = 0
        Me.mnuCalc.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuCalc.Text = "計算(&C)"
        '
        'mnuWrite
        '
        Me.mnuWrite.Index = 1
        Me.mnuWrite.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.mnuWrite.Text = "確定(&W)"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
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
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnOpen, Me.btnSave, Me.btnPrint, Me.btnPreview, Me.btnCopy})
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
        'btnCopy
        '
        Me.btnCopy.ImageIndex = 4
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.ToolTipText = "直前のデータをコピー"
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
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnWrite, Me.btnUpdate})
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImgTool2
        Me.ToolBar2.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(608, 28)
        Me.ToolBar2.TabIndex = 0
        Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'btnWrite
        '
        Me.btnWrite.ImageIndex = 0
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Text = "データの確定"
        '
        'btnUpdate
        '
        Me.btnUpdate.ImageIndex = 1
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Text = "データの更新"
        '
        'ImgTool2
        '
        Me.ImgTool2.ImageStream = CType(resources.GetObject("ImgTool2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTool2.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgTool2.Images.SetKeyName(0, "Kakutei1.bmp")
        Me.ImgTool2.Images.SetKeyName(1, "Koshin1.bmp")
        '
        'PanelTool3
        '
        Me.PanelTool3.Controls.Add(Me.lblCount)
        Me.PanelTool3.Controls.Add(Me.lblData)
        Me.PanelTool3.Controls.Add(Me.txtTitle)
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
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(52, 4)
        Me.txtTitle.MaxLength = 49
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(296, 19)
        Me.txtTitle.TabIndex = 1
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
        Me.TabInp.Location = New System.Drawing.Point(8, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(340, 140)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.LinkCmqShow)
        Me.TabPageInp1.Controls.Add(Me.Label3)
        Me.TabPageInp1.Controls.Add(Me.Panel1)
        Me.TabPageInp1.Controls.Add(Me.cboQ0)
        Me.TabPageInp1.Controls.Add(Me.cboM0)
        Me.TabPageInp1.Controls.Add(Me.lblDatw0)
        Me.TabPageInp1.Controls.Add(Me.txtDatf10)
        Me.TabPageInp1.Controls.Add(Me.lblDatw1)
        Me.TabPageInp1.Controls.Add(Me.txtDatf11)
        Me.TabPageInp1.Controls.Add(Me.Label1)
        Me.TabPageInp1.Controls.Add(Me.Label2)
        Me.TabPageInp1.Controls.Add(Me.lblDatw2)
        Me.TabPageInp1.Controls.Add(Me.lblDatw3)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(332, 115)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本条件"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'LinkCmqShow
        '
        Me.LinkCmqShow.Location = New System.Drawing.Point(220, 92)
        Me.LinkCmqShow.Name = "LinkCmqShow"
        Me.LinkCmqShow.Size = New System.Drawing.Size(108, 16)
        Me.LinkCmqShow.TabIndex = 12
        Me.LinkCmqShow.TabStop = True
        Me.LinkCmqShow.Text = "荷重形一覧の表示"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "梁の種別"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radDati10)
        Me.Panel1.Controls.Add(Me.radDati11)
        Me.Panel1.Location = New System.Drawing.Point(60, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(156, 24)
        Me.Panel1.TabIndex = 1
        '
        'radDati10
        '
        Me.radDati10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDati10.Location = New System.Drawing.Point(4, 4)
        Me.radDati10.Name = "radDati10"
        Me.radDati10.Size = New System.Drawing.Size(52, 16)
        Me.radDati10.TabIndex = 0
        Me.radDati10.Text = "一般"
        '
        'radDati11
        '
        Me.radDati11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDati11.Location = New System.Drawing.Point(60, 4)
        Me.radDati11.Name = "radDati11"
        Me.radDati11.Size = New System.Drawing.Size(64, 16)
        Me.radDati11.TabIndex = 1
        Me.radDati11.Text = "片持梁"
        '
        'cboQ0
        '
        Me.cboQ0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQ0.Items.AddRange(New Object() {"単純梁の値 （Q0）", "両端固定梁の値"})
        Me.cboQ0.Location = New System.Drawing.Point(60, 88)
        Me.cboQ0.Name = "cboQ0"
        Me.cboQ0.Size = New System.Drawing.Size(152, 20)
        Me.cboQ0.TabIndex = 11
        '
        'cboM0
        '
        Me.cboM0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboM0.Items.AddRange(New Object() {"中央モーメント", "最大モーメントの単純合計"})
        Me.cboM0.Location = New System.Drawing.Point(60, 64)
        Me.cboM0.Name = "cboM0"
        Me.cboM0.Size = New System.Drawing.Size(152, 20)
        Me.cboM0.TabIndex = 9
        '
        'lblDatw0
        '
        Me.lblDatw0.AutoSize = True
        Me.lblDatw0.Location = New System.Drawing.Point(8, 40)
        Me.lblDatw0.Name = "lblDatw0"
        Me.lblDatw0.Size = New System.Drawing.Size(45, 12)
        Me.lblDatw0.TabIndex = 2
        Me.lblDatw0.Text = "スパン長"
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(60, 36)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf10.TabIndex = 3
        Me.txtDatf10.Text = "Datf0"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatw1
        '
        Me.lblDatw1.AutoSize = True
        Me.lblDatw1.Location = New System.Drawing.Point(140, 40)
        Me.lblDatw1.Name = "lblDatw1"
        Me.lblDatw1.Size = New System.Drawing.Size(51, 12)
        Me.lblDatw1.TabIndex = 5
        Me.lblDatw1.Text = "梁の自重"
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(196, 36)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf11.TabIndex = 6
        Me.txtDatf11.Text = "Datf1"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(116, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "m"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(252, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "kN/m"
        '
        'lblDatw2
        '
        Me.lblDatw2.AutoSize = True
        Me.lblDatw2.Location = New System.Drawing.Point(8, 68)
        Me.lblDatw2.Name = "lblDatw2"
        Me.lblDatw2.Size = New System.Drawing.Size(42, 12)
        Me.lblDatw2.TabIndex = 8
        Me.lblDatw2.Text = "M0の値"
        '
        'lblDatw3
        '
        Me.lblDatw3.AutoSize = True
        Me.lblDatw3.Location = New System.Drawing.Point(8, 92)
        Me.lblDatw3.Name = "lblDatw3"
        Me.lblDatw3.Size = New System.Drawing.Size(35, 12)
        Me.lblDatw3.TabIndex = 10
        Me.lblDatw3.Text = "Qの値"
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
        'TabCmq
        '
        Me.TabCmq.Controls.Add(Me.TabPage1)
        Me.TabCmq.Controls.Add(Me.TabPage2)
        Me.TabCmq.Location = New System.Drawing.Point(8, 212)
        Me.TabCmq.Name = "TabCmq"
        Me.TabCmq.SelectedIndex = 0
        Me.TabCmq.Size = New System.Drawing.Size(672, 192)
        Me.TabCmq.TabIndex = 1
        Me.TabCmq.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelCmq2)
        Me.TabPage1.Controls.Add(Me.PanelCmq1)
        Me.TabPage1.Controls.Add(Me.PanelCmq0)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(664, 167)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "荷重形 1-3 の入力"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PanelCmq2
        '
        Me.PanelCmq2.Controls.Add(Me.lblName2)
        Me.PanelCmq2.Controls.Add(Me.LinkRedraw2)
        Me.PanelCmq2.Controls.Add(Me.radPic2_1)
        Me.PanelCmq2.Controls.Add(Me.LinkName2)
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
        Me.PanelCmq2.Location = New System.Drawing.Point(444, 4)
        Me.PanelCmq2.Name = "PanelCmq2"
        Me.PanelCmq2.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq2.TabIndex = 2
        '
        'lblName2
        '
        Me.lblName2.AutoEllipsis = True
        Me.lblName2.Location = New System.Drawing.Point(44, 140)
        Me.lblName2.Name = "lblName2"
        Me.lblName2.Size = New System.Drawing.Size(160, 16)
        Me.lblName2.TabIndex = 4
        Me.lblName2.Text = "Name2"
        '
        'LinkRedraw2
        '
        Me.LinkRedraw2.AutoSize = True
        Me.LinkRedraw2.BackColor = System.Drawing.Color.White
        Me.LinkRedraw2.Location = New System.Drawing.Point(56, 90)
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
        Me.radPic2_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic2_1.Name = "radPic2_1"
        Me.radPic2_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic2_1.TabIndex = 17
        Me.radPic2_1.Tag = "2"
        Me.radPic2_1.Text = "姿図"
        '
        'LinkName2
        '
        Me.LinkName2.AutoSize = True
        Me.LinkName2.Location = New System.Drawing.Point(8, 140)
        Me.LinkName2.Name = "LinkName2"
        Me.LinkName2.Size = New System.Drawing.Size(29, 12)
        Me.LinkName2.TabIndex = 3
        Me.LinkName2.TabStop = True
        Me.LinkName2.Tag = "2"
        Me.LinkName2.Text = "説明"
        '
        'radPic2_0
        '
        Me.radPic2_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic2_0.Location = New System.Drawing.Point(108, 116)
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
        Me.cboCmqNum2.Location = New System.Drawing.Point(4, 112)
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
        Me.picCmq2.Size = New System.Drawing.Size(96, 104)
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
        'PanelCmq1
        '
        Me.PanelCmq1.Controls.Add(Me.lblName1)
        Me.PanelCmq1.Controls.Add(Me.LinkName1)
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
        Me.PanelCmq1.Controls.Add(Me.picCmq1)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_0)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_1)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_2)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_3)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_4)
        Me.PanelCmq1.Location = New System.Drawing.Point(224, 4)
        Me.PanelCmq1.Name = "PanelCmq1"
        Me.PanelCmq1.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq1.TabIndex = 1
        '
        'lblName1
        '
        Me.lblName1.AutoEllipsis = True
        Me.lblName1.Location = New System.Drawing.Point(44, 140)
        Me.lblName1.Name = "lblName1"
        Me.lblName1.Size = New System.Drawing.Size(160, 16)
        Me.lblName1.TabIndex = 21
        Me.lblName1.Text = "Name1"
        '
        'LinkName1
        '
        Me.LinkName1.AutoSize = True
        Me.LinkName1.Location = New System.Drawing.Point(8, 140)
        Me.LinkName1.Name = "LinkName1"
        Me.LinkName1.Size = New System.Drawing.Size(29, 12)
        Me.LinkName1.TabIndex = 20
        Me.LinkName1.TabStop = True
        Me.LinkName1.Tag = "1"
        Me.LinkName1.Text = "説明"
        '
        'LinkRedraw1
        '
        Me.LinkRedraw1.AutoSize = True
        Me.LinkRedraw1.BackColor = System.Drawing.Color.White
        Me.LinkRedraw1.Location = New System.Drawing.Point(56, 90)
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
        Me.radPic1_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic1_1.Name = "radPic1_1"
        Me.radPic1_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic1_1.TabIndex = 17
        Me.radPic1_1.Tag = "1"
        Me.radPic1_1.Text = "姿図"
        '
        'radPic1_0
        '
        Me.radPic1_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic1_0.Location = New System.Drawing.Point(108, 116)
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
        Me.cboCmqNum1.Location = New System.Drawing.Point(4, 112)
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
        'picCmq1
        '
        Me.picCmq1.BackColor = System.Drawing.Color.White
        Me.picCmq1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCmq1.Location = New System.Drawing.Point(4, 4)
        Me.picCmq1.Name = "picCmq1"
        Me.picCmq1.Size = New System.Drawing.Size(96, 104)
        Me.picCmq1.TabIndex = 0
        Me.picCmq1.TabStop = False
        Me.picCmq1.Tag = "1"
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
        'PanelCmq0
        '
        Me.PanelCmq0.Controls.Add(Me.lblName0)
        Me.PanelCmq0.Controls.Add(Me.LinkName0)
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
        Me.PanelCmq0.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq0.TabIndex = 0
        '
        'lblName0
        '
        Me.lblName0.AutoEllipsis = True
        Me.lblName0.Location = New System.Drawing.Point(44, 140)
        Me.lblName0.Name = "lblName0"
        Me.lblName0.Size = New System.Drawing.Size(160, 16)
        Me.lblName0.TabIndex = 21
        Me.lblName0.Text = "Name0"
        '
        'LinkName0
        '
        Me.LinkName0.AutoSize = True
        Me.LinkName0.Location = New System.Drawing.Point(8, 140)
        Me.LinkName0.Name = "LinkName0"
        Me.LinkName0.Size = New System.Drawing.Size(29, 12)
        Me.LinkName0.TabIndex = 20
        Me.LinkName0.TabStop = True
        Me.LinkName0.Tag = "0"
        Me.LinkName0.Text = "説明"
        '
        'LinkRedraw0
        '
        Me.LinkRedraw0.AutoSize = True
        Me.LinkRedraw0.BackColor = System.Drawing.Color.White
        Me.LinkRedraw0.Location = New System.Drawing.Point(56, 90)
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
        Me.radPic0_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic0_1.Name = "radPic0_1"
        Me.radPic0_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic0_1.TabIndex = 17
        Me.radPic0_1.Tag = "0"
        Me.radPic0_1.Text = "姿図"
        '
        'radPic0_0
        '
        Me.radPic0_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic0_0.Location = New System.Drawing.Point(108, 116)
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
        Me.cboCmqNum0.Location = New System.Drawing.Point(4, 112)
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
        Me.picCmq0.Size = New System.Drawing.Size(96, 104)
        Me.picCmq0.TabIndex = 0
        Me.picCmq0.TabStop = False
        Me.picCmq0.Tag = "0"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PanelCmq4)
        Me.TabPage2.Controls.Add(Me.PanelCmq3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(664, 167)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "荷重形 4-5 の入力"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PanelCmq4
        '
        Me.PanelCmq4.Controls.Add(Me.lblName4)
        Me.PanelCmq4.Controls.Add(Me.LinkName4)
        Me.PanelCmq4.Controls.Add(Me.LinkRedraw4)
        Me.PanelCmq4.Controls.Add(Me.radPic4_1)
        Me.PanelCmq4.Controls.Add(Me.radPic4_0)
        Me.PanelCmq4.Controls.Add(Me.chkDati24)
        Me.PanelCmq4.Controls.Add(Me.cboCmqNum4)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_4)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_3)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_2)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_1)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_0)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_4)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_3)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_2)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_1)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_0)
        Me.PanelCmq4.Controls.Add(Me.picCmq4)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_0)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_1)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_2)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_3)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_4)
        Me.PanelCmq4.Location = New System.Drawing.Point(224, 4)
        Me.PanelCmq4.Name = "PanelCmq4"
        Me.PanelCmq4.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq4.TabIndex = 1
        '
        'lblName4
        '
        Me.lblName4.AutoEllipsis = True
        Me.lblName4.Location = New System.Drawing.Point(44, 140)
        Me.lblName4.Name = "lblName4"
        Me.lblName4.Size = New System.Drawing.Size(160, 16)
        Me.lblName4.TabIndex = 21
        Me.lblName4.Text = "Name4"
        '
        'LinkName4
        '
        Me.LinkName4.AutoSize = True
        Me.LinkName4.Location = New System.Drawing.Point(8, 140)
        Me.LinkName4.Name = "LinkName4"
        Me.LinkName4.Size = New System.Drawing.Size(29, 12)
        Me.LinkName4.TabIndex = 20
        Me.LinkName4.TabStop = True
        Me.LinkName4.Tag = "4"
        Me.LinkName4.Text = "説明"
        '
        'LinkRedraw4
        '
        Me.LinkRedraw4.AutoSize = True
        Me.LinkRedraw4.BackColor = System.Drawing.Color.White
        Me.LinkRedraw4.Location = New System.Drawing.Point(56, 90)
        Me.LinkRedraw4.Name = "LinkRedraw4"
        Me.LinkRedraw4.Size = New System.Drawing.Size(41, 12)
        Me.LinkRedraw4.TabIndex = 19
        Me.LinkRedraw4.TabStop = True
        Me.LinkRedraw4.Tag = "4"
        Me.LinkRedraw4.Text = "再描画"
        '
        'radPic4_1
        '
        Me.radPic4_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic4_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic4_1.Name = "radPic4_1"
        Me.radPic4_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic4_1.TabIndex = 17
        Me.radPic4_1.Tag = "4"
        Me.radPic4_1.Text = "姿図"
        '
        'radPic4_0
        '
        Me.radPic4_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic4_0.Location = New System.Drawing.Point(108, 116)
        Me.radPic4_0.Name = "radPic4_0"
        Me.radPic4_0.Size = New System.Drawing.Size(60, 16)
        Me.radPic4_0.TabIndex = 16
        Me.radPic4_0.Tag = "4"
        Me.radPic4_0.Text = "凡例図"
        '
        'chkDati24
        '
        Me.chkDati24.BackColor = System.Drawing.Color.White
        Me.chkDati24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDati24.Location = New System.Drawing.Point(12, 8)
        Me.chkDati24.Name = "chkDati24"
        Me.chkDati24.Size = New System.Drawing.Size(48, 16)
        Me.chkDati24.TabIndex = 18
        Me.chkDati24.Text = "両側"
        Me.chkDati24.UseVisualStyleBackColor = False
        '
        'cboCmqNum4
        '
        Me.cboCmqNum4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmqNum4.Location = New System.Drawing.Point(4, 112)
        Me.cboCmqNum4.Name = "cboCmqNum4"
        Me.cboCmqNum4.Size = New System.Drawing.Size(100, 20)
        Me.cboCmqNum4.TabIndex = 0
        Me.cboCmqNum4.Tag = "4"
        '
        'lblInp24_4
        '
        Me.lblInp24_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_4.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_4.Location = New System.Drawing.Point(172, 96)
        Me.lblInp24_4.Name = "lblInp24_4"
        Me.lblInp24_4.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_4.TabIndex = 15
        Me.lblInp24_4.Text = "24"
        '
        'lblInp24_3
        '
        Me.lblInp24_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_3.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_3.Location = New System.Drawing.Point(172, 76)
        Me.lblInp24_3.Name = "lblInp24_3"
        Me.lblInp24_3.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_3.TabIndex = 12
        Me.lblInp24_3.Text = "23"
        '
        'lblInp24_2
        '
        Me.lblInp24_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_2.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_2.Location = New System.Drawing.Point(172, 56)
        Me.lblInp24_2.Name = "lblInp24_2"
        Me.lblInp24_2.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_2.TabIndex = 9
        Me.lblInp24_2.Text = "22"
        '
        'lblInp24_1
        '
        Me.lblInp24_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_1.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_1.Location = New System.Drawing.Point(172, 36)
        Me.lblInp24_1.Name = "lblInp24_1"
        Me.lblInp24_1.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_1.TabIndex = 6
        Me.lblInp24_1.Text = "21"
        '
        'lblInp24_0
        '
        Me.lblInp24_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_0.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_0.Location = New System.Drawing.Point(172, 16)
        Me.lblInp24_0.Name = "lblInp24_0"
        Me.lblInp24_0.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_0.TabIndex = 3
        Me.lblInp24_0.Text = "20"
        '
        'lblInp14_4
        '
        Me.lblInp14_4.Location = New System.Drawing.Point(104, 92)
        Me.lblInp14_4.Name = "lblInp14_4"
        Me.lblInp14_4.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_4.TabIndex = 13
        Me.lblInp14_4.Text = "14"
        '
        'lblInp14_3
        '
        Me.lblInp14_3.Location = New System.Drawing.Point(104, 72)
        Me.lblInp14_3.Name = "lblInp14_3"
        Me.lblInp14_3.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_3.TabIndex = 10
        Me.lblInp14_3.Text = "13"
        '
        'lblInp14_2
        '
        Me.lblInp14_2.Location = New System.Drawing.Point(104, 52)
        Me.lblInp14_2.Name = "lblInp14_2"
        Me.lblInp14_2.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_2.TabIndex = 7
        Me.lblInp14_2.Text = "12"
        '
        'lblInp14_1
        '
        Me.lblInp14_1.Location = New System.Drawing.Point(104, 32)
        Me.lblInp14_1.Name = "lblInp14_1"
        Me.lblInp14_1.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_1.TabIndex = 4
        Me.lblInp14_1.Text = "11"
        '
        'lblInp14_0
        '
        Me.lblInp14_0.Location = New System.Drawing.Point(104, 12)
        Me.lblInp14_0.Name = "lblInp14_0"
        Me.lblInp14_0.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_0.TabIndex = 1
        Me.lblInp14_0.Text = "10"
        '
        'picCmq4
        '
        Me.picCmq4.BackColor = System.Drawing.Color.White
        Me.picCmq4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCmq4.Location = New System.Drawing.Point(4, 4)
        Me.picCmq4.Name = "picCmq4"
        Me.picCmq4.Size = New System.Drawing.Size(96, 104)
        Me.picCmq4.TabIndex = 0
        Me.picCmq4.TabStop = False
        Me.picCmq4.Tag = "4"
        '
        'txtDatf4_0
        '
        Me.txtDatf4_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_0.Location = New System.Drawing.Point(124, 8)
        Me.txtDatf4_0.Multiline = True
        Me.txtDatf4_0.Name = "txtDatf4_0"
        Me.txtDatf4_0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4_0.TabIndex = 2
        Me.txtDatf4_0.Text = "Datf0"
        Me.txtDatf4_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4_1
        '
        Me.txtDatf4_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_1.Location = New System.Drawing.Point(124, 28)
        Me.txtDatf4_1.Multiline = True
        Me.txtDatf4_1.Name = "txtDatf4_1"
        Me.txtDatf4_1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4_1.TabIndex = 5
        Me.txtDatf4_1.Text = "Datf1"
        Me.txtDatf4_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4_2
        '
        Me.txtDatf4_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_2.Location = New System.Drawing.Point(124, 48)
        Me.txtDatf4_2.Multiline = True
        Me.txtDatf4_2.Name = "txtDatf4_2"
        Me.txtDatf4_2.Size = New System.Drawing.Size(44, 19)
        Me.txtDatf4_2.TabIndex = 8
        Me.txtDatf4_2.Text = "Datf2"
        Me.txtDatf4_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4_3
        '
        Me.txtDatf4_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_3.Location = New System.Drawing.Point(124, 68)
        Me.txtDatf4_3.Multiline = True
        Me.txtDatf4_3.Name = "txtDatf4_3"
        Me.txtDatf4_3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4_3.TabIndex = 11
        Me.txtDatf4_3.Text = "Datf3"
        Me.txtDatf4_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4_4
        '
        Me.txtDatf4_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_4.Location = New System.Drawing.Point(124, 88)
        Me.txtDatf4_4.Multiline = True
        Me.txtDatf4_4.Name = "txtDatf4_4"
        Me.txtDatf4_4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4_4.TabIndex = 14
        Me.txtDatf4_4.Text = "Datf4"
        Me.txtDatf4_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelCmq3
        '
        Me.PanelCmq3.Controls.Add(Me.lblName3)
        Me.PanelCmq3.Controls.Add(Me.LinkName3)
        Me.PanelCmq3.Controls.Add(Me.LinkRedraw3)
        Me.PanelCmq3.Controls.Add(Me.radPic3_1)
        Me.PanelCmq3.Controls.Add(Me.radPic3_0)
        Me.PanelCmq3.Controls.Add(Me.chkDati23)
        Me.PanelCmq3.Controls.Add(Me.cboCmqNum3)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_4)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_3)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_2)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_1)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_0)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_4)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_3)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_2)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_1)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_0)
        Me.PanelCmq3.Controls.Add(Me.picCmq3)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_0)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_1)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_2)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_3)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_4)
        Me.PanelCmq3.Location = New System.Drawing.Point(4, 4)
        Me.PanelCmq3.Name = "PanelCmq3"
        Me.PanelCmq3.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq3.TabIndex = 0
        '
        'lblName3
        '
        Me.lblName3.AutoEllipsis = True
        Me.lblName3.Location = New System.Drawing.Point(44, 140)
        Me.lblName3.Name = "lblName3"
        Me.lblName3.Size = New System.Drawing.Size(160, 16)
        Me.lblName3.TabIndex = 21
        Me.lblName3.Text = "Name3"
        '
        'LinkName3
        '
        Me.LinkName3.AutoSize = True
        Me.LinkName3.Location = New System.Drawing.Point(8, 140)
        Me.LinkName3.Name = "LinkName3"
        Me.LinkName3.Size = New System.Drawing.Size(29, 12)
        Me.LinkName3.TabIndex = 20
        Me.LinkName3.TabStop = True
        Me.LinkName3.Tag = "3"
        Me.LinkName3.Text = "説明"
        '
        'LinkRedraw3
        '
        Me.LinkRedraw3.AutoSize = True
        Me.LinkRedraw3.BackColor = System.Drawing.Color.White
        Me.LinkRedraw3.Location = New System.Drawing.Point(56, 90)
        Me.LinkRedraw3.Name = "LinkRedraw3"
        Me.LinkRedraw3.Size = New System.Drawing.Size(41, 12)
        Me.LinkRedraw3.TabIndex = 19
        Me.LinkRedraw3.TabStop = True
        Me.LinkRedraw3.Tag = "3"
        Me.LinkRedraw3.Text = "再描画"
        '
        'radPic3_1
        '
        Me.radPic3_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic3_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic3_1.Name = "radPic3_1"
        Me.radPic3_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic3_1.TabIndex = 17
        Me.radPic3_1.Tag = "3"
        Me.radPic3_1.Text = "姿図"
        '
        'radPic3_0
        '
        Me.radPic3_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic3_0.Location = New System.Drawing.Point(108, 116)
        Me.radPic3_0.Name = "radPic3_0"
        Me.radPic3_0.Size = New System.Drawing.Size(60, 16)
        Me.radPic3_0.TabIndex = 16
        Me.radPic3_0.Tag = "3"
        Me.radPic3_0.Text = "凡例図"
        '
        'chkDati23
        '
        Me.chkDati23.BackColor = System.Drawing.Color.White
        Me.chkDati23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDati23.Location = New System.Drawing.Point(12, 8)
        Me.chkDati23.Name = "chkDati23"
        Me.chkDati23.Size = New System.Drawing.Size(48, 16)
        Me.chkDati23.TabIndex = 18
        Me.chkDati23.Text = "両側"
        Me.chkDati23.UseVisualStyleBackColor = False
        '
        'cboCmqNum3
        '
        Me.cboCmqNum3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmqNum3.Location = New System.Drawing.Point(4, 112)
        Me.cboCmqNum3.Name = "cboCmqNum3"
        Me.cboCmqNum3.Size = New System.Drawing.Size(100, 20)
        Me.cboCmqNum3.TabIndex = 0
        Me.cboCmqNum3.Tag = "3"
        '
        'lblInp23_4
        '
        Me.lblInp23_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_4.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_4.Location = New System.Drawing.Point(172, 96)
        Me.lblInp23_4.Name = "lblInp23_4"
        Me.lblInp23_4.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_4.TabIndex = 15
        Me.lblInp23_4.Text = "24"
        '
        'lblInp23_3
        '
        Me.lblInp23_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_3.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_3.Location = New System.Drawing.Point(172, 76)
        Me.lblInp23_3.Name = "lblInp23_3"
        Me.lblInp23_3.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_3.TabIndex = 12
        Me.lblInp23_3.Text = "23"
        '
        'lblInp23_2
        '
        Me.lblInp23_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_2.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_2.Location = New System.Drawing.Point(172, 56)
        Me.lblInp23_2.Name = "lblInp23_2"
        Me.lblInp23_2.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_2.TabIndex = 9
        Me.lblInp23_2.Text = "22"
        '
        'lblInp23_1
        '
        Me.lblInp23_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_1.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_1.Location = New System.Drawing.Point(172, 36)
        Me.lblInp23_1.Name = "lblInp23_1"
        Me.lblInp23_1.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_1.TabIndex = 6
        Me.lblInp23_1.Text = "21"
        '
        'lblInp23_0
        '
        Me.lblInp23_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_0.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_0.Location = New System.Drawing.Point(172, 16)
        Me.lblInp23_0.Name = "lblInp23_0"
        Me.lblInp23_0.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_0.TabIndex = 3
        Me.lblInp23_0.Text = "20"
        '
        'lblInp13_4
        '
        Me.lblInp13_4.Location = New System.Drawing.Point(104, 92)
        Me.lblInp13_4.Name = "lblInp13_4"
        Me.lblInp13_4.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_4.TabIndex = 13
        Me.lblInp13_4.Text = "14"
        '
        'lblInp13_3
        '
        Me.lblInp13_3.Location = New System.Drawing.Point(104, 72)
        Me.lblInp13_3.Name = "lblInp13_3"
        Me.lblInp13_3.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_3.TabIndex = 10
        Me.lblInp13_3.Text = "13"
        '
        'lblInp13_2
        '
        Me.lblInp13_2.Location = New System.Drawing.Point(104, 52)
        Me.lblInp13_2.Name = "lblInp13_2"
        Me.lblInp13_2.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_2.TabIndex = 7
        Me.lblInp13_2.Text = "12"
        '
        'lblInp13_1
        '
        Me.lblInp13_1.Location = New System.Drawing.Point(104, 32)
        Me.lblInp13_1.Name = "lblInp13_1"
        Me.lblInp13_1.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_1.TabIndex = 4
        Me.lblInp13_1.Text = "11"
        '
        'lblInp13_0
        '
        Me.lblInp13_0.Location = New System.Drawing.Point(104, 12)
        Me.lblInp13_0.Name = "lblInp13_0"
        Me.lblInp13_0.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_0.TabIndex = 1
        Me.lblInp13_0.Text = "10"
        '
        'picCmq3
        '
        Me.picCmq3.BackColor = System.Drawing.Color.White
        Me.picCmq3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCmq3.Location = New System.Drawing.Point(4, 4)
        Me.picCmq3.Name = "picCmq3"
        Me.picCmq3.Size = New System.Drawing.Size(96, 104)
        Me.picCmq3.TabIndex = 0
        Me.picCmq3.TabStop = False
        Me.picCmq3.Tag = "3"
        '
        'txtDatf3_0
        '
        Me.txtDatf3_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_0.Location = New System.Drawing.Point(124, 8)
        Me.txtDatf3_0.Multiline = True
        Me.txtDatf3_0.Name = "txtDatf3_0"
        Me.txtDatf3_0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3_0.TabIndex = 2
        Me.txtDatf3_0.Text = "Datf0"
        Me.txtDatf3_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3_1
        '
        Me.txtDatf3_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_1.Location = New System.Drawing.Point(124, 28)
        Me.txtDatf3_1.Multiline = True
        Me.txtDatf3_1.Name = "txtDatf3_1"
        Me.txtDatf3_1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3_1.TabIndex = 5
        Me.txtDatf3_1.Text = "Datf1"
        Me.txtDatf3_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3_2
        '
        Me.txtDatf3_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_2.Location = New System.Drawing.Point(124, 48)
        Me.txtDatf3_2.Multiline = True
        Me.txtDatf3_2.Name = "txtDatf3_2"
        Me.txtDatf3_2.Size = New System.Drawing.Size(44, 19)
        Me.txtDatf3_2.TabIndex = 8
        Me.txtDatf3_2.Text = "Datf2"
        Me.txtDatf3_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3_3
        '
        Me.txtDatf3_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_3.Location = New System.Drawing.Point(124, 68)
        Me.txtDatf3_3.Multiline = True
        Me.txtDatf3_3.Name = "txtDatf3_3"
        Me.txtDatf3_3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3_3.TabIndex = 11
        Me.txtDatf3_3.Text = "Datf3"
        Me.txtDatf3_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3_4
        '
        Me.txtDatf3_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_4.Location = New System.Drawing.Point(124, 88)
        Me.txtDatf3_4.Multiline = True
        Me.txtDatf3_4.Name = "txtDatf3_4"
        Me.txtDatf3_4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3_4.TabIndex = 14
        Me.txtDatf3_4.Text = "Datf4"
        Me.txtDatf3_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.Text = "-"
        '
        'mnuOpenZip
        '
        Me.mnuOpenZip.Index = 6
        Me.mnuOpenZip.Text = "書庫ファイルを開く(&E)..."
        '
        'mnuSaveZip
        '
        Me.mnuSaveZip.Index = 7
        Me.mnuSaveZip.Text = "書庫ファイルに保存(&Z)..."
        '
        'frmCmq0
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(690, 415)
        Me.Controls.Add(Me.TabCmq)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.Controls.Add(Me.TabResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmCmq0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "荷重項の計算（新規）"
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
        Me.TabPageInp1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabCmq.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelCmq2.ResumeLayout(False)
        Me.PanelCmq2.PerformLayout()
        CType(Me.picCmq2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCmq1.ResumeLayout(False)
        Me.PanelCmq1.PerformLayout()
        CType(Me.picCmq1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCmq0.ResumeLayout(False)
        Me.PanelCmq0.PerformLayout()
        CType(Me.picCmq0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.PanelCmq4.ResumeLayout(False)
        Me.PanelCmq4.PerformLayout()
        CType(Me.picCmq4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCmq3.ResumeLayout(False)
        Me.PanelCmq3.PerformLayout()
        CType(Me.picCmq3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
