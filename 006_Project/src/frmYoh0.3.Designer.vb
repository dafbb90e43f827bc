Partial Class frmYoh0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmYoh0))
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
        Me.mnuDataPrint = New System.Windows.Forms.MenuItem
        Me.mnuPreview = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuClose = New System.Windows.Forms.MenuItem
        Me.mnuEnd = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuReturn = New System.Windows.Forms.MenuItem
        Me.mnuErase = New System.Windows.Forms.MenuItem
        Me.mnuSort = New System.Windows.Forms.MenuItem
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuAdd = New System.Windows.Forms.MenuItem
        Me.mnuBefore = New System.Windows.Forms.MenuItem
        Me.mnuNext = New System.Windows.Forms.MenuItem
        Me.mnuRun = New System.Windows.Forms.MenuItem
        Me.mnuCalc = New System.Windows.Forms.MenuItem
        Me.mnuTool = New System.Windows.Forms.MenuItem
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
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTool3 = New System.Windows.Forms.Panel
        Me.cboTitle = New System.Windows.Forms.ComboBox
        Me.lblCount = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PanelTool2 = New System.Windows.Forms.Panel
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.btnAdd = New System.Windows.Forms.ToolBarButton
        Me.btnBefore = New System.Windows.Forms.ToolBarButton
        Me.btnNext = New System.Windows.Forms.ToolBarButton
        Me.ImgTool21 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.LabelKatsudou = New System.Windows.Forms.Label
        Me.LabelTentou = New System.Windows.Forms.Label
        Me.LabelSigma = New System.Windows.Forms.Label
        Me.LabeleL = New System.Windows.Forms.Label
        Me.Labele = New System.Windows.Forms.Label
        Me.Labeld = New System.Windows.Forms.Label
        Me.LabelMr = New System.Windows.Forms.Label
        Me.LabelMt = New System.Windows.Forms.Label
        Me.LabelKa = New System.Windows.Forms.Label
        Me.LabelPV1 = New System.Windows.Forms.Label
        Me.LabelPH1 = New System.Windows.Forms.Label
        Me.LabelPV = New System.Windows.Forms.Label
        Me.LabelPH = New System.Windows.Forms.Label
        Me.LabelW4 = New System.Windows.Forms.Label
        Me.LabelW3 = New System.Windows.Forms.Label
        Me.LabelW2 = New System.Windows.Forms.Label
        Me.LabelW1 = New System.Windows.Forms.Label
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
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.lblResf16 = New System.Windows.Forms.Label
        Me.cboResult = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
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
        Me.radPic1 = New System.Windows.Forms.RadioButton
        Me.radPic0 = New System.Windows.Forms.RadioButton
        Me.picShape = New System.Windows.Forms.PictureBox
        Me.LinkBar1 = New System.Windows.Forms.LinkLabel
        Me.LinkBar2 = New System.Windows.Forms.LinkLabel
        Me.btnCalc = New System.Windows.Forms.Button
        Me.PanelResult2 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblResf30 = New System.Windows.Forms.Label
        Me.lblResf29 = New System.Windows.Forms.Label
        Me.lblResf28 = New System.Windows.Forms.Label
        Me.lblResf27 = New System.Windows.Forms.Label
        Me.lblResf26 = New System.Windows.Forms.Label
        Me.lblResf25 = New System.Windows.Forms.Label
        Me.LabelCnd1 = New System.Windows.Forms.Label
        Me.lblResf24 = New System.Windows.Forms.Label
        Me.LabelCol3 = New System.Windows.Forms.Label
        Me.LabelPos3 = New System.Windows.Forms.Label
        Me.LabelPos2 = New System.Windows.Forms.Label
        Me.LabelPos4 = New System.Windows.Forms.Label
        Me.LabelCol2 = New System.Windows.Forms.Label
        Me.LabelPos1 = New System.Windows.Forms.Label
        Me.lblResf23 = New System.Windows.Forms.Label
        Me.lblResf22 = New System.Windows.Forms.Label
        Me.lblResf21 = New System.Windows.Forms.Label
        Me.lblResf20 = New System.Windows.Forms.Label
        Me.lblResf19 = New System.Windows.Forms.Label
        Me.lblResf18 = New System.Windows.Forms.Label
        Me.lblResf17 = New System.Windows.Forms.Label
        Me.LabelCol1 = New System.Windows.Forms.Label
        Me.LabelCnd2 = New System.Windows.Forms.Label
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtDatf18 = New System.Windows.Forms.TextBox
        Me.lblDatf18 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.lblDatf1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblDatf25 = New System.Windows.Forms.Label
        Me.txtDatf25 = New System.Windows.Forms.TextBox
        Me.txtDatf16 = New System.Windows.Forms.TextBox
        Me.lblDatf16 = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.lblDatf2 = New System.Windows.Forms.Label
        Me.lblDatf3 = New System.Windows.Forms.Label
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDatf15 = New System.Windows.Forms.TextBox
        Me.lblDatf11 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.lblDatf15 = New System.Windows.Forms.Label
        Me.lblDatf4 = New System.Windows.Forms.Label
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.lblDatf5 = New System.Windows.Forms.Label
        Me.lblDatf6 = New System.Windows.Forms.Label
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.lblDatf7 = New System.Windows.Forms.Label
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.lblDatf8 = New System.Windows.Forms.Label
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.txtDatf9 = New System.Windows.Forms.TextBox
        Me.lblDatf9 = New System.Windows.Forms.Label
        Me.lblDatf10 = New System.Windows.Forms.Label
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtDatf17 = New System.Windows.Forms.TextBox
        Me.lblDatf17 = New System.Windows.Forms.Label
        Me.cboKa = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.lblDatf0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboStyle = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.chkOpt4 = New System.Windows.Forms.CheckBox
        Me.lblDatf24 = New System.Windows.Forms.Label
        Me.chkOpt3 = New System.Windows.Forms.CheckBox
        Me.chkOpt2 = New System.Windows.Forms.CheckBox
        Me.chkOpt1 = New System.Windows.Forms.CheckBox
        Me.chkOpt0 = New System.Windows.Forms.CheckBox
        Me.lblDatf23 = New System.Windows.Forms.Label
        Me.lblDatf21 = New System.Windows.Forms.Label
        Me.lblDatf20 = New System.Windows.Forms.Label
        Me.lblDatf22 = New System.Windows.Forms.Label
        Me.lblDatf19 = New System.Windows.Forms.Label
        Me.lblDatf26 = New System.Windows.Forms.Label
        Me.lblDatf14 = New System.Windows.Forms.Label
        Me.lblDatf13 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDatf24 = New System.Windows.Forms.TextBox
        Me.txtDatf23 = New System.Windows.Forms.TextBox
        Me.txtDatf22 = New System.Windows.Forms.TextBox
        Me.txtDatf21 = New System.Windows.Forms.TextBox
        Me.txtDatf20 = New System.Windows.Forms.TextBox
        Me.txtDatf19 = New System.Windows.Forms.TextBox
        Me.txtDatf26 = New System.Windows.Forms.TextBox
        Me.txtDatf14 = New System.Windows.Forms.TextBox
        Me.txtDatf13 = New System.Windows.Forms.TextBox
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.lblDatf12 = New System.Windows.Forms.Label
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboGamma = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.PanelBar.SuspendLayout()
        CType(Me.picShape, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelResult2.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.TabPageInp3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuTool, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.mnuNameOld, Me.MenuItem1, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem6, Me.mnuExpXml, Me.mnuImpXml, Me.mnuPdf, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuDataPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuClose, Me.mnuEnd})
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
        'mnuClose
        '
        Me.mnuClose.Index = 18
        Me.mnuClose.Text = "閉じる(&C)"
        '
        'mnuEnd
        '
        Me.mnuEnd.Index = 19
        Me.mnuEnd.Text = "終了(&X)"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReturn, Me.mnuErase, Me.mnuSort, Me.mnuDelete, Me.MenuItem7, Me.mnuAdd, Me.mnuBefore, Me.mnuNext})
        Me.mnuEdit.Text = "編集(&E)"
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
        'mnuTool
        '
        Me.mnuTool.Index = 3
        Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUserMat})
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuUserMat
        '
        Me.mnuUserMat.Index = 0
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
        Me.PanelTool1.Size = New System.Drawing.Size(124, 28)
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
        Me.ToolBar1.Size = New System.Drawing.Size(124, 28)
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
        'PanelTool3
        '
        Me.PanelTool3.Controls.Add(Me.cboTitle)
        Me.PanelTool3.Controls.Add(Me.lblCount)
        Me.PanelTool3.Controls.Add(Me.lblData)
        Me.PanelTool3.Controls.Add(Me.lblTitle)
        Me.PanelTool3.Location = New System.Drawing.Point(0, 28)
        Me.PanelTool3.Name = "PanelTool3"
        Me.PanelTool3.Size = New System.Drawing.Size(760, 28)
        Me.PanelTool3.TabIndex = 3
        '
        'cboTitle
        '
        Me.cboTitle.Location = New System.Drawing.Point(52, 4)
        Me.cboTitle.MaxLength = 49
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(304, 20)
        Me.cboTitle.TabIndex = 4
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(448, 8)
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
        Me.lblData.Size = New System.Drawing.Size(77, 12)
        Me.lblData.TabIndex = 2
        Me.lblData.Text = "現在のデータ ："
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
        'PanelTool2
        '
        Me.PanelTool2.Controls.Add(Me.ToolBar2)
        Me.PanelTool2.Location = New System.Drawing.Point(124, 0)
        Me.PanelTool2.Name = "PanelTool2"
        Me.PanelTool2.Size = New System.Drawing.Size(644, 28)
        Me.PanelTool2.TabIndex = 7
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
        Me.ToolBar2.Size = New System.Drawing.Size(644, 28)
        Me.ToolBar2.TabIndex = 0
        Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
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
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(8, 64)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(416, 416)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.cboResult)
        Me.TabPageResult.Controls.Add(Me.Label21)
        Me.TabPageResult.Controls.Add(Me.PanelBar)
        Me.TabPageResult.Controls.Add(Me.radPic1)
        Me.TabPageResult.Controls.Add(Me.radPic0)
        Me.TabPageResult.Controls.Add(Me.picShape)
        Me.TabPageResult.Controls.Add(Me.LinkBar1)
        Me.TabPageResult.Controls.Add(Me.LinkBar2)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Controls.Add(Me.PanelResult2)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(408, 391)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.Color.White
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.LabelKatsudou)
        Me.PanelResult1.Controls.Add(Me.LabelTentou)
        Me.PanelResult1.Controls.Add(Me.LabelSigma)
        Me.PanelResult1.Controls.Add(Me.LabeleL)
        Me.PanelResult1.Controls.Add(Me.Labele)
        Me.PanelResult1.Controls.Add(Me.Labeld)
        Me.PanelResult1.Controls.Add(Me.LabelMr)
        Me.PanelResult1.Controls.Add(Me.LabelMt)
        Me.PanelResult1.Controls.Add(Me.LabelKa)
        Me.PanelResult1.Controls.Add(Me.LabelPV1)
        Me.PanelResult1.Controls.Add(Me.LabelPH1)
        Me.PanelResult1.Controls.Add(Me.LabelPV)
        Me.PanelResult1.Controls.Add(Me.LabelPH)
        Me.PanelResult1.Controls.Add(Me.LabelW4)
        Me.PanelResult1.Controls.Add(Me.LabelW3)
        Me.PanelResult1.Controls.Add(Me.LabelW2)
        Me.PanelResult1.Controls.Add(Me.LabelW1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf5)
        Me.PanelResult1.Controls.Add(Me.lblResf6)
        Me.PanelResult1.Controls.Add(Me.lblResf7)
        Me.PanelResult1.Controls.Add(Me.lblResf8)
        Me.PanelResult1.Controls.Add(Me.lblResf9)
        Me.PanelResult1.Controls.Add(Me.lblResf10)
        Me.PanelResult1.Controls.Add(Me.lblResf11)
        Me.PanelResult1.Controls.Add(Me.lblResf12)
        Me.PanelResult1.Controls.Add(Me.lblResf13)
        Me.PanelResult1.Controls.Add(Me.lblResf14)
        Me.PanelResult1.Controls.Add(Me.lblResf15)
        Me.PanelResult1.Controls.Add(Me.lblResf16)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 32)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(240, 136)
        Me.PanelResult1.TabIndex = 8
        '
        'LabelKatsudou
        '
        Me.LabelKatsudou.AutoSize = True
        Me.LabelKatsudou.ForeColor = System.Drawing.Color.Green
        Me.LabelKatsudou.Location = New System.Drawing.Point(116, 112)
        Me.LabelKatsudou.Name = "LabelKatsudou"
        Me.LabelKatsudou.Size = New System.Drawing.Size(65, 12)
        Me.LabelKatsudou.TabIndex = 17
        Me.LabelKatsudou.Text = "滑動安全率"
        '
        'LabelTentou
        '
        Me.LabelTentou.AutoSize = True
        Me.LabelTentou.ForeColor = System.Drawing.Color.Green
        Me.LabelTentou.Location = New System.Drawing.Point(116, 96)
        Me.LabelTentou.Name = "LabelTentou"
        Me.LabelTentou.Size = New System.Drawing.Size(65, 12)
        Me.LabelTentou.TabIndex = 16
        Me.LabelTentou.Text = "転倒安全率"
        '
        'LabelSigma
        '
        Me.LabelSigma.AutoSize = True
        Me.LabelSigma.ForeColor = System.Drawing.Color.Green
        Me.LabelSigma.Location = New System.Drawing.Point(6, 112)
        Me.LabelSigma.Name = "LabelSigma"
        Me.LabelSigma.Size = New System.Drawing.Size(38, 12)
        Me.LabelSigma.TabIndex = 15
        Me.LabelSigma.Text = "σmax"
        '
        'LabeleL
        '
        Me.LabeleL.AutoSize = True
        Me.LabeleL.ForeColor = System.Drawing.Color.Green
        Me.LabeleL.Location = New System.Drawing.Point(8, 96)
        Me.LabeleL.Name = "LabeleL"
        Me.LabeleL.Size = New System.Drawing.Size(31, 12)
        Me.LabeleL.TabIndex = 14
        Me.LabeleL.Text = "e / L"
        '
        'Labele
        '
        Me.Labele.AutoSize = True
        Me.Labele.ForeColor = System.Drawing.Color.Green
        Me.Labele.Location = New System.Drawing.Point(160, 72)
        Me.Labele.Name = "Labele"
        Me.Labele.Size = New System.Drawing.Size(11, 12)
        Me.Labele.TabIndex = 13
        Me.Labele.Text = "e"
        '
        'Labeld
        '
        Me.Labeld.AutoSize = True
        Me.Labeld.ForeColor = System.Drawing.Color.Green
        Me.Labeld.Location = New System.Drawing.Point(160, 56)
        Me.Labeld.Name = "Labeld"
        Me.Labeld.Size = New System.Drawing.Size(11, 12)
        Me.Labeld.TabIndex = 12
        Me.Labeld.Text = "d"
        '
        'LabelMr
        '
        Me.LabelMr.AutoSize = True
        Me.LabelMr.ForeColor = System.Drawing.Color.Green
        Me.LabelMr.Location = New System.Drawing.Point(160, 40)
        Me.LabelMr.Name = "LabelMr"
        Me.LabelMr.Size = New System.Drawing.Size(18, 12)
        Me.LabelMr.TabIndex = 10
        Me.LabelMr.Text = "Mr"
        '
        'LabelMt
        '
        Me.LabelMt.AutoSize = True
        Me.LabelMt.ForeColor = System.Drawing.Color.Green
        Me.LabelMt.Location = New System.Drawing.Point(160, 24)
        Me.LabelMt.Name = "LabelMt"
        Me.LabelMt.Size = New System.Drawing.Size(18, 12)
        Me.LabelMt.TabIndex = 9
        Me.LabelMt.Text = "Mt"
        '
        'LabelKa
        '
        Me.LabelKa.AutoSize = True
        Me.LabelKa.ForeColor = System.Drawing.Color.Green
        Me.LabelKa.Location = New System.Drawing.Point(160, 8)
        Me.LabelKa.Name = "LabelKa"
        Me.LabelKa.Size = New System.Drawing.Size(18, 12)
        Me.LabelKa.TabIndex = 8
        Me.LabelKa.Text = "Ka"
        '
        'LabelPV1
        '
        Me.LabelPV1.AutoSize = True
        Me.LabelPV1.ForeColor = System.Drawing.Color.Green
        Me.LabelPV1.Location = New System.Drawing.Point(80, 56)
        Me.LabelPV1.Name = "LabelPV1"
        Me.LabelPV1.Size = New System.Drawing.Size(26, 12)
        Me.LabelPV1.TabIndex = 7
        Me.LabelPV1.Text = "PV '"
        '
        'LabelPH1
        '
        Me.LabelPH1.AutoSize = True
        Me.LabelPH1.ForeColor = System.Drawing.Color.Green
        Me.LabelPH1.Location = New System.Drawing.Point(80, 40)
        Me.LabelPH1.Name = "LabelPH1"
        Me.LabelPH1.Size = New System.Drawing.Size(26, 12)
        Me.LabelPH1.TabIndex = 6
        Me.LabelPH1.Text = "PH '"
        '
        'LabelPV
        '
        Me.LabelPV.AutoSize = True
        Me.LabelPV.ForeColor = System.Drawing.Color.Green
        Me.LabelPV.Location = New System.Drawing.Point(80, 24)
        Me.LabelPV.Name = "LabelPV"
        Me.LabelPV.Size = New System.Drawing.Size(20, 12)
        Me.LabelPV.TabIndex = 5
        Me.LabelPV.Text = "PV"
        '
        'LabelPH
        '
        Me.LabelPH.AutoSize = True
        Me.LabelPH.ForeColor = System.Drawing.Color.Green
        Me.LabelPH.Location = New System.Drawing.Point(80, 8)
        Me.LabelPH.Name = "LabelPH"
        Me.LabelPH.Size = New System.Drawing.Size(20, 12)
        Me.LabelPH.TabIndex = 4
        Me.LabelPH.Text = "PH"
        '
        'LabelW4
        '
        Me.LabelW4.AutoSize = True
        Me.LabelW4.ForeColor = System.Drawing.Color.Green
        Me.LabelW4.Location = New System.Drawing.Point(8, 56)
        Me.LabelW4.Name = "LabelW4"
        Me.LabelW4.Size = New System.Drawing.Size(20, 12)
        Me.LabelW4.TabIndex = 3
        Me.LabelW4.Text = "W4"
        '
        'LabelW3
        '
        Me.LabelW3.AutoSize = True
        Me.LabelW3.ForeColor = System.Drawing.Color.Green
        Me.LabelW3.Location = New System.Drawing.Point(8, 40)
        Me.LabelW3.Name = "LabelW3"
        Me.LabelW3.Size = New System.Drawing.Size(20, 12)
        Me.LabelW3.TabIndex = 2
        Me.LabelW3.Text = "W3"
        '
        'LabelW2
        '
        Me.LabelW2.AutoSize = True
        Me.LabelW2.ForeColor = System.Drawing.Color.Green
        Me.LabelW2.Location = New System.Drawing.Point(8, 24)
        Me.LabelW2.Name = "LabelW2"
        Me.LabelW2.Size = New System.Drawing.Size(20, 12)
        Me.LabelW2.TabIndex = 1
        Me.LabelW2.Text = "W2"
        '
        'LabelW1
        '
        Me.LabelW1.AutoSize = True
        Me.LabelW1.ForeColor = System.Drawing.Color.Green
        Me.LabelW1.Location = New System.Drawing.Point(8, 8)
        Me.LabelW1.Name = "LabelW1"
        Me.LabelW1.Size = New System.Drawing.Size(20, 12)
        Me.LabelW1.TabIndex = 0
        Me.LabelW1.Text = "W1"
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Location = New System.Drawing.Point(28, 8)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(40, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Location = New System.Drawing.Point(28, 24)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(40, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Location = New System.Drawing.Point(28, 40)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(40, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Location = New System.Drawing.Point(28, 56)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(40, 16)
        Me.lblResf3.TabIndex = 4
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.Location = New System.Drawing.Point(108, 8)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(40, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.Location = New System.Drawing.Point(108, 24)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(40, 16)
        Me.lblResf5.TabIndex = 6
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.Location = New System.Drawing.Point(108, 40)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(40, 16)
        Me.lblResf6.TabIndex = 7
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.Location = New System.Drawing.Point(108, 56)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(40, 16)
        Me.lblResf7.TabIndex = 8
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.Location = New System.Drawing.Point(184, 24)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(40, 16)
        Me.lblResf8.TabIndex = 9
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.White
        Me.lblResf9.Location = New System.Drawing.Point(184, 40)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(40, 16)
        Me.lblResf9.TabIndex = 10
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.White
        Me.lblResf10.Location = New System.Drawing.Point(184, 56)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(40, 16)
        Me.lblResf10.TabIndex = 11
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.White
        Me.lblResf11.Location = New System.Drawing.Point(184, 72)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(40, 16)
        Me.lblResf11.TabIndex = 12
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.White
        Me.lblResf12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblResf12.Location = New System.Drawing.Point(48, 96)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(60, 16)
        Me.lblResf12.TabIndex = 13
        Me.lblResf12.Text = "12"
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.White
        Me.lblResf13.Location = New System.Drawing.Point(184, 8)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(40, 16)
        Me.lblResf13.TabIndex = 14
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.White
        Me.lblResf14.Location = New System.Drawing.Point(48, 112)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(60, 16)
        Me.lblResf14.TabIndex = 15
        Me.lblResf14.Text = "14"
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.White
        Me.lblResf15.Location = New System.Drawing.Point(188, 96)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(36, 16)
        Me.lblResf15.TabIndex = 16
        Me.lblResf15.Text = "15"
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.White
        Me.lblResf16.Location = New System.Drawing.Point(188, 112)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(36, 16)
        Me.lblResf16.TabIndex = 17
        Me.lblResf16.Text = "16"
        '
        'cboResult
        '
        Me.cboResult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResult.Items.AddRange(New Object() {"常時の計算", "地震時の計算"})
        Me.cboResult.Location = New System.Drawing.Point(68, 4)
        Me.cboResult.Name = "cboResult"
        Me.cboResult.Size = New System.Drawing.Size(180, 20)
        Me.cboResult.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "表示内容"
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
        Me.PanelBar.Location = New System.Drawing.Point(308, 88)
        Me.PanelBar.Name = "PanelBar"
        Me.PanelBar.Size = New System.Drawing.Size(148, 348)
        Me.PanelBar.TabIndex = 2
        '
        'LinkBarClose
        '
        Me.LinkBarClose.Location = New System.Drawing.Point(8, 324)
        Me.LinkBarClose.Name = "LinkBarClose"
        Me.LinkBarClose.Size = New System.Drawing.Size(80, 16)
        Me.LinkBarClose.TabIndex = 17
        Me.LinkBarClose.TabStop = True
        Me.LinkBarClose.Text = "この画面を隠す"
        '
        'LinkBarOK
        '
        Me.LinkBarOK.Location = New System.Drawing.Point(8, 304)
        Me.LinkBarOK.Name = "LinkBarOK"
        Me.LinkBarOK.Size = New System.Drawing.Size(132, 16)
        Me.LinkBarOK.TabIndex = 16
        Me.LinkBarOK.TabStop = True
        Me.LinkBarOK.Text = "上のように配筋を変更する"
        '
        'cboBarPitch3
        '
        Me.cboBarPitch3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch3.Location = New System.Drawing.Point(72, 276)
        Me.cboBarPitch3.Name = "cboBarPitch3"
        Me.cboBarPitch3.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch3.TabIndex = 7
        '
        'cboBarPitch2
        '
        Me.cboBarPitch2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch2.Location = New System.Drawing.Point(72, 244)
        Me.cboBarPitch2.Name = "cboBarPitch2"
        Me.cboBarPitch2.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch2.TabIndex = 5
        '
        'cboBarPitch1
        '
        Me.cboBarPitch1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch1.Location = New System.Drawing.Point(72, 212)
        Me.cboBarPitch1.Name = "cboBarPitch1"
        Me.cboBarPitch1.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch1.TabIndex = 3
        '
        'cboBarPitch0
        '
        Me.cboBarPitch0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch0.Location = New System.Drawing.Point(72, 180)
        Me.cboBarPitch0.Name = "cboBarPitch0"
        Me.cboBarPitch0.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch0.TabIndex = 1
        '
        'cboBarKei3
        '
        Me.cboBarKei3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei3.Location = New System.Drawing.Point(8, 276)
        Me.cboBarKei3.Name = "cboBarKei3"
        Me.cboBarKei3.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei3.TabIndex = 6
        '
        'cboBarKei2
        '
        Me.cboBarKei2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei2.Location = New System.Drawing.Point(8, 244)
        Me.cboBarKei2.Name = "cboBarKei2"
        Me.cboBarKei2.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei2.TabIndex = 4
        '
        'cboBarKei1
        '
        Me.cboBarKei1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei1.Location = New System.Drawing.Point(8, 212)
        Me.cboBarKei1.Name = "cboBarKei1"
        Me.cboBarKei1.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei1.TabIndex = 2
        '
        'cboBarKei0
        '
        Me.cboBarKei0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei0.Location = New System.Drawing.Point(8, 180)
        Me.cboBarKei0.Name = "cboBarKei0"
        Me.cboBarKei0.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei0.TabIndex = 0
        '
        'radPic1
        '
        Me.radPic1.BackColor = System.Drawing.Color.White
        Me.radPic1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPic1.Location = New System.Drawing.Point(328, 248)
        Me.radPic1.Name = "radPic1"
        Me.radPic1.Size = New System.Drawing.Size(56, 20)
        Me.radPic1.TabIndex = 5
        Me.radPic1.Text = "姿図"
        Me.radPic1.UseVisualStyleBackColor = False
        '
        'radPic0
        '
        Me.radPic0.BackColor = System.Drawing.Color.White
        Me.radPic0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPic0.Location = New System.Drawing.Point(264, 248)
        Me.radPic0.Name = "radPic0"
        Me.radPic0.Size = New System.Drawing.Size(64, 20)
        Me.radPic0.TabIndex = 4
        Me.radPic0.Text = "凡例図"
        Me.radPic0.UseVisualStyleBackColor = False
        '
        'picShape
        '
        Me.picShape.BackColor = System.Drawing.Color.White
        Me.picShape.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picShape.Location = New System.Drawing.Point(256, 32)
        Me.picShape.Name = "picShape"
        Me.picShape.Size = New System.Drawing.Size(148, 240)
        Me.picShape.TabIndex = 3
        Me.picShape.TabStop = False
        '
        'LinkBar1
        '
        Me.LinkBar1.Location = New System.Drawing.Point(260, 316)
        Me.LinkBar1.Name = "LinkBar1"
        Me.LinkBar1.Size = New System.Drawing.Size(132, 16)
        Me.LinkBar1.TabIndex = 1
        Me.LinkBar1.TabStop = True
        Me.LinkBar1.Text = "検定比の一覧を表示する"
        '
        'LinkBar2
        '
        Me.LinkBar2.Location = New System.Drawing.Point(260, 296)
        Me.LinkBar2.Name = "LinkBar2"
        Me.LinkBar2.Size = New System.Drawing.Size(88, 16)
        Me.LinkBar2.TabIndex = 2
        Me.LinkBar2.TabStop = True
        Me.LinkBar2.Text = "配筋を変更する"
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(260, 340)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算 (F5)"
        '
        'PanelResult2
        '
        Me.PanelResult2.BackColor = System.Drawing.SystemColors.Control
        Me.PanelResult2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult2.Controls.Add(Me.Label23)
        Me.PanelResult2.Controls.Add(Me.lblResf30)
        Me.PanelResult2.Controls.Add(Me.lblResf29)
        Me.PanelResult2.Controls.Add(Me.lblResf28)
        Me.PanelResult2.Controls.Add(Me.lblResf27)
        Me.PanelResult2.Controls.Add(Me.lblResf26)
        Me.PanelResult2.Controls.Add(Me.lblResf25)
        Me.PanelResult2.Controls.Add(Me.LabelCnd1)
        Me.PanelResult2.Controls.Add(Me.lblResf24)
        Me.PanelResult2.Controls.Add(Me.LabelCol3)
        Me.PanelResult2.Controls.Add(Me.LabelPos3)
        Me.PanelResult2.Controls.Add(Me.LabelPos2)
        Me.PanelResult2.Controls.Add(Me.LabelPos4)
        Me.PanelResult2.Controls.Add(Me.LabelCol2)
        Me.PanelResult2.Controls.Add(Me.LabelPos1)
        Me.PanelResult2.Controls.Add(Me.lblResf23)
        Me.PanelResult2.Controls.Add(Me.lblResf22)
        Me.PanelResult2.Controls.Add(Me.lblResf21)
        Me.PanelResult2.Controls.Add(Me.lblResf20)
        Me.PanelResult2.Controls.Add(Me.lblResf19)
        Me.PanelResult2.Controls.Add(Me.lblResf18)
        Me.PanelResult2.Controls.Add(Me.lblResf17)
        Me.PanelResult2.Controls.Add(Me.LabelCol1)
        Me.PanelResult2.Controls.Add(Me.LabelCnd2)
        Me.PanelResult2.Location = New System.Drawing.Point(8, 176)
        Me.PanelResult2.Name = "PanelResult2"
        Me.PanelResult2.Size = New System.Drawing.Size(240, 192)
        Me.PanelResult2.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Location = New System.Drawing.Point(4, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 28)
        Me.Label23.TabIndex = 44
        '
        'lblResf30
        '
        Me.lblResf30.Location = New System.Drawing.Point(176, 168)
        Me.lblResf30.Name = "lblResf30"
        Me.lblResf30.Size = New System.Drawing.Size(48, 16)
        Me.lblResf30.TabIndex = 43
        Me.lblResf30.Text = "30"
        '
        'lblResf29
        '
        Me.lblResf29.Location = New System.Drawing.Point(84, 168)
        Me.lblResf29.Name = "lblResf29"
        Me.lblResf29.Size = New System.Drawing.Size(48, 16)
        Me.lblResf29.TabIndex = 42
        Me.lblResf29.Text = "29"
        '
        'lblResf28
        '
        Me.lblResf28.BackColor = System.Drawing.Color.White
        Me.lblResf28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf28.Location = New System.Drawing.Point(188, 132)
        Me.lblResf28.Name = "lblResf28"
        Me.lblResf28.Size = New System.Drawing.Size(44, 28)
        Me.lblResf28.TabIndex = 41
        Me.lblResf28.Text = "28"
        Me.lblResf28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf27
        '
        Me.lblResf27.BackColor = System.Drawing.Color.White
        Me.lblResf27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf27.Location = New System.Drawing.Point(188, 100)
        Me.lblResf27.Name = "lblResf27"
        Me.lblResf27.Size = New System.Drawing.Size(44, 28)
        Me.lblResf27.TabIndex = 40
        Me.lblResf27.Text = "27"
        Me.lblResf27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf26
        '
        Me.lblResf26.BackColor = System.Drawing.Color.White
        Me.lblResf26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf26.Location = New System.Drawing.Point(188, 68)
        Me.lblResf26.Name = "lblResf26"
        Me.lblResf26.Size = New System.Drawing.Size(44, 28)
        Me.lblResf26.TabIndex = 39
        Me.lblResf26.Text = "26"
        Me.lblResf26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf25
        '
        Me.lblResf25.BackColor = System.Drawing.Color.White
        Me.lblResf25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf25.Location = New System.Drawing.Point(188, 36)
        Me.lblResf25.Name = "lblResf25"
        Me.lblResf25.Size = New System.Drawing.Size(44, 28)
        Me.lblResf25.TabIndex = 38
        Me.lblResf25.Text = "25"
        Me.lblResf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelCnd1
        '
        Me.LabelCnd1.AutoSize = True
        Me.LabelCnd1.ForeColor = System.Drawing.Color.Green
        Me.LabelCnd1.Location = New System.Drawing.Point(8, 168)
        Me.LabelCnd1.Name = "LabelCnd1"
        Me.LabelCnd1.Size = New System.Drawing.Size(76, 12)
        Me.LabelCnd1.TabIndex = 36
        Me.LabelCnd1.Text = "τmax 壁体 ："
        '
        'lblResf24
        '
        Me.lblResf24.BackColor = System.Drawing.Color.White
        Me.lblResf24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf24.Location = New System.Drawing.Point(124, 132)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(60, 28)
        Me.lblResf24.TabIndex = 35
        Me.lblResf24.Text = "24"
        Me.lblResf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelCol3
        '
        Me.LabelCol3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCol3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCol3.ForeColor = System.Drawing.Color.Green
        Me.LabelCol3.Location = New System.Drawing.Point(188, 4)
        Me.LabelCol3.Name = "LabelCol3"
        Me.LabelCol3.Size = New System.Drawing.Size(44, 28)
        Me.LabelCol3.TabIndex = 33
        Me.LabelCol3.Text = "検定"
        Me.LabelCol3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPos3
        '
        Me.LabelPos3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos3.ForeColor = System.Drawing.Color.Green
        Me.LabelPos3.Location = New System.Drawing.Point(4, 100)
        Me.LabelPos3.Name = "LabelPos3"
        Me.LabelPos3.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos3.TabIndex = 32
        Me.LabelPos3.Text = "底版前部"
        Me.LabelPos3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPos2
        '
        Me.LabelPos2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos2.ForeColor = System.Drawing.Color.Green
        Me.LabelPos2.Location = New System.Drawing.Point(4, 68)
        Me.LabelPos2.Name = "LabelPos2"
        Me.LabelPos2.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos2.TabIndex = 31
        Me.LabelPos2.Text = "壁体中間"
        Me.LabelPos2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPos4
        '
        Me.LabelPos4.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos4.ForeColor = System.Drawing.Color.Green
        Me.LabelPos4.Location = New System.Drawing.Point(4, 132)
        Me.LabelPos4.Name = "LabelPos4"
        Me.LabelPos4.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos4.TabIndex = 27
        Me.LabelPos4.Text = "底版後部"
        Me.LabelPos4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCol2
        '
        Me.LabelCol2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCol2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCol2.ForeColor = System.Drawing.Color.Green
        Me.LabelCol2.Location = New System.Drawing.Point(124, 4)
        Me.LabelCol2.Name = "LabelCol2"
        Me.LabelCol2.Size = New System.Drawing.Size(60, 28)
        Me.LabelCol2.TabIndex = 26
        Me.LabelCol2.Text = "配筋"
        Me.LabelCol2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPos1
        '
        Me.LabelPos1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos1.ForeColor = System.Drawing.Color.Green
        Me.LabelPos1.Location = New System.Drawing.Point(4, 36)
        Me.LabelPos1.Name = "LabelPos1"
        Me.LabelPos1.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos1.TabIndex = 25
        Me.LabelPos1.Text = "壁体基部"
        Me.LabelPos1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblResf23
        '
        Me.lblResf23.BackColor = System.Drawing.Color.White
        Me.lblResf23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf23.Location = New System.Drawing.Point(124, 100)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(60, 28)
        Me.lblResf23.TabIndex = 24
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf22
        '
        Me.lblResf22.BackColor = System.Drawing.Color.White
        Me.lblResf22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf22.Location = New System.Drawing.Point(124, 68)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(60, 28)
        Me.lblResf22.TabIndex = 23
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.White
        Me.lblResf21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf21.Location = New System.Drawing.Point(124, 36)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(60, 28)
        Me.lblResf21.TabIndex = 22
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.White
        Me.lblResf20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf20.Location = New System.Drawing.Point(72, 132)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(48, 28)
        Me.lblResf20.TabIndex = 21
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.White
        Me.lblResf19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf19.Location = New System.Drawing.Point(72, 100)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(48, 28)
        Me.lblResf19.TabIndex = 20
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.White
        Me.lblResf18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf18.Location = New System.Drawing.Point(72, 68)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(48, 28)
        Me.lblResf18.TabIndex = 19
        Me.lblResf18.Text = "18"
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.White
        Me.lblResf17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf17.Location = New System.Drawing.Point(72, 36)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(48, 28)
        Me.lblResf17.TabIndex = 18
        Me.lblResf17.Text = "17"
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelCol1
        '
        Me.LabelCol1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCol1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCol1.ForeColor = System.Drawing.Color.Green
        Me.LabelCol1.Location = New System.Drawing.Point(72, 4)
        Me.LabelCol1.Name = "LabelCol1"
        Me.LabelCol1.Size = New System.Drawing.Size(48, 28)
        Me.LabelCol1.TabIndex = 0
        Me.LabelCol1.Text = "M"
        Me.LabelCol1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCnd2
        '
        Me.LabelCnd2.AutoSize = True
        Me.LabelCnd2.ForeColor = System.Drawing.Color.Green
        Me.LabelCnd2.Location = New System.Drawing.Point(136, 168)
        Me.LabelCnd2.Name = "LabelCnd2"
        Me.LabelCnd2.Size = New System.Drawing.Size(39, 12)
        Me.LabelCnd2.TabIndex = 37
        Me.LabelCnd2.Text = "底版 ："
        '
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Location = New System.Drawing.Point(432, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(292, 416)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupBox4)
        Me.TabPageInp1.Controls.Add(Me.GroupBox3)
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.cboStyle)
        Me.TabPageInp1.Controls.Add(Me.Label12)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(284, 391)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDatf18)
        Me.GroupBox4.Controls.Add(Me.lblDatf18)
        Me.GroupBox4.Controls.Add(Me.txtDatf1)
        Me.GroupBox4.Controls.Add(Me.lblDatf1)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 316)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(264, 68)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "支持地盤"
        '
        'txtDatf18
        '
        Me.txtDatf18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf18.Location = New System.Drawing.Point(124, 40)
        Me.txtDatf18.Name = "txtDatf18"
        Me.txtDatf18.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf18.TabIndex = 3
        Me.txtDatf18.Text = "Datf18"
        Me.txtDatf18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf18
        '
        Me.lblDatf18.AutoSize = True
        Me.lblDatf18.Location = New System.Drawing.Point(12, 44)
        Me.lblDatf18.Name = "lblDatf18"
        Me.lblDatf18.Size = New System.Drawing.Size(101, 12)
        Me.lblDatf18.TabIndex = 2
        Me.lblDatf18.Text = "長期許容支持力度"
        '
        'txtDatf1
        '
        Me.txtDatf1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(68, 16)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf1.TabIndex = 1
        Me.txtDatf1.Text = "Datf1"
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(12, 20)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf1.TabIndex = 0
        Me.lblDatf1.Text = "摩擦係数"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(176, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "kN/m2"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblDatf25)
        Me.GroupBox3.Controls.Add(Me.txtDatf25)
        Me.GroupBox3.Controls.Add(Me.txtDatf16)
        Me.GroupBox3.Controls.Add(Me.lblDatf16)
        Me.GroupBox3.Controls.Add(Me.txtDatf2)
        Me.GroupBox3.Controls.Add(Me.lblDatf2)
        Me.GroupBox3.Controls.Add(Me.lblDatf3)
        Me.GroupBox3.Controls.Add(Me.txtDatf3)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 240)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(264, 68)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "背面地盤"
        '
        'lblDatf25
        '
        Me.lblDatf25.Location = New System.Drawing.Point(168, 44)
        Me.lblDatf25.Name = "lblDatf25"
        Me.lblDatf25.Size = New System.Drawing.Size(20, 16)
        Me.lblDatf25.TabIndex = 9
        Me.lblDatf25.Text = "H0"
        '
        'txtDatf25
        '
        Me.txtDatf25.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf25.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf25.Location = New System.Drawing.Point(192, 40)
        Me.txtDatf25.Name = "txtDatf25"
        Me.txtDatf25.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf25.TabIndex = 10
        Me.txtDatf25.Text = "Datf25"
        Me.txtDatf25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf16
        '
        Me.txtDatf16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf16.Location = New System.Drawing.Point(192, 16)
        Me.txtDatf16.Name = "txtDatf16"
        Me.txtDatf16.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf16.TabIndex = 7
        Me.txtDatf16.Text = "Datf16"
        Me.txtDatf16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf16
        '
        Me.lblDatf16.AutoSize = True
        Me.lblDatf16.Location = New System.Drawing.Point(168, 20)
        Me.lblDatf16.Name = "lblDatf16"
        Me.lblDatf16.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf16.TabIndex = 6
        Me.lblDatf16.Text = "β"
        '
        'txtDatf2
        '
        Me.txtDatf2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(72, 40)
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf2.TabIndex = 4
        Me.txtDatf2.Text = "Datf2"
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(12, 44)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf2.TabIndex = 3
        Me.lblDatf2.Text = "表面載荷"
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(12, 20)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(51, 12)
        Me.lblDatf3.TabIndex = 0
        Me.lblDatf3.Text = "土の重量"
        '
        'txtDatf3
        '
        Me.txtDatf3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(72, 16)
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3.TabIndex = 1
        Me.txtDatf3.Text = "Datf3"
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(120, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "kN/m3"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(120, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 12)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "kN/m2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(240, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "゜"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(240, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "m"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtDatf15)
        Me.GroupBox2.Controls.Add(Me.lblDatf11)
        Me.GroupBox2.Controls.Add(Me.txtDatf11)
        Me.GroupBox2.Controls.Add(Me.lblDatf15)
        Me.GroupBox2.Controls.Add(Me.lblDatf4)
        Me.GroupBox2.Controls.Add(Me.txtDatf4)
        Me.GroupBox2.Controls.Add(Me.txtDatf5)
        Me.GroupBox2.Controls.Add(Me.lblDatf5)
        Me.GroupBox2.Controls.Add(Me.lblDatf6)
        Me.GroupBox2.Controls.Add(Me.txtDatf6)
        Me.GroupBox2.Controls.Add(Me.lblDatf7)
        Me.GroupBox2.Controls.Add(Me.txtDatf7)
        Me.GroupBox2.Controls.Add(Me.lblDatf8)
        Me.GroupBox2.Controls.Add(Me.txtDatf8)
        Me.GroupBox2.Controls.Add(Me.txtDatf9)
        Me.GroupBox2.Controls.Add(Me.lblDatf9)
        Me.GroupBox2.Controls.Add(Me.lblDatf10)
        Me.GroupBox2.Controls.Add(Me.txtDatf10)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 116)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "形状寸法"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(188, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "単位"
        '
        'txtDatf15
        '
        Me.txtDatf15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf15.Location = New System.Drawing.Point(204, 64)
        Me.txtDatf15.Name = "txtDatf15"
        Me.txtDatf15.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf15.TabIndex = 15
        Me.txtDatf15.Text = "Dtaf15"
        Me.txtDatf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf11
        '
        Me.lblDatf11.AutoSize = True
        Me.lblDatf11.Location = New System.Drawing.Point(96, 92)
        Me.lblDatf11.Name = "lblDatf11"
        Me.lblDatf11.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf11.TabIndex = 18
        Me.lblDatf11.Text = "D2"
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(120, 88)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf11.TabIndex = 19
        Me.txtDatf11.Text = "Datf11"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf15
        '
        Me.lblDatf15.Location = New System.Drawing.Point(180, 68)
        Me.lblDatf15.Name = "lblDatf15"
        Me.lblDatf15.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf15.TabIndex = 14
        Me.lblDatf15.Text = "T3"
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(12, 20)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf4.TabIndex = 0
        Me.lblDatf4.Text = "H1"
        '
        'txtDatf4
        '
        Me.txtDatf4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(36, 16)
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf4.TabIndex = 1
        Me.txtDatf4.Text = "Datf4"
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf5
        '
        Me.txtDatf5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(120, 16)
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf5.TabIndex = 3
        Me.txtDatf5.Text = "Datf5"
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf5
        '
        Me.lblDatf5.AutoSize = True
        Me.lblDatf5.Location = New System.Drawing.Point(96, 20)
        Me.lblDatf5.Name = "lblDatf5"
        Me.lblDatf5.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf5.TabIndex = 2
        Me.lblDatf5.Text = "H2"
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(12, 44)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf6.TabIndex = 6
        Me.lblDatf6.Text = "L1"
        '
        'txtDatf6
        '
        Me.txtDatf6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(36, 40)
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf6.TabIndex = 7
        Me.txtDatf6.Text = "Datf6"
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf7
        '
        Me.lblDatf7.AutoSize = True
        Me.lblDatf7.Location = New System.Drawing.Point(96, 44)
        Me.lblDatf7.Name = "lblDatf7"
        Me.lblDatf7.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf7.TabIndex = 8
        Me.lblDatf7.Text = "L2"
        '
        'txtDatf7
        '
        Me.txtDatf7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(120, 40)
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf7.TabIndex = 9
        Me.txtDatf7.Text = "Datf7"
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf8
        '
        Me.lblDatf8.AutoSize = True
        Me.lblDatf8.Location = New System.Drawing.Point(12, 68)
        Me.lblDatf8.Name = "lblDatf8"
        Me.lblDatf8.Size = New System.Drawing.Size(18, 12)
        Me.lblDatf8.TabIndex = 10
        Me.lblDatf8.Text = "T1"
        '
        'txtDatf8
        '
        Me.txtDatf8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(36, 64)
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf8.TabIndex = 11
        Me.txtDatf8.Text = "Datf8"
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf9
        '
        Me.txtDatf9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(120, 64)
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf9.TabIndex = 13
        Me.txtDatf9.Text = "Datf9"
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf9
        '
        Me.lblDatf9.AutoSize = True
        Me.lblDatf9.Location = New System.Drawing.Point(96, 68)
        Me.lblDatf9.Name = "lblDatf9"
        Me.lblDatf9.Size = New System.Drawing.Size(18, 12)
        Me.lblDatf9.TabIndex = 12
        Me.lblDatf9.Text = "T2"
        '
        'lblDatf10
        '
        Me.lblDatf10.AutoSize = True
        Me.lblDatf10.Location = New System.Drawing.Point(12, 92)
        Me.lblDatf10.Name = "lblDatf10"
        Me.lblDatf10.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf10.TabIndex = 16
        Me.lblDatf10.Text = "D1"
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(36, 88)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf10.TabIndex = 17
        Me.txtDatf10.Text = "Datf10"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(220, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "mm"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDatf17)
        Me.GroupBox1.Controls.Add(Me.lblDatf17)
        Me.GroupBox1.Controls.Add(Me.cboKa)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtDatf0)
        Me.GroupBox1.Controls.Add(Me.lblDatf0)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 72)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "常時土圧の計算"
        '
        'txtDatf17
        '
        Me.txtDatf17.Location = New System.Drawing.Point(196, 44)
        Me.txtDatf17.Name = "txtDatf17"
        Me.txtDatf17.Size = New System.Drawing.Size(44, 19)
        Me.txtDatf17.TabIndex = 5
        Me.txtDatf17.Text = "Datf17"
        Me.txtDatf17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf17
        '
        Me.lblDatf17.AutoSize = True
        Me.lblDatf17.Location = New System.Drawing.Point(124, 48)
        Me.lblDatf17.Name = "lblDatf17"
        Me.lblDatf17.Size = New System.Drawing.Size(65, 12)
        Me.lblDatf17.TabIndex = 4
        Me.lblDatf17.Text = "内部摩擦角"
        '
        'cboKa
        '
        Me.cboKa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKa.Items.AddRange(New Object() {"直接入力", "クーロン式", "ランキン式", "試行くさび法"})
        Me.cboKa.Location = New System.Drawing.Point(72, 16)
        Me.cboKa.Name = "cboKa"
        Me.cboKa.Size = New System.Drawing.Size(100, 20)
        Me.cboKa.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "計算方法"
        '
        'txtDatf0
        '
        Me.txtDatf0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(72, 44)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf0.TabIndex = 3
        Me.txtDatf0.Text = "Datf0"
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf0
        '
        Me.lblDatf0.AutoSize = True
        Me.lblDatf0.Location = New System.Drawing.Point(12, 48)
        Me.lblDatf0.Name = "lblDatf0"
        Me.lblDatf0.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf0.TabIndex = 2
        Me.lblDatf0.Text = "土圧係数"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(244, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "゜"
        '
        'cboStyle
        '
        Me.cboStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStyle.Items.AddRange(New Object() {"反力式", "重力式"})
        Me.cboStyle.Location = New System.Drawing.Point(80, 8)
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.Size = New System.Drawing.Size(108, 20)
        Me.cboStyle.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "擁壁形式"
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.chkOpt4)
        Me.TabPageInp2.Controls.Add(Me.lblDatf24)
        Me.TabPageInp2.Controls.Add(Me.chkOpt3)
        Me.TabPageInp2.Controls.Add(Me.chkOpt2)
        Me.TabPageInp2.Controls.Add(Me.chkOpt1)
        Me.TabPageInp2.Controls.Add(Me.chkOpt0)
        Me.TabPageInp2.Controls.Add(Me.lblDatf23)
        Me.TabPageInp2.Controls.Add(Me.lblDatf21)
        Me.TabPageInp2.Controls.Add(Me.lblDatf20)
        Me.TabPageInp2.Controls.Add(Me.lblDatf22)
        Me.TabPageInp2.Controls.Add(Me.lblDatf19)
        Me.TabPageInp2.Controls.Add(Me.lblDatf26)
        Me.TabPageInp2.Controls.Add(Me.lblDatf14)
        Me.TabPageInp2.Controls.Add(Me.lblDatf13)
        Me.TabPageInp2.Controls.Add(Me.Label19)
        Me.TabPageInp2.Controls.Add(Me.Label18)
        Me.TabPageInp2.Controls.Add(Me.Label17)
        Me.TabPageInp2.Controls.Add(Me.Label16)
        Me.TabPageInp2.Controls.Add(Me.Label9)
        Me.TabPageInp2.Controls.Add(Me.Label7)
        Me.TabPageInp2.Controls.Add(Me.Label4)
        Me.TabPageInp2.Controls.Add(Me.txtDatf24)
        Me.TabPageInp2.Controls.Add(Me.txtDatf23)
        Me.TabPageInp2.Controls.Add(Me.txtDatf22)
        Me.TabPageInp2.Controls.Add(Me.txtDatf21)
        Me.TabPageInp2.Controls.Add(Me.txtDatf20)
        Me.TabPageInp2.Controls.Add(Me.txtDatf19)
        Me.TabPageInp2.Controls.Add(Me.txtDatf26)
        Me.TabPageInp2.Controls.Add(Me.txtDatf14)
        Me.TabPageInp2.Controls.Add(Me.txtDatf13)
        Me.TabPageInp2.Controls.Add(Me.txtDatf12)
        Me.TabPageInp2.Controls.Add(Me.lblDatf12)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(284, 391)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "補助設定"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        Me.TabPageInp2.Visible = False
        '
        'chkOpt4
        '
        Me.chkOpt4.Location = New System.Drawing.Point(12, 336)
        Me.chkOpt4.Name = "chkOpt4"
        Me.chkOpt4.Size = New System.Drawing.Size(256, 16)
        Me.chkOpt4.TabIndex = 31
        Me.chkOpt4.Text = "壁体の応力計算時に壁面摩擦角を無視する"
        '
        'lblDatf24
        '
        Me.lblDatf24.AutoSize = True
        Me.lblDatf24.Location = New System.Drawing.Point(28, 312)
        Me.lblDatf24.Name = "lblDatf24"
        Me.lblDatf24.Size = New System.Drawing.Size(121, 12)
        Me.lblDatf24.TabIndex = 28
        Me.lblDatf24.Text = "前面の土の内部摩擦角"
        '
        'chkOpt3
        '
        Me.chkOpt3.Location = New System.Drawing.Point(12, 264)
        Me.chkOpt3.Name = "chkOpt3"
        Me.chkOpt3.Size = New System.Drawing.Size(212, 16)
        Me.chkOpt3.TabIndex = 24
        Me.chkOpt3.Text = "前面の土の受動土圧を考慮する"
        '
        'chkOpt2
        '
        Me.chkOpt2.Location = New System.Drawing.Point(12, 244)
        Me.chkOpt2.Name = "chkOpt2"
        Me.chkOpt2.Size = New System.Drawing.Size(212, 16)
        Me.chkOpt2.TabIndex = 23
        Me.chkOpt2.Text = "前面の土の重量を考慮する"
        '
        'chkOpt1
        '
        Me.chkOpt1.Location = New System.Drawing.Point(12, 148)
        Me.chkOpt1.Name = "chkOpt1"
        Me.chkOpt1.Size = New System.Drawing.Size(160, 16)
        Me.chkOpt1.TabIndex = 14
        Me.chkOpt1.Text = "すべり止め突起を設ける"
        '
        'chkOpt0
        '
        Me.chkOpt0.Location = New System.Drawing.Point(12, 100)
        Me.chkOpt0.Name = "chkOpt0"
        Me.chkOpt0.Size = New System.Drawing.Size(132, 20)
        Me.chkOpt0.TabIndex = 11
        Me.chkOpt0.Text = "地震時の検討を行う"
        '
        'lblDatf23
        '
        Me.lblDatf23.AutoSize = True
        Me.lblDatf23.Location = New System.Drawing.Point(28, 288)
        Me.lblDatf23.Name = "lblDatf23"
        Me.lblDatf23.Size = New System.Drawing.Size(85, 12)
        Me.lblDatf23.TabIndex = 25
        Me.lblDatf23.Text = "前面の土の重量"
        '
        'lblDatf21
        '
        Me.lblDatf21.AutoSize = True
        Me.lblDatf21.Location = New System.Drawing.Point(28, 196)
        Me.lblDatf21.Name = "lblDatf21"
        Me.lblDatf21.Size = New System.Drawing.Size(123, 12)
        Me.lblDatf21.TabIndex = 17
        Me.lblDatf21.Text = "支持地盤の内部摩擦角"
        '
        'lblDatf20
        '
        Me.lblDatf20.AutoSize = True
        Me.lblDatf20.Location = New System.Drawing.Point(28, 172)
        Me.lblDatf20.Name = "lblDatf20"
        Me.lblDatf20.Size = New System.Drawing.Size(138, 12)
        Me.lblDatf20.TabIndex = 15
        Me.lblDatf20.Text = "底版前端から突起前端まで"
        '
        'lblDatf22
        '
        Me.lblDatf22.AutoSize = True
        Me.lblDatf22.Location = New System.Drawing.Point(28, 220)
        Me.lblDatf22.Name = "lblDatf22"
        Me.lblDatf22.Size = New System.Drawing.Size(99, 12)
        Me.lblDatf22.TabIndex = 20
        Me.lblDatf22.Text = "支持地盤の粘着力"
        '
        'lblDatf19
        '
        Me.lblDatf19.AutoSize = True
        Me.lblDatf19.Location = New System.Drawing.Point(112, 124)
        Me.lblDatf19.Name = "lblDatf19"
        Me.lblDatf19.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf19.TabIndex = 12
        Me.lblDatf19.Text = "設計震度"
        '
        'lblDatf26
        '
        Me.lblDatf26.AutoSize = True
        Me.lblDatf26.Location = New System.Drawing.Point(12, 80)
        Me.lblDatf26.Name = "lblDatf26"
        Me.lblDatf26.Size = New System.Drawing.Size(141, 12)
        Me.lblDatf26.TabIndex = 8
        Me.lblDatf26.Text = "壁頂部に作用する追加重量"
        '
        'lblDatf14
        '
        Me.lblDatf14.AutoSize = True
        Me.lblDatf14.Location = New System.Drawing.Point(12, 56)
        Me.lblDatf14.Name = "lblDatf14"
        Me.lblDatf14.Size = New System.Drawing.Size(111, 12)
        Me.lblDatf14.TabIndex = 6
        Me.lblDatf14.Text = "壁体中間の設計位置"
        '
        'lblDatf13
        '
        Me.lblDatf13.AutoSize = True
        Me.lblDatf13.Location = New System.Drawing.Point(12, 32)
        Me.lblDatf13.Name = "lblDatf13"
        Me.lblDatf13.Size = New System.Drawing.Size(150, 12)
        Me.lblDatf13.TabIndex = 3
        Me.lblDatf13.Text = "底版面から引張鉄筋重心まで"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Purple
        Me.Label19.Location = New System.Drawing.Point(232, 288)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 12)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "kN/m3"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(232, 196)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 12)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "゜"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Purple
        Me.Label17.Location = New System.Drawing.Point(228, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 12)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "mm"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Purple
        Me.Label16.Location = New System.Drawing.Point(232, 220)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 12)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "kN/m2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(232, 312)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "゜"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(228, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "kN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(228, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "mm"
        '
        'txtDatf24
        '
        Me.txtDatf24.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf24.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf24.Location = New System.Drawing.Point(180, 308)
        Me.txtDatf24.Name = "txtDatf24"
        Me.txtDatf24.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf24.TabIndex = 29
        Me.txtDatf24.Text = "Datf24"
        Me.txtDatf24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf23
        '
        Me.txtDatf23.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf23.Location = New System.Drawing.Point(180, 284)
        Me.txtDatf23.Name = "txtDatf23"
        Me.txtDatf23.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf23.TabIndex = 26
        Me.txtDatf23.Text = "Datf23"
        Me.txtDatf23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf22
        '
        Me.txtDatf22.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf22.Location = New System.Drawing.Point(180, 216)
        Me.txtDatf22.Name = "txtDatf22"
        Me.txtDatf22.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf22.TabIndex = 21
        Me.txtDatf22.Text = "Datf22"
        Me.txtDatf22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf21
        '
        Me.txtDatf21.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf21.Location = New System.Drawing.Point(180, 192)
        Me.txtDatf21.Name = "txtDatf21"
        Me.txtDatf21.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf21.TabIndex = 18
        Me.txtDatf21.Text = "Datf21"
        Me.txtDatf21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf20
        '
        Me.txtDatf20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf20.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf20.Location = New System.Drawing.Point(180, 168)
        Me.txtDatf20.Name = "txtDatf20"
        Me.txtDatf20.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf20.TabIndex = 16
        Me.txtDatf20.Text = "Datf20"
        Me.txtDatf20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf19
        '
        Me.txtDatf19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf19.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf19.Location = New System.Drawing.Point(180, 120)
        Me.txtDatf19.Name = "txtDatf19"
        Me.txtDatf19.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf19.TabIndex = 13
        Me.txtDatf19.Text = "Datf19"
        Me.txtDatf19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf26
        '
        Me.txtDatf26.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf26.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf26.Location = New System.Drawing.Point(176, 76)
        Me.txtDatf26.Name = "txtDatf26"
        Me.txtDatf26.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf26.TabIndex = 9
        Me.txtDatf26.Text = "Datf26"
        Me.txtDatf26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf14
        '
        Me.txtDatf14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf14.Location = New System.Drawing.Point(176, 52)
        Me.txtDatf14.Name = "txtDatf14"
        Me.txtDatf14.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf14.TabIndex = 7
        Me.txtDatf14.Text = "Datf14"
        Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf13
        '
        Me.txtDatf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf13.Location = New System.Drawing.Point(176, 28)
        Me.txtDatf13.Name = "txtDatf13"
        Me.txtDatf13.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf13.TabIndex = 4
        Me.txtDatf13.Text = "Datf13"
        Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(176, 4)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf12.TabIndex = 1
        Me.txtDatf12.Text = "Datf12"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf12
        '
        Me.lblDatf12.AutoSize = True
        Me.lblDatf12.Location = New System.Drawing.Point(12, 8)
        Me.lblDatf12.Name = "lblDatf12"
        Me.lblDatf12.Size = New System.Drawing.Size(150, 12)
        Me.lblDatf12.TabIndex = 0
        Me.lblDatf12.Text = "壁体面から引張鉄筋重心まで"
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.Label25)
        Me.TabPageInp3.Controls.Add(Me.Label24)
        Me.TabPageInp3.Controls.Add(Me.Label22)
        Me.TabPageInp3.Controls.Add(Me.Label2)
        Me.TabPageInp3.Controls.Add(Me.cboGamma)
        Me.TabPageInp3.Controls.Add(Me.Label20)
        Me.TabPageInp3.Controls.Add(Me.LinkBarMat)
        Me.TabPageInp3.Controls.Add(Me.cboFc)
        Me.TabPageInp3.Controls.Add(Me.Label13)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(284, 391)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "使用材料"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        Me.TabPageInp3.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(40, 120)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 12)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "も可能です。"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(16, 104)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(213, 12)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "注） コンクリート強度・単位重量は直接入力"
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(204, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "N/mm2"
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
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(68, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 20)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "単位重量"
        '
        'LinkBarMat
        '
        Me.LinkBarMat.Location = New System.Drawing.Point(16, 72)
        Me.LinkBarMat.Name = "LinkBarMat"
        Me.LinkBarMat.Size = New System.Drawing.Size(148, 20)
        Me.LinkBarMat.TabIndex = 4
        Me.LinkBarMat.TabStop = True
        Me.LinkBarMat.Text = "径ごとに鉄筋材料を指定する"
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
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "コンクリート強度 Fc"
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
        'frmYoh0
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(734, 491)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmYoh0"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "擁壁の設計（更新）"
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.TabResult.ResumeLayout(False)
        Me.TabPageResult.ResumeLayout(False)
        Me.TabPageResult.PerformLayout()
        Me.PanelResult1.ResumeLayout(False)
        Me.PanelResult1.PerformLayout()
        Me.PanelBar.ResumeLayout(False)
        CType(Me.picShape, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelResult2.ResumeLayout(False)
        Me.PanelResult2.PerformLayout()
        Me.TabInp.ResumeLayout(False)
        Me.TabPageInp1.ResumeLayout(False)
        Me.TabPageInp1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
