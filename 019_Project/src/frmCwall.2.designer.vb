Partial Class frmCwall
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    '''<summary>
    '''デザイナ サポートに必要なメソッドです。このメソッドの内容を
    '''コード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCwall))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.LinkShowGraph = New System.Windows.Forms.LinkLabel
        Me.btnCalc = New System.Windows.Forms.Button
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.lblResf33 = New System.Windows.Forms.Label
        Me.lblResf32 = New System.Windows.Forms.Label
        Me.lblResf31 = New System.Windows.Forms.Label
        Me.lblResf30 = New System.Windows.Forms.Label
        Me.lblResf29 = New System.Windows.Forms.Label
        Me.lblResf28 = New System.Windows.Forms.Label
        Me.lblResf27 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblResf26 = New System.Windows.Forms.Label
        Me.lblResf25 = New System.Windows.Forms.Label
        Me.lblResf24 = New System.Windows.Forms.Label
        Me.lblResf23 = New System.Windows.Forms.Label
        Me.lblResf22 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblResf21 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.lblResf20 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblResf19 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblResf18 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblResf17 = New System.Windows.Forms.Label
        Me.lblResf16 = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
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
        Me.mnuUserMat = New System.Windows.Forms.MenuItem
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.ImageListEx = New System.Windows.Forms.ImageList(Me.components)
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.chkDati6 = New System.Windows.Forms.CheckBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.lblDati1 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.lblDati0 = New System.Windows.Forms.Label
        Me.cboBar21 = New System.Windows.Forms.ComboBox
        Me.cboBar20 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblDatf4 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.lblDatf3 = New System.Windows.Forms.Label
        Me.lblDatf1 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.lblDatf2 = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDatf0 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblDatf11 = New System.Windows.Forms.Label
        Me.lblDatf10 = New System.Windows.Forms.Label
        Me.lblDatf9 = New System.Windows.Forms.Label
        Me.lblDatf8 = New System.Windows.Forms.Label
        Me.lblDatf7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblDatf6 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.txtDatf9 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkDati7 = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.chkDati13 = New System.Windows.Forms.CheckBox
        Me.chkDati12 = New System.Windows.Forms.CheckBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.txtDati11 = New System.Windows.Forms.NumericUpDown
        Me.Label92 = New System.Windows.Forms.Label
        Me.lblWBar2 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.txtDati9 = New System.Windows.Forms.NumericUpDown
        Me.cboWBar2 = New System.Windows.Forms.ComboBox
        Me.txtDati14 = New System.Windows.Forms.NumericUpDown
        Me.cboWBar1 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtDati15 = New System.Windows.Forms.NumericUpDown
        Me.lblWBar1 = New System.Windows.Forms.Label
        Me.cboBar22 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.PicEx1 = New System.Windows.Forms.PictureBox
        Me.TabPageInp4 = New System.Windows.Forms.TabPage
        Me.Label53 = New System.Windows.Forms.Label
        Me.lblDatf12 = New System.Windows.Forms.Label
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkGamma = New System.Windows.Forms.CheckBox
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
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
        Me.GroupBox12.SuspendLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtDati11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(8, 64)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(268, 416)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.LinkShowGraph)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(260, 391)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'LinkShowGraph
        '
        Me.LinkShowGraph.Location = New System.Drawing.Point(20, 364)
        Me.LinkShowGraph.Name = "LinkShowGraph"
        Me.LinkShowGraph.Size = New System.Drawing.Size(96, 16)
        Me.LinkShowGraph.TabIndex = 4
        Me.LinkShowGraph.TabStop = True
        Me.LinkShowGraph.Text = "耐力線を表示する"
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(152, 360)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算 (F5)"
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.Color.White
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.lblResf33)
        Me.PanelResult1.Controls.Add(Me.lblResf32)
        Me.PanelResult1.Controls.Add(Me.lblResf31)
        Me.PanelResult1.Controls.Add(Me.lblResf30)
        Me.PanelResult1.Controls.Add(Me.lblResf29)
        Me.PanelResult1.Controls.Add(Me.lblResf28)
        Me.PanelResult1.Controls.Add(Me.lblResf27)
        Me.PanelResult1.Controls.Add(Me.Label21)
        Me.PanelResult1.Controls.Add(Me.lblResf26)
        Me.PanelResult1.Controls.Add(Me.lblResf25)
        Me.PanelResult1.Controls.Add(Me.lblResf24)
        Me.PanelResult1.Controls.Add(Me.lblResf23)
        Me.PanelResult1.Controls.Add(Me.lblResf22)
        Me.PanelResult1.Controls.Add(Me.Label41)
        Me.PanelResult1.Controls.Add(Me.Label35)
        Me.PanelResult1.Controls.Add(Me.Label27)
        Me.PanelResult1.Controls.Add(Me.Label25)
        Me.PanelResult1.Controls.Add(Me.Label24)
        Me.PanelResult1.Controls.Add(Me.Label23)
        Me.PanelResult1.Controls.Add(Me.Label20)
        Me.PanelResult1.Controls.Add(Me.Label19)
        Me.PanelResult1.Controls.Add(Me.Label18)
        Me.PanelResult1.Controls.Add(Me.Label17)
        Me.PanelResult1.Controls.Add(Me.Label14)
        Me.PanelResult1.Controls.Add(Me.Label11)
        Me.PanelResult1.Controls.Add(Me.Label3)
        Me.PanelResult1.Controls.Add(Me.Label31)
        Me.PanelResult1.Controls.Add(Me.Label73)
        Me.PanelResult1.Controls.Add(Me.Label47)
        Me.PanelResult1.Controls.Add(Me.Label74)
        Me.PanelResult1.Controls.Add(Me.Label48)
        Me.PanelResult1.Controls.Add(Me.Label43)
        Me.PanelResult1.Controls.Add(Me.Label49)
        Me.PanelResult1.Controls.Add(Me.Label75)
        Me.PanelResult1.Controls.Add(Me.Label50)
        Me.PanelResult1.Controls.Add(Me.Label32)
        Me.PanelResult1.Controls.Add(Me.lblResf21)
        Me.PanelResult1.Controls.Add(Me.Label70)
        Me.PanelResult1.Controls.Add(Me.lblResf20)
        Me.PanelResult1.Controls.Add(Me.Label33)
        Me.PanelResult1.Controls.Add(Me.Label29)
        Me.PanelResult1.Controls.Add(Me.Label54)
        Me.PanelResult1.Controls.Add(Me.Label46)
        Me.PanelResult1.Controls.Add(Me.Label38)
        Me.PanelResult1.Controls.Add(Me.lblResf19)
        Me.PanelResult1.Controls.Add(Me.Label40)
        Me.PanelResult1.Controls.Add(Me.Label45)
        Me.PanelResult1.Controls.Add(Me.lblResf11)
        Me.PanelResult1.Controls.Add(Me.Label44)
        Me.PanelResult1.Controls.Add(Me.Label34)
        Me.PanelResult1.Controls.Add(Me.lblResf18)
        Me.PanelResult1.Controls.Add(Me.Label37)
        Me.PanelResult1.Controls.Add(Me.Label39)
        Me.PanelResult1.Controls.Add(Me.Label36)
        Me.PanelResult1.Controls.Add(Me.Label42)
        Me.PanelResult1.Controls.Add(Me.lblResf17)
        Me.PanelResult1.Controls.Add(Me.lblResf16)
        Me.PanelResult1.Controls.Add(Me.lblResf15)
        Me.PanelResult1.Controls.Add(Me.lblResf14)
        Me.PanelResult1.Controls.Add(Me.lblResf10)
        Me.PanelResult1.Controls.Add(Me.lblResf13)
        Me.PanelResult1.Controls.Add(Me.lblResf9)
        Me.PanelResult1.Controls.Add(Me.lblResf12)
        Me.PanelResult1.Controls.Add(Me.lblResf8)
        Me.PanelResult1.Controls.Add(Me.lblResf7)
        Me.PanelResult1.Controls.Add(Me.lblResf6)
        Me.PanelResult1.Controls.Add(Me.lblResf5)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(248, 344)
        Me.PanelResult1.TabIndex = 0
        '
        'lblResf33
        '
        Me.lblResf33.Location = New System.Drawing.Point(52, 324)
        Me.lblResf33.Name = "lblResf33"
        Me.lblResf33.Size = New System.Drawing.Size(164, 16)
        Me.lblResf33.TabIndex = 70
        Me.lblResf33.Text = "33"
        '
        'lblResf32
        '
        Me.lblResf32.Location = New System.Drawing.Point(108, 308)
        Me.lblResf32.Name = "lblResf32"
        Me.lblResf32.Size = New System.Drawing.Size(40, 16)
        Me.lblResf32.TabIndex = 69
        Me.lblResf32.Text = "32"
        Me.lblResf32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf31
        '
        Me.lblResf31.Location = New System.Drawing.Point(184, 292)
        Me.lblResf31.Name = "lblResf31"
        Me.lblResf31.Size = New System.Drawing.Size(40, 16)
        Me.lblResf31.TabIndex = 68
        Me.lblResf31.Text = "31"
        Me.lblResf31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf30
        '
        Me.lblResf30.Location = New System.Drawing.Point(108, 292)
        Me.lblResf30.Name = "lblResf30"
        Me.lblResf30.Size = New System.Drawing.Size(40, 16)
        Me.lblResf30.TabIndex = 67
        Me.lblResf30.Text = "30"
        Me.lblResf30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf29
        '
        Me.lblResf29.Location = New System.Drawing.Point(36, 292)
        Me.lblResf29.Name = "lblResf29"
        Me.lblResf29.Size = New System.Drawing.Size(40, 16)
        Me.lblResf29.TabIndex = 66
        Me.lblResf29.Text = "29"
        Me.lblResf29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf28
        '
        Me.lblResf28.Location = New System.Drawing.Point(36, 276)
        Me.lblResf28.Name = "lblResf28"
        Me.lblResf28.Size = New System.Drawing.Size(40, 16)
        Me.lblResf28.TabIndex = 65
        Me.lblResf28.Text = "28"
        Me.lblResf28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf27
        '
        Me.lblResf27.Location = New System.Drawing.Point(76, 240)
        Me.lblResf27.Name = "lblResf27"
        Me.lblResf27.Size = New System.Drawing.Size(164, 16)
        Me.lblResf27.TabIndex = 64
        Me.lblResf27.Text = "27"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(188, 188)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 12)
        Me.Label21.TabIndex = 52
        Me.Label21.Text = "σt"
        '
        'lblResf26
        '
        Me.lblResf26.Location = New System.Drawing.Point(136, 224)
        Me.lblResf26.Name = "lblResf26"
        Me.lblResf26.Size = New System.Drawing.Size(44, 16)
        Me.lblResf26.TabIndex = 63
        Me.lblResf26.Text = "26"
        Me.lblResf26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf25
        '
        Me.lblResf25.Location = New System.Drawing.Point(60, 224)
        Me.lblResf25.Name = "lblResf25"
        Me.lblResf25.Size = New System.Drawing.Size(44, 16)
        Me.lblResf25.TabIndex = 62
        Me.lblResf25.Text = "25"
        Me.lblResf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf24
        '
        Me.lblResf24.Location = New System.Drawing.Point(136, 208)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(44, 16)
        Me.lblResf24.TabIndex = 61
        Me.lblResf24.Text = "24"
        Me.lblResf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf23
        '
        Me.lblResf23.Location = New System.Drawing.Point(60, 208)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(44, 16)
        Me.lblResf23.TabIndex = 60
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf22
        '
        Me.lblResf22.Location = New System.Drawing.Point(204, 188)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(36, 16)
        Me.lblResf22.TabIndex = 59
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Green
        Me.Label41.Location = New System.Drawing.Point(36, 240)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(36, 12)
        Me.Label41.TabIndex = 58
        Me.Label41.Text = "MA = "
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Green
        Me.Label35.Location = New System.Drawing.Point(112, 224)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(20, 12)
        Me.Label35.TabIndex = 57
        Me.Label35.Text = "M2"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(112, 208)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(20, 12)
        Me.Label27.TabIndex = 56
        Me.Label27.Text = "M1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(36, 224)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(19, 12)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "N2"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(36, 208)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(19, 12)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "N1"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Green
        Me.Label23.Location = New System.Drawing.Point(12, 208)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 12)
        Me.Label23.TabIndex = 53
        Me.Label23.Text = "→"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(128, 188)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 12)
        Me.Label20.TabIndex = 51
        Me.Label20.Text = "σc"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Green
        Me.Label19.Location = New System.Drawing.Point(72, 188)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 12)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "dt"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Green
        Me.Label18.Location = New System.Drawing.Point(12, 188)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "de"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Green
        Me.Label17.Location = New System.Drawing.Point(12, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 12)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "→"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Green
        Me.Label14.Location = New System.Drawing.Point(88, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 12)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "min ( fti )"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Green
        Me.Label11.Location = New System.Drawing.Point(36, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 12)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "MA = "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(12, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "→"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Green
        Me.Label31.Location = New System.Drawing.Point(128, 100)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 12)
        Me.Label31.TabIndex = 27
        Me.Label31.Text = "σc"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.Green
        Me.Label73.Location = New System.Drawing.Point(36, 120)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(19, 12)
        Me.Label73.TabIndex = 40
        Me.Label73.Text = "N1"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Green
        Me.Label47.Location = New System.Drawing.Point(12, 324)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(35, 12)
        Me.Label47.TabIndex = 30
        Me.Label47.Text = "QA = "
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Green
        Me.Label74.Location = New System.Drawing.Point(36, 64)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(19, 12)
        Me.Label74.TabIndex = 41
        Me.Label74.Text = "N3"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Green
        Me.Label48.Location = New System.Drawing.Point(84, 292)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(21, 12)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "Qw"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Green
        Me.Label43.Location = New System.Drawing.Point(84, 308)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(19, 12)
        Me.Label43.TabIndex = 26
        Me.Label43.Text = "Qc"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Green
        Me.Label49.Location = New System.Drawing.Point(12, 292)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(19, 12)
        Me.Label49.TabIndex = 32
        Me.Label49.Text = "Q2"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.ForeColor = System.Drawing.Color.Green
        Me.Label75.Location = New System.Drawing.Point(8, 28)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(27, 12)
        Me.Label75.TabIndex = 42
        Me.Label75.Text = "Σat"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label50.Location = New System.Drawing.Point(8, 172)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(99, 12)
        Me.Label50.TabIndex = 33
        Me.Label50.Text = "右側引張時の検討"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Green
        Me.Label32.Location = New System.Drawing.Point(112, 136)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(20, 12)
        Me.Label32.TabIndex = 28
        Me.Label32.Text = "M2"
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.White
        Me.lblResf21.Location = New System.Drawing.Point(148, 188)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(36, 16)
        Me.lblResf21.TabIndex = 22
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.Color.Green
        Me.Label70.Location = New System.Drawing.Point(8, 8)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(170, 12)
        Me.Label70.TabIndex = 39
        Me.Label70.Text = "柱断面の中心から断面図心まで e"
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.White
        Me.lblResf20.Location = New System.Drawing.Point(88, 188)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(36, 16)
        Me.lblResf20.TabIndex = 21
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Green
        Me.Label33.Location = New System.Drawing.Point(72, 100)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 12)
        Me.Label33.TabIndex = 29
        Me.Label33.Text = "dt"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Location = New System.Drawing.Point(188, 100)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(21, 12)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "σt"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.Green
        Me.Label54.Location = New System.Drawing.Point(152, 292)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(31, 12)
        Me.Label54.TabIndex = 38
        Me.Label54.Text = "ps(%)"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(12, 276)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(19, 12)
        Me.Label46.TabIndex = 29
        Me.Label46.Text = "Q1"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Green
        Me.Label38.Location = New System.Drawing.Point(12, 100)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 34
        Me.Label38.Text = "de"
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.White
        Me.lblResf19.Location = New System.Drawing.Point(32, 188)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(36, 16)
        Me.lblResf19.TabIndex = 20
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label40.Location = New System.Drawing.Point(8, 84)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(99, 12)
        Me.Label40.TabIndex = 36
        Me.Label40.Text = "左側引張時の検討"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label45.Location = New System.Drawing.Point(8, 260)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(147, 12)
        Me.Label45.TabIndex = 28
        Me.Label45.Text = "短期のせん断力に関する検討"
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.White
        Me.lblResf11.Location = New System.Drawing.Point(148, 100)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(36, 16)
        Me.lblResf11.TabIndex = 12
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Green
        Me.Label44.Location = New System.Drawing.Point(36, 136)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(19, 12)
        Me.Label44.TabIndex = 27
        Me.Label44.Text = "N2"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Green
        Me.Label34.Location = New System.Drawing.Point(120, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(20, 12)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "M3"
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.White
        Me.lblResf18.Location = New System.Drawing.Point(112, 172)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(120, 16)
        Me.lblResf18.TabIndex = 19
        Me.lblResf18.Text = "18"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Green
        Me.Label37.Location = New System.Drawing.Point(176, 28)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 12)
        Me.Label37.TabIndex = 33
        Me.Label37.Text = "A"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Green
        Me.Label39.Location = New System.Drawing.Point(36, 48)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 12)
        Me.Label39.TabIndex = 35
        Me.Label39.Text = "NT"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Green
        Me.Label36.Location = New System.Drawing.Point(120, 48)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(21, 12)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "MT"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Green
        Me.Label42.Location = New System.Drawing.Point(112, 120)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(20, 12)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "M1"
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.White
        Me.lblResf17.Location = New System.Drawing.Point(76, 152)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(164, 16)
        Me.lblResf17.TabIndex = 18
        Me.lblResf17.Text = "17"
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.White
        Me.lblResf16.Location = New System.Drawing.Point(136, 136)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(44, 20)
        Me.lblResf16.TabIndex = 17
        Me.lblResf16.Text = "16"
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.White
        Me.lblResf15.Location = New System.Drawing.Point(60, 136)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(44, 16)
        Me.lblResf15.TabIndex = 16
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.White
        Me.lblResf14.Location = New System.Drawing.Point(136, 120)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(44, 16)
        Me.lblResf14.TabIndex = 15
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.White
        Me.lblResf10.Location = New System.Drawing.Point(88, 100)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(36, 16)
        Me.lblResf10.TabIndex = 11
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.White
        Me.lblResf13.Location = New System.Drawing.Point(60, 120)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(44, 16)
        Me.lblResf13.TabIndex = 14
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.White
        Me.lblResf9.Location = New System.Drawing.Point(32, 100)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(36, 16)
        Me.lblResf9.TabIndex = 10
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.White
        Me.lblResf12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblResf12.Location = New System.Drawing.Point(204, 100)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(36, 16)
        Me.lblResf12.TabIndex = 13
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.Location = New System.Drawing.Point(112, 84)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(120, 16)
        Me.lblResf8.TabIndex = 9
        Me.lblResf8.Text = "8"
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.Location = New System.Drawing.Point(148, 64)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(52, 16)
        Me.lblResf7.TabIndex = 8
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.Location = New System.Drawing.Point(60, 64)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(52, 16)
        Me.lblResf6.TabIndex = 7
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.Location = New System.Drawing.Point(148, 48)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(52, 16)
        Me.lblResf5.TabIndex = 6
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.Location = New System.Drawing.Point(60, 48)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(52, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Location = New System.Drawing.Point(192, 28)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(48, 16)
        Me.lblResf3.TabIndex = 4
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Location = New System.Drawing.Point(144, 28)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(28, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Location = New System.Drawing.Point(40, 28)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(44, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Location = New System.Drawing.Point(188, 8)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(40, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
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
        Me.mnuNameOld.Visible = False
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
        Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUserMat, Me.mnuHiBar})
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuUserMat
        '
        Me.mnuUserMat.Index = 0
        Me.mnuUserMat.Text = "許容応力度の定義(&M)..."
        Me.mnuUserMat.Visible = False
        '
        'mnuHiBar
        '
        Me.mnuHiBar.Index = 1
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
        'ImageListEx
        '
        Me.ImageListEx.ImageStream = CType(resources.GetObject("ImageListEx.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListEx.TransparentColor = System.Drawing.Color.White
        Me.ImageListEx.Images.SetKeyName(0, "cwall_fig1.bmp")
        '
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp4)
        Me.TabInp.Location = New System.Drawing.Point(280, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(400, 416)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupBox12)
        Me.TabPageInp1.Controls.Add(Me.GroupBox4)
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.PicEx1)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(392, 391)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkDati6)
        Me.GroupBox12.Controls.Add(Me.Label55)
        Me.GroupBox12.Controls.Add(Me.lblDati1)
        Me.GroupBox12.Controls.Add(Me.Label91)
        Me.GroupBox12.Controls.Add(Me.Label90)
        Me.GroupBox12.Controls.Add(Me.lblDati0)
        Me.GroupBox12.Controls.Add(Me.cboBar21)
        Me.GroupBox12.Controls.Add(Me.cboBar20)
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.GroupBox12.Controls.Add(Me.txtDati0)
        Me.GroupBox12.Controls.Add(Me.txtDati5)
        Me.GroupBox12.Controls.Add(Me.txtDati1)
        Me.GroupBox12.Controls.Add(Me.txtDati3)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 132)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(376, 72)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "柱の配筋"
        '
        'chkDati6
        '
        Me.chkDati6.AutoSize = True
        Me.chkDati6.Location = New System.Drawing.Point(244, 44)
        Me.chkDati6.Name = "chkDati6"
        Me.chkDati6.Size = New System.Drawing.Size(105, 16)
        Me.chkDati6.TabIndex = 6
        Me.chkDati6.Text = "直交鉄筋を無視"
        Me.chkDati6.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(12, 20)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 12)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "主筋径"
        '
        'lblDati1
        '
        Me.lblDati1.AutoSize = True
        Me.lblDati1.Location = New System.Drawing.Point(244, 20)
        Me.lblDati1.Name = "lblDati1"
        Me.lblDati1.Size = New System.Drawing.Size(77, 12)
        Me.lblDati1.TabIndex = 4
        Me.lblDati1.Text = "直交鉄筋本数"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(96, 48)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(11, 12)
        Me.Label91.TabIndex = 9
        Me.Label91.Text = "-"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(12, 48)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(36, 12)
        Me.Label90.TabIndex = 7
        Me.Label90.Text = "HOOP"
        '
        'lblDati0
        '
        Me.lblDati0.AutoSize = True
        Me.lblDati0.Location = New System.Drawing.Point(120, 20)
        Me.lblDati0.Name = "lblDati0"
        Me.lblDati0.Size = New System.Drawing.Size(77, 12)
        Me.lblDati0.TabIndex = 2
        Me.lblDati0.Text = "引張鉄筋本数"
        '
        'cboBar21
        '
        Me.cboBar21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar21.Location = New System.Drawing.Point(108, 44)
        Me.cboBar21.Name = "cboBar21"
        Me.cboBar21.Size = New System.Drawing.Size(48, 20)
        Me.cboBar21.TabIndex = 10
        '
        'cboBar20
        '
        Me.cboBar20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar20.Location = New System.Drawing.Point(56, 16)
        Me.cboBar20.Name = "cboBar20"
        Me.cboBar20.Size = New System.Drawing.Size(52, 20)
        Me.cboBar20.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(160, 48)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 12)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "@"
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati0.Location = New System.Drawing.Point(200, 16)
        Me.txtDati0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati0.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(36, 20)
        Me.txtDati0.TabIndex = 3
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati0.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(176, 44)
        Me.txtDati5.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(48, 20)
        Me.txtDati5.TabIndex = 12
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati5.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(324, 16)
        Me.txtDati1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(36, 20)
        Me.txtDati1.TabIndex = 5
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(56, 44)
        Me.txtDati3.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati3.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(36, 20)
        Me.txtDati3.TabIndex = 8
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati3.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.lblDatf4)
        Me.GroupBox4.Controls.Add(Me.Label57)
        Me.GroupBox4.Controls.Add(Me.txtDatf3)
        Me.GroupBox4.Controls.Add(Me.txtDatf4)
        Me.GroupBox4.Controls.Add(Me.lblDatf3)
        Me.GroupBox4.Controls.Add(Me.lblDatf1)
        Me.GroupBox4.Controls.Add(Me.txtDatf1)
        Me.GroupBox4.Controls.Add(Me.lblDatf2)
        Me.GroupBox4.Controls.Add(Me.txtDatf2)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.lblDatf0)
        Me.GroupBox4.Controls.Add(Me.txtDatf0)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(204, 116)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "全体形状"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(176, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "mm"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(80, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 12)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "mm"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(28, 20)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(51, 12)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "柱の断面"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(176, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "mm"
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(96, 92)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(29, 12)
        Me.lblDatf4.TabIndex = 14
        Me.lblDatf4.Text = "壁厚"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(120, 20)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(47, 12)
        Me.Label57.TabIndex = 7
        Me.Label57.Text = "壁の長さ"
        '
        'txtDatf3
        '
        Me.txtDatf3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3.Location = New System.Drawing.Point(128, 64)
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3.TabIndex = 11
        Me.txtDatf3.Text = "Datf3"
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4
        '
        Me.txtDatf4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(128, 88)
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4.TabIndex = 15
        Me.txtDatf4.Text = "Datf4"
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(108, 68)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf3.TabIndex = 12
        Me.lblDatf3.Text = "右"
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(12, 68)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf1.TabIndex = 4
        Me.lblDatf1.Text = "D"
        '
        'txtDatf1
        '
        Me.txtDatf1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(32, 64)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf1.TabIndex = 5
        Me.txtDatf1.Text = "Datf1"
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(108, 44)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf2.TabIndex = 8
        Me.lblDatf2.Text = "左"
        '
        'txtDatf2
        '
        Me.txtDatf2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(128, 40)
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf2.TabIndex = 9
        Me.txtDatf2.Text = "Datf2"
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(176, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "mm"
        '
        'lblDatf0
        '
        Me.lblDatf0.AutoSize = True
        Me.lblDatf0.Location = New System.Drawing.Point(12, 44)
        Me.lblDatf0.Name = "lblDatf0"
        Me.lblDatf0.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf0.TabIndex = 1
        Me.lblDatf0.Text = "B"
        '
        'txtDatf0
        '
        Me.txtDatf0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(32, 40)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf0.TabIndex = 2
        Me.txtDatf0.Text = "Datf0"
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(80, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "mm"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblDatf11)
        Me.GroupBox2.Controls.Add(Me.lblDatf10)
        Me.GroupBox2.Controls.Add(Me.lblDatf9)
        Me.GroupBox2.Controls.Add(Me.lblDatf8)
        Me.GroupBox2.Controls.Add(Me.lblDatf7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblDatf6)
        Me.GroupBox2.Controls.Add(Me.txtDatf11)
        Me.GroupBox2.Controls.Add(Me.Label81)
        Me.GroupBox2.Controls.Add(Me.Label80)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtDatf10)
        Me.GroupBox2.Controls.Add(Me.txtDatf6)
        Me.GroupBox2.Controls.Add(Me.txtDatf7)
        Me.GroupBox2.Controls.Add(Me.txtDatf8)
        Me.GroupBox2.Controls.Add(Me.txtDatf9)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 316)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(376, 68)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "設計応力"
        '
        'lblDatf11
        '
        Me.lblDatf11.AutoSize = True
        Me.lblDatf11.Location = New System.Drawing.Point(280, 44)
        Me.lblDatf11.Name = "lblDatf11"
        Me.lblDatf11.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf11.TabIndex = 15
        Me.lblDatf11.Text = "QS"
        '
        'lblDatf10
        '
        Me.lblDatf10.AutoSize = True
        Me.lblDatf10.Location = New System.Drawing.Point(176, 44)
        Me.lblDatf10.Name = "lblDatf10"
        Me.lblDatf10.Size = New System.Drawing.Size(21, 12)
        Me.lblDatf10.TabIndex = 13
        Me.lblDatf10.Text = "MS"
        '
        'lblDatf9
        '
        Me.lblDatf9.AutoSize = True
        Me.lblDatf9.Location = New System.Drawing.Point(80, 44)
        Me.lblDatf9.Name = "lblDatf9"
        Me.lblDatf9.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf9.TabIndex = 11
        Me.lblDatf9.Text = "NS"
        '
        'lblDatf8
        '
        Me.lblDatf8.AutoSize = True
        Me.lblDatf8.Location = New System.Drawing.Point(280, 20)
        Me.lblDatf8.Name = "lblDatf8"
        Me.lblDatf8.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf8.TabIndex = 7
        Me.lblDatf8.Text = "QS"
        '
        'lblDatf7
        '
        Me.lblDatf7.AutoSize = True
        Me.lblDatf7.Location = New System.Drawing.Point(176, 20)
        Me.lblDatf7.Name = "lblDatf7"
        Me.lblDatf7.Size = New System.Drawing.Size(21, 12)
        Me.lblDatf7.TabIndex = 4
        Me.lblDatf7.Text = "MS"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(152, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "kN"
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(80, 20)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf6.TabIndex = 1
        Me.lblDatf6.Text = "NS"
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.Location = New System.Drawing.Point(304, 40)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf11.TabIndex = 16
        Me.txtDatf11.Text = "Datf11"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(12, 20)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(65, 12)
        Me.Label81.TabIndex = 0
        Me.Label81.Text = "左側引張時"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(12, 44)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(65, 12)
        Me.Label80.TabIndex = 10
        Me.Label80.Text = "右側引張時"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(248, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "kN.m"
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(200, 40)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf10.TabIndex = 14
        Me.txtDatf10.Text = "Datf10"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf6
        '
        Me.txtDatf6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(104, 16)
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf6.TabIndex = 2
        Me.txtDatf6.Text = "Datf6"
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf7
        '
        Me.txtDatf7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(200, 16)
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf7.TabIndex = 5
        Me.txtDatf7.Text = "Datf7"
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf8
        '
        Me.txtDatf8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(304, 16)
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf8.TabIndex = 8
        Me.txtDatf8.Text = "Datf8"
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf9
        '
        Me.txtDatf9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(104, 40)
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf9.TabIndex = 12
        Me.txtDatf9.Text = "Datf9"
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(352, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "kN"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDati7)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label93)
        Me.GroupBox1.Controls.Add(Me.chkDati13)
        Me.GroupBox1.Controls.Add(Me.chkDati12)
        Me.GroupBox1.Controls.Add(Me.Label60)
        Me.GroupBox1.Controls.Add(Me.txtDati11)
        Me.GroupBox1.Controls.Add(Me.Label92)
        Me.GroupBox1.Controls.Add(Me.lblWBar2)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label83)
        Me.GroupBox1.Controls.Add(Me.txtDati9)
        Me.GroupBox1.Controls.Add(Me.cboWBar2)
        Me.GroupBox1.Controls.Add(Me.txtDati14)
        Me.GroupBox1.Controls.Add(Me.cboWBar1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtDati15)
        Me.GroupBox1.Controls.Add(Me.lblWBar1)
        Me.GroupBox1.Controls.Add(Me.cboBar22)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 212)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 96)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "壁の配筋"
        '
        'chkDati7
        '
        Me.chkDati7.AutoSize = True
        Me.chkDati7.Location = New System.Drawing.Point(216, 48)
        Me.chkDati7.Name = "chkDati7"
        Me.chkDati7.Size = New System.Drawing.Size(139, 16)
        Me.chkDati7.TabIndex = 12
        Me.chkDati7.Text = "縦筋の引張耐力を無視"
        Me.chkDati7.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "横筋"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(180, 72)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(35, 12)
        Me.Label93.TabIndex = 16
        Me.Label93.Text = "1段目"
        '
        'chkDati13
        '
        Me.chkDati13.AutoSize = True
        Me.chkDati13.Location = New System.Drawing.Point(216, 16)
        Me.chkDati13.Name = "chkDati13"
        Me.chkDati13.Size = New System.Drawing.Size(86, 16)
        Me.chkDati13.TabIndex = 10
        Me.chkDati13.Text = "シングル配筋"
        Me.chkDati13.UseVisualStyleBackColor = True
        '
        'chkDati12
        '
        Me.chkDati12.AutoSize = True
        Me.chkDati12.Location = New System.Drawing.Point(216, 32)
        Me.chkDati12.Name = "chkDati12"
        Me.chkDati12.Size = New System.Drawing.Size(101, 16)
        Me.chkDati12.TabIndex = 11
        Me.chkDati12.Text = "縦横とも同配筋"
        Me.chkDati12.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(260, 72)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(35, 12)
        Me.Label60.TabIndex = 18
        Me.Label60.Text = "2段目"
        '
        'txtDati11
        '
        Me.txtDati11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati11.Location = New System.Drawing.Point(160, 40)
        Me.txtDati11.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati11.Name = "txtDati11"
        Me.txtDati11.Size = New System.Drawing.Size(44, 20)
        Me.txtDati11.TabIndex = 9
        Me.txtDati11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati11.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(12, 44)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(29, 12)
        Me.Label92.TabIndex = 5
        Me.Label92.Text = "縦筋"
        '
        'lblWBar2
        '
        Me.lblWBar2.AutoSize = True
        Me.lblWBar2.Location = New System.Drawing.Point(44, 44)
        Me.lblWBar2.Name = "lblWBar2"
        Me.lblWBar2.Size = New System.Drawing.Size(17, 12)
        Me.lblWBar2.TabIndex = 6
        Me.lblWBar2.Text = "2-"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 72)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 12)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "曲げ補強筋径"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.ForeColor = System.Drawing.Color.Purple
        Me.Label83.Location = New System.Drawing.Point(144, 44)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(13, 12)
        Me.Label83.TabIndex = 8
        Me.Label83.Text = "@"
        '
        'txtDati9
        '
        Me.txtDati9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati9.Location = New System.Drawing.Point(160, 16)
        Me.txtDati9.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati9.Name = "txtDati9"
        Me.txtDati9.Size = New System.Drawing.Size(44, 20)
        Me.txtDati9.TabIndex = 4
        Me.txtDati9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati9.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'cboWBar2
        '
        Me.cboWBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWBar2.FormattingEnabled = True
        Me.cboWBar2.Location = New System.Drawing.Point(64, 40)
        Me.cboWBar2.Name = "cboWBar2"
        Me.cboWBar2.Size = New System.Drawing.Size(76, 20)
        Me.cboWBar2.TabIndex = 7
        '
        'txtDati14
        '
        Me.txtDati14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati14.Location = New System.Drawing.Point(216, 68)
        Me.txtDati14.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati14.Name = "txtDati14"
        Me.txtDati14.Size = New System.Drawing.Size(36, 20)
        Me.txtDati14.TabIndex = 17
        Me.txtDati14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati14.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboWBar1
        '
        Me.cboWBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWBar1.Location = New System.Drawing.Point(64, 16)
        Me.cboWBar1.Name = "cboWBar1"
        Me.cboWBar1.Size = New System.Drawing.Size(76, 20)
        Me.cboWBar1.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Purple
        Me.Label16.Location = New System.Drawing.Point(144, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "@"
        '
        'txtDati15
        '
        Me.txtDati15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati15.Location = New System.Drawing.Point(296, 68)
        Me.txtDati15.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati15.Name = "txtDati15"
        Me.txtDati15.Size = New System.Drawing.Size(36, 20)
        Me.txtDati15.TabIndex = 19
        Me.txtDati15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWBar1
        '
        Me.lblWBar1.AutoSize = True
        Me.lblWBar1.Location = New System.Drawing.Point(44, 20)
        Me.lblWBar1.Name = "lblWBar1"
        Me.lblWBar1.Size = New System.Drawing.Size(17, 12)
        Me.lblWBar1.TabIndex = 1
        Me.lblWBar1.Text = "2-"
        '
        'cboBar22
        '
        Me.cboBar22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar22.Location = New System.Drawing.Point(92, 68)
        Me.cboBar22.Name = "cboBar22"
        Me.cboBar22.Size = New System.Drawing.Size(48, 20)
        Me.cboBar22.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(148, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "本数"
        '
        'PicEx1
        '
        Me.PicEx1.Location = New System.Drawing.Point(216, 16)
        Me.PicEx1.Name = "PicEx1"
        Me.PicEx1.Size = New System.Drawing.Size(169, 109)
        Me.PicEx1.TabIndex = 11
        Me.PicEx1.TabStop = False
        '
        'TabPageInp4
        '
        Me.TabPageInp4.Controls.Add(Me.Label53)
        Me.TabPageInp4.Controls.Add(Me.lblDatf12)
        Me.TabPageInp4.Controls.Add(Me.txtDatf12)
        Me.TabPageInp4.Controls.Add(Me.Label12)
        Me.TabPageInp4.Controls.Add(Me.chkGamma)
        Me.TabPageInp4.Controls.Add(Me.LinkBarMat)
        Me.TabPageInp4.Controls.Add(Me.cboFc)
        Me.TabPageInp4.Controls.Add(Me.Label13)
        Me.TabPageInp4.Controls.Add(Me.Label7)
        Me.TabPageInp4.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp4.Name = "TabPageInp4"
        Me.TabPageInp4.Size = New System.Drawing.Size(392, 391)
        Me.TabPageInp4.TabIndex = 1
        Me.TabPageInp4.Text = "使用材料"
        Me.TabPageInp4.UseVisualStyleBackColor = True
        Me.TabPageInp4.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Green
        Me.Label53.Location = New System.Drawing.Point(16, 128)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(220, 12)
        Me.Label53.TabIndex = 8
        Me.Label53.Text = "注） コンクリート強度は直接入力も可能です。"
        '
        'lblDatf12
        '
        Me.lblDatf12.AutoSize = True
        Me.lblDatf12.Location = New System.Drawing.Point(16, 72)
        Me.lblDatf12.Name = "lblDatf12"
        Me.lblDatf12.Size = New System.Drawing.Size(79, 12)
        Me.lblDatf12.TabIndex = 4
        Me.lblDatf12.Text = "鉄筋のかぶり厚"
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.Location = New System.Drawing.Point(104, 68)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf12.TabIndex = 5
        Me.txtDatf12.Text = "Datf12"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(192, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "N/mm2"
        '
        'chkGamma
        '
        Me.chkGamma.Location = New System.Drawing.Point(32, 44)
        Me.chkGamma.Name = "chkGamma"
        Me.chkGamma.Size = New System.Drawing.Size(144, 16)
        Me.chkGamma.TabIndex = 3
        Me.chkGamma.Text = "軽量コンクリートを使用"
        '
        'LinkBarMat
        '
        Me.LinkBarMat.Location = New System.Drawing.Point(16, 100)
        Me.LinkBarMat.Name = "LinkBarMat"
        Me.LinkBarMat.Size = New System.Drawing.Size(148, 20)
        Me.LinkBarMat.TabIndex = 7
        Me.LinkBarMat.TabStop = True
        Me.LinkBarMat.Text = "径ごとに鉄筋材料を指定する"
        '
        'cboFc
        '
        Me.cboFc.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboFc.Items.AddRange(New Object() {"18", "21", "24"})
        Me.cboFc.Location = New System.Drawing.Point(124, 12)
        Me.cboFc.Name = "cboFc"
        Me.cboFc.Size = New System.Drawing.Size(64, 21)
        Me.cboFc.TabIndex = 1
        Me.cboFc.Text = "21"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "コンクリート強度 Fc"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(152, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "mm"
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
        'frmCwall
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(686, 487)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.Controls.Add(Me.TabResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmCwall"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "壁付き柱の設計（新規）"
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
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtDati11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp4.ResumeLayout(False)
        Me.TabPageInp4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
