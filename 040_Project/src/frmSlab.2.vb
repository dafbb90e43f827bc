Option Strict Off
Option Explicit On
Partial Public Class frmSlab
	Inherits System.Windows.Forms.Form
#Region "デザイナーで生成されたコード"

<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSlab))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.TabResult = New System.Windows.Forms.TabControl
		Me.TabPageResult = New System.Windows.Forms.TabPage
		Me.LinkBar1 = New System.Windows.Forms.LinkLabel
		Me.LinkBar2 = New System.Windows.Forms.LinkLabel
		Me.btnCalc = New System.Windows.Forms.Button
		Me.PanelResult2 = New System.Windows.Forms.Panel
		Me.lblResf27 = New System.Windows.Forms.Label
		Me.lblResf26 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.lblResf25 = New System.Windows.Forms.Label
		Me.lblResf24 = New System.Windows.Forms.Label
		Me.Label51 = New System.Windows.Forms.Label
		Me.Label50 = New System.Windows.Forms.Label
		Me.PanelResult1 = New System.Windows.Forms.Panel
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label49 = New System.Windows.Forms.Label
		Me.Label48 = New System.Windows.Forms.Label
		Me.Label47 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label44 = New System.Windows.Forms.Label
		Me.Label43 = New System.Windows.Forms.Label
		Me.Label42 = New System.Windows.Forms.Label
		Me.Label41 = New System.Windows.Forms.Label
		Me.lblResf23 = New System.Windows.Forms.Label
		Me.lblResf22 = New System.Windows.Forms.Label
		Me.lblResf21 = New System.Windows.Forms.Label
		Me.lblResf20 = New System.Windows.Forms.Label
		Me.lblResf19 = New System.Windows.Forms.Label
		Me.lblResf18 = New System.Windows.Forms.Label
		Me.lblResf17 = New System.Windows.Forms.Label
		Me.lblResf16 = New System.Windows.Forms.Label
		Me.lblResf15 = New System.Windows.Forms.Label
		Me.lblResf14 = New System.Windows.Forms.Label
		Me.lblResf13 = New System.Windows.Forms.Label
		Me.lblResf12 = New System.Windows.Forms.Label
		Me.lblResf11 = New System.Windows.Forms.Label
		Me.lblResf10 = New System.Windows.Forms.Label
		Me.lblResf9 = New System.Windows.Forms.Label
		Me.lblResf8 = New System.Windows.Forms.Label
		Me.lblResf7 = New System.Windows.Forms.Label
		Me.lblResf6 = New System.Windows.Forms.Label
		Me.lblResf5 = New System.Windows.Forms.Label
		Me.lblResf4 = New System.Windows.Forms.Label
		Me.lblResf3 = New System.Windows.Forms.Label
		Me.lblResf2 = New System.Windows.Forms.Label
		Me.lblResf1 = New System.Windows.Forms.Label
		Me.lblResf0 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.PanelBar = New System.Windows.Forms.Panel
		Me.LinkBarClose = New System.Windows.Forms.LinkLabel
		Me.LinkBarOK = New System.Windows.Forms.LinkLabel
		Me.cboBarPitch3 = New System.Windows.Forms.ComboBox
		Me.cboBarPitch2 = New System.Windows.Forms.ComboBox
		Me.cboBarPitch1 = New System.Windows.Forms.ComboBox
		Me.cboBarPitch0 = New System.Windows.Forms.ComboBox
		Me.cboBarKei3 = New System.Windows.Forms.ComboBox
		Me.cboBarKei2 = New System.Windows.Forms.ComboBox
		Me.cboBarKei1 = New System.Windows.Forms.ComboBox
		Me.cboBarKei0 = New System.Windows.Forms.ComboBox
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
		Me.mnuFile = New System.Windows.Forms.MenuItem
		Me.mnuNew = New System.Windows.Forms.MenuItem
		Me.mnuOpen = New System.Windows.Forms.MenuItem
		Me.mnuName = New System.Windows.Forms.MenuItem
		Me.mnuSave = New System.Windows.Forms.MenuItem
		Me.mnuNameOld = New System.Windows.Forms.MenuItem
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuOpenZip = New System.Windows.Forms.MenuItem
		Me.MenuItem6 = New System.Windows.Forms.MenuItem
		Me.mnuExpXml = New System.Windows.Forms.MenuItem
		Me.mnuImpXML = New System.Windows.Forms.MenuItem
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
		Me.mnuBar = New System.Windows.Forms.MenuItem
		Me.mnuUserMat = New System.Windows.Forms.MenuItem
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
		Me.txtDatf7 = New System.Windows.Forms.TextBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.txtDatf6 = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.cboChuo = New System.Windows.Forms.ComboBox
		Me.cboTanbu = New System.Windows.Forms.ComboBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.cboLoad = New System.Windows.Forms.ComboBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.cboBound = New System.Windows.Forms.ComboBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtDatf5 = New System.Windows.Forms.TextBox
		Me.txtDatf4 = New System.Windows.Forms.TextBox
		Me.txtDatf3 = New System.Windows.Forms.TextBox
		Me.txtDatf2 = New System.Windows.Forms.TextBox
		Me.lblDatf5 = New System.Windows.Forms.Label
		Me.lblDatf4 = New System.Windows.Forms.Label
		Me.lblDatf3 = New System.Windows.Forms.Label
		Me.lblDatf2 = New System.Windows.Forms.Label
		Me.txtDatf1 = New System.Windows.Forms.TextBox
		Me.txtDatf0 = New System.Windows.Forms.TextBox
		Me.lblDatf1 = New System.Windows.Forms.Label
		Me.lblDatf0 = New System.Windows.Forms.Label
		Me.TabPageInp2 = New System.Windows.Forms.TabPage
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.LinkBarMat = New System.Windows.Forms.LinkLabel
		Me.cboGamma = New System.Windows.Forms.ComboBox
		Me.cboFc = New System.Windows.Forms.ComboBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
		Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
		Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
		Me.mnuSaveZip = New System.Windows.Forms.MenuItem
		Me.TabResult.SuspendLayout()
		Me.TabPageResult.SuspendLayout()
		Me.PanelResult2.SuspendLayout()
		Me.PanelResult1.SuspendLayout()
		Me.PanelBar.SuspendLayout()
		Me.PanelTool1.SuspendLayout()
		Me.PanelTool2.SuspendLayout()
		Me.PanelTool3.SuspendLayout()
		Me.TabInp.SuspendLayout()
		Me.TabPageInp1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.TabPageInp2.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabResult
		'
		Me.TabResult.Controls.Add(Me.TabPageResult)
		Me.TabResult.Location = New System.Drawing.Point(8, 64)
		Me.TabResult.Name = "TabResult"
		Me.TabResult.SelectedIndex = 0
		Me.TabResult.Size = New System.Drawing.Size(348, 312)
		Me.TabResult.TabIndex = 1
		Me.TabResult.TabStop = False
		'
		'TabPageResult
		'
		Me.TabPageResult.Controls.Add(Me.LinkBar1)
		Me.TabPageResult.Controls.Add(Me.LinkBar2)
		Me.TabPageResult.Controls.Add(Me.btnCalc)
		Me.TabPageResult.Controls.Add(Me.PanelResult2)
		Me.TabPageResult.Controls.Add(Me.PanelResult1)
		Me.TabPageResult.Controls.Add(Me.PanelBar)
		Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
		Me.TabPageResult.Name = "TabPageResult"
		Me.TabPageResult.Size = New System.Drawing.Size(340, 287)
		Me.TabPageResult.TabIndex = 0
		Me.TabPageResult.Text = "計算結果"
		Me.TabPageResult.UseVisualStyleBackColor = True
		'
		'LinkBar1
		'
		Me.LinkBar1.Location = New System.Drawing.Point(104, 260)
		Me.LinkBar1.Name = "LinkBar1"
		Me.LinkBar1.Size = New System.Drawing.Size(132, 16)
		Me.LinkBar1.TabIndex = 1
		Me.LinkBar1.TabStop = True
		Me.LinkBar1.Text = "検定比の一覧を表示する"
		'
		'LinkBar2
		'
		Me.LinkBar2.Location = New System.Drawing.Point(16, 260)
		Me.LinkBar2.Name = "LinkBar2"
		Me.LinkBar2.Size = New System.Drawing.Size(88, 16)
		Me.LinkBar2.TabIndex = 2
		Me.LinkBar2.TabStop = True
		Me.LinkBar2.Text = "配筋を変更する"
		'
		'btnCalc
		'
		Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnCalc.Location = New System.Drawing.Point(244, 256)
		Me.btnCalc.Name = "btnCalc"
		Me.btnCalc.Size = New System.Drawing.Size(88, 24)
		Me.btnCalc.TabIndex = 0
		Me.btnCalc.Text = "計算 (F5)"
		'
		'PanelResult2
		'
		Me.PanelResult2.BackColor = System.Drawing.Color.White
		Me.PanelResult2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PanelResult2.Controls.Add(Me.lblResf27)
		Me.PanelResult2.Controls.Add(Me.lblResf26)
		Me.PanelResult2.Controls.Add(Me.Label18)
		Me.PanelResult2.Controls.Add(Me.Label17)
		Me.PanelResult2.Controls.Add(Me.lblResf25)
		Me.PanelResult2.Controls.Add(Me.lblResf24)
		Me.PanelResult2.Controls.Add(Me.Label51)
		Me.PanelResult2.Controls.Add(Me.Label50)
		Me.PanelResult2.Location = New System.Drawing.Point(8, 192)
		Me.PanelResult2.Name = "PanelResult2"
		Me.PanelResult2.Size = New System.Drawing.Size(328, 56)
		Me.PanelResult2.TabIndex = 1
		'
		'lblResf27
		'
		Me.lblResf27.BackColor = System.Drawing.Color.White
		Me.lblResf27.Location = New System.Drawing.Point(112, 36)
		Me.lblResf27.Name = "lblResf27"
		Me.lblResf27.Size = New System.Drawing.Size(200, 16)
		Me.lblResf27.TabIndex = 44
		Me.lblResf27.Text = "27"
		'
		'lblResf26
		'
		Me.lblResf26.BackColor = System.Drawing.Color.White
		Me.lblResf26.Location = New System.Drawing.Point(168, 20)
		Me.lblResf26.Name = "lblResf26"
		Me.lblResf26.Size = New System.Drawing.Size(144, 16)
		Me.lblResf26.TabIndex = 43
		Me.lblResf26.Text = "26"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.Color.White
		Me.Label18.ForeColor = System.Drawing.Color.Green
		Me.Label18.Location = New System.Drawing.Point(176, 4)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(45, 12)
		Me.Label18.TabIndex = 42
		Me.Label18.Text = "t / Lx ="
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.Color.White
		Me.Label17.ForeColor = System.Drawing.Color.Green
		Me.Label17.Location = New System.Drawing.Point(12, 36)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(95, 12)
		Me.Label17.TabIndex = 41
		Me.Label17.Text = "最大変位量 (mm)"
		'
		'lblResf25
		'
		Me.lblResf25.BackColor = System.Drawing.Color.White
		Me.lblResf25.Location = New System.Drawing.Point(228, 4)
		Me.lblResf25.Name = "lblResf25"
		Me.lblResf25.Size = New System.Drawing.Size(84, 16)
		Me.lblResf25.TabIndex = 40
		Me.lblResf25.Text = "25"
		'
		'lblResf24
		'
		Me.lblResf24.BackColor = System.Drawing.Color.White
		Me.lblResf24.Location = New System.Drawing.Point(116, 4)
		Me.lblResf24.Name = "lblResf24"
		Me.lblResf24.Size = New System.Drawing.Size(56, 16)
		Me.lblResf24.TabIndex = 39
		Me.lblResf24.Text = "24"
		'
		'Label51
		'
		Me.Label51.AutoSize = True
		Me.Label51.BackColor = System.Drawing.Color.White
		Me.Label51.ForeColor = System.Drawing.Color.Green
		Me.Label51.Location = New System.Drawing.Point(12, 20)
		Me.Label51.Name = "Label51"
		Me.Label51.Size = New System.Drawing.Size(147, 12)
		Me.Label51.TabIndex = 38
		Me.Label51.Text = "最大せん断応力度 (N/mm2)"
		'
		'Label50
		'
		Me.Label50.AutoSize = True
		Me.Label50.BackColor = System.Drawing.Color.White
		Me.Label50.ForeColor = System.Drawing.Color.Green
		Me.Label50.Location = New System.Drawing.Point(12, 4)
		Me.Label50.Name = "Label50"
		Me.Label50.Size = New System.Drawing.Size(97, 12)
		Me.Label50.TabIndex = 37
		Me.Label50.Text = "必要スラブ厚 (mm)"
		'
		'PanelResult1
		'
		Me.PanelResult1.BackColor = System.Drawing.SystemColors.Control
		Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PanelResult1.Controls.Add(Me.Label20)
		Me.PanelResult1.Controls.Add(Me.Label49)
		Me.PanelResult1.Controls.Add(Me.Label48)
		Me.PanelResult1.Controls.Add(Me.Label47)
		Me.PanelResult1.Controls.Add(Me.Label46)
		Me.PanelResult1.Controls.Add(Me.Label45)
		Me.PanelResult1.Controls.Add(Me.Label44)
		Me.PanelResult1.Controls.Add(Me.Label43)
		Me.PanelResult1.Controls.Add(Me.Label42)
		Me.PanelResult1.Controls.Add(Me.Label41)
		Me.PanelResult1.Controls.Add(Me.lblResf23)
		Me.PanelResult1.Controls.Add(Me.lblResf22)
		Me.PanelResult1.Controls.Add(Me.lblResf21)
		Me.PanelResult1.Controls.Add(Me.lblResf20)
		Me.PanelResult1.Controls.Add(Me.lblResf19)
		Me.PanelResult1.Controls.Add(Me.lblResf18)
		Me.PanelResult1.Controls.Add(Me.lblResf17)
		Me.PanelResult1.Controls.Add(Me.lblResf16)
		Me.PanelResult1.Controls.Add(Me.lblResf15)
		Me.PanelResult1.Controls.Add(Me.lblResf14)
		Me.PanelResult1.Controls.Add(Me.lblResf13)
		Me.PanelResult1.Controls.Add(Me.lblResf12)
		Me.PanelResult1.Controls.Add(Me.lblResf11)
		Me.PanelResult1.Controls.Add(Me.lblResf10)
		Me.PanelResult1.Controls.Add(Me.lblResf9)
		Me.PanelResult1.Controls.Add(Me.lblResf8)
		Me.PanelResult1.Controls.Add(Me.lblResf7)
		Me.PanelResult1.Controls.Add(Me.lblResf6)
		Me.PanelResult1.Controls.Add(Me.lblResf5)
		Me.PanelResult1.Controls.Add(Me.lblResf4)
		Me.PanelResult1.Controls.Add(Me.lblResf3)
		Me.PanelResult1.Controls.Add(Me.lblResf2)
		Me.PanelResult1.Controls.Add(Me.lblResf1)
		Me.PanelResult1.Controls.Add(Me.lblResf0)
		Me.PanelResult1.Controls.Add(Me.Label16)
		Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
		Me.PanelResult1.Name = "PanelResult1"
		Me.PanelResult1.Size = New System.Drawing.Size(328, 180)
		Me.PanelResult1.TabIndex = 0
		'
		'Label20
		'
		Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label20.Location = New System.Drawing.Point(8, 4)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(52, 16)
		Me.Label20.TabIndex = 34
		'
		'Label49
		'
		Me.Label49.BackColor = System.Drawing.SystemColors.Control
		Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label49.ForeColor = System.Drawing.Color.Green
		Me.Label49.Location = New System.Drawing.Point(8, 156)
		Me.Label49.Name = "Label49"
		Me.Label49.Size = New System.Drawing.Size(52, 16)
		Me.Label49.TabIndex = 33
		Me.Label49.Text = "検定比"
		Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label48
		'
		Me.Label48.BackColor = System.Drawing.SystemColors.Control
		Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label48.ForeColor = System.Drawing.Color.Green
		Me.Label48.Location = New System.Drawing.Point(8, 120)
		Me.Label48.Name = "Label48"
		Me.Label48.Size = New System.Drawing.Size(52, 32)
		Me.Label48.TabIndex = 32
		Me.Label48.Text = "下端筋"
		Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label47
		'
		Me.Label47.BackColor = System.Drawing.SystemColors.Control
		Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label47.ForeColor = System.Drawing.Color.Green
		Me.Label47.Location = New System.Drawing.Point(8, 84)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(52, 32)
		Me.Label47.TabIndex = 31
		Me.Label47.Text = "上端筋"
		Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label46
		'
		Me.Label46.BackColor = System.Drawing.SystemColors.Control
		Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label46.ForeColor = System.Drawing.Color.Green
		Me.Label46.Location = New System.Drawing.Point(8, 64)
		Me.Label46.Name = "Label46"
		Me.Label46.Size = New System.Drawing.Size(52, 16)
		Me.Label46.TabIndex = 30
		Me.Label46.Text = "Q"
		Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label45
		'
		Me.Label45.BackColor = System.Drawing.SystemColors.Control
		Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label45.ForeColor = System.Drawing.Color.Green
		Me.Label45.Location = New System.Drawing.Point(8, 44)
		Me.Label45.Name = "Label45"
		Me.Label45.Size = New System.Drawing.Size(52, 16)
		Me.Label45.TabIndex = 29
		Me.Label45.Text = "at"
		Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label44
		'
		Me.Label44.BackColor = System.Drawing.SystemColors.Control
		Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label44.ForeColor = System.Drawing.Color.Green
		Me.Label44.Location = New System.Drawing.Point(256, 4)
		Me.Label44.Name = "Label44"
		Me.Label44.Size = New System.Drawing.Size(60, 16)
		Me.Label44.TabIndex = 28
		Me.Label44.Text = "長辺中央"
		Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label43
		'
		Me.Label43.BackColor = System.Drawing.SystemColors.Control
		Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label43.ForeColor = System.Drawing.Color.Green
		Me.Label43.Location = New System.Drawing.Point(192, 4)
		Me.Label43.Name = "Label43"
		Me.Label43.Size = New System.Drawing.Size(60, 16)
		Me.Label43.TabIndex = 27
		Me.Label43.Text = "長辺端部"
		Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label42
		'
		Me.Label42.BackColor = System.Drawing.SystemColors.Control
		Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label42.ForeColor = System.Drawing.Color.Green
		Me.Label42.Location = New System.Drawing.Point(128, 4)
		Me.Label42.Name = "Label42"
		Me.Label42.Size = New System.Drawing.Size(60, 16)
		Me.Label42.TabIndex = 26
		Me.Label42.Text = "短辺中央"
		Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label41
		'
		Me.Label41.BackColor = System.Drawing.SystemColors.Control
		Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label41.ForeColor = System.Drawing.Color.Green
		Me.Label41.Location = New System.Drawing.Point(64, 4)
		Me.Label41.Name = "Label41"
		Me.Label41.Size = New System.Drawing.Size(60, 16)
		Me.Label41.TabIndex = 25
		Me.Label41.Text = "短辺端部"
		Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblResf23
		'
		Me.lblResf23.BackColor = System.Drawing.Color.White
		Me.lblResf23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf23.Location = New System.Drawing.Point(256, 156)
		Me.lblResf23.Name = "lblResf23"
		Me.lblResf23.Size = New System.Drawing.Size(60, 16)
		Me.lblResf23.TabIndex = 24
		Me.lblResf23.Text = "23"
		Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf22
		'
		Me.lblResf22.BackColor = System.Drawing.Color.White
		Me.lblResf22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf22.Location = New System.Drawing.Point(192, 156)
		Me.lblResf22.Name = "lblResf22"
		Me.lblResf22.Size = New System.Drawing.Size(60, 16)
		Me.lblResf22.TabIndex = 23
		Me.lblResf22.Text = "22"
		Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf21
		'
		Me.lblResf21.BackColor = System.Drawing.Color.White
		Me.lblResf21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf21.Location = New System.Drawing.Point(128, 156)
		Me.lblResf21.Name = "lblResf21"
		Me.lblResf21.Size = New System.Drawing.Size(60, 16)
		Me.lblResf21.TabIndex = 22
		Me.lblResf21.Text = "21"
		Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf20
		'
		Me.lblResf20.BackColor = System.Drawing.Color.White
		Me.lblResf20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf20.Location = New System.Drawing.Point(64, 156)
		Me.lblResf20.Name = "lblResf20"
		Me.lblResf20.Size = New System.Drawing.Size(60, 16)
		Me.lblResf20.TabIndex = 21
		Me.lblResf20.Text = "20"
		Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf19
		'
		Me.lblResf19.BackColor = System.Drawing.Color.White
		Me.lblResf19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf19.Location = New System.Drawing.Point(256, 120)
		Me.lblResf19.Name = "lblResf19"
		Me.lblResf19.Size = New System.Drawing.Size(60, 32)
		Me.lblResf19.TabIndex = 20
		Me.lblResf19.Text = "19"
		Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResf18
		'
		Me.lblResf18.BackColor = System.Drawing.Color.White
		Me.lblResf18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf18.Location = New System.Drawing.Point(192, 120)
		Me.lblResf18.Name = "lblResf18"
		Me.lblResf18.Size = New System.Drawing.Size(60, 32)
		Me.lblResf18.TabIndex = 19
		Me.lblResf18.Text = "18"
		Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResf17
		'
		Me.lblResf17.BackColor = System.Drawing.Color.White
		Me.lblResf17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf17.Location = New System.Drawing.Point(128, 120)
		Me.lblResf17.Name = "lblResf17"
		Me.lblResf17.Size = New System.Drawing.Size(60, 32)
		Me.lblResf17.TabIndex = 18
		Me.lblResf17.Text = "17"
		Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResf16
		'
		Me.lblResf16.BackColor = System.Drawing.Color.White
		Me.lblResf16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf16.Location = New System.Drawing.Point(64, 120)
		Me.lblResf16.Name = "lblResf16"
		Me.lblResf16.Size = New System.Drawing.Size(60, 32)
		Me.lblResf16.TabIndex = 17
		Me.lblResf16.Text = "16"
		Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResf15
		'
		Me.lblResf15.BackColor = System.Drawing.Color.White
		Me.lblResf15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf15.Location = New System.Drawing.Point(256, 84)
		Me.lblResf15.Name = "lblResf15"
		Me.lblResf15.Size = New System.Drawing.Size(60, 32)
		Me.lblResf15.TabIndex = 16
		Me.lblResf15.Text = "15"
		Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResf14
		'
		Me.lblResf14.BackColor = System.Drawing.Color.White
		Me.lblResf14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf14.Location = New System.Drawing.Point(192, 84)
		Me.lblResf14.Name = "lblResf14"
		Me.lblResf14.Size = New System.Drawing.Size(60, 32)
		Me.lblResf14.TabIndex = 15
		Me.lblResf14.Text = "14"
		Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResf13
		'
		Me.lblResf13.BackColor = System.Drawing.Color.White
		Me.lblResf13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf13.Location = New System.Drawing.Point(128, 84)
		Me.lblResf13.Name = "lblResf13"
		Me.lblResf13.Size = New System.Drawing.Size(60, 32)
		Me.lblResf13.TabIndex = 14
		Me.lblResf13.Text = "13"
		Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResf12
		'
		Me.lblResf12.BackColor = System.Drawing.Color.White
		Me.lblResf12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblResf12.Location = New System.Drawing.Point(64, 84)
		Me.lblResf12.Name = "lblResf12"
		Me.lblResf12.Size = New System.Drawing.Size(60, 32)
		Me.lblResf12.TabIndex = 13
		Me.lblResf12.Text = "12"
		Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResf11
		'
		Me.lblResf11.BackColor = System.Drawing.Color.White
		Me.lblResf11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf11.Location = New System.Drawing.Point(256, 64)
		Me.lblResf11.Name = "lblResf11"
		Me.lblResf11.Size = New System.Drawing.Size(60, 16)
		Me.lblResf11.TabIndex = 12
		Me.lblResf11.Text = "11"
		Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf10
		'
		Me.lblResf10.BackColor = System.Drawing.Color.White
		Me.lblResf10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf10.Location = New System.Drawing.Point(192, 64)
		Me.lblResf10.Name = "lblResf10"
		Me.lblResf10.Size = New System.Drawing.Size(60, 16)
		Me.lblResf10.TabIndex = 11
		Me.lblResf10.Text = "10"
		Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf9
		'
		Me.lblResf9.BackColor = System.Drawing.Color.White
		Me.lblResf9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf9.Location = New System.Drawing.Point(128, 64)
		Me.lblResf9.Name = "lblResf9"
		Me.lblResf9.Size = New System.Drawing.Size(60, 16)
		Me.lblResf9.TabIndex = 10
		Me.lblResf9.Text = "9"
		Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf8
		'
		Me.lblResf8.BackColor = System.Drawing.Color.White
		Me.lblResf8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf8.Location = New System.Drawing.Point(64, 64)
		Me.lblResf8.Name = "lblResf8"
		Me.lblResf8.Size = New System.Drawing.Size(60, 16)
		Me.lblResf8.TabIndex = 9
		Me.lblResf8.Text = "8"
		Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf7
		'
		Me.lblResf7.BackColor = System.Drawing.Color.White
		Me.lblResf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf7.Location = New System.Drawing.Point(256, 44)
		Me.lblResf7.Name = "lblResf7"
		Me.lblResf7.Size = New System.Drawing.Size(60, 16)
		Me.lblResf7.TabIndex = 8
		Me.lblResf7.Text = "7"
		Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf6
		'
		Me.lblResf6.BackColor = System.Drawing.Color.White
		Me.lblResf6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf6.Location = New System.Drawing.Point(192, 44)
		Me.lblResf6.Name = "lblResf6"
		Me.lblResf6.Size = New System.Drawing.Size(60, 16)
		Me.lblResf6.TabIndex = 7
		Me.lblResf6.Text = "6"
		Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf5
		'
		Me.lblResf5.BackColor = System.Drawing.Color.White
		Me.lblResf5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf5.Location = New System.Drawing.Point(128, 44)
		Me.lblResf5.Name = "lblResf5"
		Me.lblResf5.Size = New System.Drawing.Size(60, 16)
		Me.lblResf5.TabIndex = 6
		Me.lblResf5.Text = "5"
		Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf4
		'
		Me.lblResf4.BackColor = System.Drawing.Color.White
		Me.lblResf4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf4.Location = New System.Drawing.Point(64, 44)
		Me.lblResf4.Name = "lblResf4"
		Me.lblResf4.Size = New System.Drawing.Size(60, 16)
		Me.lblResf4.TabIndex = 5
		Me.lblResf4.Text = "4"
		Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf3
		'
		Me.lblResf3.BackColor = System.Drawing.Color.White
		Me.lblResf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf3.Location = New System.Drawing.Point(256, 24)
		Me.lblResf3.Name = "lblResf3"
		Me.lblResf3.Size = New System.Drawing.Size(60, 16)
		Me.lblResf3.TabIndex = 4
		Me.lblResf3.Text = "3"
		Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf2
		'
		Me.lblResf2.BackColor = System.Drawing.Color.White
		Me.lblResf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf2.Location = New System.Drawing.Point(192, 24)
		Me.lblResf2.Name = "lblResf2"
		Me.lblResf2.Size = New System.Drawing.Size(60, 16)
		Me.lblResf2.TabIndex = 3
		Me.lblResf2.Text = "2"
		Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf1
		'
		Me.lblResf1.BackColor = System.Drawing.Color.White
		Me.lblResf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf1.Location = New System.Drawing.Point(128, 24)
		Me.lblResf1.Name = "lblResf1"
		Me.lblResf1.Size = New System.Drawing.Size(60, 16)
		Me.lblResf1.TabIndex = 2
		Me.lblResf1.Text = "1"
		Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblResf0
		'
		Me.lblResf0.BackColor = System.Drawing.Color.White
		Me.lblResf0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResf0.Location = New System.Drawing.Point(64, 24)
		Me.lblResf0.Name = "lblResf0"
		Me.lblResf0.Size = New System.Drawing.Size(60, 16)
		Me.lblResf0.TabIndex = 1
		Me.lblResf0.Text = "0"
		Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label16.ForeColor = System.Drawing.Color.Green
		Me.Label16.Location = New System.Drawing.Point(8, 24)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(52, 16)
		Me.Label16.TabIndex = 0
		Me.Label16.Text = "M"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PanelBar
		'
		Me.PanelBar.BackColor = System.Drawing.Color.White
		Me.PanelBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PanelBar.Controls.Add(Me.LinkBarClose)
		Me.PanelBar.Controls.Add(Me.LinkBarOK)
		Me.PanelBar.Controls.Add(Me.cboBarPitch3)
		Me.PanelBar.Controls.Add(Me.cboBarPitch2)
		Me.PanelBar.Controls.Add(Me.cboBarPitch1)
		Me.PanelBar.Controls.Add(Me.cboBarPitch0)
		Me.PanelBar.Controls.Add(Me.cboBarKei3)
		Me.PanelBar.Controls.Add(Me.cboBarKei2)
		Me.PanelBar.Controls.Add(Me.cboBarKei1)
		Me.PanelBar.Controls.Add(Me.cboBarKei0)
		Me.PanelBar.Location = New System.Drawing.Point(8, 244)
		Me.PanelBar.Name = "PanelBar"
		Me.PanelBar.Size = New System.Drawing.Size(328, 84)
		Me.PanelBar.TabIndex = 2
		'
		'LinkBarClose
		'
		Me.LinkBarClose.Location = New System.Drawing.Point(200, 60)
		Me.LinkBarClose.Name = "LinkBarClose"
		Me.LinkBarClose.Size = New System.Drawing.Size(80, 16)
		Me.LinkBarClose.TabIndex = 9
		Me.LinkBarClose.TabStop = True
		Me.LinkBarClose.Text = "この画面を隠す"
		'
		'LinkBarOK
		'
		Me.LinkBarOK.Location = New System.Drawing.Point(64, 60)
		Me.LinkBarOK.Name = "LinkBarOK"
		Me.LinkBarOK.Size = New System.Drawing.Size(132, 16)
		Me.LinkBarOK.TabIndex = 8
		Me.LinkBarOK.TabStop = True
		Me.LinkBarOK.Text = "上のように配筋を変更する"
		'
		'cboBarPitch3
		'
		Me.cboBarPitch3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBarPitch3.Location = New System.Drawing.Point(256, 32)
		Me.cboBarPitch3.Name = "cboBarPitch3"
		Me.cboBarPitch3.Size = New System.Drawing.Size(60, 20)
		Me.cboBarPitch3.TabIndex = 7
		'
		'cboBarPitch2
		'
		Me.cboBarPitch2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBarPitch2.Location = New System.Drawing.Point(192, 32)
		Me.cboBarPitch2.Name = "cboBarPitch2"
		Me.cboBarPitch2.Size = New System.Drawing.Size(60, 20)
		Me.cboBarPitch2.TabIndex = 6
		'
		'cboBarPitch1
		'
		Me.cboBarPitch1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBarPitch1.Location = New System.Drawing.Point(128, 32)
		Me.cboBarPitch1.Name = "cboBarPitch1"
		Me.cboBarPitch1.Size = New System.Drawing.Size(60, 20)
		Me.cboBarPitch1.TabIndex = 5
		'
		'cboBarPitch0
		'
		Me.cboBarPitch0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBarPitch0.Location = New System.Drawing.Point(64, 32)
		Me.cboBarPitch0.Name = "cboBarPitch0"
		Me.cboBarPitch0.Size = New System.Drawing.Size(60, 20)
		Me.cboBarPitch0.TabIndex = 4
		'
		'cboBarKei3
		'
		Me.cboBarKei3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBarKei3.Location = New System.Drawing.Point(256, 8)
		Me.cboBarKei3.Name = "cboBarKei3"
		Me.cboBarKei3.Size = New System.Drawing.Size(60, 20)
		Me.cboBarKei3.TabIndex = 3
		'
		'cboBarKei2
		'
		Me.cboBarKei2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBarKei2.Location = New System.Drawing.Point(192, 8)
		Me.cboBarKei2.Name = "cboBarKei2"
		Me.cboBarKei2.Size = New System.Drawing.Size(60, 20)
		Me.cboBarKei2.TabIndex = 2
		'
		'cboBarKei1
		'
		Me.cboBarKei1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBarKei1.Location = New System.Drawing.Point(128, 8)
		Me.cboBarKei1.Name = "cboBarKei1"
		Me.cboBarKei1.Size = New System.Drawing.Size(60, 20)
		Me.cboBarKei1.TabIndex = 1
		'
		'cboBarKei0
		'
		Me.cboBarKei0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBarKei0.Location = New System.Drawing.Point(64, 8)
		Me.cboBarKei0.Name = "cboBarKei0"
		Me.cboBarKei0.Size = New System.Drawing.Size(60, 20)
		Me.cboBarKei0.TabIndex = 0
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuTool, Me.mnuHelp})
		'
		'mnuFile
		'
		Me.mnuFile.Index = 0
		Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.mnuNameOld, Me.MenuItem1, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem6, Me.mnuExpXml, Me.mnuImpXML, Me.mnuPdf, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuDataPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuEnd})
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
		'mnuImpXML
		'
		Me.mnuImpXML.Index = 10
		Me.mnuImpXML.Text = "XML文書の読込み(&R)..."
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
		Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBar, Me.mnuUserMat})
		Me.mnuTool.Text = "ツール(&T)"
		'
		'mnuBar
		'
		Me.mnuBar.Index = 0
		Me.mnuBar.Text = "配筋初期値の設定(&B)..."
		'
		'mnuUserMat
		'
		Me.mnuUserMat.Index = 1
		Me.mnuUserMat.Text = "許容応力度の定義(&M)..."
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
		Me.TabInp.Location = New System.Drawing.Point(364, 64)
		Me.TabInp.Name = "TabInp"
		Me.TabInp.SelectedIndex = 0
		Me.TabInp.Size = New System.Drawing.Size(272, 312)
		Me.TabInp.TabIndex = 0
		Me.TabInp.TabStop = False
		'
		'TabPageInp1
		'
		Me.TabPageInp1.Controls.Add(Me.txtDatf7)
		Me.TabPageInp1.Controls.Add(Me.Label10)
		Me.TabPageInp1.Controls.Add(Me.txtDatf6)
		Me.TabPageInp1.Controls.Add(Me.Label9)
		Me.TabPageInp1.Controls.Add(Me.Label15)
		Me.TabPageInp1.Controls.Add(Me.GroupBox2)
		Me.TabPageInp1.Controls.Add(Me.cboLoad)
		Me.TabPageInp1.Controls.Add(Me.Label8)
		Me.TabPageInp1.Controls.Add(Me.cboBound)
		Me.TabPageInp1.Controls.Add(Me.Label7)
		Me.TabPageInp1.Controls.Add(Me.Label6)
		Me.TabPageInp1.Controls.Add(Me.Label5)
		Me.TabPageInp1.Controls.Add(Me.Label4)
		Me.TabPageInp1.Controls.Add(Me.Label3)
		Me.TabPageInp1.Controls.Add(Me.Label2)
		Me.TabPageInp1.Controls.Add(Me.Label1)
		Me.TabPageInp1.Controls.Add(Me.txtDatf5)
		Me.TabPageInp1.Controls.Add(Me.txtDatf4)
		Me.TabPageInp1.Controls.Add(Me.txtDatf3)
		Me.TabPageInp1.Controls.Add(Me.txtDatf2)
		Me.TabPageInp1.Controls.Add(Me.lblDatf5)
		Me.TabPageInp1.Controls.Add(Me.lblDatf4)
		Me.TabPageInp1.Controls.Add(Me.lblDatf3)
		Me.TabPageInp1.Controls.Add(Me.lblDatf2)
		Me.TabPageInp1.Controls.Add(Me.txtDatf1)
		Me.TabPageInp1.Controls.Add(Me.txtDatf0)
		Me.TabPageInp1.Controls.Add(Me.lblDatf1)
		Me.TabPageInp1.Controls.Add(Me.lblDatf0)
		Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
		Me.TabPageInp1.Name = "TabPageInp1"
		Me.TabPageInp1.Size = New System.Drawing.Size(264, 287)
		Me.TabPageInp1.TabIndex = 0
		Me.TabPageInp1.Text = "基本入力"
		Me.TabPageInp1.UseVisualStyleBackColor = True
		'
		'txtDatf7
		'
		Me.txtDatf7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf7.Location = New System.Drawing.Point(128, 164)
		Me.txtDatf7.Name = "txtDatf7"
		Me.txtDatf7.Size = New System.Drawing.Size(52, 20)
		Me.txtDatf7.TabIndex = 26
		Me.txtDatf7.Text = "Datf7"
		Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(88, 168)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(29, 12)
		Me.Label10.TabIndex = 25
		Me.Label10.Text = "変位"
		'
		'txtDatf6
		'
		Me.txtDatf6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf6.Location = New System.Drawing.Point(128, 140)
		Me.txtDatf6.Name = "txtDatf6"
		Me.txtDatf6.Size = New System.Drawing.Size(52, 20)
		Me.txtDatf6.TabIndex = 24
		Me.txtDatf6.Text = "Datf6"
		Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(88, 144)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(29, 12)
		Me.Label9.TabIndex = 23
		Me.Label9.Text = "応力"
		'
		'Label15
		'
		Me.Label15.Location = New System.Drawing.Point(12, 144)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(76, 16)
		Me.Label15.TabIndex = 22
		Me.Label15.Text = "割増し係数"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.cboChuo)
		Me.GroupBox2.Controls.Add(Me.cboTanbu)
		Me.GroupBox2.Controls.Add(Me.Label12)
		Me.GroupBox2.Controls.Add(Me.Label11)
		Me.GroupBox2.Location = New System.Drawing.Point(8, 192)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(248, 72)
		Me.GroupBox2.TabIndex = 27
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "圧縮鉄筋の配置"
		'
		'cboChuo
		'
		Me.cboChuo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboChuo.Items.AddRange(New Object() {"ダブル配筋", "端部上端の太径・倍ピッチ", "端部上端の細径・倍ピッチ"})
		Me.cboChuo.Location = New System.Drawing.Point(68, 44)
		Me.cboChuo.Name = "cboChuo"
		Me.cboChuo.Size = New System.Drawing.Size(168, 20)
		Me.cboChuo.TabIndex = 11
		'
		'cboTanbu
		'
		Me.cboTanbu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTanbu.Items.AddRange(New Object() {"ダブル配筋", "中央下端の太径・倍ピッチ", "中央下端の細径・倍ピッチ"})
		Me.cboTanbu.Location = New System.Drawing.Point(68, 20)
		Me.cboTanbu.Name = "cboTanbu"
		Me.cboTanbu.Size = New System.Drawing.Size(168, 20)
		Me.cboTanbu.TabIndex = 10
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Location = New System.Drawing.Point(8, 48)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(53, 12)
		Me.Label12.TabIndex = 2
		Me.Label12.Text = "中央上端"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(8, 24)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(53, 12)
		Me.Label11.TabIndex = 0
		Me.Label11.Text = "端部下端"
		'
		'cboLoad
		'
		Me.cboLoad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboLoad.Items.AddRange(New Object() {"長期荷重", "短期荷重"})
		Me.cboLoad.Location = New System.Drawing.Point(76, 112)
		Me.cboLoad.Name = "cboLoad"
		Me.cboLoad.Size = New System.Drawing.Size(168, 20)
		Me.cboLoad.TabIndex = 21
		'
		'Label8
		'
		Me.Label8.Location = New System.Drawing.Point(12, 116)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(56, 16)
		Me.Label8.TabIndex = 20
		Me.Label8.Text = "荷重種別"
		'
		'cboBound
		'
		Me.cboBound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBound.Location = New System.Drawing.Point(76, 88)
		Me.cboBound.Name = "cboBound"
		Me.cboBound.Size = New System.Drawing.Size(168, 20)
		Me.cboBound.TabIndex = 19
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(12, 92)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(56, 20)
		Me.Label7.TabIndex = 18
		Me.Label7.Text = "支持条件"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.ForeColor = System.Drawing.Color.Purple
		Me.Label6.Location = New System.Drawing.Point(224, 64)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(34, 12)
		Me.Label6.TabIndex = 17
		Me.Label6.Text = "kN/m"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.ForeColor = System.Drawing.Color.Purple
		Me.Label5.Location = New System.Drawing.Point(92, 64)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(40, 12)
		Me.Label5.TabIndex = 14
		Me.Label5.Text = "kN/m2"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.ForeColor = System.Drawing.Color.Purple
		Me.Label4.Location = New System.Drawing.Point(92, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(23, 12)
		Me.Label4.TabIndex = 8
		Me.Label4.Text = "mm"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.ForeColor = System.Drawing.Color.Purple
		Me.Label3.Location = New System.Drawing.Point(224, 40)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(23, 12)
		Me.Label3.TabIndex = 11
		Me.Label3.Text = "mm"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.ForeColor = System.Drawing.Color.Purple
		Me.Label2.Location = New System.Drawing.Point(224, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(14, 12)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "m"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.ForeColor = System.Drawing.Color.Purple
		Me.Label1.Location = New System.Drawing.Point(92, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(14, 12)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "m"
		'
		'txtDatf5
		'
		Me.txtDatf5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf5.Location = New System.Drawing.Point(168, 60)
		Me.txtDatf5.Name = "txtDatf5"
		Me.txtDatf5.Size = New System.Drawing.Size(52, 20)
		Me.txtDatf5.TabIndex = 16
		Me.txtDatf5.Text = "Datf5"
		Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf4
		'
		Me.txtDatf4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf4.Location = New System.Drawing.Point(36, 60)
		Me.txtDatf4.Name = "txtDatf4"
		Me.txtDatf4.Size = New System.Drawing.Size(52, 20)
		Me.txtDatf4.TabIndex = 13
		Me.txtDatf4.Text = "Datf4"
		Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf3
		'
		Me.txtDatf3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf3.Location = New System.Drawing.Point(168, 36)
		Me.txtDatf3.Name = "txtDatf3"
		Me.txtDatf3.Size = New System.Drawing.Size(52, 20)
		Me.txtDatf3.TabIndex = 10
		Me.txtDatf3.Text = "Datf3"
		Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf2
		'
		Me.txtDatf2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf2.Location = New System.Drawing.Point(36, 36)
		Me.txtDatf2.Name = "txtDatf2"
		Me.txtDatf2.Size = New System.Drawing.Size(52, 20)
		Me.txtDatf2.TabIndex = 7
		Me.txtDatf2.Text = "Datf2"
		Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblDatf5
		'
		Me.lblDatf5.AutoSize = True
		Me.lblDatf5.Location = New System.Drawing.Point(140, 64)
		Me.lblDatf5.Name = "lblDatf5"
		Me.lblDatf5.Size = New System.Drawing.Size(11, 12)
		Me.lblDatf5.TabIndex = 15
		Me.lblDatf5.Text = "p"
		'
		'lblDatf4
		'
		Me.lblDatf4.AutoSize = True
		Me.lblDatf4.Location = New System.Drawing.Point(12, 64)
		Me.lblDatf4.Name = "lblDatf4"
		Me.lblDatf4.Size = New System.Drawing.Size(13, 12)
		Me.lblDatf4.TabIndex = 12
		Me.lblDatf4.Text = "w"
		'
		'lblDatf3
		'
		Me.lblDatf3.AutoSize = True
		Me.lblDatf3.Location = New System.Drawing.Point(140, 40)
		Me.lblDatf3.Name = "lblDatf3"
		Me.lblDatf3.Size = New System.Drawing.Size(15, 12)
		Me.lblDatf3.TabIndex = 9
		Me.lblDatf3.Text = "dt"
		'
		'lblDatf2
		'
		Me.lblDatf2.AutoSize = True
		Me.lblDatf2.Location = New System.Drawing.Point(12, 40)
		Me.lblDatf2.Name = "lblDatf2"
		Me.lblDatf2.Size = New System.Drawing.Size(9, 12)
		Me.lblDatf2.TabIndex = 6
		Me.lblDatf2.Text = "t"
		'
		'txtDatf1
		'
		Me.txtDatf1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf1.Location = New System.Drawing.Point(168, 12)
		Me.txtDatf1.Name = "txtDatf1"
		Me.txtDatf1.Size = New System.Drawing.Size(52, 20)
		Me.txtDatf1.TabIndex = 4
		Me.txtDatf1.Text = "Datf1"
		Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtDatf0
		'
		Me.txtDatf0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtDatf0.Location = New System.Drawing.Point(36, 12)
		Me.txtDatf0.Name = "txtDatf0"
		Me.txtDatf0.Size = New System.Drawing.Size(52, 20)
		Me.txtDatf0.TabIndex = 1
		Me.txtDatf0.Text = "Datf0"
		Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblDatf1
		'
		Me.lblDatf1.AutoSize = True
		Me.lblDatf1.Location = New System.Drawing.Point(140, 16)
		Me.lblDatf1.Name = "lblDatf1"
		Me.lblDatf1.Size = New System.Drawing.Size(17, 12)
		Me.lblDatf1.TabIndex = 3
		Me.lblDatf1.Text = "Ly"
		'
		'lblDatf0
		'
		Me.lblDatf0.AutoSize = True
		Me.lblDatf0.Location = New System.Drawing.Point(12, 16)
		Me.lblDatf0.Name = "lblDatf0"
		Me.lblDatf0.Size = New System.Drawing.Size(17, 12)
		Me.lblDatf0.TabIndex = 0
		Me.lblDatf0.Text = "Lx"
		'
		'TabPageInp2
		'
		Me.TabPageInp2.Controls.Add(Me.Label23)
		Me.TabPageInp2.Controls.Add(Me.Label21)
		Me.TabPageInp2.Controls.Add(Me.Label22)
		Me.TabPageInp2.Controls.Add(Me.Label19)
		Me.TabPageInp2.Controls.Add(Me.LinkBarMat)
		Me.TabPageInp2.Controls.Add(Me.cboGamma)
		Me.TabPageInp2.Controls.Add(Me.cboFc)
		Me.TabPageInp2.Controls.Add(Me.Label14)
		Me.TabPageInp2.Controls.Add(Me.Label13)
		Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
		Me.TabPageInp2.Name = "TabPageInp2"
		Me.TabPageInp2.Size = New System.Drawing.Size(264, 287)
		Me.TabPageInp2.TabIndex = 1
		Me.TabPageInp2.Text = "使用材料"
		Me.TabPageInp2.UseVisualStyleBackColor = True
		Me.TabPageInp2.Visible = False
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.ForeColor = System.Drawing.Color.Green
		Me.Label23.Location = New System.Drawing.Point(38, 128)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(57, 12)
		Me.Label23.TabIndex = 14
		Me.Label23.Text = "可能です。"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.ForeColor = System.Drawing.Color.Green
		Me.Label21.Location = New System.Drawing.Point(16, 112)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(222, 12)
		Me.Label21.TabIndex = 13
		Me.Label21.Text = "注） コンクリート強度・単位重量は直接入力も"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.ForeColor = System.Drawing.Color.Purple
		Me.Label22.Location = New System.Drawing.Point(204, 44)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(40, 12)
		Me.Label22.TabIndex = 8
		Me.Label22.Text = "kN/m3"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.ForeColor = System.Drawing.Color.Purple
		Me.Label19.Location = New System.Drawing.Point(204, 16)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(43, 12)
		Me.Label19.TabIndex = 7
		Me.Label19.Text = "N/mm2"
		'
		'LinkBarMat
		'
		Me.LinkBarMat.Location = New System.Drawing.Point(16, 80)
		Me.LinkBarMat.Name = "LinkBarMat"
		Me.LinkBarMat.Size = New System.Drawing.Size(148, 20)
		Me.LinkBarMat.TabIndex = 4
		Me.LinkBarMat.TabStop = True
		Me.LinkBarMat.Text = "径ごとに鉄筋材料を指定する"
		'
		'cboGamma
		'
		Me.cboGamma.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboGamma.Items.AddRange(New Object() {"18", "20", "22", "23.5", "24", "24.5", "25"})
		Me.cboGamma.Location = New System.Drawing.Point(136, 40)
		Me.cboGamma.Name = "cboGamma"
		Me.cboGamma.Size = New System.Drawing.Size(64, 21)
		Me.cboGamma.TabIndex = 3
		Me.cboGamma.Text = "24"
		'
		'cboFc
		'
		Me.cboFc.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cboFc.Items.AddRange(New Object() {"18", "21", "24"})
		Me.cboFc.Location = New System.Drawing.Point(136, 12)
		Me.cboFc.Name = "cboFc"
		Me.cboFc.Size = New System.Drawing.Size(64, 21)
		Me.cboFc.TabIndex = 1
		Me.cboFc.Text = "21"
		'
		'Label14
		'
		Me.Label14.Location = New System.Drawing.Point(68, 44)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(60, 20)
		Me.Label14.TabIndex = 2
		Me.Label14.Text = "単位重量"
		'
		'Label13
		'
		Me.Label13.Location = New System.Drawing.Point(16, 16)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(108, 16)
		Me.Label13.TabIndex = 0
		Me.Label13.Text = "コンクリート強度 Fc"
		'
		'mnuSaveZip
		'
		Me.mnuSaveZip.Index = 7
		Me.mnuSaveZip.Text = "書庫ファイルに保存(&Z)..."
		'
		'frmSlab
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(646, 387)
		Me.Controls.Add(Me.TabInp)
		Me.Controls.Add(Me.PanelTool3)
		Me.Controls.Add(Me.PanelTool2)
		Me.Controls.Add(Me.PanelTool1)
		Me.Controls.Add(Me.TabResult)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Menu = Me.MainMenu1
		Me.Name = "frmSlab"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "スラブの設計（新規）"
		Me.TabResult.ResumeLayout(False)
		Me.TabPageResult.ResumeLayout(False)
		Me.PanelResult2.ResumeLayout(False)
		Me.PanelResult2.PerformLayout()
		Me.PanelResult1.ResumeLayout(False)
		Me.PanelBar.ResumeLayout(False)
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
		Me.TabPageInp2.ResumeLayout(False)
		Me.TabPageInp2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
