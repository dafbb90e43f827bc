Partial Class frmCol0
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCol0))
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
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.ImageListSteel = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListBase = New System.Windows.Forms.ImageList(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.LabelQSR = New System.Windows.Forms.Label
        Me.lblResf26 = New System.Windows.Forms.Label
        Me.lblResf24 = New System.Windows.Forms.Label
        Me.lblResf27 = New System.Windows.Forms.Label
        Me.lblResf25 = New System.Windows.Forms.Label
        Me.lblResf23 = New System.Windows.Forms.Label
        Me.lblResf22 = New System.Windows.Forms.Label
        Me.lblResf21 = New System.Windows.Forms.Label
        Me.lblResf18 = New System.Windows.Forms.Label
        Me.lblResf20 = New System.Windows.Forms.Label
        Me.lblResf16 = New System.Windows.Forms.Label
        Me.lblResf19 = New System.Windows.Forms.Label
        Me.lblResf17 = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.LabelQLR_S = New System.Windows.Forms.Label
        Me.LabelMSR1 = New System.Windows.Forms.Label
        Me.LabelMLR = New System.Windows.Forms.Label
        Me.LabelKentei = New System.Windows.Forms.Label
        Me.LabelMS = New System.Windows.Forms.Label
        Me.LabelTanki = New System.Windows.Forms.Label
        Me.LabelNS1 = New System.Windows.Forms.Label
        Me.LabelPos2 = New System.Windows.Forms.Label
        Me.LabelMSR2 = New System.Windows.Forms.Label
        Me.LabelPos1 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.LabelNS2 = New System.Windows.Forms.Label
        Me.LabelbML = New System.Windows.Forms.Label
        Me.LabelaNt = New System.Windows.Forms.Label
        Me.LabelbNS1 = New System.Windows.Forms.Label
        Me.LabelbMS2 = New System.Windows.Forms.Label
        Me.LabelbMS1 = New System.Windows.Forms.Label
        Me.LabelbNS2 = New System.Windows.Forms.Label
        Me.btnCalc = New System.Windows.Forms.Button
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblDatf8 = New System.Windows.Forms.Label
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.txtDatf113 = New System.Windows.Forms.TextBox
        Me.txtDatf111 = New System.Windows.Forms.TextBox
        Me.txtDatf110 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.lblDatf0 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.lblDatf1 = New System.Windows.Forms.Label
        Me.txtDatf15 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDatf13 = New System.Windows.Forms.TextBox
        Me.txtDatf14 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtDatf17 = New System.Windows.Forms.TextBox
        Me.txtDatf18 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDatf6 = New System.Windows.Forms.Label
        Me.txtDatf117 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDatf7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDatf16 = New System.Windows.Forms.TextBox
        Me.txtDatf19 = New System.Windows.Forms.TextBox
        Me.txtDatf112 = New System.Windows.Forms.TextBox
        Me.txtDatf114 = New System.Windows.Forms.TextBox
        Me.txtDatf115 = New System.Windows.Forms.TextBox
        Me.txtDatf116 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblDatf2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblDatf5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblDatf3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDatf4 = New System.Windows.Forms.Label
        Me.chkHoko0 = New System.Windows.Forms.CheckBox
        Me.chkHoko1 = New System.Windows.Forms.CheckBox
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtDatf35 = New System.Windows.Forms.TextBox
        Me.txtDatf34 = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtDatf33 = New System.Windows.Forms.TextBox
        Me.txtDatf32 = New System.Windows.Forms.TextBox
        Me.txtDatf31 = New System.Windows.Forms.TextBox
        Me.txtDatf30 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.cboSteelType = New System.Windows.Forms.ComboBox
        Me.cboMem1 = New System.Windows.Forms.ComboBox
        Me.LabelMM1 = New System.Windows.Forms.Label
        Me.LabelX13 = New System.Windows.Forms.Label
        Me.LabelX12 = New System.Windows.Forms.Label
        Me.LabelX11 = New System.Windows.Forms.Label
        Me.txtDatf27 = New System.Windows.Forms.TextBox
        Me.txtDatf26 = New System.Windows.Forms.TextBox
        Me.txtDatf25 = New System.Windows.Forms.TextBox
        Me.txtDatf24 = New System.Windows.Forms.TextBox
        Me.LabelSize1 = New System.Windows.Forms.Label
        Me.cboShape1 = New System.Windows.Forms.ComboBox
        Me.LabelShape1 = New System.Windows.Forms.Label
        Me.cboMem0 = New System.Windows.Forms.ComboBox
        Me.LabelMM0 = New System.Windows.Forms.Label
        Me.LabelX03 = New System.Windows.Forms.Label
        Me.LabelX02 = New System.Windows.Forms.Label
        Me.LabelX01 = New System.Windows.Forms.Label
        Me.txtDatf23 = New System.Windows.Forms.TextBox
        Me.txtDatf22 = New System.Windows.Forms.TextBox
        Me.txtDatf21 = New System.Windows.Forms.TextBox
        Me.txtDatf20 = New System.Windows.Forms.TextBox
        Me.LabelSize0 = New System.Windows.Forms.Label
        Me.cboShape0 = New System.Windows.Forms.ComboBox
        Me.LabelShape0 = New System.Windows.Forms.Label
        Me.TabPageInp6 = New System.Windows.Forms.TabPage
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtBolt = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.picEx = New System.Windows.Forms.PictureBox
        Me.txtSvf1 = New System.Windows.Forms.TextBox
        Me.txtSvf0 = New System.Windows.Forms.TextBox
        Me.txtSvf2 = New System.Windows.Forms.TextBox
        Me.LabelBy = New System.Windows.Forms.Label
        Me.LabelAx = New System.Windows.Forms.Label
        Me.txtSvf3 = New System.Windows.Forms.TextBox
        Me.LabelBx = New System.Windows.Forms.Label
        Me.LabelAy = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.chkShape = New System.Windows.Forms.CheckBox
        Me.LabelRound = New System.Windows.Forms.Label
        Me.LabelFace = New System.Windows.Forms.Label
        Me.optFace0 = New System.Windows.Forms.RadioButton
        Me.optFace1 = New System.Windows.Forms.RadioButton
        Me.LabelV = New System.Windows.Forms.Label
        Me.LabelV0 = New System.Windows.Forms.Label
        Me.LabelV1 = New System.Windows.Forms.Label
        Me.txtDati4 = New System.Windows.Forms.NumericUpDown
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.LabelKaburi = New System.Windows.Forms.Label
        Me.txtKaburi = New System.Windows.Forms.TextBox
        Me.LabelKaburiMm = New System.Windows.Forms.Label
        Me.LinkShowGraph = New System.Windows.Forms.LinkLabel
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboBar2 = New System.Windows.Forms.ComboBox
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.TabPageInp4 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboSteelMat1 = New System.Windows.Forms.ComboBox
        Me.cboSteelMat0 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkCon = New System.Windows.Forms.CheckBox
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.TabPageInp6.SuspendLayout()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBolt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp3.SuspendLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF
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
        'OpenFileDialog1
        '
        '
        'SaveFileDialog1
        '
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
        'PrintDocument1
        '
        '
        'ImageListSteel
        '
        Me.ImageListSteel.ImageStream = CType(resources.GetObject("ImageListSteel.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListSteel.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListSteel.Images.SetKeyName(0, "")
        Me.ImageListSteel.Images.SetKeyName(1, "")
        Me.ImageListSteel.Images.SetKeyName(2, "")
        Me.ImageListSteel.Images.SetKeyName(3, "")
        Me.ImageListSteel.Images.SetKeyName(4, "")
        Me.ImageListSteel.Images.SetKeyName(5, "")
        Me.ImageListSteel.Images.SetKeyName(6, "")
        '
        'ImageListBase
        '
        Me.ImageListBase.ImageStream = CType(resources.GetObject("ImageListBase.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBase.TransparentColor = System.Drawing.Color.White
        Me.ImageListBase.Images.SetKeyName(0, "")
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(8, 64)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(212, 376)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Controls.Add(Me.LinkShowGraph)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(204, 351)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.SystemColors.Control
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.Label42)
        Me.PanelResult1.Controls.Add(Me.Label52)
        Me.PanelResult1.Controls.Add(Me.LabelQSR)
        Me.PanelResult1.Controls.Add(Me.lblResf26)
        Me.PanelResult1.Controls.Add(Me.lblResf24)
        Me.PanelResult1.Controls.Add(Me.lblResf27)
        Me.PanelResult1.Controls.Add(Me.lblResf25)
        Me.PanelResult1.Controls.Add(Me.lblResf23)
        Me.PanelResult1.Controls.Add(Me.lblResf22)
        Me.PanelResult1.Controls.Add(Me.lblResf21)
        Me.PanelResult1.Controls.Add(Me.lblResf18)
        Me.PanelResult1.Controls.Add(Me.lblResf20)
        Me.PanelResult1.Controls.Add(Me.lblResf16)
        Me.PanelResult1.Controls.Add(Me.lblResf19)
        Me.PanelResult1.Controls.Add(Me.lblResf17)
        Me.PanelResult1.Controls.Add(Me.lblResf15)
        Me.PanelResult1.Controls.Add(Me.lblResf14)
        Me.PanelResult1.Controls.Add(Me.lblResf13)
        Me.PanelResult1.Controls.Add(Me.lblResf10)
        Me.PanelResult1.Controls.Add(Me.lblResf12)
        Me.PanelResult1.Controls.Add(Me.lblResf6)
        Me.PanelResult1.Controls.Add(Me.lblResf8)
        Me.PanelResult1.Controls.Add(Me.lblResf11)
        Me.PanelResult1.Controls.Add(Me.lblResf9)
        Me.PanelResult1.Controls.Add(Me.lblResf7)
        Me.PanelResult1.Controls.Add(Me.lblResf5)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.LabelQLR_S)
        Me.PanelResult1.Controls.Add(Me.LabelMSR1)
        Me.PanelResult1.Controls.Add(Me.LabelMLR)
        Me.PanelResult1.Controls.Add(Me.LabelKentei)
        Me.PanelResult1.Controls.Add(Me.LabelMS)
        Me.PanelResult1.Controls.Add(Me.LabelTanki)
        Me.PanelResult1.Controls.Add(Me.LabelNS1)
        Me.PanelResult1.Controls.Add(Me.LabelPos2)
        Me.PanelResult1.Controls.Add(Me.LabelMSR2)
        Me.PanelResult1.Controls.Add(Me.LabelPos1)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.LabelNS2)
        Me.PanelResult1.Controls.Add(Me.LabelbML)
        Me.PanelResult1.Controls.Add(Me.LabelaNt)
        Me.PanelResult1.Controls.Add(Me.LabelbNS1)
        Me.PanelResult1.Controls.Add(Me.LabelbMS2)
        Me.PanelResult1.Controls.Add(Me.LabelbMS1)
        Me.PanelResult1.Controls.Add(Me.LabelbNS2)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(192, 308)
        Me.PanelResult1.TabIndex = 0
        '
        'Label42
        '
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label42.ForeColor = System.Drawing.Color.Green
        Me.Label42.Location = New System.Drawing.Point(28, 284)
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 16)
        Me.Label42.TabIndex = 104
        Me.Label42.Text = "mM0"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Location = New System.Drawing.Point(4, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(76, 16)
        Me.Label52.TabIndex = 86
        '
        'LabelQSR
        '
        Me.LabelQSR.BackColor = System.Drawing.SystemColors.Control
        Me.LabelQSR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQSR.ForeColor = System.Drawing.Color.Green
        Me.LabelQSR.Location = New System.Drawing.Point(28, 264)
        Me.LabelQSR.Name = "LabelQSR"
        Me.LabelQSR.Size = New System.Drawing.Size(52, 16)
        Me.LabelQSR.TabIndex = 82
        Me.LabelQSR.Text = "aM0"
        Me.LabelQSR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResf26
        '
        Me.lblResf26.BackColor = System.Drawing.Color.White
        Me.lblResf26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf26.Location = New System.Drawing.Point(84, 284)
        Me.lblResf26.Name = "lblResf26"
        Me.lblResf26.Size = New System.Drawing.Size(48, 16)
        Me.lblResf26.TabIndex = 78
        Me.lblResf26.Text = "26"
        Me.lblResf26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf24
        '
        Me.lblResf24.BackColor = System.Drawing.Color.White
        Me.lblResf24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf24.Location = New System.Drawing.Point(84, 264)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(48, 16)
        Me.lblResf24.TabIndex = 76
        Me.lblResf24.Text = "24"
        Me.lblResf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf27
        '
        Me.lblResf27.BackColor = System.Drawing.Color.White
        Me.lblResf27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf27.Location = New System.Drawing.Point(136, 284)
        Me.lblResf27.Name = "lblResf27"
        Me.lblResf27.Size = New System.Drawing.Size(48, 16)
        Me.lblResf27.TabIndex = 75
        Me.lblResf27.Text = "27"
        Me.lblResf27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf25
        '
        Me.lblResf25.BackColor = System.Drawing.Color.White
        Me.lblResf25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf25.Location = New System.Drawing.Point(136, 264)
        Me.lblResf25.Name = "lblResf25"
        Me.lblResf25.Size = New System.Drawing.Size(48, 16)
        Me.lblResf25.TabIndex = 74
        Me.lblResf25.Text = "25"
        Me.lblResf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf23
        '
        Me.lblResf23.BackColor = System.Drawing.Color.White
        Me.lblResf23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf23.Location = New System.Drawing.Point(136, 244)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(48, 16)
        Me.lblResf23.TabIndex = 73
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf22
        '
        Me.lblResf22.BackColor = System.Drawing.Color.White
        Me.lblResf22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf22.Location = New System.Drawing.Point(84, 244)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(48, 16)
        Me.lblResf22.TabIndex = 72
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.White
        Me.lblResf21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf21.Location = New System.Drawing.Point(136, 224)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(48, 16)
        Me.lblResf21.TabIndex = 71
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.White
        Me.lblResf18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf18.Location = New System.Drawing.Point(84, 204)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(48, 16)
        Me.lblResf18.TabIndex = 70
        Me.lblResf18.Text = "18"
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.White
        Me.lblResf20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf20.Location = New System.Drawing.Point(84, 224)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(48, 16)
        Me.lblResf20.TabIndex = 69
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.White
        Me.lblResf16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf16.Location = New System.Drawing.Point(84, 184)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(48, 16)
        Me.lblResf16.TabIndex = 68
        Me.lblResf16.Text = "16"
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.White
        Me.lblResf19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf19.Location = New System.Drawing.Point(136, 204)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(48, 16)
        Me.lblResf19.TabIndex = 67
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.White
        Me.lblResf17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf17.Location = New System.Drawing.Point(136, 184)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(48, 16)
        Me.lblResf17.TabIndex = 66
        Me.lblResf17.Text = "17"
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf15.Location = New System.Drawing.Point(136, 164)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(48, 16)
        Me.lblResf15.TabIndex = 57
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf14.Location = New System.Drawing.Point(84, 164)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(48, 16)
        Me.lblResf14.TabIndex = 56
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf13.Location = New System.Drawing.Point(136, 144)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(48, 16)
        Me.lblResf13.TabIndex = 55
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf10.Location = New System.Drawing.Point(84, 124)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(48, 16)
        Me.lblResf10.TabIndex = 54
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf12.Location = New System.Drawing.Point(84, 144)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(48, 16)
        Me.lblResf12.TabIndex = 53
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf6.Location = New System.Drawing.Point(84, 84)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(48, 16)
        Me.lblResf6.TabIndex = 52
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf8.Location = New System.Drawing.Point(84, 104)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(48, 16)
        Me.lblResf8.TabIndex = 51
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf11.Location = New System.Drawing.Point(136, 124)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(48, 16)
        Me.lblResf11.TabIndex = 50
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf9.Location = New System.Drawing.Point(136, 104)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(48, 16)
        Me.lblResf9.TabIndex = 49
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf7.Location = New System.Drawing.Point(136, 84)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(48, 16)
        Me.lblResf7.TabIndex = 48
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf5.Location = New System.Drawing.Point(136, 64)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(48, 16)
        Me.lblResf5.TabIndex = 47
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf3.Location = New System.Drawing.Point(136, 44)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(48, 16)
        Me.lblResf3.TabIndex = 46
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQLR_S
        '
        Me.LabelQLR_S.BackColor = System.Drawing.SystemColors.Control
        Me.LabelQLR_S.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQLR_S.ForeColor = System.Drawing.Color.Green
        Me.LabelQLR_S.Location = New System.Drawing.Point(28, 244)
        Me.LabelQLR_S.Name = "LabelQLR_S"
        Me.LabelQLR_S.Size = New System.Drawing.Size(52, 16)
        Me.LabelQLR_S.TabIndex = 44
        Me.LabelQLR_S.Text = "cNc"
        Me.LabelQLR_S.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMSR1
        '
        Me.LabelMSR1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMSR1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMSR1.ForeColor = System.Drawing.Color.Green
        Me.LabelMSR1.Location = New System.Drawing.Point(28, 204)
        Me.LabelMSR1.Name = "LabelMSR1"
        Me.LabelMSR1.Size = New System.Drawing.Size(52, 16)
        Me.LabelMSR1.TabIndex = 41
        Me.LabelMSR1.Text = "bNc"
        Me.LabelMSR1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMLR
        '
        Me.LabelMLR.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMLR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMLR.ForeColor = System.Drawing.Color.Green
        Me.LabelMLR.Location = New System.Drawing.Point(28, 184)
        Me.LabelMLR.Name = "LabelMLR"
        Me.LabelMLR.Size = New System.Drawing.Size(52, 16)
        Me.LabelMLR.TabIndex = 39
        Me.LabelMLR.Text = "aNt"
        Me.LabelMLR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelKentei
        '
        Me.LabelKentei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelKentei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelKentei.ForeColor = System.Drawing.Color.Green
        Me.LabelKentei.Location = New System.Drawing.Point(4, 84)
        Me.LabelKentei.Name = "LabelKentei"
        Me.LabelKentei.Size = New System.Drawing.Size(20, 96)
        Me.LabelKentei.TabIndex = 38
        Me.LabelKentei.Text = "検定比"
        '
        'LabelMS
        '
        Me.LabelMS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMS.ForeColor = System.Drawing.Color.Green
        Me.LabelMS.Location = New System.Drawing.Point(28, 64)
        Me.LabelMS.Name = "LabelMS"
        Me.LabelMS.Size = New System.Drawing.Size(52, 16)
        Me.LabelMS.TabIndex = 35
        Me.LabelMS.Text = "MS"
        Me.LabelMS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTanki
        '
        Me.LabelTanki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelTanki.ForeColor = System.Drawing.Color.Green
        Me.LabelTanki.Location = New System.Drawing.Point(4, 24)
        Me.LabelTanki.Name = "LabelTanki"
        Me.LabelTanki.Size = New System.Drawing.Size(20, 56)
        Me.LabelTanki.TabIndex = 33
        Me.LabelTanki.Text = "応力"
        '
        'LabelNS1
        '
        Me.LabelNS1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNS1.ForeColor = System.Drawing.Color.Green
        Me.LabelNS1.Location = New System.Drawing.Point(28, 24)
        Me.LabelNS1.Name = "LabelNS1"
        Me.LabelNS1.Size = New System.Drawing.Size(52, 16)
        Me.LabelNS1.TabIndex = 31
        Me.LabelNS1.Text = "NS+"
        '
        'LabelPos2
        '
        Me.LabelPos2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos2.ForeColor = System.Drawing.Color.Green
        Me.LabelPos2.Location = New System.Drawing.Point(136, 4)
        Me.LabelPos2.Name = "LabelPos2"
        Me.LabelPos2.Size = New System.Drawing.Size(48, 16)
        Me.LabelPos2.TabIndex = 30
        Me.LabelPos2.Text = "Y方向"
        Me.LabelPos2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelMSR2
        '
        Me.LabelMSR2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMSR2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMSR2.ForeColor = System.Drawing.Color.Green
        Me.LabelMSR2.Location = New System.Drawing.Point(28, 224)
        Me.LabelMSR2.Name = "LabelMSR2"
        Me.LabelMSR2.Size = New System.Drawing.Size(52, 16)
        Me.LabelMSR2.TabIndex = 28
        Me.LabelMSR2.Text = "mNt"
        Me.LabelMSR2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPos1
        '
        Me.LabelPos1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos1.ForeColor = System.Drawing.Color.Green
        Me.LabelPos1.Location = New System.Drawing.Point(84, 4)
        Me.LabelPos1.Name = "LabelPos1"
        Me.LabelPos1.Size = New System.Drawing.Size(48, 16)
        Me.LabelPos1.TabIndex = 25
        Me.LabelPos1.Text = "X方向"
        Me.LabelPos1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf4.Location = New System.Drawing.Point(84, 64)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(48, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf2.Location = New System.Drawing.Point(84, 44)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(48, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf1.Location = New System.Drawing.Point(136, 24)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(48, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf0.Location = New System.Drawing.Point(84, 24)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(48, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelNS2
        '
        Me.LabelNS2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNS2.ForeColor = System.Drawing.Color.Green
        Me.LabelNS2.Location = New System.Drawing.Point(28, 44)
        Me.LabelNS2.Name = "LabelNS2"
        Me.LabelNS2.Size = New System.Drawing.Size(52, 16)
        Me.LabelNS2.TabIndex = 2
        Me.LabelNS2.Text = "NS-"
        '
        'LabelbML
        '
        Me.LabelbML.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelbML.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelbML.ForeColor = System.Drawing.Color.Green
        Me.LabelbML.Location = New System.Drawing.Point(28, 84)
        Me.LabelbML.Name = "LabelbML"
        Me.LabelbML.Size = New System.Drawing.Size(52, 16)
        Me.LabelbML.TabIndex = 1
        Me.LabelbML.Text = "ML"
        '
        'LabelaNt
        '
        Me.LabelaNt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelaNt.ForeColor = System.Drawing.Color.Green
        Me.LabelaNt.Location = New System.Drawing.Point(4, 184)
        Me.LabelaNt.Name = "LabelaNt"
        Me.LabelaNt.Size = New System.Drawing.Size(20, 116)
        Me.LabelaNt.TabIndex = 37
        Me.LabelaNt.Text = "耐力"
        Me.LabelaNt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelbNS1
        '
        Me.LabelbNS1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelbNS1.ForeColor = System.Drawing.Color.Green
        Me.LabelbNS1.Location = New System.Drawing.Point(28, 124)
        Me.LabelbNS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelbNS1.Name = "LabelbNS1"
        Me.LabelbNS1.Size = New System.Drawing.Size(52, 16)
        Me.LabelbNS1.TabIndex = 102
        Me.LabelbNS1.Text = "MS-"
        '
        'LabelbMS2
        '
        Me.LabelbMS2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelbMS2.ForeColor = System.Drawing.Color.Green
        Me.LabelbMS2.Location = New System.Drawing.Point(28, 144)
        Me.LabelbMS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelbMS2.Name = "LabelbMS2"
        Me.LabelbMS2.Size = New System.Drawing.Size(52, 16)
        Me.LabelbMS2.TabIndex = 103
        Me.LabelbMS2.Text = "QL"
        '
        'LabelbMS1
        '
        Me.LabelbMS1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelbMS1.ForeColor = System.Drawing.Color.Green
        Me.LabelbMS1.Location = New System.Drawing.Point(28, 104)
        Me.LabelbMS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelbMS1.Name = "LabelbMS1"
        Me.LabelbMS1.Size = New System.Drawing.Size(52, 16)
        Me.LabelbMS1.TabIndex = 84
        Me.LabelbMS1.Text = "MS+"
        '
        'LabelbNS2
        '
        Me.LabelbNS2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelbNS2.ForeColor = System.Drawing.Color.Green
        Me.LabelbNS2.Location = New System.Drawing.Point(28, 164)
        Me.LabelbNS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelbNS2.Name = "LabelbNS2"
        Me.LabelbNS2.Size = New System.Drawing.Size(52, 16)
        Me.LabelbNS2.TabIndex = 83
        Me.LabelbNS2.Text = "QS"
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(12, 320)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(84, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算(F5)"
        '
        'OpenFileDialog2
        '
        '
        'SaveFileDialog2
        '
        '
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPageInp6)
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Controls.Add(Me.TabPageInp4)
        Me.TabInp.Location = New System.Drawing.Point(228, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(360, 376)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.Label25)
        Me.TabPageInp1.Controls.Add(Me.Label24)
        Me.TabPageInp1.Controls.Add(Me.lblDatf8)
        Me.TabPageInp1.Controls.Add(Me.txtDatf12)
        Me.TabPageInp1.Controls.Add(Me.txtDatf113)
        Me.TabPageInp1.Controls.Add(Me.txtDatf111)
        Me.TabPageInp1.Controls.Add(Me.txtDatf110)
        Me.TabPageInp1.Controls.Add(Me.Label28)
        Me.TabPageInp1.Controls.Add(Me.txtDatf10)
        Me.TabPageInp1.Controls.Add(Me.lblDatf0)
        Me.TabPageInp1.Controls.Add(Me.txtDatf11)
        Me.TabPageInp1.Controls.Add(Me.lblDatf1)
        Me.TabPageInp1.Controls.Add(Me.txtDatf15)
        Me.TabPageInp1.Controls.Add(Me.Label3)
        Me.TabPageInp1.Controls.Add(Me.Label6)
        Me.TabPageInp1.Controls.Add(Me.txtDatf13)
        Me.TabPageInp1.Controls.Add(Me.txtDatf14)
        Me.TabPageInp1.Controls.Add(Me.Label26)
        Me.TabPageInp1.Controls.Add(Me.txtDatf17)
        Me.TabPageInp1.Controls.Add(Me.txtDatf18)
        Me.TabPageInp1.Controls.Add(Me.Label2)
        Me.TabPageInp1.Controls.Add(Me.Label1)
        Me.TabPageInp1.Controls.Add(Me.lblDatf6)
        Me.TabPageInp1.Controls.Add(Me.txtDatf117)
        Me.TabPageInp1.Controls.Add(Me.Label7)
        Me.TabPageInp1.Controls.Add(Me.lblDatf7)
        Me.TabPageInp1.Controls.Add(Me.Label5)
        Me.TabPageInp1.Controls.Add(Me.txtDatf16)
        Me.TabPageInp1.Controls.Add(Me.txtDatf19)
        Me.TabPageInp1.Controls.Add(Me.txtDatf112)
        Me.TabPageInp1.Controls.Add(Me.txtDatf114)
        Me.TabPageInp1.Controls.Add(Me.txtDatf115)
        Me.TabPageInp1.Controls.Add(Me.txtDatf116)
        Me.TabPageInp1.Controls.Add(Me.Label22)
        Me.TabPageInp1.Controls.Add(Me.lblDatf2)
        Me.TabPageInp1.Controls.Add(Me.Label9)
        Me.TabPageInp1.Controls.Add(Me.lblDatf5)
        Me.TabPageInp1.Controls.Add(Me.Label8)
        Me.TabPageInp1.Controls.Add(Me.lblDatf3)
        Me.TabPageInp1.Controls.Add(Me.Label4)
        Me.TabPageInp1.Controls.Add(Me.lblDatf4)
        Me.TabPageInp1.Controls.Add(Me.chkHoko0)
        Me.TabPageInp1.Controls.Add(Me.chkHoko1)
        Me.TabPageInp1.Controls.Add(Me.chkShape)
        Me.TabPageInp1.Controls.Add(Me.LabelRound)
        Me.TabPageInp1.Controls.Add(Me.LabelFace)
        Me.TabPageInp1.Controls.Add(Me.optFace0)
        Me.TabPageInp1.Controls.Add(Me.optFace1)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(352, 351)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 268)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 16)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "計算する方向"
        '
        '
        '
        '
        '
        '
        '
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Purple
        Me.Label24.Location = New System.Drawing.Point(64, 76)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(19, 12)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "kN"
        '
        'lblDatf8
        '
        Me.lblDatf8.AutoSize = True
        Me.lblDatf8.Location = New System.Drawing.Point(44, 96)
        Me.lblDatf8.Name = "lblDatf8"
        Me.lblDatf8.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf8.TabIndex = 8
        Me.lblDatf8.Text = "NE"
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(168, 28)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf12.TabIndex = 36
        Me.txtDatf12.Text = "Datf2"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf113
        '
        Me.txtDatf113.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf113.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf113.Location = New System.Drawing.Point(168, 152)
        Me.txtDatf113.Name = "txtDatf113"
        Me.txtDatf113.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf113.TabIndex = 42
        Me.txtDatf113.Text = "Datf13"
        Me.txtDatf113.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf111
        '
        Me.txtDatf111.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf111.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf111.Location = New System.Drawing.Point(168, 132)
        Me.txtDatf111.Name = "txtDatf111"
        Me.txtDatf111.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf111.TabIndex = 41
        Me.txtDatf111.Text = "Datf11"
        Me.txtDatf111.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf110
        '
        Me.txtDatf110.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf110.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf110.Location = New System.Drawing.Point(100, 132)
        Me.txtDatf110.Name = "txtDatf110"
        Me.txtDatf110.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf110.TabIndex = 29
        Me.txtDatf110.Text = "Datf10"
        Me.txtDatf110.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 32)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "断面"
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(100, 28)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf10.TabIndex = 24
        Me.txtDatf10.Text = "Datf0"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf0
        '
        Me.lblDatf0.AutoSize = True
        Me.lblDatf0.Location = New System.Drawing.Point(44, 32)
        Me.lblDatf0.Name = "lblDatf0"
        Me.lblDatf0.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf0.TabIndex = 1
        Me.lblDatf0.Text = "B"
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(100, 48)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf11.TabIndex = 25
        Me.txtDatf11.Text = "Datf1"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(44, 52)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf1.TabIndex = 3
        Me.lblDatf1.Text = "D"
        '
        'txtDatf15
        '
        Me.txtDatf15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf15.Location = New System.Drawing.Point(168, 72)
        Me.txtDatf15.Name = "txtDatf15"
        Me.txtDatf15.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf15.TabIndex = 38
        Me.txtDatf15.Text = "Datf5"
        Me.txtDatf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 12)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "X方向"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(180, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 12)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Y方向"
        '
        'txtDatf13
        '
        Me.txtDatf13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf13.Location = New System.Drawing.Point(168, 48)
        Me.txtDatf13.Name = "txtDatf13"
        Me.txtDatf13.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf13.TabIndex = 37
        Me.txtDatf13.Text = "Datf3"
        Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf14
        '
        Me.txtDatf14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf14.Location = New System.Drawing.Point(100, 72)
        Me.txtDatf14.Name = "txtDatf14"
        Me.txtDatf14.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf14.TabIndex = 26
        Me.txtDatf14.Text = "Datf4"
        Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "応力"
        '
        'txtDatf17
        '
        Me.txtDatf17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf17.Location = New System.Drawing.Point(168, 92)
        Me.txtDatf17.Name = "txtDatf17"
        Me.txtDatf17.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf17.TabIndex = 39
        Me.txtDatf17.Text = "Datf7"
        Me.txtDatf17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf18
        '
        Me.txtDatf18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf18.Location = New System.Drawing.Point(100, 112)
        Me.txtDatf18.Name = "txtDatf18"
        Me.txtDatf18.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf18.TabIndex = 28
        Me.txtDatf18.Text = "Datf8"
        Me.txtDatf18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(60, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "mm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(60, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "mm"
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(8, 196)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf6.TabIndex = 18
        Me.lblDatf6.Text = "計算位置"
        '
        'txtDatf117
        '
        Me.txtDatf117.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf117.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf117.Location = New System.Drawing.Point(168, 192)
        Me.txtDatf117.Name = "txtDatf117"
        Me.txtDatf117.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf117.TabIndex = 44
        Me.txtDatf117.Text = "Datf17"
        Me.txtDatf117.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(64, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "kN"
        '
        'lblDatf7
        '
        Me.lblDatf7.AutoSize = True
        Me.lblDatf7.Location = New System.Drawing.Point(44, 76)
        Me.lblDatf7.Name = "lblDatf7"
        Me.lblDatf7.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf7.TabIndex = 6
        Me.lblDatf7.Text = "NL"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(64, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "m"
        '
        'txtDatf16
        '
        Me.txtDatf16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf16.Location = New System.Drawing.Point(100, 92)
        Me.txtDatf16.Name = "txtDatf16"
        Me.txtDatf16.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf16.TabIndex = 27
        Me.txtDatf16.Text = "Datf6"
        Me.txtDatf16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf19
        '
        Me.txtDatf19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf19.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf19.Location = New System.Drawing.Point(168, 112)
        Me.txtDatf19.Name = "txtDatf19"
        Me.txtDatf19.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf19.TabIndex = 40
        Me.txtDatf19.Text = "Datf9"
        Me.txtDatf19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf112
        '
        Me.txtDatf112.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf112.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf112.Location = New System.Drawing.Point(100, 152)
        Me.txtDatf112.Name = "txtDatf112"
        Me.txtDatf112.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf112.TabIndex = 30
        Me.txtDatf112.Text = "Datf12"
        Me.txtDatf112.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf114
        '
        Me.txtDatf114.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf114.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf114.Location = New System.Drawing.Point(100, 172)
        Me.txtDatf114.Name = "txtDatf114"
        Me.txtDatf114.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf114.TabIndex = 31
        Me.txtDatf114.Text = "Datf14"
        Me.txtDatf114.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf115
        '
        Me.txtDatf115.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf115.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf115.Location = New System.Drawing.Point(168, 172)
        Me.txtDatf115.Name = "txtDatf115"
        Me.txtDatf115.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf115.TabIndex = 43
        Me.txtDatf115.Text = "Datf15"
        Me.txtDatf115.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf116
        '
        Me.txtDatf116.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf116.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf116.Location = New System.Drawing.Point(100, 192)
        Me.txtDatf116.Name = "txtDatf116"
        Me.txtDatf116.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf116.TabIndex = 32
        Me.txtDatf116.Text = "Datf16"
        Me.txtDatf116.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(64, 176)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 12)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "kN"
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(44, 116)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf2.TabIndex = 10
        Me.lblDatf2.Text = "ML"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(64, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "kN･m"
        '
        'lblDatf5
        '
        Me.lblDatf5.AutoSize = True
        Me.lblDatf5.Location = New System.Drawing.Point(44, 176)
        Me.lblDatf5.Name = "lblDatf5"
        Me.lblDatf5.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf5.TabIndex = 16
        Me.lblDatf5.Text = "QE"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(64, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "kN"
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(44, 136)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(21, 12)
        Me.lblDatf3.TabIndex = 12
        Me.lblDatf3.Text = "ME"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(64, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "kN･m"
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(44, 156)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf4.TabIndex = 14
        Me.lblDatf4.Text = "QL"
        '
        'chkHoko0
        '
        Me.chkHoko0.Location = New System.Drawing.Point(100, 264)
        Me.chkHoko0.Name = "chkHoko0"
        Me.chkHoko0.Size = New System.Drawing.Size(56, 20)
        Me.chkHoko0.TabIndex = 48
        Me.chkHoko0.Text = "X方向"
        '
        'chkHoko1
        '
        Me.chkHoko1.Location = New System.Drawing.Point(168, 264)
        Me.chkHoko1.Name = "chkHoko1"
        Me.chkHoko1.Size = New System.Drawing.Size(56, 20)
        Me.chkHoko1.TabIndex = 49
        Me.chkHoko1.Text = "Y方向"
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.Label54)
        Me.TabPageInp2.Controls.Add(Me.Label53)
        Me.TabPageInp2.Controls.Add(Me.Label51)
        Me.TabPageInp2.Controls.Add(Me.Label50)
        Me.TabPageInp2.Controls.Add(Me.txtDatf35)
        Me.TabPageInp2.Controls.Add(Me.txtDatf34)
        Me.TabPageInp2.Controls.Add(Me.Label49)
        Me.TabPageInp2.Controls.Add(Me.Label48)
        Me.TabPageInp2.Controls.Add(Me.Label47)
        Me.TabPageInp2.Controls.Add(Me.Label46)
        Me.TabPageInp2.Controls.Add(Me.Label45)
        Me.TabPageInp2.Controls.Add(Me.Label44)
        Me.TabPageInp2.Controls.Add(Me.Label43)
        Me.TabPageInp2.Controls.Add(Me.Label37)
        Me.TabPageInp2.Controls.Add(Me.Label38)
        Me.TabPageInp2.Controls.Add(Me.txtDatf33)
        Me.TabPageInp2.Controls.Add(Me.txtDatf32)
        Me.TabPageInp2.Controls.Add(Me.txtDatf31)
        Me.TabPageInp2.Controls.Add(Me.txtDatf30)
        Me.TabPageInp2.Controls.Add(Me.Label55)
        Me.TabPageInp2.Controls.Add(Me.Label40)
        Me.TabPageInp2.Controls.Add(Me.cboSteelType)
        Me.TabPageInp2.Controls.Add(Me.cboMem1)
        Me.TabPageInp2.Controls.Add(Me.LabelMM1)
        Me.TabPageInp2.Controls.Add(Me.LabelX13)
        Me.TabPageInp2.Controls.Add(Me.LabelX12)
        Me.TabPageInp2.Controls.Add(Me.LabelX11)
        Me.TabPageInp2.Controls.Add(Me.txtDatf27)
        Me.TabPageInp2.Controls.Add(Me.txtDatf26)
        Me.TabPageInp2.Controls.Add(Me.txtDatf25)
        Me.TabPageInp2.Controls.Add(Me.txtDatf24)
        Me.TabPageInp2.Controls.Add(Me.LabelSize1)
        Me.TabPageInp2.Controls.Add(Me.cboShape1)
        Me.TabPageInp2.Controls.Add(Me.LabelShape1)
        Me.TabPageInp2.Controls.Add(Me.cboMem0)
        Me.TabPageInp2.Controls.Add(Me.LabelMM0)
        Me.TabPageInp2.Controls.Add(Me.LabelX03)
        Me.TabPageInp2.Controls.Add(Me.LabelX02)
        Me.TabPageInp2.Controls.Add(Me.LabelX01)
        Me.TabPageInp2.Controls.Add(Me.txtDatf23)
        Me.TabPageInp2.Controls.Add(Me.txtDatf22)
        Me.TabPageInp2.Controls.Add(Me.txtDatf21)
        Me.TabPageInp2.Controls.Add(Me.txtDatf20)
        Me.TabPageInp2.Controls.Add(Me.LabelSize0)
        Me.TabPageInp2.Controls.Add(Me.cboShape0)
        Me.TabPageInp2.Controls.Add(Me.LabelShape0)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(352, 351)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "鉄骨断面"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        Me.TabPageInp2.Visible = False
        '
        'Label54
        '
        Me.Label54.ForeColor = System.Drawing.Color.Purple
        Me.Label54.Location = New System.Drawing.Point(184, 228)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(28, 16)
        Me.Label54.TabIndex = 45
        Me.Label54.Text = "mm"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(152, 206)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(9, 12)
        Me.Label53.TabIndex = 40
        Me.Label53.Text = "t"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(120, 228)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(11, 12)
        Me.Label51.TabIndex = 43
        Me.Label51.Text = "x"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(88, 206)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(13, 12)
        Me.Label50.TabIndex = 39
        Me.Label50.Text = "D"
        '
        'txtDatf35
        '
        Me.txtDatf35.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf35.Location = New System.Drawing.Point(132, 224)
        Me.txtDatf35.Name = "txtDatf35"
        Me.txtDatf35.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf35.TabIndex = 44
        Me.txtDatf35.Text = "Datf35"
        Me.txtDatf35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf34
        '
        Me.txtDatf34.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf34.Location = New System.Drawing.Point(68, 224)
        Me.txtDatf34.Name = "txtDatf34"
        Me.txtDatf34.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf34.TabIndex = 42
        Me.txtDatf34.Text = "Datf34"
        Me.txtDatf34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(12, 228)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(51, 12)
        Me.Label49.TabIndex = 41
        Me.Label49.Text = "○の場合"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Purple
        Me.Label48.Location = New System.Drawing.Point(312, 180)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(23, 12)
        Me.Label48.TabIndex = 38
        Me.Label48.Text = "mm"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(280, 158)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(9, 12)
        Me.Label47.TabIndex = 29
        Me.Label47.Text = "r"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(216, 158)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(9, 12)
        Me.Label46.TabIndex = 28
        Me.Label46.Text = "t"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(148, 158)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(19, 12)
        Me.Label45.TabIndex = 27
        Me.Label45.Text = "Dy"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(84, 158)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(19, 12)
        Me.Label44.TabIndex = 26
        Me.Label44.Text = "Dx"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(248, 180)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(11, 12)
        Me.Label43.TabIndex = 36
        Me.Label43.Text = "x"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(184, 180)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(11, 12)
        Me.Label37.TabIndex = 34
        Me.Label37.Text = "x"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(120, 180)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(11, 12)
        Me.Label38.TabIndex = 32
        Me.Label38.Text = "x"
        '
        'txtDatf33
        '
        Me.txtDatf33.Location = New System.Drawing.Point(260, 176)
        Me.txtDatf33.Name = "txtDatf33"
        Me.txtDatf33.Size = New System.Drawing.Size(48, 19)
        Me.txtDatf33.TabIndex = 37
        Me.txtDatf33.Text = "Datf33"
        Me.txtDatf33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf32
        '
        Me.txtDatf32.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf32.Location = New System.Drawing.Point(196, 176)
        Me.txtDatf32.Name = "txtDatf32"
        Me.txtDatf32.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf32.TabIndex = 35
        Me.txtDatf32.Text = "Datf32"
        Me.txtDatf32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf31
        '
        Me.txtDatf31.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf31.Location = New System.Drawing.Point(132, 176)
        Me.txtDatf31.Name = "txtDatf31"
        Me.txtDatf31.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf31.TabIndex = 33
        Me.txtDatf31.Text = "Datf31"
        Me.txtDatf31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf30
        '
        Me.txtDatf30.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf30.Location = New System.Drawing.Point(68, 176)
        Me.txtDatf30.Name = "txtDatf30"
        Me.txtDatf30.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf30.TabIndex = 31
        Me.txtDatf30.Text = "Datf30"
        Me.txtDatf30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(12, 180)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(51, 12)
        Me.Label55.TabIndex = 30
        Me.Label55.Text = "□の場合"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(12, 12)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 12)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "全体形状"
        '
        'cboSteelType
        '
        Me.cboSteelType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboSteelType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSteelType.ItemHeight = 32
        Me.cboSteelType.Items.AddRange(New Object() {"XY方向ともH", "X方向はH ・ Y方向はT", "X方向はT ・ Y方向はH", "H単材（X方向）", "H単材（Y方向）", "□（被覆型・充填被覆型）", "○（被覆型・充填被覆型）"})
        Me.cboSteelType.Location = New System.Drawing.Point(72, 8)
        Me.cboSteelType.Name = "cboSteelType"
        Me.cboSteelType.Size = New System.Drawing.Size(240, 38)
        Me.cboSteelType.TabIndex = 1
        '
        'cboMem1
        '
        Me.cboMem1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMem1.Location = New System.Drawing.Point(132, 104)
        Me.cboMem1.Name = "cboMem1"
        Me.cboMem1.Size = New System.Drawing.Size(180, 20)
        Me.cboMem1.TabIndex = 16
        Me.cboMem1.Tag = "1"
        '
        'LabelMM1
        '
        Me.LabelMM1.AutoSize = True
        Me.LabelMM1.ForeColor = System.Drawing.Color.Purple
        Me.LabelMM1.Location = New System.Drawing.Point(312, 132)
        Me.LabelMM1.Name = "LabelMM1"
        Me.LabelMM1.Size = New System.Drawing.Size(23, 12)
        Me.LabelMM1.TabIndex = 25
        Me.LabelMM1.Text = "mm"
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.Location = New System.Drawing.Point(244, 132)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(11, 12)
        Me.LabelX13.TabIndex = 23
        Me.LabelX13.Text = "x"
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.Location = New System.Drawing.Point(176, 132)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(11, 12)
        Me.LabelX12.TabIndex = 21
        Me.LabelX12.Text = "x"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.Location = New System.Drawing.Point(108, 132)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(11, 12)
        Me.LabelX11.TabIndex = 19
        Me.LabelX11.Text = "x"
        '
        'txtDatf27
        '
        Me.txtDatf27.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf27.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf27.Location = New System.Drawing.Point(260, 128)
        Me.txtDatf27.Name = "txtDatf27"
        Me.txtDatf27.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf27.TabIndex = 24
        Me.txtDatf27.Text = "Datf27"
        Me.txtDatf27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf26
        '
        Me.txtDatf26.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf26.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf26.Location = New System.Drawing.Point(192, 128)
        Me.txtDatf26.Name = "txtDatf26"
        Me.txtDatf26.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf26.TabIndex = 22
        Me.txtDatf26.Text = "Datf26"
        Me.txtDatf26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf25
        '
        Me.txtDatf25.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf25.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf25.Location = New System.Drawing.Point(124, 128)
        Me.txtDatf25.Name = "txtDatf25"
        Me.txtDatf25.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf25.TabIndex = 20
        Me.txtDatf25.Text = "Datf25"
        Me.txtDatf25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf24
        '
        Me.txtDatf24.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf24.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf24.Location = New System.Drawing.Point(56, 128)
        Me.txtDatf24.Name = "txtDatf24"
        Me.txtDatf24.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf24.TabIndex = 18
        Me.txtDatf24.Text = "Datf24"
        Me.txtDatf24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelSize1
        '
        Me.LabelSize1.AutoSize = True
        Me.LabelSize1.Location = New System.Drawing.Point(12, 132)
        Me.LabelSize1.Name = "LabelSize1"
        Me.LabelSize1.Size = New System.Drawing.Size(31, 12)
        Me.LabelSize1.TabIndex = 17
        Me.LabelSize1.Text = "BH -"
        '
        'cboShape1
        '
        Me.cboShape1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape1.Items.AddRange(New Object() {"H-細幅", "H-中幅", "H-広幅", "BH"})
        Me.cboShape1.Location = New System.Drawing.Point(56, 104)
        Me.cboShape1.Name = "cboShape1"
        Me.cboShape1.Size = New System.Drawing.Size(68, 20)
        Me.cboShape1.TabIndex = 15
        Me.cboShape1.Tag = "1"
        '
        'LabelShape1
        '
        Me.LabelShape1.Location = New System.Drawing.Point(12, 104)
        Me.LabelShape1.Name = "LabelShape1"
        Me.LabelShape1.Size = New System.Drawing.Size(40, 20)
        Me.LabelShape1.TabIndex = 14
        Me.LabelShape1.Text = "Y方向"
        Me.LabelShape1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMem0
        '
        Me.cboMem0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMem0.Location = New System.Drawing.Point(132, 56)
        Me.cboMem0.Name = "cboMem0"
        Me.cboMem0.Size = New System.Drawing.Size(180, 20)
        Me.cboMem0.TabIndex = 4
        Me.cboMem0.Tag = "0"
        '
        'LabelMM0
        '
        Me.LabelMM0.AutoSize = True
        Me.LabelMM0.ForeColor = System.Drawing.Color.Purple
        Me.LabelMM0.Location = New System.Drawing.Point(312, 84)
        Me.LabelMM0.Name = "LabelMM0"
        Me.LabelMM0.Size = New System.Drawing.Size(23, 12)
        Me.LabelMM0.TabIndex = 13
        Me.LabelMM0.Text = "mm"
        '
        'LabelX03
        '
        Me.LabelX03.AutoSize = True
        Me.LabelX03.Location = New System.Drawing.Point(244, 84)
        Me.LabelX03.Name = "LabelX03"
        Me.LabelX03.Size = New System.Drawing.Size(11, 12)
        Me.LabelX03.TabIndex = 11
        Me.LabelX03.Text = "x"
        '
        'LabelX02
        '
        Me.LabelX02.AutoSize = True
        Me.LabelX02.Location = New System.Drawing.Point(176, 84)
        Me.LabelX02.Name = "LabelX02"
        Me.LabelX02.Size = New System.Drawing.Size(11, 12)
        Me.LabelX02.TabIndex = 9
        Me.LabelX02.Text = "x"
        '
        'LabelX01
        '
        Me.LabelX01.AutoSize = True
        Me.LabelX01.Location = New System.Drawing.Point(108, 84)
        Me.LabelX01.Name = "LabelX01"
        Me.LabelX01.Size = New System.Drawing.Size(11, 12)
        Me.LabelX01.TabIndex = 7
        Me.LabelX01.Text = "x"
        '
        'txtDatf23
        '
        Me.txtDatf23.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf23.Location = New System.Drawing.Point(260, 80)
        Me.txtDatf23.Name = "txtDatf23"
        Me.txtDatf23.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf23.TabIndex = 12
        Me.txtDatf23.Text = "Datf23"
        Me.txtDatf23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf22
        '
        Me.txtDatf22.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf22.Location = New System.Drawing.Point(192, 80)
        Me.txtDatf22.Name = "txtDatf22"
        Me.txtDatf22.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf22.TabIndex = 10
        Me.txtDatf22.Text = "Datf22"
        Me.txtDatf22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf21
        '
        Me.txtDatf21.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf21.Location = New System.Drawing.Point(124, 80)
        Me.txtDatf21.Name = "txtDatf21"
        Me.txtDatf21.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf21.TabIndex = 8
        Me.txtDatf21.Text = "Datf21"
        Me.txtDatf21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf20
        '
        Me.txtDatf20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf20.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf20.Location = New System.Drawing.Point(56, 80)
        Me.txtDatf20.Name = "txtDatf20"
        Me.txtDatf20.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf20.TabIndex = 6
        Me.txtDatf20.Text = "Datf20"
        Me.txtDatf20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelSize0
        '
        Me.LabelSize0.AutoSize = True
        Me.LabelSize0.Location = New System.Drawing.Point(12, 84)
        Me.LabelSize0.Name = "LabelSize0"
        Me.LabelSize0.Size = New System.Drawing.Size(31, 12)
        Me.LabelSize0.TabIndex = 5
        Me.LabelSize0.Text = "BH -"
        '
        'cboShape0
        '
        Me.cboShape0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape0.Items.AddRange(New Object() {"H-細幅", "H-中幅", "H-広幅", "BH"})
        Me.cboShape0.Location = New System.Drawing.Point(56, 56)
        Me.cboShape0.Name = "cboShape0"
        Me.cboShape0.Size = New System.Drawing.Size(68, 20)
        Me.cboShape0.TabIndex = 3
        Me.cboShape0.Tag = "0"
        '
        'LabelShape0
        '
        Me.LabelShape0.Location = New System.Drawing.Point(12, 56)
        Me.LabelShape0.Name = "LabelShape0"
        Me.LabelShape0.Size = New System.Drawing.Size(40, 20)
        Me.LabelShape0.TabIndex = 2
        Me.LabelShape0.Text = "X方向"
        Me.LabelShape0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageInp6
        '
        Me.TabPageInp6.Controls.Add(Me.Label34)
        Me.TabPageInp6.Controls.Add(Me.Label33)
        Me.TabPageInp6.Controls.Add(Me.Label29)
        Me.TabPageInp6.Controls.Add(Me.txtDati2)
        Me.TabPageInp6.Controls.Add(Me.Label23)
        Me.TabPageInp6.Controls.Add(Me.Label21)
        Me.TabPageInp6.Controls.Add(Me.txtBolt)
        Me.TabPageInp6.Controls.Add(Me.Label19)
        Me.TabPageInp6.Controls.Add(Me.picEx)
        Me.TabPageInp6.Controls.Add(Me.txtSvf1)
        Me.TabPageInp6.Controls.Add(Me.txtSvf0)
        Me.TabPageInp6.Controls.Add(Me.txtSvf2)
        Me.TabPageInp6.Controls.Add(Me.LabelBy)
        Me.TabPageInp6.Controls.Add(Me.LabelAx)
        Me.TabPageInp6.Controls.Add(Me.txtSvf3)
        Me.TabPageInp6.Controls.Add(Me.LabelBx)
        Me.TabPageInp6.Controls.Add(Me.LabelAy)
        Me.TabPageInp6.Controls.Add(Me.Label11)
        Me.TabPageInp6.Controls.Add(Me.Label36)
        Me.TabPageInp6.Controls.Add(Me.txtDati3)
        Me.TabPageInp6.Controls.Add(Me.LabelV)
        Me.TabPageInp6.Controls.Add(Me.LabelV0)
        Me.TabPageInp6.Controls.Add(Me.txtDati4)
        Me.TabPageInp6.Controls.Add(Me.LabelV1)
        Me.TabPageInp6.Controls.Add(Me.txtDati5)
        Me.TabPageInp6.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp6.Name = "TabPageInp6"
        Me.TabPageInp6.Size = New System.Drawing.Size(352, 351)
        Me.TabPageInp6.TabIndex = 5
        Me.TabPageInp6.Text = "柱脚断面"
        Me.TabPageInp6.UseVisualStyleBackColor = True
        Me.TabPageInp6.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Purple
        Me.Label34.Location = New System.Drawing.Point(320, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(23, 12)
        Me.Label34.TabIndex = 5
        Me.Label34.Text = "mm"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Purple
        Me.Label33.Location = New System.Drawing.Point(216, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(23, 12)
        Me.Label33.TabIndex = 8
        Me.Label33.Text = "mm"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(200, 168)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 12)
        Me.Label29.TabIndex = 20
        Me.Label29.Text = "Y方向"
        '
        'txtDati2
        '
        Me.txtDati2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati2.Location = New System.Drawing.Point(248, 140)
        Me.txtDati2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.Size = New System.Drawing.Size(40, 20)
        Me.txtDati2.TabIndex = 19
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(200, 144)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 12)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "X方向"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(140, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 12)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "アンカーボルトの本数"
        '
        'txtBolt
        '
        Me.txtBolt.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBolt.Location = New System.Drawing.Point(248, 92)
        Me.txtBolt.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtBolt.Name = "txtBolt"
        Me.txtBolt.Size = New System.Drawing.Size(40, 20)
        Me.txtBolt.TabIndex = 16
        Me.txtBolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(140, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 12)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "アンカーボルトの径"
        '
        'picEx
        '
        Me.picEx.Location = New System.Drawing.Point(12, 16)
        Me.picEx.Name = "picEx"
        Me.picEx.Size = New System.Drawing.Size(120, 120)
        Me.picEx.TabIndex = 26
        Me.picEx.TabStop = False
        '
        'txtSvf1
        '
        Me.txtSvf1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf1.Location = New System.Drawing.Point(272, 12)
        Me.txtSvf1.Name = "txtSvf1"
        Me.txtSvf1.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf1.TabIndex = 4
        Me.txtSvf1.Text = "Svf1"
        Me.txtSvf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '
        'txtSvf0
        '
        Me.txtSvf0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf0.Location = New System.Drawing.Point(168, 12)
        Me.txtSvf0.Name = "txtSvf0"
        Me.txtSvf0.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf0.TabIndex = 1
        Me.txtSvf0.Text = "Svf0"
        Me.txtSvf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSvf2
        '
        Me.txtSvf2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf2.Location = New System.Drawing.Point(168, 36)
        Me.txtSvf2.Name = "txtSvf2"
        Me.txtSvf2.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf2.TabIndex = 7
        Me.txtSvf2.Text = "Svf2"
        Me.txtSvf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelBy
        '
        Me.LabelBy.AutoSize = True
        Me.LabelBy.Location = New System.Drawing.Point(244, 16)
        Me.LabelBy.Name = "LabelBy"
        Me.LabelBy.Size = New System.Drawing.Size(19, 12)
        Me.LabelBy.TabIndex = 3
        Me.LabelBy.Text = "By"
        '
        'LabelAx
        '
        Me.LabelAx.AutoSize = True
        Me.LabelAx.Location = New System.Drawing.Point(140, 40)
        Me.LabelAx.Name = "LabelAx"
        Me.LabelAx.Size = New System.Drawing.Size(19, 12)
        Me.LabelAx.TabIndex = 6
        Me.LabelAx.Text = "Ax"
        '
        'txtSvf3
        '
        Me.txtSvf3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf3.Location = New System.Drawing.Point(272, 36)
        Me.txtSvf3.Name = "txtSvf3"
        Me.txtSvf3.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf3.TabIndex = 9
        Me.txtSvf3.Text = "Svf3"
        Me.txtSvf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelBx
        '
        Me.LabelBx.AutoSize = True
        Me.LabelBx.Location = New System.Drawing.Point(140, 16)
        Me.LabelBx.Name = "LabelBx"
        Me.LabelBx.Size = New System.Drawing.Size(19, 12)
        Me.LabelBx.TabIndex = 0
        Me.LabelBx.Text = "Bx"
        '
        'LabelAy
        '
        Me.LabelAy.AutoSize = True
        Me.LabelAy.Location = New System.Drawing.Point(244, 40)
        Me.LabelAy.Name = "LabelAy"
        Me.LabelAy.Size = New System.Drawing.Size(19, 12)
        Me.LabelAy.TabIndex = 10
        Me.LabelAy.Text = "Ay"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(216, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "mm"
        '
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Purple
        Me.Label36.Location = New System.Drawing.Point(320, 40)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(23, 12)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = "mm"
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(248, 164)
        Me.txtDati3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(40, 20)
        Me.txtDati3.TabIndex = 21
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati3.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        '
        'chkShape
        '
        Me.chkShape.Location = New System.Drawing.Point(100, 212)
        Me.chkShape.Name = "chkShape"
        Me.chkShape.Size = New System.Drawing.Size(80, 20)
        Me.chkShape.TabIndex = 60
        Me.chkShape.Text = "円形柱"
        '
        'LabelRound
        '
        Me.LabelRound.AutoSize = True
        Me.LabelRound.Location = New System.Drawing.Point(8, 216)
        Me.LabelRound.Name = "LabelRound"
        Me.LabelRound.Size = New System.Drawing.Size(53, 12)
        Me.LabelRound.TabIndex = 61
        Me.LabelRound.Text = "柱の形状"
        '
        'LabelFace
        '
        Me.LabelFace.AutoSize = True
        Me.LabelFace.Location = New System.Drawing.Point(8, 240)
        Me.LabelFace.Name = "LabelFace"
        Me.LabelFace.Size = New System.Drawing.Size(77, 12)
        Me.LabelFace.TabIndex = 62
        Me.LabelFace.Text = "曲げの算定位置"
        '
        'optFace0
        '
        Me.optFace0.Location = New System.Drawing.Point(100, 236)
        Me.optFace0.Name = "optFace0"
        Me.optFace0.Size = New System.Drawing.Size(92, 20)
        Me.optFace0.TabIndex = 63
        Me.optFace0.Text = "部材フェイス"
        '
        'optFace1
        '
        Me.optFace1.Location = New System.Drawing.Point(196, 236)
        Me.optFace1.Name = "optFace1"
        Me.optFace1.Size = New System.Drawing.Size(56, 20)
        Me.optFace1.TabIndex = 64
        Me.optFace1.Text = "節点"
        '
        'LabelV
        '
        Me.LabelV.AutoSize = True
        Me.LabelV.Location = New System.Drawing.Point(140, 196)
        Me.LabelV.Name = "LabelV"
        Me.LabelV.Size = New System.Drawing.Size(137, 12)
        Me.LabelV.TabIndex = 65
        Me.LabelV.Text = "せん断補強用縦筋の本数"
        '
        'LabelV0
        '
        Me.LabelV0.AutoSize = True
        Me.LabelV0.Location = New System.Drawing.Point(200, 220)
        Me.LabelV0.Name = "LabelV0"
        Me.LabelV0.Size = New System.Drawing.Size(36, 12)
        Me.LabelV0.TabIndex = 66
        Me.LabelV0.Text = "X方向"
        '
        'txtDati4
        '
        Me.txtDati4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati4.Location = New System.Drawing.Point(248, 216)
        Me.txtDati4.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.Size = New System.Drawing.Size(40, 20)
        Me.txtDati4.TabIndex = 67
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelV1
        '
        Me.LabelV1.AutoSize = True
        Me.LabelV1.Location = New System.Drawing.Point(200, 244)
        Me.LabelV1.Name = "LabelV1"
        Me.LabelV1.Size = New System.Drawing.Size(36, 12)
        Me.LabelV1.TabIndex = 68
        Me.LabelV1.Text = "Y方向"
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(248, 240)
        Me.txtDati5.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(40, 20)
        Me.txtDati5.TabIndex = 69
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelKaburi
        '
        Me.LabelKaburi.AutoSize = True
        Me.LabelKaburi.Location = New System.Drawing.Point(140, 64)
        Me.LabelKaburi.Name = "LabelKaburi"
        Me.LabelKaburi.Size = New System.Drawing.Size(53, 12)
        Me.LabelKaburi.TabIndex = 70
        Me.LabelKaburi.Text = "かぶり厚"
        '
        'txtKaburi
        '
        Me.txtKaburi.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKaburi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKaburi.Location = New System.Drawing.Point(212, 60)
        Me.txtKaburi.Name = "txtKaburi"
        Me.txtKaburi.Size = New System.Drawing.Size(52, 20)
        Me.txtKaburi.TabIndex = 71
        Me.txtKaburi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelKaburiMm
        '
        Me.LabelKaburiMm.AutoSize = True
        Me.LabelKaburiMm.Location = New System.Drawing.Point(268, 64)
        Me.LabelKaburiMm.Name = "LabelKaburiMm"
        Me.LabelKaburiMm.Size = New System.Drawing.Size(23, 12)
        Me.LabelKaburiMm.TabIndex = 72
        Me.LabelKaburiMm.Text = "mm"
        '
        'LinkShowGraph
        '
        Me.LinkShowGraph.Location = New System.Drawing.Point(110, 326)
        Me.LinkShowGraph.Name = "LinkShowGraph"
        Me.LinkShowGraph.Size = New System.Drawing.Size(120, 20)
        Me.LinkShowGraph.TabIndex = 73
        Me.LinkShowGraph.Text = "耐力線を表示する"
        Me.LinkShowGraph.TabStop = True
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.Label16)
        Me.TabPageInp3.Controls.Add(Me.Label27)
        Me.TabPageInp3.Controls.Add(Me.Label10)
        Me.TabPageInp3.Controls.Add(Me.Label14)
        Me.TabPageInp3.Controls.Add(Me.cboBar1)
        Me.TabPageInp3.Controls.Add(Me.txtDati0)
        Me.TabPageInp3.Controls.Add(Me.Label15)
        Me.TabPageInp3.Controls.Add(Me.cboBar2)
        Me.TabPageInp3.Controls.Add(Me.txtDati1)
        Me.TabPageInp3.Controls.Add(Me.LabelKaburi)
        Me.TabPageInp3.Controls.Add(Me.txtKaburi)
        Me.TabPageInp3.Controls.Add(Me.LabelKaburiMm)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(352, 351)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "RC断面"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        Me.TabPageInp3.Visible = False
        '
        '
        '
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 16)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "主筋本数"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(180, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 16)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Y方向"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(80, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "X方向"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "主筋径"
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Location = New System.Drawing.Point(68, 8)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(60, 20)
        Me.cboBar1.TabIndex = 1
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.Location = New System.Drawing.Point(128, 32)
        Me.txtDati0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(40, 20)
        Me.txtDati0.TabIndex = 4
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati0.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 12)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "HOOP径"
        '
        'cboBar2
        '
        Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar2.Location = New System.Drawing.Point(68, 60)
        Me.cboBar2.Name = "cboBar2"
        Me.cboBar2.Size = New System.Drawing.Size(60, 20)
        Me.cboBar2.TabIndex = 8
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(224, 32)
        Me.txtDati1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(40, 20)
        Me.txtDati1.TabIndex = 6
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati1.Value = New Decimal(New Integer() {2, 0, 0, 0})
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
        Me.TabPageInp4.Controls.Add(Me.GroupBox7)
        Me.TabPageInp4.Controls.Add(Me.GroupBox2)
        Me.TabPageInp4.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp4.Name = "TabPageInp4"
        Me.TabPageInp4.Size = New System.Drawing.Size(352, 351)
        Me.TabPageInp4.TabIndex = 3
        Me.TabPageInp4.Text = "使用材料"
        Me.TabPageInp4.UseVisualStyleBackColor = True
        Me.TabPageInp4.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.cboSteelMat1)
        Me.GroupBox7.Controls.Add(Me.cboSteelMat0)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(328, 48)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "柱鉄骨・アンカーボルト"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(160, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(70, 12)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "アンカーボルト"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 12)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "柱鉄骨"
        '
        'cboSteelMat1
        '
        Me.cboSteelMat1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSteelMat1.Items.AddRange(New Object() {"SS400", "SN400", "SM490", "SN490", "SM520", "SA440"})
        Me.cboSteelMat1.Location = New System.Drawing.Point(240, 20)
        Me.cboSteelMat1.Name = "cboSteelMat1"
        Me.cboSteelMat1.Size = New System.Drawing.Size(76, 20)
        Me.cboSteelMat1.TabIndex = 3
        '
        'cboSteelMat0
        '
        Me.cboSteelMat0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSteelMat0.Items.AddRange(New Object() {"SS400", "SN400", "SM490", "SN490", "SM520", "SA440"})
        Me.cboSteelMat0.Location = New System.Drawing.Point(64, 20)
        Me.cboSteelMat0.Name = "cboSteelMat0"
        Me.cboSteelMat0.Size = New System.Drawing.Size(84, 20)
        Me.cboSteelMat0.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.chkCon)
        Me.GroupBox2.Controls.Add(Me.LinkBarMat)
        Me.GroupBox2.Controls.Add(Me.cboFc)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 128)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "RC"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.Green
        Me.Label56.Location = New System.Drawing.Point(12, 100)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(220, 12)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "注） コンクリート強度は直接入力も可能です。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(192, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "N/mm2"
        '
        'chkCon
        '
        Me.chkCon.Location = New System.Drawing.Point(24, 48)
        Me.chkCon.Name = "chkCon"
        Me.chkCon.Size = New System.Drawing.Size(144, 16)
        Me.chkCon.TabIndex = 3
        Me.chkCon.Text = "軽量コンクリートを使用"
        '
        'LinkBarMat
        '
        Me.LinkBarMat.Location = New System.Drawing.Point(12, 72)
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
        Me.cboFc.Location = New System.Drawing.Point(124, 20)
        Me.cboFc.Name = "cboFc"
        Me.cboFc.Size = New System.Drawing.Size(64, 21)
        Me.cboFc.TabIndex = 1
        Me.cboFc.Text = "21"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 24)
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
        'frmCol0
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(602, 451)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmCol0"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "非埋込み柱脚の設計（更新）"
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.TabResult.ResumeLayout(False)
        Me.TabPageResult.ResumeLayout(False)
        Me.PanelResult1.ResumeLayout(False)
        Me.TabInp.ResumeLayout(False)
        Me.TabPageInp1.ResumeLayout(False)
        Me.TabPageInp1.PerformLayout()
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.TabPageInp6.ResumeLayout(False)
        Me.TabPageInp6.PerformLayout()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBolt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
