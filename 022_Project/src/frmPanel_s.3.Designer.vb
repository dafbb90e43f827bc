Partial Class frmPanel_s
    Inherits System.Windows.Forms.Form


    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanel_s))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.btnCalc = New System.Windows.Forms.Button
        Me.LabelKN11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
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
        Me.GroupCol2 = New System.Windows.Forms.GroupBox
        Me.chkSameCol = New System.Windows.Forms.CheckBox
        Me.LabelBR2 = New System.Windows.Forms.Label
        Me.LabelBT2 = New System.Windows.Forms.Label
        Me.LabelBB2 = New System.Windows.Forms.Label
        Me.LabelBH2 = New System.Windows.Forms.Label
        Me.LabelNL2 = New System.Windows.Forms.Label
        Me.LabelCol2 = New System.Windows.Forms.Label
        Me.txtDatf214 = New System.Windows.Forms.TextBox
        Me.LabelX23 = New System.Windows.Forms.Label
        Me.LabelX22 = New System.Windows.Forms.Label
        Me.LabelX21 = New System.Windows.Forms.Label
        Me.txtDatf217 = New System.Windows.Forms.TextBox
        Me.txtDatf216 = New System.Windows.Forms.TextBox
        Me.txtDatf215 = New System.Windows.Forms.TextBox
        Me.LabelKN21 = New System.Windows.Forms.Label
        Me.LabelNE2 = New System.Windows.Forms.Label
        Me.LabelKN22 = New System.Windows.Forms.Label
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.txtDatf13 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkSameBeam = New System.Windows.Forms.CheckBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtDatf25 = New System.Windows.Forms.TextBox
        Me.txtDatf26 = New System.Windows.Forms.TextBox
        Me.txtDatf27 = New System.Windows.Forms.TextBox
        Me.txtDatf28 = New System.Windows.Forms.TextBox
        Me.txtDatf29 = New System.Windows.Forms.TextBox
        Me.LabelRight = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.LabelHR = New System.Windows.Forms.Label
        Me.LabelHTf = New System.Windows.Forms.Label
        Me.LabelHTw = New System.Windows.Forms.Label
        Me.LabelHB = New System.Windows.Forms.Label
        Me.LabelHH = New System.Windows.Forms.Label
        Me.txtDatf20 = New System.Windows.Forms.TextBox
        Me.txtDatf21 = New System.Windows.Forms.TextBox
        Me.txtDatf22 = New System.Windows.Forms.TextBox
        Me.txtDatf23 = New System.Windows.Forms.TextBox
        Me.txtDatf24 = New System.Windows.Forms.TextBox
        Me.LabelLeft = New System.Windows.Forms.Label
        Me.chkRight = New System.Windows.Forms.CheckBox
        Me.chkLeft = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupCol1 = New System.Windows.Forms.GroupBox
        Me.LabelBR1 = New System.Windows.Forms.Label
        Me.LabelBT1 = New System.Windows.Forms.Label
        Me.LabelBB1 = New System.Windows.Forms.Label
        Me.LabelBH1 = New System.Windows.Forms.Label
        Me.LabelNL1 = New System.Windows.Forms.Label
        Me.LabelCol1 = New System.Windows.Forms.Label
        Me.txtDatf210 = New System.Windows.Forms.TextBox
        Me.LabelX13 = New System.Windows.Forms.Label
        Me.LabelX12 = New System.Windows.Forms.Label
        Me.LabelX11 = New System.Windows.Forms.Label
        Me.txtDatf213 = New System.Windows.Forms.TextBox
        Me.txtDatf212 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtDatf211 = New System.Windows.Forms.TextBox
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.LabelNE1 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.LabelKN12 = New System.Windows.Forms.Label
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDatf14 = New System.Windows.Forms.TextBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cboSteelMat0 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboSteelMat1 = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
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
        Me.PanelResult1.SuspendLayout()
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.GroupCol2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupCol1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(8, 64)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(228, 368)
        Me.TabResult.TabIndex = 2
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(220, 343)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.Color.White
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.Label28)
        Me.PanelResult1.Controls.Add(Me.Label26)
        Me.PanelResult1.Controls.Add(Me.lblResf7)
        Me.PanelResult1.Controls.Add(Me.lblResf6)
        Me.PanelResult1.Controls.Add(Me.Label25)
        Me.PanelResult1.Controls.Add(Me.Label24)
        Me.PanelResult1.Controls.Add(Me.Label23)
        Me.PanelResult1.Controls.Add(Me.lblResf5)
        Me.PanelResult1.Controls.Add(Me.Label6)
        Me.PanelResult1.Controls.Add(Me.Label4)
        Me.PanelResult1.Controls.Add(Me.Label46)
        Me.PanelResult1.Controls.Add(Me.Label45)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Location = New System.Drawing.Point(4, 4)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(212, 160)
        Me.PanelResult1.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Green
        Me.Label28.Location = New System.Drawing.Point(108, 108)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "合計"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Green
        Me.Label26.Location = New System.Drawing.Point(4, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 12)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "柱の耐力 ( kN・m )"
        '
        'lblResf7
        '
        Me.lblResf7.Location = New System.Drawing.Point(160, 132)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(44, 16)
        Me.lblResf7.TabIndex = 42
        Me.lblResf7.Text = "7"
        '
        'lblResf6
        '
        Me.lblResf6.Location = New System.Drawing.Point(120, 132)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(36, 16)
        Me.lblResf6.TabIndex = 41
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(108, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = "合計"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(108, 68)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "下側"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Green
        Me.Label23.Location = New System.Drawing.Point(108, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "左側"
        '
        'lblResf5
        '
        Me.lblResf5.Location = New System.Drawing.Point(144, 108)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(44, 16)
        Me.lblResf5.TabIndex = 37
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(108, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "右側"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 12)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "梁の耐力 ( kN・m )"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.White
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(108, 88)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 12)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = "上側"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.White
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(4, 132)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(111, 12)
        Me.Label45.TabIndex = 29
        Me.Label45.Text = "柱の耐力 / 梁の耐力"
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.Location = New System.Drawing.Point(144, 88)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(44, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Location = New System.Drawing.Point(144, 68)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(44, 16)
        Me.lblResf3.TabIndex = 4
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Location = New System.Drawing.Point(144, 44)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(44, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Location = New System.Drawing.Point(144, 24)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(44, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Location = New System.Drawing.Point(144, 4)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(44, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(124, 172)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算 (F5)"
        '
        'LabelKN11
        '
        Me.LabelKN11.AutoSize = True
        Me.LabelKN11.ForeColor = System.Drawing.Color.Purple
        Me.LabelKN11.Location = New System.Drawing.Point(92, 64)
        Me.LabelKN11.Name = "LabelKN11"
        Me.LabelKN11.Size = New System.Drawing.Size(19, 12)
        Me.LabelKN11.TabIndex = 15
        Me.LabelKN11.Text = "kN"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(292, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "mm"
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
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPage1)
        Me.TabInp.Location = New System.Drawing.Point(244, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(400, 368)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupCol2)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.GroupCol1)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(392, 343)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'GroupCol2
        '
        Me.GroupCol2.Controls.Add(Me.chkSameCol)
        Me.GroupCol2.Controls.Add(Me.LabelBR2)
        Me.GroupCol2.Controls.Add(Me.LabelBT2)
        Me.GroupCol2.Controls.Add(Me.LabelBB2)
        Me.GroupCol2.Controls.Add(Me.LabelBH2)
        Me.GroupCol2.Controls.Add(Me.LabelNL2)
        Me.GroupCol2.Controls.Add(Me.LabelCol2)
        Me.GroupCol2.Controls.Add(Me.txtDatf214)
        Me.GroupCol2.Controls.Add(Me.LabelX23)
        Me.GroupCol2.Controls.Add(Me.LabelX22)
        Me.GroupCol2.Controls.Add(Me.LabelX21)
        Me.GroupCol2.Controls.Add(Me.txtDatf217)
        Me.GroupCol2.Controls.Add(Me.txtDatf216)
        Me.GroupCol2.Controls.Add(Me.txtDatf215)
        Me.GroupCol2.Controls.Add(Me.LabelKN21)
        Me.GroupCol2.Controls.Add(Me.LabelNE2)
        Me.GroupCol2.Controls.Add(Me.LabelKN22)
        Me.GroupCol2.Controls.Add(Me.Label5)
        Me.GroupCol2.Controls.Add(Me.txtDatf12)
        Me.GroupCol2.Controls.Add(Me.txtDatf13)
        Me.GroupCol2.Location = New System.Drawing.Point(8, 224)
        Me.GroupCol2.Name = "GroupCol2"
        Me.GroupCol2.Size = New System.Drawing.Size(376, 112)
        Me.GroupCol2.TabIndex = 2
        Me.GroupCol2.TabStop = False
        Me.GroupCol2.Text = "上側の柱（□形鋼）の部材サイズと軸力"
        '
        'chkSameCol
        '
        Me.chkSameCol.Location = New System.Drawing.Point(12, 20)
        Me.chkSameCol.Name = "chkSameCol"
        Me.chkSameCol.Size = New System.Drawing.Size(140, 16)
        Me.chkSameCol.TabIndex = 0
        Me.chkSameCol.Text = "下側の柱と同じ部材"
        '
        'LabelBR2
        '
        Me.LabelBR2.AutoSize = True
        Me.LabelBR2.Location = New System.Drawing.Point(260, 40)
        Me.LabelBR2.Name = "LabelBR2"
        Me.LabelBR2.Size = New System.Drawing.Size(9, 12)
        Me.LabelBR2.TabIndex = 4
        Me.LabelBR2.Text = "r"
        '
        'LabelBT2
        '
        Me.LabelBT2.AutoSize = True
        Me.LabelBT2.Location = New System.Drawing.Point(208, 40)
        Me.LabelBT2.Name = "LabelBT2"
        Me.LabelBT2.Size = New System.Drawing.Size(9, 12)
        Me.LabelBT2.TabIndex = 3
        Me.LabelBT2.Text = "t"
        '
        'LabelBB2
        '
        Me.LabelBB2.AutoSize = True
        Me.LabelBB2.Location = New System.Drawing.Point(148, 40)
        Me.LabelBB2.Name = "LabelBB2"
        Me.LabelBB2.Size = New System.Drawing.Size(13, 12)
        Me.LabelBB2.TabIndex = 2
        Me.LabelBB2.Text = "B"
        '
        'LabelBH2
        '
        Me.LabelBH2.AutoSize = True
        Me.LabelBH2.Location = New System.Drawing.Point(92, 40)
        Me.LabelBH2.Name = "LabelBH2"
        Me.LabelBH2.Size = New System.Drawing.Size(13, 12)
        Me.LabelBH2.TabIndex = 1
        Me.LabelBH2.Text = "H"
        '
        'LabelNL2
        '
        Me.LabelNL2.Location = New System.Drawing.Point(12, 88)
        Me.LabelNL2.Name = "LabelNL2"
        Me.LabelNL2.Size = New System.Drawing.Size(24, 16)
        Me.LabelNL2.TabIndex = 14
        Me.LabelNL2.Text = "NL"
        '
        'LabelCol2
        '
        Me.LabelCol2.Location = New System.Drawing.Point(12, 62)
        Me.LabelCol2.Name = "LabelCol2"
        Me.LabelCol2.Size = New System.Drawing.Size(60, 16)
        Me.LabelCol2.TabIndex = 5
        Me.LabelCol2.Text = "部材サイズ"
        '
        'txtDatf214
        '
        Me.txtDatf214.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf214.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf214.Location = New System.Drawing.Point(76, 58)
        Me.txtDatf214.Name = "txtDatf214"
        Me.txtDatf214.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf214.TabIndex = 6
        Me.txtDatf214.Text = "Datf214"
        Me.txtDatf214.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX23
        '
        Me.LabelX23.AutoSize = True
        Me.LabelX23.Location = New System.Drawing.Point(232, 60)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(11, 12)
        Me.LabelX23.TabIndex = 11
        Me.LabelX23.Text = "x"
        '
        'LabelX22
        '
        Me.LabelX22.AutoSize = True
        Me.LabelX22.Location = New System.Drawing.Point(176, 60)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(11, 12)
        Me.LabelX22.TabIndex = 9
        Me.LabelX22.Text = "x"
        '
        'LabelX21
        '
        Me.LabelX21.AutoSize = True
        Me.LabelX21.Location = New System.Drawing.Point(120, 60)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(11, 12)
        Me.LabelX21.TabIndex = 7
        Me.LabelX21.Text = "x"
        '
        'txtDatf217
        '
        Me.txtDatf217.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf217.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf217.Location = New System.Drawing.Point(244, 58)
        Me.txtDatf217.Name = "txtDatf217"
        Me.txtDatf217.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf217.TabIndex = 12
        Me.txtDatf217.Text = "Datf217"
        Me.txtDatf217.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf216
        '
        Me.txtDatf216.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf216.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf216.Location = New System.Drawing.Point(188, 58)
        Me.txtDatf216.Name = "txtDatf216"
        Me.txtDatf216.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf216.TabIndex = 10
        Me.txtDatf216.Text = "Datf216"
        Me.txtDatf216.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf215
        '
        Me.txtDatf215.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf215.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf215.Location = New System.Drawing.Point(132, 58)
        Me.txtDatf215.Name = "txtDatf215"
        Me.txtDatf215.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf215.TabIndex = 8
        Me.txtDatf215.Text = "Datf215"
        Me.txtDatf215.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelKN21
        '
        Me.LabelKN21.AutoSize = True
        Me.LabelKN21.ForeColor = System.Drawing.Color.Purple
        Me.LabelKN21.Location = New System.Drawing.Point(92, 88)
        Me.LabelKN21.Name = "LabelKN21"
        Me.LabelKN21.Size = New System.Drawing.Size(19, 12)
        Me.LabelKN21.TabIndex = 16
        Me.LabelKN21.Text = "kN"
        '
        'LabelNE2
        '
        Me.LabelNE2.Location = New System.Drawing.Point(120, 88)
        Me.LabelNE2.Name = "LabelNE2"
        Me.LabelNE2.Size = New System.Drawing.Size(24, 16)
        Me.LabelNE2.TabIndex = 17
        Me.LabelNE2.Text = "NE"
        '
        'LabelKN22
        '
        Me.LabelKN22.AutoSize = True
        Me.LabelKN22.ForeColor = System.Drawing.Color.Purple
        Me.LabelKN22.Location = New System.Drawing.Point(196, 88)
        Me.LabelKN22.Name = "LabelKN22"
        Me.LabelKN22.Size = New System.Drawing.Size(19, 12)
        Me.LabelKN22.TabIndex = 19
        Me.LabelKN22.Text = "kN"
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(40, 84)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf12.TabIndex = 15
        Me.txtDatf12.Text = "Datf2"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf13
        '
        Me.txtDatf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf13.Location = New System.Drawing.Point(148, 84)
        Me.txtDatf13.Name = "txtDatf13"
        Me.txtDatf13.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf13.TabIndex = 18
        Me.txtDatf13.Text = "Datf3"
        Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSameBeam)
        Me.GroupBox1.Controls.Add(Me.Label59)
        Me.GroupBox1.Controls.Add(Me.Label58)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.txtDatf25)
        Me.GroupBox1.Controls.Add(Me.txtDatf26)
        Me.GroupBox1.Controls.Add(Me.txtDatf27)
        Me.GroupBox1.Controls.Add(Me.txtDatf28)
        Me.GroupBox1.Controls.Add(Me.txtDatf29)
        Me.GroupBox1.Controls.Add(Me.LabelRight)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.LabelHR)
        Me.GroupBox1.Controls.Add(Me.LabelHTf)
        Me.GroupBox1.Controls.Add(Me.LabelHTw)
        Me.GroupBox1.Controls.Add(Me.LabelHB)
        Me.GroupBox1.Controls.Add(Me.LabelHH)
        Me.GroupBox1.Controls.Add(Me.txtDatf20)
        Me.GroupBox1.Controls.Add(Me.txtDatf21)
        Me.GroupBox1.Controls.Add(Me.txtDatf22)
        Me.GroupBox1.Controls.Add(Me.txtDatf23)
        Me.GroupBox1.Controls.Add(Me.txtDatf24)
        Me.GroupBox1.Controls.Add(Me.LabelLeft)
        Me.GroupBox1.Controls.Add(Me.chkRight)
        Me.GroupBox1.Controls.Add(Me.chkLeft)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 112)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "左右の梁（H形鋼）の部材サイズ"
        '
        'chkSameBeam
        '
        Me.chkSameBeam.Location = New System.Drawing.Point(220, 20)
        Me.chkSameBeam.Name = "chkSameBeam"
        Me.chkSameBeam.Size = New System.Drawing.Size(136, 20)
        Me.chkSameBeam.TabIndex = 2
        Me.chkSameBeam.Text = "右側の梁は左側と同じ"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(284, 88)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(11, 12)
        Me.Label59.TabIndex = 27
        Me.Label59.Text = "x"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(228, 88)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(11, 12)
        Me.Label58.TabIndex = 25
        Me.Label58.Text = "x"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(172, 88)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(11, 12)
        Me.Label57.TabIndex = 23
        Me.Label57.Text = "x"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(116, 88)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(11, 12)
        Me.Label56.TabIndex = 21
        Me.Label56.Text = "x"
        '
        'txtDatf25
        '
        Me.txtDatf25.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf25.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf25.Location = New System.Drawing.Point(72, 84)
        Me.txtDatf25.Name = "txtDatf25"
        Me.txtDatf25.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf25.TabIndex = 20
        Me.txtDatf25.Text = "Datf25"
        Me.txtDatf25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf26
        '
        Me.txtDatf26.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf26.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf26.Location = New System.Drawing.Point(128, 84)
        Me.txtDatf26.Name = "txtDatf26"
        Me.txtDatf26.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf26.TabIndex = 22
        Me.txtDatf26.Text = "Datf26"
        Me.txtDatf26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf27
        '
        Me.txtDatf27.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf27.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf27.Location = New System.Drawing.Point(184, 84)
        Me.txtDatf27.Name = "txtDatf27"
        Me.txtDatf27.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf27.TabIndex = 24
        Me.txtDatf27.Text = "Datf27"
        Me.txtDatf27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf28
        '
        Me.txtDatf28.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf28.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf28.Location = New System.Drawing.Point(240, 84)
        Me.txtDatf28.Name = "txtDatf28"
        Me.txtDatf28.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf28.TabIndex = 26
        Me.txtDatf28.Text = "Datf28"
        Me.txtDatf28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf29
        '
        Me.txtDatf29.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf29.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf29.Location = New System.Drawing.Point(296, 84)
        Me.txtDatf29.Name = "txtDatf29"
        Me.txtDatf29.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf29.TabIndex = 28
        Me.txtDatf29.Text = "Datf29"
        Me.txtDatf29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelRight
        '
        Me.LabelRight.Location = New System.Drawing.Point(12, 88)
        Me.LabelRight.Name = "LabelRight"
        Me.LabelRight.Size = New System.Drawing.Size(52, 16)
        Me.LabelRight.TabIndex = 19
        Me.LabelRight.Text = "右側の梁"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(284, 64)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(11, 12)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "x"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(228, 64)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(11, 12)
        Me.Label54.TabIndex = 14
        Me.Label54.Text = "x"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(172, 64)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(11, 12)
        Me.Label53.TabIndex = 12
        Me.Label53.Text = "x"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(116, 64)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(11, 12)
        Me.Label41.TabIndex = 10
        Me.Label41.Text = "x"
        '
        'LabelHR
        '
        Me.LabelHR.AutoSize = True
        Me.LabelHR.Location = New System.Drawing.Point(312, 42)
        Me.LabelHR.Name = "LabelHR"
        Me.LabelHR.Size = New System.Drawing.Size(9, 12)
        Me.LabelHR.TabIndex = 7
        Me.LabelHR.Text = "r"
        '
        'LabelHTf
        '
        Me.LabelHTf.AutoSize = True
        Me.LabelHTf.Location = New System.Drawing.Point(252, 42)
        Me.LabelHTf.Name = "LabelHTf"
        Me.LabelHTf.Size = New System.Drawing.Size(13, 12)
        Me.LabelHTf.TabIndex = 6
        Me.LabelHTf.Text = "tf"
        '
        'LabelHTw
        '
        Me.LabelHTw.AutoSize = True
        Me.LabelHTw.Location = New System.Drawing.Point(200, 42)
        Me.LabelHTw.Name = "LabelHTw"
        Me.LabelHTw.Size = New System.Drawing.Size(17, 12)
        Me.LabelHTw.TabIndex = 5
        Me.LabelHTw.Text = "tw"
        '
        'LabelHB
        '
        Me.LabelHB.AutoSize = True
        Me.LabelHB.Location = New System.Drawing.Point(144, 42)
        Me.LabelHB.Name = "LabelHB"
        Me.LabelHB.Size = New System.Drawing.Size(13, 12)
        Me.LabelHB.TabIndex = 4
        Me.LabelHB.Text = "B"
        '
        'LabelHH
        '
        Me.LabelHH.AutoSize = True
        Me.LabelHH.Location = New System.Drawing.Point(88, 42)
        Me.LabelHH.Name = "LabelHH"
        Me.LabelHH.Size = New System.Drawing.Size(13, 12)
        Me.LabelHH.TabIndex = 3
        Me.LabelHH.Text = "H"
        '
        'txtDatf20
        '
        Me.txtDatf20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf20.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf20.Location = New System.Drawing.Point(72, 60)
        Me.txtDatf20.Name = "txtDatf20"
        Me.txtDatf20.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf20.TabIndex = 9
        Me.txtDatf20.Text = "Datf20"
        Me.txtDatf20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf21
        '
        Me.txtDatf21.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf21.Location = New System.Drawing.Point(128, 60)
        Me.txtDatf21.Name = "txtDatf21"
        Me.txtDatf21.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf21.TabIndex = 11
        Me.txtDatf21.Text = "Datf21"
        Me.txtDatf21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf22
        '
        Me.txtDatf22.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf22.Location = New System.Drawing.Point(184, 60)
        Me.txtDatf22.Name = "txtDatf22"
        Me.txtDatf22.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf22.TabIndex = 13
        Me.txtDatf22.Text = "Datf22"
        Me.txtDatf22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf23
        '
        Me.txtDatf23.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf23.Location = New System.Drawing.Point(240, 60)
        Me.txtDatf23.Name = "txtDatf23"
        Me.txtDatf23.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf23.TabIndex = 15
        Me.txtDatf23.Text = "Datf23"
        Me.txtDatf23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf24
        '
        Me.txtDatf24.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf24.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf24.Location = New System.Drawing.Point(296, 60)
        Me.txtDatf24.Name = "txtDatf24"
        Me.txtDatf24.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf24.TabIndex = 17
        Me.txtDatf24.Text = "Datf24"
        Me.txtDatf24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLeft
        '
        Me.LabelLeft.Location = New System.Drawing.Point(12, 64)
        Me.LabelLeft.Name = "LabelLeft"
        Me.LabelLeft.Size = New System.Drawing.Size(52, 16)
        Me.LabelLeft.TabIndex = 8
        Me.LabelLeft.Text = "左側の梁"
        '
        'chkRight
        '
        Me.chkRight.Location = New System.Drawing.Point(116, 20)
        Me.chkRight.Name = "chkRight"
        Me.chkRight.Size = New System.Drawing.Size(100, 20)
        Me.chkRight.TabIndex = 1
        Me.chkRight.Text = "右側に梁がある"
        '
        'chkLeft
        '
        Me.chkLeft.Location = New System.Drawing.Point(12, 20)
        Me.chkLeft.Name = "chkLeft"
        Me.chkLeft.Size = New System.Drawing.Size(100, 20)
        Me.chkLeft.TabIndex = 0
        Me.chkLeft.Text = "左側に梁がある"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(344, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 12)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "mm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(344, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "mm"
        '
        'GroupCol1
        '
        Me.GroupCol1.Controls.Add(Me.LabelBR1)
        Me.GroupCol1.Controls.Add(Me.LabelBT1)
        Me.GroupCol1.Controls.Add(Me.LabelBB1)
        Me.GroupCol1.Controls.Add(Me.LabelBH1)
        Me.GroupCol1.Controls.Add(Me.LabelNL1)
        Me.GroupCol1.Controls.Add(Me.LabelCol1)
        Me.GroupCol1.Controls.Add(Me.txtDatf210)
        Me.GroupCol1.Controls.Add(Me.LabelX13)
        Me.GroupCol1.Controls.Add(Me.LabelX12)
        Me.GroupCol1.Controls.Add(Me.LabelX11)
        Me.GroupCol1.Controls.Add(Me.txtDatf213)
        Me.GroupCol1.Controls.Add(Me.txtDatf212)
        Me.GroupCol1.Controls.Add(Me.Label22)
        Me.GroupCol1.Controls.Add(Me.txtDatf211)
        Me.GroupCol1.Controls.Add(Me.txtDatf10)
        Me.GroupCol1.Controls.Add(Me.LabelKN11)
        Me.GroupCol1.Controls.Add(Me.LabelNE1)
        Me.GroupCol1.Controls.Add(Me.txtDatf11)
        Me.GroupCol1.Controls.Add(Me.LabelKN12)
        Me.GroupCol1.Location = New System.Drawing.Point(8, 128)
        Me.GroupCol1.Name = "GroupCol1"
        Me.GroupCol1.Size = New System.Drawing.Size(376, 88)
        Me.GroupCol1.TabIndex = 1
        Me.GroupCol1.TabStop = False
        Me.GroupCol1.Text = "下側の柱（□形鋼）の部材サイズと軸力"
        '
        'LabelBR1
        '
        Me.LabelBR1.AutoSize = True
        Me.LabelBR1.Location = New System.Drawing.Point(260, 16)
        Me.LabelBR1.Name = "LabelBR1"
        Me.LabelBR1.Size = New System.Drawing.Size(9, 12)
        Me.LabelBR1.TabIndex = 3
        Me.LabelBR1.Text = "r"
        '
        'LabelBT1
        '
        Me.LabelBT1.AutoSize = True
        Me.LabelBT1.Location = New System.Drawing.Point(208, 16)
        Me.LabelBT1.Name = "LabelBT1"
        Me.LabelBT1.Size = New System.Drawing.Size(9, 12)
        Me.LabelBT1.TabIndex = 2
        Me.LabelBT1.Text = "t"
        '
        'LabelBB1
        '
        Me.LabelBB1.AutoSize = True
        Me.LabelBB1.Location = New System.Drawing.Point(148, 16)
        Me.LabelBB1.Name = "LabelBB1"
        Me.LabelBB1.Size = New System.Drawing.Size(13, 12)
        Me.LabelBB1.TabIndex = 1
        Me.LabelBB1.Text = "B"
        '
        'LabelBH1
        '
        Me.LabelBH1.AutoSize = True
        Me.LabelBH1.Location = New System.Drawing.Point(92, 16)
        Me.LabelBH1.Name = "LabelBH1"
        Me.LabelBH1.Size = New System.Drawing.Size(13, 12)
        Me.LabelBH1.TabIndex = 0
        Me.LabelBH1.Text = "H"
        '
        'LabelNL1
        '
        Me.LabelNL1.Location = New System.Drawing.Point(12, 64)
        Me.LabelNL1.Name = "LabelNL1"
        Me.LabelNL1.Size = New System.Drawing.Size(24, 16)
        Me.LabelNL1.TabIndex = 13
        Me.LabelNL1.Text = "NL"
        '
        'LabelCol1
        '
        Me.LabelCol1.Location = New System.Drawing.Point(12, 38)
        Me.LabelCol1.Name = "LabelCol1"
        Me.LabelCol1.Size = New System.Drawing.Size(60, 16)
        Me.LabelCol1.TabIndex = 4
        Me.LabelCol1.Text = "部材サイズ"
        '
        'txtDatf210
        '
        Me.txtDatf210.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf210.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf210.Location = New System.Drawing.Point(76, 34)
        Me.txtDatf210.Name = "txtDatf210"
        Me.txtDatf210.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf210.TabIndex = 5
        Me.txtDatf210.Text = "Datf210"
        Me.txtDatf210.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.Location = New System.Drawing.Point(232, 36)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(11, 12)
        Me.LabelX13.TabIndex = 10
        Me.LabelX13.Text = "x"
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.Location = New System.Drawing.Point(176, 36)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(11, 12)
        Me.LabelX12.TabIndex = 8
        Me.LabelX12.Text = "x"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.Location = New System.Drawing.Point(120, 36)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(11, 12)
        Me.LabelX11.TabIndex = 6
        Me.LabelX11.Text = "x"
        '
        'txtDatf213
        '
        Me.txtDatf213.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf213.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf213.Location = New System.Drawing.Point(244, 34)
        Me.txtDatf213.Name = "txtDatf213"
        Me.txtDatf213.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf213.TabIndex = 11
        Me.txtDatf213.Text = "Datf213"
        Me.txtDatf213.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf212
        '
        Me.txtDatf212.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf212.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf212.Location = New System.Drawing.Point(188, 34)
        Me.txtDatf212.Name = "txtDatf212"
        Me.txtDatf212.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf212.TabIndex = 9
        Me.txtDatf212.Text = "Datf212"
        Me.txtDatf212.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(292, 38)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 12)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "mm"
        '
        'txtDatf211
        '
        Me.txtDatf211.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf211.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf211.Location = New System.Drawing.Point(132, 34)
        Me.txtDatf211.Name = "txtDatf211"
        Me.txtDatf211.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf211.TabIndex = 7
        Me.txtDatf211.Text = "Datf211"
        Me.txtDatf211.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(40, 60)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf10.TabIndex = 14
        Me.txtDatf10.Text = "Datf0"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelNE1
        '
        Me.LabelNE1.Location = New System.Drawing.Point(120, 64)
        Me.LabelNE1.Name = "LabelNE1"
        Me.LabelNE1.Size = New System.Drawing.Size(24, 16)
        Me.LabelNE1.TabIndex = 16
        Me.LabelNE1.Text = "NE"
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(148, 60)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf11.TabIndex = 17
        Me.txtDatf11.Text = "Datf1"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelKN12
        '
        Me.LabelKN12.AutoSize = True
        Me.LabelKN12.ForeColor = System.Drawing.Color.Purple
        Me.LabelKN12.Location = New System.Drawing.Point(200, 64)
        Me.LabelKN12.Name = "LabelKN12"
        Me.LabelKN12.Size = New System.Drawing.Size(19, 12)
        Me.LabelKN12.TabIndex = 18
        Me.LabelKN12.Text = "kN"
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.Label9)
        Me.TabPageInp2.Controls.Add(Me.txtDatf14)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(392, 343)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "補助設定"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "耐力比の限界値"
        '
        'txtDatf14
        '
        Me.txtDatf14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf14.Location = New System.Drawing.Point(108, 12)
        Me.txtDatf14.Name = "txtDatf14"
        Me.txtDatf14.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf14.TabIndex = 10
        Me.txtDatf14.Text = "Datf4"
        Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cboSteelMat0)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cboSteelMat1)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(392, 343)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "使用材料"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cboSteelMat0
        '
        Me.cboSteelMat0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSteelMat0.Items.AddRange(New Object() {"SS400", "SN400", "SM490", "SN490", "SM520", "SA440"})
        Me.cboSteelMat0.Location = New System.Drawing.Point(104, 8)
        Me.cboSteelMat0.Name = "cboSteelMat0"
        Me.cboSteelMat0.Size = New System.Drawing.Size(72, 20)
        Me.cboSteelMat0.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(72, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "柱"
        '
        'cboSteelMat1
        '
        Me.cboSteelMat1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSteelMat1.Items.AddRange(New Object() {"STKR400", "SN400", "STKR490", "SN490", "SM520", "SA440", "BCP235", "BCP325", "BCR295"})
        Me.cboSteelMat1.Location = New System.Drawing.Point(104, 36)
        Me.cboSteelMat1.Name = "cboSteelMat1"
        Me.cboSteelMat1.Size = New System.Drawing.Size(72, 20)
        Me.cboSteelMat1.TabIndex = 4
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(12, 12)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(56, 16)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "使用鋼材"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(72, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "梁"
        '
        'OpenFileDialog1
        '
        '
        'SaveFileDialog1
        '
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        '
        'OpenFileDialog2
        '
        '
        'SaveFileDialog2
        '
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
        'frmPanel_s
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(650, 443)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.Controls.Add(Me.TabResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmPanel_s"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "柱梁の耐力比（新規）"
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
        Me.GroupCol2.ResumeLayout(False)
        Me.GroupCol2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupCol1.ResumeLayout(False)
        Me.GroupCol1.PerformLayout()
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
