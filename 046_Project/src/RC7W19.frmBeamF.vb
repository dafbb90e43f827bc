Option Strict Off
Option Explicit On

Partial Public Class frmBeamF
	Inherits System.Windows.Forms.Form

	'注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeamF))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblResf23 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblResf22 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf21 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.lblResf20 = New System.Windows.Forms.Label
        Me.lblResf18 = New System.Windows.Forms.Label
        Me.lblResf19 = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.lblResf16 = New System.Windows.Forms.Label
        Me.lblResf17 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.btnCalc = New System.Windows.Forms.Button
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
        Me.mnuTool = New System.Windows.Forms.MenuItem
        Me.mnuHiBar = New System.Windows.Forms.MenuItem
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblDatf3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.lblDatf2 = New System.Windows.Forms.Label
        Me.lblDatf4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.chkMethod1 = New System.Windows.Forms.CheckBox
        Me.chkMethod0 = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtDati10 = New System.Windows.Forms.NumericUpDown
        Me.txtDati11 = New System.Windows.Forms.NumericUpDown
        Me.txtDati9 = New System.Windows.Forms.NumericUpDown
        Me.txtDati8 = New System.Windows.Forms.NumericUpDown
        Me.txtDati7 = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.cboBar2 = New System.Windows.Forms.ComboBox
        Me.txtDati4 = New System.Windows.Forms.NumericUpDown
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.txtDati6 = New System.Windows.Forms.NumericUpDown
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.lblDatf0 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDatf1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblDatf5 = New System.Windows.Forms.Label
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.lblDatf11 = New System.Windows.Forms.Label
        Me.chkLd1 = New System.Windows.Forms.CheckBox
        Me.lblDatf6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblDatf9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDatf9 = New System.Windows.Forms.TextBox
        Me.chkGamma = New System.Windows.Forms.CheckBox
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtDati10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp2.SuspendLayout()
        Me.TabPageInp3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(8, 64)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(316, 388)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.Panel2)
        Me.TabPageResult.Controls.Add(Me.Panel1)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(308, 363)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lblResf23)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.lblResf22)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.lblResf13)
        Me.Panel2.Controls.Add(Me.lblResf21)
        Me.Panel2.Controls.Add(Me.lblResf14)
        Me.Panel2.Controls.Add(Me.lblResf20)
        Me.Panel2.Controls.Add(Me.lblResf18)
        Me.Panel2.Controls.Add(Me.lblResf19)
        Me.Panel2.Controls.Add(Me.lblResf15)
        Me.Panel2.Controls.Add(Me.lblResf16)
        Me.Panel2.Controls.Add(Me.lblResf17)
        Me.Panel2.Location = New System.Drawing.Point(8, 180)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(296, 148)
        Me.Panel2.TabIndex = 5
        '
        'lblResf23
        '
        Me.lblResf23.BackColor = System.Drawing.Color.White
        Me.lblResf23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf23.Location = New System.Drawing.Point(204, 128)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(80, 16)
        Me.lblResf23.TabIndex = 74
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(4, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(196, 16)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "カットオフ筋が不要となる位置 (mm)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResf22
        '
        Me.lblResf22.BackColor = System.Drawing.Color.White
        Me.lblResf22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf22.Location = New System.Drawing.Point(204, 108)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(80, 16)
        Me.lblResf22.TabIndex = 72
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label50
        '
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label50.ForeColor = System.Drawing.Color.Green
        Me.Label50.Location = New System.Drawing.Point(64, 108)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(52, 16)
        Me.Label50.TabIndex = 11
        Me.Label50.Text = "τy"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label49.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Green
        Me.Label49.Location = New System.Drawing.Point(64, 88)
        Me.Label49.Name = "Label49"
        Me.Label49.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label49.Size = New System.Drawing.Size(52, 16)
        Me.Label49.TabIndex = 10
        Me.Label49.Text = "ld"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.ForeColor = System.Drawing.Color.Green
        Me.Label48.Location = New System.Drawing.Point(4, 88)
        Me.Label48.Name = "Label48"
        Me.Label48.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label48.Size = New System.Drawing.Size(56, 36)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "通し筋"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Green
        Me.Label47.Location = New System.Drawing.Point(64, 68)
        Me.Label47.Name = "Label47"
        Me.Label47.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label47.Size = New System.Drawing.Size(52, 16)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "必要ld"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(64, 48)
        Me.Label45.Name = "Label45"
        Me.Label45.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label45.Size = New System.Drawing.Size(52, 16)
        Me.Label45.TabIndex = 7
        Me.Label45.Text = "τy"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.ForeColor = System.Drawing.Color.Green
        Me.Label44.Location = New System.Drawing.Point(4, 48)
        Me.Label44.Name = "Label44"
        Me.Label44.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Size = New System.Drawing.Size(56, 36)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "カットオフ筋"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(4, 28)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(112, 16)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "K"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label43.ForeColor = System.Drawing.Color.Green
        Me.Label43.Location = New System.Drawing.Point(204, 4)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(80, 20)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "端部2段筋"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label42.ForeColor = System.Drawing.Color.Green
        Me.Label42.Location = New System.Drawing.Point(120, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(80, 20)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "端部1段筋"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(4, 4)
        Me.Label41.Name = "Label41"
        Me.Label41.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label41.Size = New System.Drawing.Size(112, 20)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "安全性の確保"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.White
        Me.lblResf13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf13.Location = New System.Drawing.Point(120, 28)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(80, 16)
        Me.lblResf13.TabIndex = 55
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.White
        Me.lblResf21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf21.Location = New System.Drawing.Point(204, 88)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(80, 16)
        Me.lblResf21.TabIndex = 71
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.White
        Me.lblResf14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf14.Location = New System.Drawing.Point(120, 48)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(80, 16)
        Me.lblResf14.TabIndex = 56
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.White
        Me.lblResf20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf20.Location = New System.Drawing.Point(204, 68)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(80, 16)
        Me.lblResf20.TabIndex = 69
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.White
        Me.lblResf18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf18.Location = New System.Drawing.Point(204, 28)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(80, 16)
        Me.lblResf18.TabIndex = 70
        Me.lblResf18.Text = "18"
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.White
        Me.lblResf19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf19.Location = New System.Drawing.Point(204, 48)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(80, 16)
        Me.lblResf19.TabIndex = 67
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.White
        Me.lblResf15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf15.Location = New System.Drawing.Point(120, 68)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(80, 16)
        Me.lblResf15.TabIndex = 57
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.White
        Me.lblResf16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf16.Location = New System.Drawing.Point(120, 88)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(80, 16)
        Me.lblResf16.TabIndex = 68
        Me.lblResf16.Text = "16"
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.White
        Me.lblResf17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf17.Location = New System.Drawing.Point(120, 108)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(80, 16)
        Me.lblResf17.TabIndex = 66
        Me.lblResf17.Text = "17"
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.lblResf12)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.lblResf0)
        Me.Panel1.Controls.Add(Me.lblResf1)
        Me.Panel1.Controls.Add(Me.lblResf2)
        Me.Panel1.Controls.Add(Me.lblResf3)
        Me.Panel1.Controls.Add(Me.lblResf4)
        Me.Panel1.Controls.Add(Me.lblResf5)
        Me.Panel1.Controls.Add(Me.lblResf6)
        Me.Panel1.Controls.Add(Me.lblResf7)
        Me.Panel1.Controls.Add(Me.lblResf8)
        Me.Panel1.Controls.Add(Me.lblResf9)
        Me.Panel1.Controls.Add(Me.lblResf10)
        Me.Panel1.Controls.Add(Me.lblResf11)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 168)
        Me.Panel1.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(4, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 16)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "カットオフ筋が不要となる位置 (mm)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label40.ForeColor = System.Drawing.Color.Green
        Me.Label40.Location = New System.Drawing.Point(64, 88)
        Me.Label40.Name = "Label40"
        Me.Label40.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label40.Size = New System.Drawing.Size(52, 16)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "σt"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label39.ForeColor = System.Drawing.Color.Green
        Me.Label39.Location = New System.Drawing.Point(64, 128)
        Me.Label39.Name = "Label39"
        Me.Label39.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label39.Size = New System.Drawing.Size(52, 16)
        Me.Label39.TabIndex = 9
        Me.Label39.Text = "τa2"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Green
        Me.Label38.Location = New System.Drawing.Point(64, 108)
        Me.Label38.Name = "Label38"
        Me.Label38.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label38.Size = New System.Drawing.Size(52, 16)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "ld"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.ForeColor = System.Drawing.Color.Green
        Me.Label37.Location = New System.Drawing.Point(4, 88)
        Me.Label37.Name = "Label37"
        Me.Label37.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label37.Size = New System.Drawing.Size(56, 56)
        Me.Label37.TabIndex = 7
        Me.Label37.Text = "通し筋"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label36.ForeColor = System.Drawing.Color.Green
        Me.Label36.Location = New System.Drawing.Point(64, 28)
        Me.Label36.Name = "Label36"
        Me.Label36.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label36.Size = New System.Drawing.Size(52, 16)
        Me.Label36.TabIndex = 6
        Me.Label36.Text = "σt"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Green
        Me.Label35.Location = New System.Drawing.Point(64, 68)
        Me.Label35.Name = "Label35"
        Me.Label35.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label35.Size = New System.Drawing.Size(52, 16)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "必要ld"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.ForeColor = System.Drawing.Color.Green
        Me.Label34.Location = New System.Drawing.Point(64, 48)
        Me.Label34.Name = "Label34"
        Me.Label34.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label34.Size = New System.Drawing.Size(52, 16)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "τa2"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.ForeColor = System.Drawing.Color.Green
        Me.Label33.Location = New System.Drawing.Point(4, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Size = New System.Drawing.Size(56, 56)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "カットオフ筋"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(4, 4)
        Me.Label32.Name = "Label32"
        Me.Label32.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label32.Size = New System.Drawing.Size(112, 20)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "損傷制御"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.White
        Me.lblResf12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf12.Location = New System.Drawing.Point(204, 148)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(80, 16)
        Me.lblResf12.TabIndex = 53
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.ForeColor = System.Drawing.Color.Green
        Me.Label31.Location = New System.Drawing.Point(204, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 20)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "端部2段筋"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.ForeColor = System.Drawing.Color.Green
        Me.Label30.Location = New System.Drawing.Point(120, 4)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 20)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "端部1段筋"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf0.Location = New System.Drawing.Point(120, 28)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(80, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf1.Location = New System.Drawing.Point(120, 48)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(80, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf2.Location = New System.Drawing.Point(120, 68)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(80, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf3.Location = New System.Drawing.Point(120, 88)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(80, 16)
        Me.lblResf3.TabIndex = 46
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf4.Location = New System.Drawing.Point(120, 108)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(80, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf5.Location = New System.Drawing.Point(120, 128)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(80, 16)
        Me.lblResf5.TabIndex = 47
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf6.Location = New System.Drawing.Point(204, 28)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(80, 16)
        Me.lblResf6.TabIndex = 52
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf7.Location = New System.Drawing.Point(204, 48)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(80, 16)
        Me.lblResf7.TabIndex = 48
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf8.Location = New System.Drawing.Point(204, 68)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(80, 16)
        Me.lblResf8.TabIndex = 51
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.White
        Me.lblResf9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf9.Location = New System.Drawing.Point(204, 88)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(80, 16)
        Me.lblResf9.TabIndex = 49
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.White
        Me.lblResf10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf10.Location = New System.Drawing.Point(204, 108)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(80, 16)
        Me.lblResf10.TabIndex = 54
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.White
        Me.lblResf11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf11.Location = New System.Drawing.Point(204, 128)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(80, 16)
        Me.lblResf11.TabIndex = 50
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(212, 332)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算 (F5)"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuTool, Me.mnuHelp})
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
        'mnuTool
        '
        Me.mnuTool.Index = 3
        Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHiBar})
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuHiBar
        '
        Me.mnuHiBar.Index = 0
        Me.mnuHiBar.Text = "高強度せん断補強筋の定義(&H)..."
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
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Location = New System.Drawing.Point(332, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(296, 388)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Controls.Add(Me.chkMethod1)
        Me.TabPageInp1.Controls.Add(Me.chkMethod0)
        Me.TabPageInp1.Controls.Add(Me.Label28)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.txtDatf0)
        Me.TabPageInp1.Controls.Add(Me.lblDatf0)
        Me.TabPageInp1.Controls.Add(Me.txtDatf1)
        Me.TabPageInp1.Controls.Add(Me.Label1)
        Me.TabPageInp1.Controls.Add(Me.lblDatf1)
        Me.TabPageInp1.Controls.Add(Me.Label2)
        Me.TabPageInp1.Controls.Add(Me.txtDatf5)
        Me.TabPageInp1.Controls.Add(Me.Label22)
        Me.TabPageInp1.Controls.Add(Me.lblDatf5)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(288, 363)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblDatf3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtDatf2)
        Me.GroupBox2.Controls.Add(Me.txtDatf3)
        Me.GroupBox2.Controls.Add(Me.lblDatf2)
        Me.GroupBox2.Controls.Add(Me.lblDatf4)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtDatf4)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 252)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(272, 72)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "存在応力（損傷制御の場合）"
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(148, 24)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(48, 12)
        Me.lblDatf3.TabIndex = 3
        Me.lblDatf3.Text = "中央 ML"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(112, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "kN・m"
        '
        'txtDatf2
        '
        Me.txtDatf2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(64, 20)
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf2.TabIndex = 1
        Me.txtDatf2.Text = "Datf2"
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3
        '
        Me.txtDatf3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(200, 20)
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3.TabIndex = 4
        Me.txtDatf3.Text = "Datf3"
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(12, 24)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(48, 12)
        Me.lblDatf2.TabIndex = 0
        Me.lblDatf2.Text = "端部 ML"
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(12, 48)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(49, 12)
        Me.lblDatf4.TabIndex = 5
        Me.lblDatf4.Text = "端部 ME"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(112, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 12)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "kN・m"
        '
        'txtDatf4
        '
        Me.txtDatf4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(64, 44)
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4.TabIndex = 6
        Me.txtDatf4.Text = "Datf4"
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkMethod1
        '
        Me.chkMethod1.AutoSize = True
        Me.chkMethod1.Location = New System.Drawing.Point(152, 8)
        Me.chkMethod1.Name = "chkMethod1"
        Me.chkMethod1.Size = New System.Drawing.Size(94, 16)
        Me.chkMethod1.TabIndex = 2
        Me.chkMethod1.Text = "安全性の確保"
        Me.chkMethod1.UseVisualStyleBackColor = True
        '
        'chkMethod0
        '
        Me.chkMethod0.AutoSize = True
        Me.chkMethod0.Location = New System.Drawing.Point(72, 8)
        Me.chkMethod0.Name = "chkMethod0"
        Me.chkMethod0.Size = New System.Drawing.Size(72, 16)
        Me.chkMethod0.TabIndex = 1
        Me.chkMethod0.Text = "損傷制御"
        Me.chkMethod0.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 12)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "検討内容"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtDati10)
        Me.GroupBox1.Controls.Add(Me.txtDati11)
        Me.GroupBox1.Controls.Add(Me.txtDati9)
        Me.GroupBox1.Controls.Add(Me.txtDati8)
        Me.GroupBox1.Controls.Add(Me.txtDati7)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDati0)
        Me.GroupBox1.Controls.Add(Me.cboBar1)
        Me.GroupBox1.Controls.Add(Me.txtDati3)
        Me.GroupBox1.Controls.Add(Me.txtDati2)
        Me.GroupBox1.Controls.Add(Me.txtDati1)
        Me.GroupBox1.Controls.Add(Me.cboBar2)
        Me.GroupBox1.Controls.Add(Me.txtDati4)
        Me.GroupBox1.Controls.Add(Me.txtDati5)
        Me.GroupBox1.Controls.Add(Me.txtDati6)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 156)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "配筋"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(180, 104)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 12)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "本数-間隔"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(224, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "二段筋"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(180, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 12)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "一段筋"
        '
        'txtDati10
        '
        Me.txtDati10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati10.Location = New System.Drawing.Point(180, 124)
        Me.txtDati10.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati10.Name = "txtDati10"
        Me.txtDati10.Size = New System.Drawing.Size(32, 20)
        Me.txtDati10.TabIndex = 24
        Me.txtDati10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati10.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati11
        '
        Me.txtDati11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati11.Location = New System.Drawing.Point(216, 124)
        Me.txtDati11.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati11.Name = "txtDati11"
        Me.txtDati11.Size = New System.Drawing.Size(48, 20)
        Me.txtDati11.TabIndex = 25
        Me.txtDati11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati11.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'txtDati9
        '
        Me.txtDati9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati9.Location = New System.Drawing.Point(224, 76)
        Me.txtDati9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati9.Name = "txtDati9"
        Me.txtDati9.Size = New System.Drawing.Size(40, 20)
        Me.txtDati9.TabIndex = 17
        Me.txtDati9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati8
        '
        Me.txtDati8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati8.Location = New System.Drawing.Point(180, 76)
        Me.txtDati8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati8.Name = "txtDati8"
        Me.txtDati8.Size = New System.Drawing.Size(40, 20)
        Me.txtDati8.TabIndex = 16
        Me.txtDati8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati8.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati7
        '
        Me.txtDati7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati7.Location = New System.Drawing.Point(224, 52)
        Me.txtDati7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati7.Name = "txtDati7"
        Me.txtDati7.Size = New System.Drawing.Size(40, 20)
        Me.txtDati7.TabIndex = 15
        Me.txtDati7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(88, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 12)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "本数-間隔"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(68, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "下"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(68, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "上"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(132, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 12)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "二段筋"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(88, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "一段筋"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 12)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "ST."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "主筋"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(200, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "中央"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "端部"
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.Location = New System.Drawing.Point(88, 52)
        Me.txtDati0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(40, 20)
        Me.txtDati0.TabIndex = 9
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati0.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Location = New System.Drawing.Point(12, 52)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(52, 20)
        Me.cboBar1.TabIndex = 7
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(132, 76)
        Me.txtDati3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(40, 20)
        Me.txtDati3.TabIndex = 13
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati2
        '
        Me.txtDati2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati2.Location = New System.Drawing.Point(88, 76)
        Me.txtDati2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.Size = New System.Drawing.Size(40, 20)
        Me.txtDati2.TabIndex = 12
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(132, 52)
        Me.txtDati1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(40, 20)
        Me.txtDati1.TabIndex = 10
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboBar2
        '
        Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar2.Location = New System.Drawing.Point(12, 124)
        Me.cboBar2.Name = "cboBar2"
        Me.cboBar2.Size = New System.Drawing.Size(52, 20)
        Me.cboBar2.TabIndex = 21
        '
        'txtDati4
        '
        Me.txtDati4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati4.Location = New System.Drawing.Point(88, 124)
        Me.txtDati4.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.Size = New System.Drawing.Size(32, 20)
        Me.txtDati4.TabIndex = 22
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati4.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(124, 124)
        Me.txtDati5.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(48, 20)
        Me.txtDati5.TabIndex = 23
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati5.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'txtDati6
        '
        Me.txtDati6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati6.Location = New System.Drawing.Point(180, 52)
        Me.txtDati6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati6.Name = "txtDati6"
        Me.txtDati6.Size = New System.Drawing.Size(40, 20)
        Me.txtDati6.TabIndex = 14
        Me.txtDati6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati6.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDatf0
        '
        Me.txtDatf0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(72, 32)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf0.TabIndex = 4
        Me.txtDatf0.Text = "Datf0"
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf0
        '
        Me.lblDatf0.AutoSize = True
        Me.lblDatf0.Location = New System.Drawing.Point(12, 36)
        Me.lblDatf0.Name = "lblDatf0"
        Me.lblDatf0.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf0.TabIndex = 3
        Me.lblDatf0.Text = "梁断面 B"
        '
        'txtDatf1
        '
        Me.txtDatf1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(172, 32)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf1.TabIndex = 7
        Me.txtDatf1.Text = "Datf1"
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(120, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "mm"
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(154, 36)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf1.TabIndex = 6
        Me.lblDatf1.Text = "D"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(220, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "mm"
        '
        'txtDatf5
        '
        Me.txtDatf5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(72, 60)
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf5.TabIndex = 10
        Me.txtDatf5.Text = "Datf5"
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(120, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 12)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "m"
        '
        'lblDatf5
        '
        Me.lblDatf5.AutoSize = True
        Me.lblDatf5.Location = New System.Drawing.Point(12, 64)
        Me.lblDatf5.Name = "lblDatf5"
        Me.lblDatf5.Size = New System.Drawing.Size(55, 12)
        Me.lblDatf5.TabIndex = 9
        Me.lblDatf5.Text = "内のり長さ"
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.txtDatf11)
        Me.TabPageInp2.Controls.Add(Me.lblDatf11)
        Me.TabPageInp2.Controls.Add(Me.chkLd1)
        Me.TabPageInp2.Controls.Add(Me.lblDatf6)
        Me.TabPageInp2.Controls.Add(Me.Label10)
        Me.TabPageInp2.Controls.Add(Me.txtDatf6)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(288, 363)
        Me.TabPageInp2.TabIndex = 3
        Me.TabPageInp2.Text = "補助設定"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.Location = New System.Drawing.Point(208, 64)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf11.TabIndex = 5
        Me.txtDatf11.Text = "Datf11"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf11
        '
        Me.lblDatf11.AutoSize = True
        Me.lblDatf11.Location = New System.Drawing.Point(12, 68)
        Me.lblDatf11.Name = "lblDatf11"
        Me.lblDatf11.Size = New System.Drawing.Size(190, 12)
        Me.lblDatf11.TabIndex = 4
        Me.lblDatf11.Text = "梁の My の割増係数（安全性の確保）"
        '
        'chkLd1
        '
        Me.chkLd1.AutoSize = True
        Me.chkLd1.Location = New System.Drawing.Point(12, 12)
        Me.chkLd1.Name = "chkLd1"
        Me.chkLd1.Size = New System.Drawing.Size(242, 16)
        Me.chkLd1.TabIndex = 0
        Me.chkLd1.Text = "端部のカットオフ筋の長さはは「L/4+15d」とする"
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(28, 36)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(122, 12)
        Me.lblDatf6.TabIndex = 1
        Me.lblDatf6.Text = "端部のカットオフ筋の長さ"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(204, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 12)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "mm"
        '
        'txtDatf6
        '
        Me.txtDatf6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(156, 32)
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf6.TabIndex = 2
        Me.txtDatf6.Text = "Datf6"
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.Label11)
        Me.TabPageInp3.Controls.Add(Me.Label29)
        Me.TabPageInp3.Controls.Add(Me.lblDatf9)
        Me.TabPageInp3.Controls.Add(Me.Label12)
        Me.TabPageInp3.Controls.Add(Me.txtDatf9)
        Me.TabPageInp3.Controls.Add(Me.chkGamma)
        Me.TabPageInp3.Controls.Add(Me.cboFc)
        Me.TabPageInp3.Controls.Add(Me.Label13)
        Me.TabPageInp3.Controls.Add(Me.LinkBarMat)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(288, 363)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "使用材料"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(180, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "mm"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Location = New System.Drawing.Point(16, 60)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(220, 12)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "注） コンクリート強度は直接入力も可能です。"
        '
        'lblDatf9
        '
        Me.lblDatf9.AutoSize = True
        Me.lblDatf9.Location = New System.Drawing.Point(16, 88)
        Me.lblDatf9.Name = "lblDatf9"
        Me.lblDatf9.Size = New System.Drawing.Size(108, 12)
        Me.lblDatf9.TabIndex = 5
        Me.lblDatf9.Text = "スタラップ筋のかぶり厚"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(196, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "N/mm2"
        '
        'txtDatf9
        '
        Me.txtDatf9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(128, 84)
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf9.TabIndex = 6
        Me.txtDatf9.Text = "Datf9"
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkGamma
        '
        Me.chkGamma.Location = New System.Drawing.Point(32, 36)
        Me.chkGamma.Name = "chkGamma"
        Me.chkGamma.Size = New System.Drawing.Size(144, 16)
        Me.chkGamma.TabIndex = 3
        Me.chkGamma.Text = "軽量コンクリートを使用"
        '
        'cboFc
        '
        Me.cboFc.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboFc.Items.AddRange(New Object() {"18", "21", "24"})
        Me.cboFc.Location = New System.Drawing.Point(128, 8)
        Me.cboFc.Name = "cboFc"
        Me.cboFc.Size = New System.Drawing.Size(64, 21)
        Me.cboFc.TabIndex = 1
        Me.cboFc.Text = "21"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "コンクリート強度 Fc"
        '
        'LinkBarMat
        '
        Me.LinkBarMat.Location = New System.Drawing.Point(16, 116)
        Me.LinkBarMat.Name = "LinkBarMat"
        Me.LinkBarMat.Size = New System.Drawing.Size(148, 20)
        Me.LinkBarMat.TabIndex = 8
        Me.LinkBarMat.TabStop = True
        Me.LinkBarMat.Text = "径ごとに鉄筋材料を指定する"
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
        'frmBeamF
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(638, 463)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.Controls.Add(Me.TabResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBeamF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "梁筋の付着の検定（新規）"
        Me.TabResult.ResumeLayout(False)
        Me.TabPageResult.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.TabInp.ResumeLayout(False)
        Me.TabPageInp1.ResumeLayout(False)
        Me.TabPageInp1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtDati10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
