Partial Class frmPile_f
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPile_f))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.mnuPreview = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuEnd = New System.Windows.Forms.MenuItem
        Me.mnuRun = New System.Windows.Forms.MenuItem
        Me.mnuCalc = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuContents = New System.Windows.Forms.MenuItem
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.PanelTool1 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnOpen = New System.Windows.Forms.ToolBarButton
        Me.btnSave = New System.Windows.Forms.ToolBarButton
        Me.btnPrint = New System.Windows.Forms.ToolBarButton
        Me.btnPreview = New System.Windows.Forms.ToolBarButton
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cboOpt6 = New System.Windows.Forms.ComboBox
        Me.lblDatq9 = New System.Windows.Forms.Label
        Me.txtDatq8 = New System.Windows.Forms.TextBox
        Me.lblDatq10 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboOpt2 = New System.Windows.Forms.ComboBox
        Me.cboOpt1 = New System.Windows.Forms.ComboBox
        Me.lblDatq0 = New System.Windows.Forms.Label
        Me.lblDatq1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkDefault = New System.Windows.Forms.CheckBox
        Me.lblDatq16 = New System.Windows.Forms.Label
        Me.lblDatq15 = New System.Windows.Forms.Label
        Me.lblDatq14 = New System.Windows.Forms.Label
        Me.lblDatq13 = New System.Windows.Forms.Label
        Me.lblDatq12 = New System.Windows.Forms.Label
        Me.lblDatq11 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtCn2 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtCn1 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtCn = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDatq3 = New System.Windows.Forms.TextBox
        Me.txtDatq2 = New System.Windows.Forms.TextBox
        Me.txtDatq4 = New System.Windows.Forms.TextBox
        Me.txtDatq5 = New System.Windows.Forms.TextBox
        Me.lblDatq2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblDatq3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDatq1 = New System.Windows.Forms.TextBox
        Me.txtDatq0 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtDatq6 = New System.Windows.Forms.TextBox
        Me.txtDatq7 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radOpt04 = New System.Windows.Forms.RadioButton
        Me.radOpt03 = New System.Windows.Forms.RadioButton
        Me.radOpt02 = New System.Windows.Forms.RadioButton
        Me.radOpt01 = New System.Windows.Forms.RadioButton
        Me.radOpt00 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.radOpt50 = New System.Windows.Forms.RadioButton
        Me.radOpt51 = New System.Windows.Forms.RadioButton
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.LinkLD = New System.Windows.Forms.LinkLabel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.radOpt42 = New System.Windows.Forms.RadioButton
        Me.radOpt41 = New System.Windows.Forms.RadioButton
        Me.radOpt40 = New System.Windows.Forms.RadioButton
        Me.txtDat01 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.radOpt31 = New System.Windows.Forms.RadioButton
        Me.radOpt30 = New System.Windows.Forms.RadioButton
        Me.lblDatq7 = New System.Windows.Forms.Label
        Me.lblDatq6 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtDat00 = New System.Windows.Forms.TextBox
        Me.lblDatq4 = New System.Windows.Forms.Label
        Me.lblDatq5 = New System.Windows.Forms.Label
        Me.lblDatq8 = New System.Windows.Forms.Label
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.LinkClear1 = New System.Windows.Forms.LinkLabel
        Me.btnCalc1 = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.LinkClear2 = New System.Windows.Forms.LinkLabel
        Me.btnCalc2 = New System.Windows.Forms.Button
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.DataGrid2 = New System.Windows.Forms.DataGrid
        Me.TabPageInp4 = New System.Windows.Forms.TabPage
        Me.LinkClear3 = New System.Windows.Forms.LinkLabel
        Me.btnCalc3 = New System.Windows.Forms.Button
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.DataGrid3 = New System.Windows.Forms.DataGrid
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.PanelTool1.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp3.SuspendLayout()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp4.SuspendLayout()
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuRun, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.mnuNameOld, Me.MenuItem1, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem6, Me.mnuExpXml, Me.mnuImpXml, Me.mnuPdf, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuEnd})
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
        'mnuPreview
        '
        Me.mnuPreview.Index = 15
        Me.mnuPreview.Text = "印刷プレビュー(&V)..."
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 16
        Me.MenuItem13.Text = "-"
        '
        'mnuEnd
        '
        Me.mnuEnd.Index = 17
        Me.mnuEnd.Text = "終了(&X)"
        '
        'mnuRun
        '
        Me.mnuRun.Index = 1
        Me.mnuRun.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCalc})
        Me.mnuRun.Text = "実行(&R)"
        '
        'mnuCalc
        '
        Me.mnuCalc.Index = 0
        Me.mnuCalc.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuCalc.Text = "計算(&C)"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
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
        Me.PanelTool1.Size = New System.Drawing.Size(648, 28)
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
        Me.ToolBar1.Size = New System.Drawing.Size(648, 28)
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
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Controls.Add(Me.TabPageInp4)
        Me.TabInp.Location = New System.Drawing.Point(8, 36)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(596, 404)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupBox5)
        Me.TabPageInp1.Controls.Add(Me.GroupBox4)
        Me.TabPageInp1.Controls.Add(Me.GroupBox3)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(588, 379)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本条件の入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboOpt6)
        Me.GroupBox5.Controls.Add(Me.lblDatq9)
        Me.GroupBox5.Controls.Add(Me.txtDatq8)
        Me.GroupBox5.Controls.Add(Me.lblDatq10)
        Me.GroupBox5.Location = New System.Drawing.Point(356, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(224, 84)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "鋼管杭の場合"
        '
        'cboOpt6
        '
        Me.cboOpt6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt6.Items.AddRange(New Object() {"SKK400", "SKK490"})
        Me.cboOpt6.Location = New System.Drawing.Point(48, 44)
        Me.cboOpt6.Name = "cboOpt6"
        Me.cboOpt6.Size = New System.Drawing.Size(64, 20)
        Me.cboOpt6.TabIndex = 3
        '
        'lblDatq9
        '
        Me.lblDatq9.AutoSize = True
        Me.lblDatq9.Location = New System.Drawing.Point(12, 24)
        Me.lblDatq9.Name = "lblDatq9"
        Me.lblDatq9.Size = New System.Drawing.Size(146, 12)
        Me.lblDatq9.TabIndex = 0
        Me.lblDatq9.Text = "支持層への根入れ深さ/外径"
        '
        'txtDatq8
        '
        Me.txtDatq8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq8.Location = New System.Drawing.Point(168, 20)
        Me.txtDatq8.Name = "txtDatq8"
        Me.txtDatq8.Size = New System.Drawing.Size(44, 20)
        Me.txtDatq8.TabIndex = 1
        Me.txtDatq8.Text = "Datq8"
        Me.txtDatq8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatq10
        '
        Me.lblDatq10.AutoSize = True
        Me.lblDatq10.Location = New System.Drawing.Point(12, 48)
        Me.lblDatq10.Name = "lblDatq10"
        Me.lblDatq10.Size = New System.Drawing.Size(29, 12)
        Me.lblDatq10.TabIndex = 2
        Me.lblDatq10.Text = "材質"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboOpt2)
        Me.GroupBox4.Controls.Add(Me.cboOpt1)
        Me.GroupBox4.Controls.Add(Me.lblDatq0)
        Me.GroupBox4.Controls.Add(Me.lblDatq1)
        Me.GroupBox4.Location = New System.Drawing.Point(200, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(148, 84)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "PHC・PC杭の場合"
        '
        'cboOpt2
        '
        Me.cboOpt2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt2.Items.AddRange(New Object() {"A種", "B種", "C種", "D種", "E種", "F種"})
        Me.cboOpt2.Location = New System.Drawing.Point(48, 44)
        Me.cboOpt2.Name = "cboOpt2"
        Me.cboOpt2.Size = New System.Drawing.Size(80, 20)
        Me.cboOpt2.TabIndex = 3
        '
        'cboOpt1
        '
        Me.cboOpt1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt1.Items.AddRange(New Object() {"打込み杭", "埋込み杭"})
        Me.cboOpt1.Location = New System.Drawing.Point(48, 20)
        Me.cboOpt1.Name = "cboOpt1"
        Me.cboOpt1.Size = New System.Drawing.Size(80, 20)
        Me.cboOpt1.TabIndex = 1
        '
        'lblDatq0
        '
        Me.lblDatq0.AutoSize = True
        Me.lblDatq0.Location = New System.Drawing.Point(12, 24)
        Me.lblDatq0.Name = "lblDatq0"
        Me.lblDatq0.Size = New System.Drawing.Size(29, 12)
        Me.lblDatq0.TabIndex = 0
        Me.lblDatq0.Text = "工法"
        '
        'lblDatq1
        '
        Me.lblDatq1.AutoSize = True
        Me.lblDatq1.Location = New System.Drawing.Point(12, 48)
        Me.lblDatq1.Name = "lblDatq1"
        Me.lblDatq1.Size = New System.Drawing.Size(29, 12)
        Me.lblDatq1.TabIndex = 2
        Me.lblDatq1.Text = "種別"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.chkDefault)
        Me.GroupBox3.Controls.Add(Me.lblDatq16)
        Me.GroupBox3.Controls.Add(Me.lblDatq15)
        Me.GroupBox3.Controls.Add(Me.lblDatq14)
        Me.GroupBox3.Controls.Add(Me.lblDatq13)
        Me.GroupBox3.Controls.Add(Me.lblDatq12)
        Me.GroupBox3.Controls.Add(Me.lblDatq11)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtCn2)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtCn1)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtCn)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtDatq3)
        Me.GroupBox3.Controls.Add(Me.txtDatq2)
        Me.GroupBox3.Controls.Add(Me.txtDatq4)
        Me.GroupBox3.Controls.Add(Me.txtDatq5)
        Me.GroupBox3.Controls.Add(Me.lblDatq2)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.lblDatq3)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtDatq1)
        Me.GroupBox3.Controls.Add(Me.txtDatq0)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.txtDatq6)
        Me.GroupBox3.Controls.Add(Me.txtDatq7)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 100)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(572, 144)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "理論式による支持力"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(58, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(58, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 12)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "3"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(74, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 19)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "{"
        '
        'chkDefault
        '
        Me.chkDefault.Location = New System.Drawing.Point(48, 60)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(172, 16)
        Me.chkDefault.TabIndex = 15
        Me.chkDefault.Text = "つねに既定の係数を使用する"
        '
        'lblDatq16
        '
        Me.lblDatq16.AutoSize = True
        Me.lblDatq16.Location = New System.Drawing.Point(368, 92)
        Me.lblDatq16.Name = "lblDatq16"
        Me.lblDatq16.Size = New System.Drawing.Size(29, 12)
        Me.lblDatq16.TabIndex = 34
        Me.lblDatq16.Text = "杭長"
        '
        'lblDatq15
        '
        Me.lblDatq15.AutoSize = True
        Me.lblDatq15.Location = New System.Drawing.Point(240, 120)
        Me.lblDatq15.Name = "lblDatq15"
        Me.lblDatq15.Size = New System.Drawing.Size(17, 12)
        Me.lblDatq15.TabIndex = 30
        Me.lblDatq15.Text = "Lc"
        '
        'lblDatq14
        '
        Me.lblDatq14.AutoSize = True
        Me.lblDatq14.Location = New System.Drawing.Point(240, 92)
        Me.lblDatq14.Name = "lblDatq14"
        Me.lblDatq14.Size = New System.Drawing.Size(17, 12)
        Me.lblDatq14.TabIndex = 28
        Me.lblDatq14.Text = "qu"
        '
        'lblDatq13
        '
        Me.lblDatq13.AutoSize = True
        Me.lblDatq13.Location = New System.Drawing.Point(132, 120)
        Me.lblDatq13.Name = "lblDatq13"
        Me.lblDatq13.Size = New System.Drawing.Size(17, 12)
        Me.lblDatq13.TabIndex = 24
        Me.lblDatq13.Text = "Ls"
        '
        'lblDatq12
        '
        Me.lblDatq12.AutoSize = True
        Me.lblDatq12.Location = New System.Drawing.Point(132, 92)
        Me.lblDatq12.Name = "lblDatq12"
        Me.lblDatq12.Size = New System.Drawing.Size(19, 12)
        Me.lblDatq12.TabIndex = 22
        Me.lblDatq12.Text = "Ns"
        '
        'lblDatq11
        '
        Me.lblDatq11.AutoSize = True
        Me.lblDatq11.Location = New System.Drawing.Point(48, 92)
        Me.lblDatq11.Name = "lblDatq11"
        Me.lblDatq11.Size = New System.Drawing.Size(13, 12)
        Me.lblDatq11.TabIndex = 18
        Me.lblDatq11.Text = "N"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(432, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 12)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "- W"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(422, 30)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 24)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "}"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(360, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 12)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "qu・Lc ）・φ"
        '
        'txtCn2
        '
        Me.txtCn2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCn2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCn2.Location = New System.Drawing.Point(316, 28)
        Me.txtCn2.Name = "txtCn2"
        Me.txtCn2.Size = New System.Drawing.Size(40, 20)
        Me.txtCn2.TabIndex = 11
        Me.txtCn2.Text = "Cn2"
        Me.txtCn2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(264, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 12)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Ns・Ls＋"
        '
        'txtCn1
        '
        Me.txtCn1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCn1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCn1.Location = New System.Drawing.Point(220, 28)
        Me.txtCn1.Name = "txtCn1"
        Me.txtCn1.Size = New System.Drawing.Size(40, 20)
        Me.txtCn1.TabIndex = 8
        Me.txtCn1.Text = "Cn1"
        Me.txtCn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(132, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 12)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "α･β･N･Ap＋（"
        '
        'txtCn
        '
        Me.txtCn.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCn.Location = New System.Drawing.Point(88, 28)
        Me.txtCn.Name = "txtCn"
        Me.txtCn.Size = New System.Drawing.Size(40, 20)
        Me.txtCn.TabIndex = 4
        Me.txtCn.Text = "Cn"
        Me.txtCn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Ra =  --"
        '
        'txtDatq3
        '
        Me.txtDatq3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq3.Location = New System.Drawing.Point(160, 116)
        Me.txtDatq3.Name = "txtDatq3"
        Me.txtDatq3.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq3.TabIndex = 25
        Me.txtDatq3.Text = "Datq3"
        Me.txtDatq3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq2
        '
        Me.txtDatq2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq2.Location = New System.Drawing.Point(160, 88)
        Me.txtDatq2.Name = "txtDatq2"
        Me.txtDatq2.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq2.TabIndex = 23
        Me.txtDatq2.Text = "Datq2"
        Me.txtDatq2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq4
        '
        Me.txtDatq4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq4.Location = New System.Drawing.Point(264, 88)
        Me.txtDatq4.Name = "txtDatq4"
        Me.txtDatq4.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq4.TabIndex = 29
        Me.txtDatq4.Text = "Datq4"
        Me.txtDatq4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq5
        '
        Me.txtDatq5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq5.Location = New System.Drawing.Point(264, 116)
        Me.txtDatq5.Name = "txtDatq5"
        Me.txtDatq5.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq5.TabIndex = 31
        Me.txtDatq5.Text = "Datq5"
        Me.txtDatq5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatq2
        '
        Me.lblDatq2.AutoSize = True
        Me.lblDatq2.Location = New System.Drawing.Point(48, 120)
        Me.lblDatq2.Name = "lblDatq2"
        Me.lblDatq2.Size = New System.Drawing.Size(17, 12)
        Me.lblDatq2.TabIndex = 20
        Me.lblDatq2.Text = "α"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(460, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 12)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "kN/m3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(216, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 12)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "m"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(320, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 12)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "m"
        '
        'lblDatq3
        '
        Me.lblDatq3.AutoSize = True
        Me.lblDatq3.Location = New System.Drawing.Point(372, 120)
        Me.lblDatq3.Name = "lblDatq3"
        Me.lblDatq3.Size = New System.Drawing.Size(17, 12)
        Me.lblDatq3.TabIndex = 37
        Me.lblDatq3.Text = "γ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(320, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 12)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "kN/m2"
        '
        'txtDatq1
        '
        Me.txtDatq1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq1.Location = New System.Drawing.Point(68, 116)
        Me.txtDatq1.Name = "txtDatq1"
        Me.txtDatq1.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq1.TabIndex = 21
        Me.txtDatq1.Text = "Datq1"
        Me.txtDatq1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq0
        '
        Me.txtDatq0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq0.Location = New System.Drawing.Point(68, 88)
        Me.txtDatq0.Name = "txtDatq0"
        Me.txtDatq0.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq0.TabIndex = 19
        Me.txtDatq0.Text = "Datq0"
        Me.txtDatq0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(46, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 24)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "_"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(132, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 24)
        Me.Label27.TabIndex = 17
        Me.Label27.Text = "_"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(240, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 19)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "_"
        '
        'txtDatq6
        '
        Me.txtDatq6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq6.Location = New System.Drawing.Point(404, 116)
        Me.txtDatq6.Name = "txtDatq6"
        Me.txtDatq6.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq6.TabIndex = 38
        Me.txtDatq6.Text = "Datq6"
        Me.txtDatq6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq7
        '
        Me.txtDatq7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq7.Location = New System.Drawing.Point(404, 88)
        Me.txtDatq7.Name = "txtDatq7"
        Me.txtDatq7.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq7.TabIndex = 35
        Me.txtDatq7.Text = "Datq7"
        Me.txtDatq7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Purple
        Me.Label20.Location = New System.Drawing.Point(460, 92)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 12)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "m"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(164, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 24)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "_"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(264, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 24)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "_"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(360, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 19)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "_"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radOpt04)
        Me.GroupBox1.Controls.Add(Me.radOpt03)
        Me.GroupBox1.Controls.Add(Me.radOpt02)
        Me.GroupBox1.Controls.Add(Me.radOpt01)
        Me.GroupBox1.Controls.Add(Me.radOpt00)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "杭の種類"
        '
        'radOpt04
        '
        Me.radOpt04.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt04.Location = New System.Drawing.Point(112, 60)
        Me.radOpt04.Name = "radOpt04"
        Me.radOpt04.Size = New System.Drawing.Size(64, 16)
        Me.radOpt04.TabIndex = 4
        Me.radOpt04.Text = "鋼管杭"
        '
        'radOpt03
        '
        Me.radOpt03.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt03.Location = New System.Drawing.Point(112, 40)
        Me.radOpt03.Name = "radOpt03"
        Me.radOpt03.Size = New System.Drawing.Size(64, 16)
        Me.radOpt03.TabIndex = 3
        Me.radOpt03.Text = "PC杭"
        '
        'radOpt02
        '
        Me.radOpt02.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt02.Location = New System.Drawing.Point(112, 20)
        Me.radOpt02.Name = "radOpt02"
        Me.radOpt02.Size = New System.Drawing.Size(64, 16)
        Me.radOpt02.TabIndex = 2
        Me.radOpt02.Text = "PHC杭"
        '
        'radOpt01
        '
        Me.radOpt01.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt01.Location = New System.Drawing.Point(12, 40)
        Me.radOpt01.Name = "radOpt01"
        Me.radOpt01.Size = New System.Drawing.Size(96, 16)
        Me.radOpt01.TabIndex = 1
        Me.radOpt01.Text = "場所打ち杭B"
        '
        'radOpt00
        '
        Me.radOpt00.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt00.Location = New System.Drawing.Point(12, 20)
        Me.radOpt00.Name = "radOpt00"
        Me.radOpt00.Size = New System.Drawing.Size(96, 16)
        Me.radOpt00.TabIndex = 0
        Me.radOpt00.Text = "場所打ち杭A"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.LinkLD)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.txtDat01)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.lblDatq7)
        Me.GroupBox2.Controls.Add(Me.lblDatq6)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtDat00)
        Me.GroupBox2.Controls.Add(Me.lblDatq4)
        Me.GroupBox2.Controls.Add(Me.lblDatq5)
        Me.GroupBox2.Controls.Add(Me.lblDatq8)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 252)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(572, 120)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "行政指導による支持力"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.radOpt50)
        Me.Panel3.Controls.Add(Me.radOpt51)
        Me.Panel3.Location = New System.Drawing.Point(224, 92)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(188, 24)
        Me.Panel3.TabIndex = 13
        '
        'radOpt50
        '
        Me.radOpt50.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt50.Location = New System.Drawing.Point(12, 4)
        Me.radOpt50.Name = "radOpt50"
        Me.radOpt50.Size = New System.Drawing.Size(56, 16)
        Me.radOpt50.TabIndex = 0
        Me.radOpt50.Text = "行なう"
        '
        'radOpt51
        '
        Me.radOpt51.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt51.Location = New System.Drawing.Point(76, 4)
        Me.radOpt51.Name = "radOpt51"
        Me.radOpt51.Size = New System.Drawing.Size(80, 16)
        Me.radOpt51.TabIndex = 1
        Me.radOpt51.Text = "行なわない"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 96)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 12)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "既製杭の場合"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(12, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 12)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "場所打ち杭の場合"
        '
        'LinkLD
        '
        Me.LinkLD.Location = New System.Drawing.Point(428, 72)
        Me.LinkLD.Name = "LinkLD"
        Me.LinkLD.Size = New System.Drawing.Size(128, 16)
        Me.LinkLD.TabIndex = 10
        Me.LinkLD.TabStop = True
        Me.LinkLD.Text = "L / d 低減値を登録する"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radOpt42)
        Me.Panel2.Controls.Add(Me.radOpt41)
        Me.Panel2.Controls.Add(Me.radOpt40)
        Me.Panel2.Location = New System.Drawing.Point(188, 68)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 24)
        Me.Panel2.TabIndex = 9
        '
        'radOpt42
        '
        Me.radOpt42.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt42.Location = New System.Drawing.Point(148, 4)
        Me.radOpt42.Name = "radOpt42"
        Me.radOpt42.Size = New System.Drawing.Size(80, 16)
        Me.radOpt42.TabIndex = 2
        Me.radOpt42.Text = "考慮しない"
        '
        'radOpt41
        '
        Me.radOpt41.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt41.Location = New System.Drawing.Point(80, 4)
        Me.radOpt41.Name = "radOpt41"
        Me.radOpt41.Size = New System.Drawing.Size(60, 16)
        Me.radOpt41.TabIndex = 1
        Me.radOpt41.Text = "登録値"
        '
        'radOpt40
        '
        Me.radOpt40.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt40.Location = New System.Drawing.Point(12, 4)
        Me.radOpt40.Name = "radOpt40"
        Me.radOpt40.Size = New System.Drawing.Size(60, 16)
        Me.radOpt40.TabIndex = 0
        Me.radOpt40.Text = "既定値"
        '
        'txtDat01
        '
        Me.txtDat01.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDat01.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDat01.Location = New System.Drawing.Point(444, 44)
        Me.txtDat01.Name = "txtDat01"
        Me.txtDat01.Size = New System.Drawing.Size(48, 20)
        Me.txtDat01.TabIndex = 7
        Me.txtDat01.Text = "Dat01"
        Me.txtDat01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radOpt31)
        Me.Panel1.Controls.Add(Me.radOpt30)
        Me.Panel1.Location = New System.Drawing.Point(188, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(192, 24)
        Me.Panel1.TabIndex = 2
        '
        'radOpt31
        '
        Me.radOpt31.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt31.Location = New System.Drawing.Point(84, 4)
        Me.radOpt31.Name = "radOpt31"
        Me.radOpt31.Size = New System.Drawing.Size(96, 16)
        Me.radOpt31.TabIndex = 1
        Me.radOpt31.Text = "右の値 × Ap"
        '
        'radOpt30
        '
        Me.radOpt30.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt30.Location = New System.Drawing.Point(12, 4)
        Me.radOpt30.Name = "radOpt30"
        Me.radOpt30.Size = New System.Drawing.Size(68, 16)
        Me.radOpt30.TabIndex = 0
        Me.radOpt30.Text = "既定値"
        '
        'lblDatq7
        '
        Me.lblDatq7.AutoSize = True
        Me.lblDatq7.Location = New System.Drawing.Point(116, 72)
        Me.lblDatq7.Name = "lblDatq7"
        Me.lblDatq7.Size = New System.Drawing.Size(59, 12)
        Me.lblDatq7.TabIndex = 8
        Me.lblDatq7.Text = "L / d 低減"
        '
        'lblDatq6
        '
        Me.lblDatq6.AutoSize = True
        Me.lblDatq6.Location = New System.Drawing.Point(400, 48)
        Me.lblDatq6.Name = "lblDatq6"
        Me.lblDatq6.Size = New System.Drawing.Size(37, 12)
        Me.lblDatq6.TabIndex = 6
        Me.lblDatq6.Text = "種別B"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Purple
        Me.Label19.Location = New System.Drawing.Point(496, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 12)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "kN/m2"
        '
        'txtDat00
        '
        Me.txtDat00.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDat00.Location = New System.Drawing.Point(444, 20)
        Me.txtDat00.Name = "txtDat00"
        Me.txtDat00.Size = New System.Drawing.Size(48, 20)
        Me.txtDat00.TabIndex = 4
        Me.txtDat00.Text = "Dat00"
        Me.txtDat00.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatq4
        '
        Me.lblDatq4.AutoSize = True
        Me.lblDatq4.Location = New System.Drawing.Point(116, 24)
        Me.lblDatq4.Name = "lblDatq4"
        Me.lblDatq4.Size = New System.Drawing.Size(65, 12)
        Me.lblDatq4.TabIndex = 1
        Me.lblDatq4.Text = "最大支持力"
        '
        'lblDatq5
        '
        Me.lblDatq5.AutoSize = True
        Me.lblDatq5.Location = New System.Drawing.Point(400, 24)
        Me.lblDatq5.Name = "lblDatq5"
        Me.lblDatq5.Size = New System.Drawing.Size(37, 12)
        Me.lblDatq5.TabIndex = 3
        Me.lblDatq5.Text = "種別A"
        '
        'lblDatq8
        '
        Me.lblDatq8.AutoSize = True
        Me.lblDatq8.Location = New System.Drawing.Point(116, 96)
        Me.lblDatq8.Name = "lblDatq8"
        Me.lblDatq8.Size = New System.Drawing.Size(99, 12)
        Me.lblDatq8.TabIndex = 12
        Me.lblDatq8.Text = "最大支持力の表示"
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.Label69)
        Me.TabPageInp2.Controls.Add(Me.Label68)
        Me.TabPageInp2.Controls.Add(Me.LinkClear1)
        Me.TabPageInp2.Controls.Add(Me.btnCalc1)
        Me.TabPageInp2.Controls.Add(Me.Label37)
        Me.TabPageInp2.Controls.Add(Me.Label36)
        Me.TabPageInp2.Controls.Add(Me.Label31)
        Me.TabPageInp2.Controls.Add(Me.Label35)
        Me.TabPageInp2.Controls.Add(Me.Label34)
        Me.TabPageInp2.Controls.Add(Me.Label33)
        Me.TabPageInp2.Controls.Add(Me.Label32)
        Me.TabPageInp2.Controls.Add(Me.Label29)
        Me.TabPageInp2.Controls.Add(Me.Label28)
        Me.TabPageInp2.Controls.Add(Me.Label26)
        Me.TabPageInp2.Controls.Add(Me.Label24)
        Me.TabPageInp2.Controls.Add(Me.Label8)
        Me.TabPageInp2.Controls.Add(Me.Label5)
        Me.TabPageInp2.Controls.Add(Me.Label2)
        Me.TabPageInp2.Controls.Add(Me.Label1)
        Me.TabPageInp2.Controls.Add(Me.DataGrid1)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(588, 379)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "場所打ち杭の入力と計算"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(20, 324)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(280, 16)
        Me.Label69.TabIndex = 22
        Me.Label69.Text = "注2） 「隣地低減」が省略された場合は「1」とみなします。"
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(20, 308)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(272, 12)
        Me.Label68.TabIndex = 21
        Me.Label68.Text = "注1） 拡底がない場合は「拡底径」は省略してください。"
        '
        'LinkClear1
        '
        Me.LinkClear1.Location = New System.Drawing.Point(16, 348)
        Me.LinkClear1.Name = "LinkClear1"
        Me.LinkClear1.Size = New System.Drawing.Size(144, 16)
        Me.LinkClear1.TabIndex = 2
        Me.LinkClear1.TabStop = True
        Me.LinkClear1.Text = "上のデータをすべてクリアー"
        '
        'btnCalc1
        '
        Me.btnCalc1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc1.Location = New System.Drawing.Point(472, 340)
        Me.btnCalc1.Name = "btnCalc1"
        Me.btnCalc1.Size = New System.Drawing.Size(100, 24)
        Me.btnCalc1.TabIndex = 1
        Me.btnCalc1.Text = "計算 (F5)"
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.Color.Purple
        Me.Label37.Location = New System.Drawing.Point(548, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 12)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "kN"
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.Purple
        Me.Label36.Location = New System.Drawing.Point(112, 8)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 12)
        Me.Label36.TabIndex = 19
        Me.Label36.Text = "mm"
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.Color.Purple
        Me.Label31.Location = New System.Drawing.Point(64, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(24, 12)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "mm"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(520, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 16)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "設計"
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.Color.Green
        Me.Label34.Location = New System.Drawing.Point(484, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 16)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "Ra2"
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Green
        Me.Label33.Location = New System.Drawing.Point(392, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(48, 16)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "L/d低減"
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Green
        Me.Label32.Location = New System.Drawing.Point(444, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(32, 16)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Ra1"
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Location = New System.Drawing.Point(364, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(28, 16)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "L/d"
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.Green
        Me.Label28.Location = New System.Drawing.Point(324, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(28, 16)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Ra"
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.Green
        Me.Label26.Location = New System.Drawing.Point(284, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 16)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "W"
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(244, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(28, 16)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "R2"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(204, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "R1"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(144, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "隣地低減"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(96, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "拡底径"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(48, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "軸部径"
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.AlternatingBackColor = System.Drawing.Color.White
        Me.DataGrid1.BackColor = System.Drawing.Color.White
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid1.CaptionBackColor = System.Drawing.Color.White
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.ColumnHeadersVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.FlatMode = True
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGrid1.Location = New System.Drawing.Point(12, 40)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.Size = New System.Drawing.Size(564, 260)
        Me.DataGrid1.TabIndex = 0
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.LinkClear2)
        Me.TabPageInp3.Controls.Add(Me.btnCalc2)
        Me.TabPageInp3.Controls.Add(Me.Label52)
        Me.TabPageInp3.Controls.Add(Me.Label51)
        Me.TabPageInp3.Controls.Add(Me.Label50)
        Me.TabPageInp3.Controls.Add(Me.Label49)
        Me.TabPageInp3.Controls.Add(Me.Label48)
        Me.TabPageInp3.Controls.Add(Me.Label47)
        Me.TabPageInp3.Controls.Add(Me.Label46)
        Me.TabPageInp3.Controls.Add(Me.Label45)
        Me.TabPageInp3.Controls.Add(Me.Label44)
        Me.TabPageInp3.Controls.Add(Me.Label43)
        Me.TabPageInp3.Controls.Add(Me.Label42)
        Me.TabPageInp3.Controls.Add(Me.Label41)
        Me.TabPageInp3.Controls.Add(Me.Label40)
        Me.TabPageInp3.Controls.Add(Me.DataGrid2)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(588, 379)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "PHC・PC杭の入力と計算"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        '
        'LinkClear2
        '
        Me.LinkClear2.Location = New System.Drawing.Point(16, 348)
        Me.LinkClear2.Name = "LinkClear2"
        Me.LinkClear2.Size = New System.Drawing.Size(144, 16)
        Me.LinkClear2.TabIndex = 99
        Me.LinkClear2.TabStop = True
        Me.LinkClear2.Text = "上のデータをすべてクリアー"
        '
        'btnCalc2
        '
        Me.btnCalc2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc2.Location = New System.Drawing.Point(472, 340)
        Me.btnCalc2.Name = "btnCalc2"
        Me.btnCalc2.Size = New System.Drawing.Size(100, 24)
        Me.btnCalc2.TabIndex = 98
        Me.btnCalc2.Text = "計算 (F5)"
        '
        'Label52
        '
        Me.Label52.ForeColor = System.Drawing.Color.Purple
        Me.Label52.Location = New System.Drawing.Point(500, 24)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(24, 16)
        Me.Label52.TabIndex = 97
        Me.Label52.Text = "kN"
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.Color.Purple
        Me.Label51.Location = New System.Drawing.Point(72, 24)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(24, 16)
        Me.Label51.TabIndex = 96
        Me.Label51.Text = "mm"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(472, 24)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(32, 16)
        Me.Label50.TabIndex = 95
        Me.Label50.Text = "設計"
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.Green
        Me.Label49.Location = New System.Drawing.Point(432, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(28, 16)
        Me.Label49.TabIndex = 94
        Me.Label49.Text = "Ra2"
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.Color.Green
        Me.Label48.Location = New System.Drawing.Point(396, 24)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(28, 16)
        Me.Label48.TabIndex = 93
        Me.Label48.Text = "Ra1"
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.Color.Green
        Me.Label47.Location = New System.Drawing.Point(340, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(56, 16)
        Me.Label47.TabIndex = 92
        Me.Label47.Text = "溶接低減"
        '
        'Label46
        '
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(294, 24)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(52, 16)
        Me.Label46.TabIndex = 91
        Me.Label46.Text = "L/d低減"
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(272, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(28, 16)
        Me.Label45.TabIndex = 90
        Me.Label45.Text = "L/d"
        '
        'Label44
        '
        Me.Label44.ForeColor = System.Drawing.Color.Green
        Me.Label44.Location = New System.Drawing.Point(236, 24)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(28, 16)
        Me.Label44.TabIndex = 89
        Me.Label44.Text = "Ra"
        '
        'Label43
        '
        Me.Label43.ForeColor = System.Drawing.Color.Green
        Me.Label43.Location = New System.Drawing.Point(196, 24)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(28, 16)
        Me.Label43.TabIndex = 88
        Me.Label43.Text = "R2"
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.Color.Green
        Me.Label42.Location = New System.Drawing.Point(156, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(24, 16)
        Me.Label42.TabIndex = 87
        Me.Label42.Text = "R1"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(100, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 16)
        Me.Label41.TabIndex = 86
        Me.Label41.Text = "継手数"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(44, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(36, 16)
        Me.Label40.TabIndex = 85
        Me.Label40.Text = "外径"
        '
        'DataGrid2
        '
        Me.DataGrid2.AllowSorting = False
        Me.DataGrid2.AlternatingBackColor = System.Drawing.Color.White
        Me.DataGrid2.BackColor = System.Drawing.Color.White
        Me.DataGrid2.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid2.CaptionBackColor = System.Drawing.Color.White
        Me.DataGrid2.CaptionVisible = False
        Me.DataGrid2.ColumnHeadersVisible = False
        Me.DataGrid2.DataMember = ""
        Me.DataGrid2.FlatMode = True
        Me.DataGrid2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGrid2.Location = New System.Drawing.Point(12, 40)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.RowHeadersVisible = False
        Me.DataGrid2.Size = New System.Drawing.Size(564, 260)
        Me.DataGrid2.TabIndex = 84
        '
        'TabPageInp4
        '
        Me.TabPageInp4.Controls.Add(Me.LinkClear3)
        Me.TabPageInp4.Controls.Add(Me.btnCalc3)
        Me.TabPageInp4.Controls.Add(Me.Label67)
        Me.TabPageInp4.Controls.Add(Me.Label66)
        Me.TabPageInp4.Controls.Add(Me.Label65)
        Me.TabPageInp4.Controls.Add(Me.Label64)
        Me.TabPageInp4.Controls.Add(Me.Label63)
        Me.TabPageInp4.Controls.Add(Me.Label62)
        Me.TabPageInp4.Controls.Add(Me.Label61)
        Me.TabPageInp4.Controls.Add(Me.Label60)
        Me.TabPageInp4.Controls.Add(Me.Label59)
        Me.TabPageInp4.Controls.Add(Me.Label58)
        Me.TabPageInp4.Controls.Add(Me.Label57)
        Me.TabPageInp4.Controls.Add(Me.Label56)
        Me.TabPageInp4.Controls.Add(Me.Label55)
        Me.TabPageInp4.Controls.Add(Me.Label54)
        Me.TabPageInp4.Controls.Add(Me.Label53)
        Me.TabPageInp4.Controls.Add(Me.DataGrid3)
        Me.TabPageInp4.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp4.Name = "TabPageInp4"
        Me.TabPageInp4.Size = New System.Drawing.Size(588, 379)
        Me.TabPageInp4.TabIndex = 3
        Me.TabPageInp4.Text = "鋼管杭の入力と計算"
        Me.TabPageInp4.UseVisualStyleBackColor = True
        '
        'LinkClear3
        '
        Me.LinkClear3.Location = New System.Drawing.Point(16, 348)
        Me.LinkClear3.Name = "LinkClear3"
        Me.LinkClear3.Size = New System.Drawing.Size(140, 16)
        Me.LinkClear3.TabIndex = 101
        Me.LinkClear3.TabStop = True
        Me.LinkClear3.Text = "上のデータをすべてクリアー"
        '
        'btnCalc3
        '
        Me.btnCalc3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc3.Location = New System.Drawing.Point(472, 340)
        Me.btnCalc3.Name = "btnCalc3"
        Me.btnCalc3.Size = New System.Drawing.Size(100, 24)
        Me.btnCalc3.TabIndex = 100
        Me.btnCalc3.Text = "計算 (F5)"
        '
        'Label67
        '
        Me.Label67.ForeColor = System.Drawing.Color.Purple
        Me.Label67.Location = New System.Drawing.Point(548, 24)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(24, 16)
        Me.Label67.TabIndex = 99
        Me.Label67.Text = "kN"
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(520, 24)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(32, 16)
        Me.Label66.TabIndex = 98
        Me.Label66.Text = "設計"
        '
        'Label65
        '
        Me.Label65.ForeColor = System.Drawing.Color.Green
        Me.Label65.Location = New System.Drawing.Point(484, 24)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(28, 16)
        Me.Label65.TabIndex = 97
        Me.Label65.Text = "Ra2"
        '
        'Label64
        '
        Me.Label64.ForeColor = System.Drawing.Color.Green
        Me.Label64.Location = New System.Drawing.Point(444, 24)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(28, 16)
        Me.Label64.TabIndex = 96
        Me.Label64.Text = "Ra1"
        '
        'Label63
        '
        Me.Label63.ForeColor = System.Drawing.Color.Green
        Me.Label63.Location = New System.Drawing.Point(390, 24)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(56, 16)
        Me.Label63.TabIndex = 95
        Me.Label63.Text = "溶接低減"
        '
        'Label62
        '
        Me.Label62.ForeColor = System.Drawing.Color.Green
        Me.Label62.Location = New System.Drawing.Point(344, 24)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(48, 16)
        Me.Label62.TabIndex = 94
        Me.Label62.Text = "L/d低減"
        '
        'Label61
        '
        Me.Label61.ForeColor = System.Drawing.Color.Green
        Me.Label61.Location = New System.Drawing.Point(320, 24)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(24, 16)
        Me.Label61.TabIndex = 93
        Me.Label61.Text = "L/d"
        '
        'Label60
        '
        Me.Label60.ForeColor = System.Drawing.Color.Green
        Me.Label60.Location = New System.Drawing.Point(284, 24)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(28, 16)
        Me.Label60.TabIndex = 92
        Me.Label60.Text = "Ra"
        '
        'Label59
        '
        Me.Label59.ForeColor = System.Drawing.Color.Green
        Me.Label59.Location = New System.Drawing.Point(244, 24)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(28, 16)
        Me.Label59.TabIndex = 91
        Me.Label59.Text = "R2"
        '
        'Label58
        '
        Me.Label58.ForeColor = System.Drawing.Color.Purple
        Me.Label58.Location = New System.Drawing.Point(124, 24)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(24, 16)
        Me.Label58.TabIndex = 90
        Me.Label58.Text = "mm"
        '
        'Label57
        '
        Me.Label57.ForeColor = System.Drawing.Color.Purple
        Me.Label57.Location = New System.Drawing.Point(72, 24)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(24, 16)
        Me.Label57.TabIndex = 89
        Me.Label57.Text = "mm"
        '
        'Label56
        '
        Me.Label56.ForeColor = System.Drawing.Color.Green
        Me.Label56.Location = New System.Drawing.Point(204, 24)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(28, 16)
        Me.Label56.TabIndex = 88
        Me.Label56.Text = "R1"
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(148, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(44, 16)
        Me.Label55.TabIndex = 87
        Me.Label55.Text = "継手数"
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(96, 24)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 16)
        Me.Label54.TabIndex = 86
        Me.Label54.Text = "板厚"
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(44, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 16)
        Me.Label53.TabIndex = 85
        Me.Label53.Text = "外径"
        '
        'DataGrid3
        '
        Me.DataGrid3.AllowSorting = False
        Me.DataGrid3.AlternatingBackColor = System.Drawing.Color.White
        Me.DataGrid3.BackColor = System.Drawing.Color.White
        Me.DataGrid3.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid3.CaptionBackColor = System.Drawing.Color.White
        Me.DataGrid3.CaptionVisible = False
        Me.DataGrid3.ColumnHeadersVisible = False
        Me.DataGrid3.DataMember = ""
        Me.DataGrid3.FlatMode = True
        Me.DataGrid3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGrid3.Location = New System.Drawing.Point(12, 40)
        Me.DataGrid3.Name = "DataGrid3"
        Me.DataGrid3.RowHeadersVisible = False
        Me.DataGrid3.Size = New System.Drawing.Size(564, 260)
        Me.DataGrid3.TabIndex = 84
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
        'frmPile_f
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(614, 451)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmPile_f"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "杭の許容支持力"
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.TabInp.ResumeLayout(False)
        Me.TabPageInp1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPageInp2.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp3.ResumeLayout(False)
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp4.ResumeLayout(False)
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
