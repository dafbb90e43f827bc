Partial Class frmPile_q
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPile_q))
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtAdd0 = New System.Windows.Forms.TextBox
        Me.lblAdd0 = New System.Windows.Forms.Label
        Me.radKh2 = New System.Windows.Forms.RadioButton
        Me.radKh1 = New System.Windows.Forms.RadioButton
        Me.radKh0 = New System.Windows.Forms.RadioButton
        Me.txtDatq7 = New System.Windows.Forms.TextBox
        Me.txtDatq8 = New System.Windows.Forms.TextBox
        Me.lblDatq7 = New System.Windows.Forms.Label
        Me.lblDatq8 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkOpt1 = New System.Windows.Forms.CheckBox
        Me.lblDatq0 = New System.Windows.Forms.Label
        Me.lblDatq1 = New System.Windows.Forms.Label
        Me.lblDatq2 = New System.Windows.Forms.Label
        Me.lblDatq3 = New System.Windows.Forms.Label
        Me.txtDatq0 = New System.Windows.Forms.TextBox
        Me.txtDatq1 = New System.Windows.Forms.TextBox
        Me.txtDatq2 = New System.Windows.Forms.TextBox
        Me.txtDatq3 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.LinkYoung = New System.Windows.Forms.LinkLabel
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkOpt6 = New System.Windows.Forms.CheckBox
        Me.cboOpt4 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboOpt3 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDatq9 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.radOpt21 = New System.Windows.Forms.RadioButton
        Me.radOpt20 = New System.Windows.Forms.RadioButton
        Me.radOpt22 = New System.Windows.Forms.RadioButton
        Me.txtDatq11 = New System.Windows.Forms.TextBox
        Me.lblDatq6 = New System.Windows.Forms.Label
        Me.txtDatq6 = New System.Windows.Forms.TextBox
        Me.lblDatq11 = New System.Windows.Forms.Label
        Me.lblDatq9 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.radOpt00 = New System.Windows.Forms.RadioButton
        Me.radOpt01 = New System.Windows.Forms.RadioButton
        Me.radOpt02 = New System.Windows.Forms.RadioButton
        Me.lblDatq4 = New System.Windows.Forms.Label
        Me.txtDatq4 = New System.Windows.Forms.TextBox
        Me.lblDatq5 = New System.Windows.Forms.Label
        Me.txtDatq5 = New System.Windows.Forms.TextBox
        Me.lblDatq10 = New System.Windows.Forms.Label
        Me.txtDatq10 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.PanelRes1 = New System.Windows.Forms.Panel
        Me.lblRes12 = New System.Windows.Forms.Label
        Me.LabelDisp1 = New System.Windows.Forms.Label
        Me.lblRes11 = New System.Windows.Forms.Label
        Me.LabelAlpha1 = New System.Windows.Forms.Label
        Me.lblRes10 = New System.Windows.Forms.Label
        Me.LabelTotal1 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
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
        Me.LabelQ1 = New System.Windows.Forms.Label
        Me.LabelKh1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.PanelRes2 = New System.Windows.Forms.Panel
        Me.lblRes22 = New System.Windows.Forms.Label
        Me.LabelDisp2 = New System.Windows.Forms.Label
        Me.lblRes21 = New System.Windows.Forms.Label
        Me.LabelAlpha2 = New System.Windows.Forms.Label
        Me.lblRes20 = New System.Windows.Forms.Label
        Me.LabelTotal2 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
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
        Me.LabelKh2 = New System.Windows.Forms.Label
        Me.LabelQ2 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.LabelT = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.DataGrid2 = New System.Windows.Forms.DataGrid
        Me.Label69 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.PanelTool1.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.PanelRes1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp3.SuspendLayout()
        Me.PanelRes2.SuspendLayout()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabInp.Location = New System.Drawing.Point(8, 36)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(596, 404)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupBox3)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Controls.Add(Me.GroupBox4)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(588, 379)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本条件の入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.txtAdd0)
        Me.GroupBox3.Controls.Add(Me.lblAdd0)
        Me.GroupBox3.Controls.Add(Me.radKh2)
        Me.GroupBox3.Controls.Add(Me.radKh1)
        Me.GroupBox3.Controls.Add(Me.radKh0)
        Me.GroupBox3.Controls.Add(Me.txtDatq7)
        Me.GroupBox3.Controls.Add(Me.txtDatq8)
        Me.GroupBox3.Controls.Add(Me.lblDatq7)
        Me.GroupBox3.Controls.Add(Me.lblDatq8)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Location = New System.Drawing.Point(400, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(180, 188)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "水平地盤反力係数 kh の計算"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Purple
        Me.Label38.Location = New System.Drawing.Point(140, 156)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 11)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "-1"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Purple
        Me.Label30.Location = New System.Drawing.Point(128, 160)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 12)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "m"
        '
        'txtAdd0
        '
        Me.txtAdd0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAdd0.Location = New System.Drawing.Point(76, 156)
        Me.txtAdd0.Name = "txtAdd0"
        Me.txtAdd0.Size = New System.Drawing.Size(48, 20)
        Me.txtAdd0.TabIndex = 9
        Me.txtAdd0.Text = "Add0"
        Me.txtAdd0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAdd0
        '
        Me.lblAdd0.AutoSize = True
        Me.lblAdd0.Location = New System.Drawing.Point(12, 136)
        Me.lblAdd0.Name = "lblAdd0"
        Me.lblAdd0.Size = New System.Drawing.Size(161, 12)
        Me.lblAdd0.TabIndex = 8
        Me.lblAdd0.Text = "kh 算出時のαの値 ( 80 以下 )"
        '
        'radKh2
        '
        Me.radKh2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radKh2.Location = New System.Drawing.Point(12, 60)
        Me.radKh2.Name = "radKh2"
        Me.radKh2.Size = New System.Drawing.Size(124, 16)
        Me.radKh2.TabIndex = 2
        Me.radKh2.Text = "個別に入力する"
        '
        'radKh1
        '
        Me.radKh1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radKh1.Location = New System.Drawing.Point(12, 40)
        Me.radKh1.Name = "radKh1"
        Me.radKh1.Size = New System.Drawing.Size(132, 16)
        Me.radKh1.TabIndex = 1
        Me.radKh1.Text = "平均N値から計算する"
        '
        'radKh0
        '
        Me.radKh0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radKh0.Location = New System.Drawing.Point(12, 20)
        Me.radKh0.Name = "radKh0"
        Me.radKh0.Size = New System.Drawing.Size(108, 16)
        Me.radKh0.TabIndex = 0
        Me.radKh0.Text = "Eoから計算する"
        '
        'txtDatq7
        '
        Me.txtDatq7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq7.Location = New System.Drawing.Point(76, 84)
        Me.txtDatq7.Name = "txtDatq7"
        Me.txtDatq7.Size = New System.Drawing.Size(48, 20)
        Me.txtDatq7.TabIndex = 4
        Me.txtDatq7.Text = "Datq7"
        Me.txtDatq7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq8
        '
        Me.txtDatq8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq8.Location = New System.Drawing.Point(76, 108)
        Me.txtDatq8.Name = "txtDatq8"
        Me.txtDatq8.Size = New System.Drawing.Size(48, 20)
        Me.txtDatq8.TabIndex = 7
        Me.txtDatq8.Text = "Datq8"
        Me.txtDatq8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatq7
        '
        Me.lblDatq7.AutoSize = True
        Me.lblDatq7.Location = New System.Drawing.Point(12, 88)
        Me.lblDatq7.Name = "lblDatq7"
        Me.lblDatq7.Size = New System.Drawing.Size(18, 12)
        Me.lblDatq7.TabIndex = 3
        Me.lblDatq7.Text = "Eo"
        '
        'lblDatq8
        '
        Me.lblDatq8.AutoSize = True
        Me.lblDatq8.Location = New System.Drawing.Point(12, 112)
        Me.lblDatq8.Name = "lblDatq8"
        Me.lblDatq8.Size = New System.Drawing.Size(49, 12)
        Me.lblDatq8.TabIndex = 6
        Me.lblDatq8.Text = "平均N値"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Purple
        Me.Label19.Location = New System.Drawing.Point(128, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 12)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "kN/m2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkOpt1)
        Me.GroupBox1.Controls.Add(Me.lblDatq0)
        Me.GroupBox1.Controls.Add(Me.lblDatq1)
        Me.GroupBox1.Controls.Add(Me.lblDatq2)
        Me.GroupBox1.Controls.Add(Me.lblDatq3)
        Me.GroupBox1.Controls.Add(Me.txtDatq0)
        Me.GroupBox1.Controls.Add(Me.txtDatq1)
        Me.GroupBox1.Controls.Add(Me.txtDatq2)
        Me.GroupBox1.Controls.Add(Me.txtDatq3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 188)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "地震力の計算"
        '
        'chkOpt1
        '
        Me.chkOpt1.Location = New System.Drawing.Point(12, 120)
        Me.chkOpt1.Name = "chkOpt1"
        Me.chkOpt1.Size = New System.Drawing.Size(172, 20)
        Me.chkOpt1.TabIndex = 11
        Me.chkOpt1.Text = "杭の負担力を個別に入力する"
        '
        'lblDatq0
        '
        Me.lblDatq0.AutoSize = True
        Me.lblDatq0.Location = New System.Drawing.Point(12, 24)
        Me.lblDatq0.Name = "lblDatq0"
        Me.lblDatq0.Size = New System.Drawing.Size(87, 12)
        Me.lblDatq0.TabIndex = 0
        Me.lblDatq0.Text = "直上階の地震力"
        '
        'lblDatq1
        '
        Me.lblDatq1.AutoSize = True
        Me.lblDatq1.Location = New System.Drawing.Point(12, 48)
        Me.lblDatq1.Name = "lblDatq1"
        Me.lblDatq1.Size = New System.Drawing.Size(87, 12)
        Me.lblDatq1.TabIndex = 3
        Me.lblDatq1.Text = "最下階床の重量"
        '
        'lblDatq2
        '
        Me.lblDatq2.AutoSize = True
        Me.lblDatq2.Location = New System.Drawing.Point(12, 72)
        Me.lblDatq2.Name = "lblDatq2"
        Me.lblDatq2.Size = New System.Drawing.Size(63, 12)
        Me.lblDatq2.TabIndex = 6
        Me.lblDatq2.Text = "基礎の重量"
        '
        'lblDatq3
        '
        Me.lblDatq3.AutoSize = True
        Me.lblDatq3.Location = New System.Drawing.Point(12, 96)
        Me.lblDatq3.Name = "lblDatq3"
        Me.lblDatq3.Size = New System.Drawing.Size(53, 12)
        Me.lblDatq3.TabIndex = 9
        Me.lblDatq3.Text = "設計震度"
        '
        'txtDatq0
        '
        Me.txtDatq0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq0.Location = New System.Drawing.Point(108, 20)
        Me.txtDatq0.Name = "txtDatq0"
        Me.txtDatq0.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq0.TabIndex = 1
        Me.txtDatq0.Text = "Datq0"
        Me.txtDatq0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq1
        '
        Me.txtDatq1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq1.Location = New System.Drawing.Point(108, 44)
        Me.txtDatq1.Name = "txtDatq1"
        Me.txtDatq1.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq1.TabIndex = 4
        Me.txtDatq1.Text = "Datq1"
        Me.txtDatq1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq2
        '
        Me.txtDatq2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq2.Location = New System.Drawing.Point(108, 68)
        Me.txtDatq2.Name = "txtDatq2"
        Me.txtDatq2.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq2.TabIndex = 7
        Me.txtDatq2.Text = "Datq2"
        Me.txtDatq2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq3
        '
        Me.txtDatq3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq3.Location = New System.Drawing.Point(108, 92)
        Me.txtDatq3.Name = "txtDatq3"
        Me.txtDatq3.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq3.TabIndex = 10
        Me.txtDatq3.Text = "Datq3"
        Me.txtDatq3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(164, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "kN"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(164, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 12)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "kN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(164, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "kN"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.LinkYoung)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.chkOpt6)
        Me.GroupBox2.Controls.Add(Me.cboOpt4)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cboOpt3)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtDatq9)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.txtDatq11)
        Me.GroupBox2.Controls.Add(Me.lblDatq6)
        Me.GroupBox2.Controls.Add(Me.txtDatq6)
        Me.GroupBox2.Controls.Add(Me.lblDatq11)
        Me.GroupBox2.Controls.Add(Me.lblDatq9)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 204)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(572, 156)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "杭の条件"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Green
        Me.Label14.Location = New System.Drawing.Point(12, 132)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(233, 12)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "注） 杭の長さは個別に変更することが可能です。"
        '
        'LinkYoung
        '
        Me.LinkYoung.Location = New System.Drawing.Point(380, 76)
        Me.LinkYoung.Name = "LinkYoung"
        Me.LinkYoung.Size = New System.Drawing.Size(164, 16)
        Me.LinkYoung.TabIndex = 12
        Me.LinkYoung.TabStop = True
        Me.LinkYoung.Text = "ヤング係数の既定値を変更する"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Purple
        Me.Label13.Location = New System.Drawing.Point(284, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 12)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "x 10000 N/mm2"
        '
        'chkOpt6
        '
        Me.chkOpt6.Location = New System.Drawing.Point(160, 76)
        Me.chkOpt6.Name = "chkOpt6"
        Me.chkOpt6.Size = New System.Drawing.Size(212, 16)
        Me.chkOpt6.TabIndex = 11
        Me.chkOpt6.Text = "ヤング係数はつねに既定値を使用する"
        '
        'cboOpt4
        '
        Me.cboOpt4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt4.Items.AddRange(New Object() {"固定", "ピン", "自由"})
        Me.cboOpt4.Location = New System.Drawing.Point(368, 100)
        Me.cboOpt4.Name = "cboOpt4"
        Me.cboOpt4.Size = New System.Drawing.Size(64, 20)
        Me.cboOpt4.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(188, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(169, 12)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "杭先端の境界条件（短杭の場合）"
        '
        'cboOpt3
        '
        Me.cboOpt3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt3.Items.AddRange(New Object() {"固定", "ピン"})
        Me.cboOpt3.Location = New System.Drawing.Point(108, 100)
        Me.cboOpt3.Name = "cboOpt3"
        Me.cboOpt3.Size = New System.Drawing.Size(68, 20)
        Me.cboOpt3.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 12)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "杭頭の境界条件"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(124, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "m"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(124, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "m"
        '
        'txtDatq9
        '
        Me.txtDatq9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq9.Location = New System.Drawing.Point(228, 48)
        Me.txtDatq9.Name = "txtDatq9"
        Me.txtDatq9.Size = New System.Drawing.Size(48, 20)
        Me.txtDatq9.TabIndex = 8
        Me.txtDatq9.Text = "Datq9"
        Me.txtDatq9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(51, 12)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "杭の種類"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radOpt21)
        Me.Panel2.Controls.Add(Me.radOpt20)
        Me.Panel2.Controls.Add(Me.radOpt22)
        Me.Panel2.Location = New System.Drawing.Point(64, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(292, 24)
        Me.Panel2.TabIndex = 1
        '
        'radOpt21
        '
        Me.radOpt21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt21.Location = New System.Drawing.Point(96, 4)
        Me.radOpt21.Name = "radOpt21"
        Me.radOpt21.Size = New System.Drawing.Size(112, 16)
        Me.radOpt21.TabIndex = 1
        Me.radOpt21.Text = "既製コンクリート杭"
        '
        'radOpt20
        '
        Me.radOpt20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt20.Location = New System.Drawing.Point(8, 4)
        Me.radOpt20.Name = "radOpt20"
        Me.radOpt20.Size = New System.Drawing.Size(84, 16)
        Me.radOpt20.TabIndex = 0
        Me.radOpt20.Text = "場所打ち杭"
        '
        'radOpt22
        '
        Me.radOpt22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt22.Location = New System.Drawing.Point(212, 4)
        Me.radOpt22.Name = "radOpt22"
        Me.radOpt22.Size = New System.Drawing.Size(64, 16)
        Me.radOpt22.TabIndex = 2
        Me.radOpt22.Text = "鋼管杭"
        '
        'txtDatq11
        '
        Me.txtDatq11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq11.Location = New System.Drawing.Point(68, 72)
        Me.txtDatq11.Name = "txtDatq11"
        Me.txtDatq11.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq11.TabIndex = 5
        Me.txtDatq11.Text = "Datq11"
        Me.txtDatq11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatq6
        '
        Me.lblDatq6.AutoSize = True
        Me.lblDatq6.Location = New System.Drawing.Point(12, 52)
        Me.lblDatq6.Name = "lblDatq6"
        Me.lblDatq6.Size = New System.Drawing.Size(47, 12)
        Me.lblDatq6.TabIndex = 2
        Me.lblDatq6.Text = "杭の長さ"
        '
        'txtDatq6
        '
        Me.txtDatq6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq6.Location = New System.Drawing.Point(68, 48)
        Me.txtDatq6.Name = "txtDatq6"
        Me.txtDatq6.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq6.TabIndex = 3
        Me.txtDatq6.Text = "Datq6"
        Me.txtDatq6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatq11
        '
        Me.lblDatq11.AutoSize = True
        Me.lblDatq11.Location = New System.Drawing.Point(12, 76)
        Me.lblDatq11.Name = "lblDatq11"
        Me.lblDatq11.Size = New System.Drawing.Size(41, 12)
        Me.lblDatq11.TabIndex = 4
        Me.lblDatq11.Text = "突出長"
        '
        'lblDatq9
        '
        Me.lblDatq9.AutoSize = True
        Me.lblDatq9.Location = New System.Drawing.Point(160, 52)
        Me.lblDatq9.Name = "lblDatq9"
        Me.lblDatq9.Size = New System.Drawing.Size(57, 12)
        Me.lblDatq9.TabIndex = 7
        Me.lblDatq9.Text = "ヤング係数"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.radOpt00)
        Me.GroupBox4.Controls.Add(Me.radOpt01)
        Me.GroupBox4.Controls.Add(Me.radOpt02)
        Me.GroupBox4.Controls.Add(Me.lblDatq4)
        Me.GroupBox4.Controls.Add(Me.txtDatq4)
        Me.GroupBox4.Controls.Add(Me.lblDatq5)
        Me.GroupBox4.Controls.Add(Me.txtDatq5)
        Me.GroupBox4.Controls.Add(Me.lblDatq10)
        Me.GroupBox4.Controls.Add(Me.txtDatq10)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Location = New System.Drawing.Point(204, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(192, 188)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "根入れ低減値の計算"
        '
        'radOpt00
        '
        Me.radOpt00.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt00.Location = New System.Drawing.Point(12, 20)
        Me.radOpt00.Name = "radOpt00"
        Me.radOpt00.Size = New System.Drawing.Size(88, 16)
        Me.radOpt00.TabIndex = 0
        Me.radOpt00.Text = "低減しない"
        '
        'radOpt01
        '
        Me.radOpt01.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt01.Location = New System.Drawing.Point(12, 40)
        Me.radOpt01.Name = "radOpt01"
        Me.radOpt01.Size = New System.Drawing.Size(108, 16)
        Me.radOpt01.TabIndex = 1
        Me.radOpt01.Text = "自動計算する"
        '
        'radOpt02
        '
        Me.radOpt02.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOpt02.Location = New System.Drawing.Point(12, 60)
        Me.radOpt02.Name = "radOpt02"
        Me.radOpt02.Size = New System.Drawing.Size(148, 16)
        Me.radOpt02.TabIndex = 2
        Me.radOpt02.Text = "負担率を直接入力する"
        '
        'lblDatq4
        '
        Me.lblDatq4.AutoSize = True
        Me.lblDatq4.Location = New System.Drawing.Point(12, 88)
        Me.lblDatq4.Name = "lblDatq4"
        Me.lblDatq4.Size = New System.Drawing.Size(52, 12)
        Me.lblDatq4.TabIndex = 3
        Me.lblDatq4.Text = "根入れ長"
        '
        'txtDatq4
        '
        Me.txtDatq4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq4.Location = New System.Drawing.Point(116, 84)
        Me.txtDatq4.Name = "txtDatq4"
        Me.txtDatq4.Size = New System.Drawing.Size(48, 20)
        Me.txtDatq4.TabIndex = 4
        Me.txtDatq4.Text = "Datq4"
        Me.txtDatq4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatq5
        '
        Me.lblDatq5.AutoSize = True
        Me.lblDatq5.Location = New System.Drawing.Point(12, 112)
        Me.lblDatq5.Name = "lblDatq5"
        Me.lblDatq5.Size = New System.Drawing.Size(59, 12)
        Me.lblDatq5.TabIndex = 6
        Me.lblDatq5.Text = "建物の高さ"
        '
        'txtDatq5
        '
        Me.txtDatq5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq5.Location = New System.Drawing.Point(116, 108)
        Me.txtDatq5.Name = "txtDatq5"
        Me.txtDatq5.Size = New System.Drawing.Size(48, 20)
        Me.txtDatq5.TabIndex = 7
        Me.txtDatq5.Text = "Datq5"
        Me.txtDatq5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatq10
        '
        Me.lblDatq10.AutoSize = True
        Me.lblDatq10.Location = New System.Drawing.Point(12, 136)
        Me.lblDatq10.Name = "lblDatq10"
        Me.lblDatq10.Size = New System.Drawing.Size(98, 12)
        Me.lblDatq10.TabIndex = 9
        Me.lblDatq10.Text = "根入れ部の負担率"
        '
        'txtDatq10
        '
        Me.txtDatq10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq10.Location = New System.Drawing.Point(116, 132)
        Me.txtDatq10.Name = "txtDatq10"
        Me.txtDatq10.Size = New System.Drawing.Size(48, 20)
        Me.txtDatq10.TabIndex = 10
        Me.txtDatq10.Text = "Datq10"
        Me.txtDatq10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(168, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "m"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Purple
        Me.Label20.Location = New System.Drawing.Point(168, 88)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 12)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "m"
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.PanelRes1)
        Me.TabPageInp2.Controls.Add(Me.Label17)
        Me.TabPageInp2.Controls.Add(Me.Label16)
        Me.TabPageInp2.Controls.Add(Me.Label15)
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
        Me.TabPageInp2.Controls.Add(Me.LabelQ1)
        Me.TabPageInp2.Controls.Add(Me.LabelKh1)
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
        'PanelRes1
        '
        Me.PanelRes1.BackColor = System.Drawing.Color.White
        Me.PanelRes1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelRes1.Controls.Add(Me.lblRes12)
        Me.PanelRes1.Controls.Add(Me.LabelDisp1)
        Me.PanelRes1.Controls.Add(Me.lblRes11)
        Me.PanelRes1.Controls.Add(Me.LabelAlpha1)
        Me.PanelRes1.Controls.Add(Me.lblRes10)
        Me.PanelRes1.Controls.Add(Me.LabelTotal1)
        Me.PanelRes1.Location = New System.Drawing.Point(12, 308)
        Me.PanelRes1.Name = "PanelRes1"
        Me.PanelRes1.Size = New System.Drawing.Size(564, 32)
        Me.PanelRes1.TabIndex = 26
        '
        'lblRes12
        '
        Me.lblRes12.Location = New System.Drawing.Point(388, 8)
        Me.lblRes12.Name = "lblRes12"
        Me.lblRes12.Size = New System.Drawing.Size(60, 16)
        Me.lblRes12.TabIndex = 5
        Me.lblRes12.Text = "Res12"
        '
        'LabelDisp1
        '
        Me.LabelDisp1.AutoSize = True
        Me.LabelDisp1.ForeColor = System.Drawing.Color.Green
        Me.LabelDisp1.Location = New System.Drawing.Point(284, 8)
        Me.LabelDisp1.Name = "LabelDisp1"
        Me.LabelDisp1.Size = New System.Drawing.Size(95, 12)
        Me.LabelDisp1.TabIndex = 4
        Me.LabelDisp1.Text = "杭頭変位量 (mm)"
        '
        'lblRes11
        '
        Me.lblRes11.Location = New System.Drawing.Point(212, 8)
        Me.lblRes11.Name = "lblRes11"
        Me.lblRes11.Size = New System.Drawing.Size(60, 16)
        Me.lblRes11.TabIndex = 3
        Me.lblRes11.Text = "Res11"
        '
        'LabelAlpha1
        '
        Me.LabelAlpha1.ForeColor = System.Drawing.Color.Green
        Me.LabelAlpha1.Location = New System.Drawing.Point(188, 8)
        Me.LabelAlpha1.Name = "LabelAlpha1"
        Me.LabelAlpha1.Size = New System.Drawing.Size(20, 16)
        Me.LabelAlpha1.TabIndex = 2
        Me.LabelAlpha1.Text = "α"
        '
        'lblRes10
        '
        Me.lblRes10.Location = New System.Drawing.Point(112, 8)
        Me.lblRes10.Name = "lblRes10"
        Me.lblRes10.Size = New System.Drawing.Size(64, 16)
        Me.lblRes10.TabIndex = 1
        Me.lblRes10.Text = "Res10"
        '
        'LabelTotal1
        '
        Me.LabelTotal1.AutoSize = True
        Me.LabelTotal1.ForeColor = System.Drawing.Color.Green
        Me.LabelTotal1.Location = New System.Drawing.Point(12, 8)
        Me.LabelTotal1.Name = "LabelTotal1"
        Me.LabelTotal1.Size = New System.Drawing.Size(91, 12)
        Me.LabelTotal1.TabIndex = 0
        Me.LabelTotal1.Text = "設計用外力 (kN)"
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Purple
        Me.Label17.Location = New System.Drawing.Point(456, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "m"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Purple
        Me.Label16.Location = New System.Drawing.Point(412, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 16)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "kN・m"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Purple
        Me.Label15.Location = New System.Drawing.Point(200, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 12)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "kN/m3"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.Green
        Me.Label68.Location = New System.Drawing.Point(16, 352)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(292, 12)
        Me.Label68.TabIndex = 21
        Me.Label68.Text = "注） 「杭長」を省略をすると「基本条件」の入力値になります。"
        '
        'LinkClear1
        '
        Me.LinkClear1.Location = New System.Drawing.Point(324, 352)
        Me.LinkClear1.Name = "LinkClear1"
        Me.LinkClear1.Size = New System.Drawing.Size(136, 16)
        Me.LinkClear1.TabIndex = 1
        Me.LinkClear1.TabStop = True
        Me.LinkClear1.Text = "上のデータをすべてクリアー"
        '
        'btnCalc1
        '
        Me.btnCalc1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc1.Location = New System.Drawing.Point(472, 348)
        Me.btnCalc1.Name = "btnCalc1"
        Me.btnCalc1.Size = New System.Drawing.Size(100, 24)
        Me.btnCalc1.TabIndex = 0
        Me.btnCalc1.Text = "計算 (F5)"
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.Color.Purple
        Me.Label37.Location = New System.Drawing.Point(252, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 12)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "kN"
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.Purple
        Me.Label36.Location = New System.Drawing.Point(156, 8)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(20, 12)
        Me.Label36.TabIndex = 19
        Me.Label36.Text = "m"
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.Color.Purple
        Me.Label31.Location = New System.Drawing.Point(60, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(24, 12)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "mm"
        '
        'Label35
        '
        Me.Label35.ForeColor = System.Drawing.Color.Purple
        Me.Label35.Location = New System.Drawing.Point(332, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 16)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "N/mm2"
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.Color.Purple
        Me.Label34.Location = New System.Drawing.Point(376, 8)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 16)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "kN・m"
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Green
        Me.Label33.Location = New System.Drawing.Point(456, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(24, 16)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "lm"
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Green
        Me.Label32.Location = New System.Drawing.Point(412, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(36, 16)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Mmax"
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Location = New System.Drawing.Point(376, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(28, 16)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Mo"
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.Green
        Me.Label28.Location = New System.Drawing.Point(332, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(20, 16)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "τ"
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.Green
        Me.Label26.Location = New System.Drawing.Point(292, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 16)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "βL"
        '
        'LabelQ1
        '
        Me.LabelQ1.ForeColor = System.Drawing.Color.Green
        Me.LabelQ1.Location = New System.Drawing.Point(252, 24)
        Me.LabelQ1.Name = "LabelQ1"
        Me.LabelQ1.Size = New System.Drawing.Size(28, 16)
        Me.LabelQ1.TabIndex = 9
        Me.LabelQ1.Text = "Q"
        '
        'LabelKh1
        '
        Me.LabelKh1.ForeColor = System.Drawing.Color.Green
        Me.LabelKh1.Location = New System.Drawing.Point(200, 24)
        Me.LabelKh1.Name = "LabelKh1"
        Me.LabelKh1.Size = New System.Drawing.Size(24, 16)
        Me.LabelKh1.TabIndex = 8
        Me.LabelKh1.Text = "kh"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(144, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "杭長"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(100, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "本数"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(56, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "軸径"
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
        Me.DataGrid1.Size = New System.Drawing.Size(564, 264)
        Me.DataGrid1.TabIndex = 2
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.PanelRes2)
        Me.TabPageInp3.Controls.Add(Me.Label25)
        Me.TabPageInp3.Controls.Add(Me.Label24)
        Me.TabPageInp3.Controls.Add(Me.Label23)
        Me.TabPageInp3.Controls.Add(Me.Label22)
        Me.TabPageInp3.Controls.Add(Me.Label21)
        Me.TabPageInp3.Controls.Add(Me.Label18)
        Me.TabPageInp3.Controls.Add(Me.Label8)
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
        Me.TabPageInp3.Controls.Add(Me.LabelKh2)
        Me.TabPageInp3.Controls.Add(Me.LabelQ2)
        Me.TabPageInp3.Controls.Add(Me.Label42)
        Me.TabPageInp3.Controls.Add(Me.LabelT)
        Me.TabPageInp3.Controls.Add(Me.Label40)
        Me.TabPageInp3.Controls.Add(Me.DataGrid2)
        Me.TabPageInp3.Controls.Add(Me.Label69)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(588, 379)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "既製杭の入力と計算"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        '
        'PanelRes2
        '
        Me.PanelRes2.BackColor = System.Drawing.Color.White
        Me.PanelRes2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelRes2.Controls.Add(Me.lblRes22)
        Me.PanelRes2.Controls.Add(Me.LabelDisp2)
        Me.PanelRes2.Controls.Add(Me.lblRes21)
        Me.PanelRes2.Controls.Add(Me.LabelAlpha2)
        Me.PanelRes2.Controls.Add(Me.lblRes20)
        Me.PanelRes2.Controls.Add(Me.LabelTotal2)
        Me.PanelRes2.Location = New System.Drawing.Point(12, 308)
        Me.PanelRes2.Name = "PanelRes2"
        Me.PanelRes2.Size = New System.Drawing.Size(564, 32)
        Me.PanelRes2.TabIndex = 107
        '
        'lblRes22
        '
        Me.lblRes22.Location = New System.Drawing.Point(388, 8)
        Me.lblRes22.Name = "lblRes22"
        Me.lblRes22.Size = New System.Drawing.Size(60, 16)
        Me.lblRes22.TabIndex = 5
        Me.lblRes22.Text = "Res22"
        '
        'LabelDisp2
        '
        Me.LabelDisp2.AutoSize = True
        Me.LabelDisp2.ForeColor = System.Drawing.Color.Green
        Me.LabelDisp2.Location = New System.Drawing.Point(284, 8)
        Me.LabelDisp2.Name = "LabelDisp2"
        Me.LabelDisp2.Size = New System.Drawing.Size(95, 12)
        Me.LabelDisp2.TabIndex = 4
        Me.LabelDisp2.Text = "杭頭変位量 (mm)"
        '
        'lblRes21
        '
        Me.lblRes21.Location = New System.Drawing.Point(212, 8)
        Me.lblRes21.Name = "lblRes21"
        Me.lblRes21.Size = New System.Drawing.Size(60, 16)
        Me.lblRes21.TabIndex = 3
        Me.lblRes21.Text = "Res21"
        '
        'LabelAlpha2
        '
        Me.LabelAlpha2.ForeColor = System.Drawing.Color.Green
        Me.LabelAlpha2.Location = New System.Drawing.Point(188, 8)
        Me.LabelAlpha2.Name = "LabelAlpha2"
        Me.LabelAlpha2.Size = New System.Drawing.Size(20, 16)
        Me.LabelAlpha2.TabIndex = 2
        Me.LabelAlpha2.Text = "α"
        '
        'lblRes20
        '
        Me.lblRes20.Location = New System.Drawing.Point(112, 8)
        Me.lblRes20.Name = "lblRes20"
        Me.lblRes20.Size = New System.Drawing.Size(64, 16)
        Me.lblRes20.TabIndex = 1
        Me.lblRes20.Text = "Res20"
        '
        'LabelTotal2
        '
        Me.LabelTotal2.AutoSize = True
        Me.LabelTotal2.ForeColor = System.Drawing.Color.Green
        Me.LabelTotal2.Location = New System.Drawing.Point(12, 8)
        Me.LabelTotal2.Name = "LabelTotal2"
        Me.LabelTotal2.Size = New System.Drawing.Size(91, 12)
        Me.LabelTotal2.TabIndex = 0
        Me.LabelTotal2.Text = "設計用外力 (kN)"
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.Color.Purple
        Me.Label25.Location = New System.Drawing.Point(504, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(12, 12)
        Me.Label25.TabIndex = 106
        Me.Label25.Text = "m"
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Purple
        Me.Label24.Location = New System.Drawing.Point(464, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 16)
        Me.Label24.TabIndex = 105
        Me.Label24.Text = "kN・m"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.Purple
        Me.Label23.Location = New System.Drawing.Point(424, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 16)
        Me.Label23.TabIndex = 104
        Me.Label23.Text = "kN・m"
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(380, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 16)
        Me.Label22.TabIndex = 103
        Me.Label22.Text = "N/mm2"
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Purple
        Me.Label21.Location = New System.Drawing.Point(300, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(24, 16)
        Me.Label21.TabIndex = 102
        Me.Label21.Text = "kN"
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(248, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 12)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "kN/m3"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(108, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 12)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "mm"
        '
        'LinkClear2
        '
        Me.LinkClear2.Location = New System.Drawing.Point(324, 352)
        Me.LinkClear2.Name = "LinkClear2"
        Me.LinkClear2.Size = New System.Drawing.Size(144, 16)
        Me.LinkClear2.TabIndex = 1
        Me.LinkClear2.TabStop = True
        Me.LinkClear2.Text = "上のデータをすべてクリアー"
        '
        'btnCalc2
        '
        Me.btnCalc2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc2.Location = New System.Drawing.Point(472, 348)
        Me.btnCalc2.Name = "btnCalc2"
        Me.btnCalc2.Size = New System.Drawing.Size(100, 24)
        Me.btnCalc2.TabIndex = 0
        Me.btnCalc2.Text = "計算 (F5)"
        '
        'Label52
        '
        Me.Label52.ForeColor = System.Drawing.Color.Purple
        Me.Label52.Location = New System.Drawing.Point(204, 8)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(16, 16)
        Me.Label52.TabIndex = 97
        Me.Label52.Text = "m"
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.Color.Purple
        Me.Label51.Location = New System.Drawing.Point(56, 8)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(24, 16)
        Me.Label51.TabIndex = 96
        Me.Label51.Text = "mm"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(192, 24)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(32, 16)
        Me.Label50.TabIndex = 95
        Me.Label50.Text = "杭長"
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.Green
        Me.Label49.Location = New System.Drawing.Point(380, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(20, 16)
        Me.Label49.TabIndex = 94
        Me.Label49.Text = "τ"
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.Color.Green
        Me.Label48.Location = New System.Drawing.Point(504, 24)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(24, 16)
        Me.Label48.TabIndex = 93
        Me.Label48.Text = "lm"
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.Color.Green
        Me.Label47.Location = New System.Drawing.Point(336, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(28, 16)
        Me.Label47.TabIndex = 92
        Me.Label47.Text = "βL"
        '
        'Label46
        '
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(424, 24)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(24, 16)
        Me.Label46.TabIndex = 91
        Me.Label46.Text = "Mo"
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(464, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(36, 16)
        Me.Label45.TabIndex = 90
        Me.Label45.Text = "Mmax"
        '
        'LabelKh2
        '
        Me.LabelKh2.ForeColor = System.Drawing.Color.Green
        Me.LabelKh2.Location = New System.Drawing.Point(248, 24)
        Me.LabelKh2.Name = "LabelKh2"
        Me.LabelKh2.Size = New System.Drawing.Size(20, 16)
        Me.LabelKh2.TabIndex = 89
        Me.LabelKh2.Text = "kh"
        '
        'LabelQ2
        '
        Me.LabelQ2.ForeColor = System.Drawing.Color.Green
        Me.LabelQ2.Location = New System.Drawing.Point(300, 24)
        Me.LabelQ2.Name = "LabelQ2"
        Me.LabelQ2.Size = New System.Drawing.Size(20, 16)
        Me.LabelQ2.TabIndex = 88
        Me.LabelQ2.Text = "Q"
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(148, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(32, 16)
        Me.Label42.TabIndex = 87
        Me.Label42.Text = "本数"
        '
        'LabelT
        '
        Me.LabelT.Location = New System.Drawing.Point(104, 24)
        Me.LabelT.Name = "LabelT"
        Me.LabelT.Size = New System.Drawing.Size(36, 16)
        Me.LabelT.TabIndex = 86
        Me.LabelT.Text = "肉厚"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(52, 24)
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
        Me.DataGrid2.Size = New System.Drawing.Size(564, 264)
        Me.DataGrid2.TabIndex = 2
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.ForeColor = System.Drawing.Color.Green
        Me.Label69.Location = New System.Drawing.Point(16, 352)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(292, 12)
        Me.Label69.TabIndex = 22
        Me.Label69.Text = "注） 「杭長」を省略をすると「基本条件」の入力値になります。"
        '
        'mnuOpenZip
        '
        Me.mnuOpenZip.Index = 6
        Me.mnuOpenZip.Text = "書庫ファイルを開く(&E)..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.Text = "-"
        '
        'mnuSaveZip
        '
        Me.mnuSaveZip.Index = 7
        Me.mnuSaveZip.Text = "書庫ファイルに保存(&Z)..."
        '
        'frmPile_q
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(614, 451)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmPile_q"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "杭の地震時応力"
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.TabInp.ResumeLayout(False)
        Me.TabPageInp1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.PanelRes1.ResumeLayout(False)
        Me.PanelRes1.PerformLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
        Me.PanelRes2.ResumeLayout(False)
        Me.PanelRes2.PerformLayout()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
