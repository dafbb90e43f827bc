Partial Public Class frmCol0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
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
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuImpText = New System.Windows.Forms.MenuItem
        Me.mnuByText = New System.Windows.Forms.MenuItem
        Me.mnuByXml = New System.Windows.Forms.MenuItem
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
        Me.mnuCalc0 = New System.Windows.Forms.MenuItem
        Me.mnuCalc1 = New System.Windows.Forms.MenuItem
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
        Me.LinkShowDetail = New System.Windows.Forms.LinkLabel
        Me.btnCalc1 = New System.Windows.Forms.Button
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.LabelQS = New System.Windows.Forms.Label
        Me.LabelMS = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.LabelMy = New System.Windows.Forms.Label
        Me.LabelX = New System.Windows.Forms.Label
        Me.LabelPw = New System.Windows.Forms.Label
        Me.LabelQSR = New System.Windows.Forms.Label
        Me.LabelXpw = New System.Windows.Forms.Label
        Me.LabelDQA = New System.Windows.Forms.Label
        Me.lblResf24 = New System.Windows.Forms.Label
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
        Me.LabelQLR = New System.Windows.Forms.Label
        Me.LabelMSR1 = New System.Windows.Forms.Label
        Me.LabelMLR = New System.Windows.Forms.Label
        Me.LabelKentei = New System.Windows.Forms.Label
        Me.LabelNS2 = New System.Windows.Forms.Label
        Me.LabelNS1 = New System.Windows.Forms.Label
        Me.LabelTanki = New System.Windows.Forms.Label
        Me.LabelPos2 = New System.Windows.Forms.Label
        Me.LabelNSR2 = New System.Windows.Forms.Label
        Me.LabelPos1 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.btnCalc0 = New System.Windows.Forms.Button
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboShape = New System.Windows.Forms.ComboBox
        Me.cboYqs = New System.Windows.Forms.ComboBox
        Me.cboXqs = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkHoko1 = New System.Windows.Forms.CheckBox
        Me.chkHoko0 = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblDatf20 = New System.Windows.Forms.Label
        Me.txtDatf14 = New System.Windows.Forms.TextBox
        Me.txtDatf13 = New System.Windows.Forms.TextBox
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.lblDatf0 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.lblDatf1 = New System.Windows.Forms.Label
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.lblDatf5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.lblDatf2 = New System.Windows.Forms.Label
        Me.lblDatf3 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.txtDatf9 = New System.Windows.Forms.TextBox
        Me.lblDatf4 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.lblDatf6 = New System.Windows.Forms.Label
        Me.lblDatf7 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboBar2 = New System.Windows.Forms.ComboBox
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.txtDati4 = New System.Windows.Forms.NumericUpDown
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDatf21 = New System.Windows.Forms.Label
        Me.txtDatf16 = New System.Windows.Forms.TextBox
        Me.txtDatf17 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDatf15 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDatf18 = New System.Windows.Forms.TextBox
        Me.txtDatf19 = New System.Windows.Forms.TextBox
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkSnow = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboQs3 = New System.Windows.Forms.ComboBox
        Me.cboQs2 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtQs11 = New System.Windows.Forms.TextBox
        Me.txtQs10 = New System.Windows.Forms.TextBox
        Me.txtQs9 = New System.Windows.Forms.TextBox
        Me.txtQs8 = New System.Windows.Forms.TextBox
        Me.txtQs7 = New System.Windows.Forms.TextBox
        Me.txtQs6 = New System.Windows.Forms.TextBox
        Me.txtQs5 = New System.Windows.Forms.TextBox
        Me.lblQs5 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblQs3 = New System.Windows.Forms.Label
        Me.cboQs1 = New System.Windows.Forms.ComboBox
        Me.cboQs0 = New System.Windows.Forms.ComboBox
        Me.lblQs0 = New System.Windows.Forms.Label
        Me.lblQs1 = New System.Windows.Forms.Label
        Me.txtQs0 = New System.Windows.Forms.TextBox
        Me.txtQs1 = New System.Windows.Forms.TextBox
        Me.txtQs2 = New System.Windows.Forms.TextBox
        Me.txtQs3 = New System.Windows.Forms.TextBox
        Me.txtQs4 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblOpt3 = New System.Windows.Forms.Label
        Me.lblDt1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblQs2 = New System.Windows.Forms.Label
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtXf5 = New System.Windows.Forms.TextBox
        Me.txtXf4 = New System.Windows.Forms.TextBox
        Me.txtXf3 = New System.Windows.Forms.TextBox
        Me.txtXf2 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtXi1 = New System.Windows.Forms.NumericUpDown
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtXf1 = New System.Windows.Forms.TextBox
        Me.txtXf0 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtXi0 = New System.Windows.Forms.NumericUpDown
        Me.Label43 = New System.Windows.Forms.Label
        Me.TabPageInp4 = New System.Windows.Forms.TabPage
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkGamma = New System.Windows.Forms.CheckBox
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtKaburi = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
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
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPageInp3.SuspendLayout()
        CType(Me.txtXi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtXi0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuTool, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.mnuNameOld, Me.MenuItem2, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem6, Me.mnuExpXml, Me.mnuImpXml, Me.mnuPdf, Me.MenuItem1, Me.mnuImpText, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuDataPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuClose, Me.mnuEnd})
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
        'MenuItem1
        '
        Me.MenuItem1.Index = 12
        Me.MenuItem1.Text = "-"
        '
        'mnuImpText
        '
        Me.mnuImpText.Index = 13
        Me.mnuImpText.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuByText, Me.mnuByXml})
        Me.mnuImpText.Text = "応力ファイルの読込み(&T)"
        '
        'mnuByText
        '
        Me.mnuByText.Index = 0
        Me.mnuByText.Text = "テクスト形式"
        '
        'mnuByXml
        '
        Me.mnuByXml.Index = 1
        Me.mnuByXml.Text = "XML形式"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 14
        Me.MenuItem8.Text = "-"
        '
        'mnuPrnset
        '
        Me.mnuPrnset.Index = 15
        Me.mnuPrnset.Text = "印刷書式の設定(&U)..."
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 16
        Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrint.Text = "印刷(&P)..."
        '
        'mnuDataPrint
        '
        Me.mnuDataPrint.Index = 17
        Me.mnuDataPrint.Text = "データを選択して印刷(&D)..."
        '
        'mnuPreview
        '
        Me.mnuPreview.Index = 18
        Me.mnuPreview.Text = "印刷プレビュー(&V)..."
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 19
        Me.MenuItem13.Text = "-"
        '
        'mnuClose
        '
        Me.mnuClose.Index = 20
        Me.mnuClose.Text = "閉じる(&C)"
        '
        'mnuEnd
        '
        Me.mnuEnd.Index = 21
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
        Me.mnuRun.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCalc0, Me.mnuCalc1})
        Me.mnuRun.Text = "実行(&R)"
        '
        'mnuCalc0
        '
        Me.mnuCalc0.Index = 0
        Me.mnuCalc0.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuCalc0.Text = "検定計算(&C)"
        '
        'mnuCalc1
        '
        Me.mnuCalc1.Index = 1
        Me.mnuCalc1.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.mnuCalc1.Text = "算定計算(&R)"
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
        Me.TabResult.Size = New System.Drawing.Size(244, 380)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.LinkShowDetail)
        Me.TabPageResult.Controls.Add(Me.btnCalc1)
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.btnCalc0)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(236, 355)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'LinkShowDetail
        '
        Me.LinkShowDetail.Location = New System.Drawing.Point(16, 304)
        Me.LinkShowDetail.Name = "LinkShowDetail"
        Me.LinkShowDetail.Size = New System.Drawing.Size(112, 12)
        Me.LinkShowDetail.TabIndex = 2
        Me.LinkShowDetail.TabStop = True
        Me.LinkShowDetail.Text = "必要配筋を表示する"
        '
        'btnCalc1
        '
        Me.btnCalc1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc1.Location = New System.Drawing.Point(108, 324)
        Me.btnCalc1.Name = "btnCalc1"
        Me.btnCalc1.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc1.TabIndex = 1
        Me.btnCalc1.Text = "算定計算(F6)"
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.SystemColors.Control
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.LabelQS)
        Me.PanelResult1.Controls.Add(Me.LabelMS)
        Me.PanelResult1.Controls.Add(Me.Label52)
        Me.PanelResult1.Controls.Add(Me.LabelMy)
        Me.PanelResult1.Controls.Add(Me.LabelX)
        Me.PanelResult1.Controls.Add(Me.LabelPw)
        Me.PanelResult1.Controls.Add(Me.LabelQSR)
        Me.PanelResult1.Controls.Add(Me.LabelXpw)
        Me.PanelResult1.Controls.Add(Me.LabelDQA)
        Me.PanelResult1.Controls.Add(Me.lblResf24)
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
        Me.PanelResult1.Controls.Add(Me.LabelQLR)
        Me.PanelResult1.Controls.Add(Me.LabelMSR1)
        Me.PanelResult1.Controls.Add(Me.LabelMLR)
        Me.PanelResult1.Controls.Add(Me.LabelKentei)
        Me.PanelResult1.Controls.Add(Me.LabelNS2)
        Me.PanelResult1.Controls.Add(Me.LabelNS1)
        Me.PanelResult1.Controls.Add(Me.LabelTanki)
        Me.PanelResult1.Controls.Add(Me.LabelPos2)
        Me.PanelResult1.Controls.Add(Me.LabelNSR2)
        Me.PanelResult1.Controls.Add(Me.LabelPos1)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(224, 288)
        Me.PanelResult1.TabIndex = 0
        '
        'LabelQS
        '
        Me.LabelQS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS.ForeColor = System.Drawing.Color.Green
        Me.LabelQS.Location = New System.Drawing.Point(76, 84)
        Me.LabelQS.Name = "LabelQS"
        Me.LabelQS.Size = New System.Drawing.Size(36, 16)
        Me.LabelQS.TabIndex = 88
        Me.LabelQS.Text = "QS"
        '
        'LabelMS
        '
        Me.LabelMS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMS.ForeColor = System.Drawing.Color.Green
        Me.LabelMS.Location = New System.Drawing.Point(76, 64)
        Me.LabelMS.Name = "LabelMS"
        Me.LabelMS.Size = New System.Drawing.Size(36, 16)
        Me.LabelMS.TabIndex = 87
        Me.LabelMS.Text = "MS"
        '
        'Label52
        '
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Location = New System.Drawing.Point(4, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(108, 16)
        Me.Label52.TabIndex = 86
        '
        'LabelMy
        '
        Me.LabelMy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMy.ForeColor = System.Drawing.Color.Green
        Me.LabelMy.Location = New System.Drawing.Point(4, 224)
        Me.LabelMy.Name = "LabelMy"
        Me.LabelMy.Size = New System.Drawing.Size(108, 16)
        Me.LabelMy.TabIndex = 85
        Me.LabelMy.Text = "My"
        Me.LabelMy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelX
        '
        Me.LabelX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelX.ForeColor = System.Drawing.Color.Green
        Me.LabelX.Location = New System.Drawing.Point(4, 244)
        Me.LabelX.Name = "LabelX"
        Me.LabelX.Size = New System.Drawing.Size(56, 36)
        Me.LabelX.TabIndex = 84
        Me.LabelX.Text = "X形配筋"
        '
        'LabelPw
        '
        Me.LabelPw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPw.ForeColor = System.Drawing.Color.Green
        Me.LabelPw.Location = New System.Drawing.Point(4, 204)
        Me.LabelPw.Name = "LabelPw"
        Me.LabelPw.Size = New System.Drawing.Size(108, 16)
        Me.LabelPw.TabIndex = 83
        Me.LabelPw.Text = "pw"
        Me.LabelPw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelQSR
        '
        Me.LabelQSR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelQSR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQSR.ForeColor = System.Drawing.Color.Green
        Me.LabelQSR.Location = New System.Drawing.Point(76, 184)
        Me.LabelQSR.Name = "LabelQSR"
        Me.LabelQSR.Size = New System.Drawing.Size(36, 16)
        Me.LabelQSR.TabIndex = 82
        Me.LabelQSR.Text = "QS"
        Me.LabelQSR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelXpw
        '
        Me.LabelXpw.BackColor = System.Drawing.SystemColors.Control
        Me.LabelXpw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelXpw.ForeColor = System.Drawing.Color.Green
        Me.LabelXpw.Location = New System.Drawing.Point(64, 264)
        Me.LabelXpw.Name = "LabelXpw"
        Me.LabelXpw.Size = New System.Drawing.Size(48, 16)
        Me.LabelXpw.TabIndex = 79
        Me.LabelXpw.Text = "必要pw"
        Me.LabelXpw.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelDQA
        '
        Me.LabelDQA.BackColor = System.Drawing.SystemColors.Control
        Me.LabelDQA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDQA.ForeColor = System.Drawing.Color.Green
        Me.LabelDQA.Location = New System.Drawing.Point(64, 244)
        Me.LabelDQA.Name = "LabelDQA"
        Me.LabelDQA.Size = New System.Drawing.Size(48, 16)
        Me.LabelDQA.TabIndex = 77
        Me.LabelDQA.Text = "dQa"
        Me.LabelDQA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblResf24
        '
        Me.lblResf24.BackColor = System.Drawing.Color.White
        Me.lblResf24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf24.Location = New System.Drawing.Point(116, 264)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(48, 16)
        Me.lblResf24.TabIndex = 76
        Me.lblResf24.Text = "24"
        Me.lblResf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf25
        '
        Me.lblResf25.BackColor = System.Drawing.Color.White
        Me.lblResf25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf25.Location = New System.Drawing.Point(168, 264)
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
        Me.lblResf23.Location = New System.Drawing.Point(168, 244)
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
        Me.lblResf22.Location = New System.Drawing.Point(116, 244)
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
        Me.lblResf21.Location = New System.Drawing.Point(168, 224)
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
        Me.lblResf18.Location = New System.Drawing.Point(116, 204)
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
        Me.lblResf20.Location = New System.Drawing.Point(116, 224)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(48, 16)
        Me.lblResf20.TabIndex = 69
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf16.Location = New System.Drawing.Point(116, 184)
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
        Me.lblResf19.Location = New System.Drawing.Point(168, 204)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(48, 16)
        Me.lblResf19.TabIndex = 67
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf17.Location = New System.Drawing.Point(168, 184)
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
        Me.lblResf15.Location = New System.Drawing.Point(168, 164)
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
        Me.lblResf14.Location = New System.Drawing.Point(116, 164)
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
        Me.lblResf13.Location = New System.Drawing.Point(168, 144)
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
        Me.lblResf10.Location = New System.Drawing.Point(116, 124)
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
        Me.lblResf12.Location = New System.Drawing.Point(116, 144)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(48, 16)
        Me.lblResf12.TabIndex = 53
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf6.Location = New System.Drawing.Point(116, 84)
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
        Me.lblResf8.Location = New System.Drawing.Point(116, 104)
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
        Me.lblResf11.Location = New System.Drawing.Point(168, 124)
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
        Me.lblResf9.Location = New System.Drawing.Point(168, 104)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(48, 16)
        Me.lblResf9.TabIndex = 49
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf7.Location = New System.Drawing.Point(168, 84)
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
        Me.lblResf5.Location = New System.Drawing.Point(168, 64)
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
        Me.lblResf3.Location = New System.Drawing.Point(168, 44)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(48, 16)
        Me.lblResf3.TabIndex = 46
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQLR
        '
        Me.LabelQLR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelQLR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQLR.ForeColor = System.Drawing.Color.Green
        Me.LabelQLR.Location = New System.Drawing.Point(76, 164)
        Me.LabelQLR.Name = "LabelQLR"
        Me.LabelQLR.Size = New System.Drawing.Size(36, 16)
        Me.LabelQLR.TabIndex = 44
        Me.LabelQLR.Text = "QL"
        Me.LabelQLR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMSR1
        '
        Me.LabelMSR1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSR1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMSR1.ForeColor = System.Drawing.Color.Green
        Me.LabelMSR1.Location = New System.Drawing.Point(76, 124)
        Me.LabelMSR1.Name = "LabelMSR1"
        Me.LabelMSR1.Size = New System.Drawing.Size(36, 16)
        Me.LabelMSR1.TabIndex = 41
        Me.LabelMSR1.Text = "MS+"
        Me.LabelMSR1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMLR
        '
        Me.LabelMLR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMLR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMLR.ForeColor = System.Drawing.Color.Green
        Me.LabelMLR.Location = New System.Drawing.Point(76, 104)
        Me.LabelMLR.Name = "LabelMLR"
        Me.LabelMLR.Size = New System.Drawing.Size(36, 16)
        Me.LabelMLR.TabIndex = 39
        Me.LabelMLR.Text = "ML"
        Me.LabelMLR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelKentei
        '
        Me.LabelKentei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelKentei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelKentei.ForeColor = System.Drawing.Color.Green
        Me.LabelKentei.Location = New System.Drawing.Point(4, 104)
        Me.LabelKentei.Name = "LabelKentei"
        Me.LabelKentei.Size = New System.Drawing.Size(68, 96)
        Me.LabelKentei.TabIndex = 38
        Me.LabelKentei.Text = "検定比"
        '
        'LabelNS2
        '
        Me.LabelNS2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNS2.ForeColor = System.Drawing.Color.Green
        Me.LabelNS2.Location = New System.Drawing.Point(76, 44)
        Me.LabelNS2.Name = "LabelNS2"
        Me.LabelNS2.Size = New System.Drawing.Size(36, 16)
        Me.LabelNS2.TabIndex = 37
        Me.LabelNS2.Text = "NS-"
        Me.LabelNS2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelNS1
        '
        Me.LabelNS1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNS1.ForeColor = System.Drawing.Color.Green
        Me.LabelNS1.Location = New System.Drawing.Point(76, 24)
        Me.LabelNS1.Name = "LabelNS1"
        Me.LabelNS1.Size = New System.Drawing.Size(36, 16)
        Me.LabelNS1.TabIndex = 35
        Me.LabelNS1.Text = "NS+"
        Me.LabelNS1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTanki
        '
        Me.LabelTanki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelTanki.ForeColor = System.Drawing.Color.Green
        Me.LabelTanki.Location = New System.Drawing.Point(4, 24)
        Me.LabelTanki.Name = "LabelTanki"
        Me.LabelTanki.Size = New System.Drawing.Size(68, 76)
        Me.LabelTanki.TabIndex = 33
        Me.LabelTanki.Text = "短期応力"
        '
        'LabelPos2
        '
        Me.LabelPos2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos2.ForeColor = System.Drawing.Color.Green
        Me.LabelPos2.Location = New System.Drawing.Point(168, 4)
        Me.LabelPos2.Name = "LabelPos2"
        Me.LabelPos2.Size = New System.Drawing.Size(48, 16)
        Me.LabelPos2.TabIndex = 30
        Me.LabelPos2.Text = "Y方向"
        Me.LabelPos2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelNSR2
        '
        Me.LabelNSR2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelNSR2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNSR2.ForeColor = System.Drawing.Color.Green
        Me.LabelNSR2.Location = New System.Drawing.Point(76, 144)
        Me.LabelNSR2.Name = "LabelNSR2"
        Me.LabelNSR2.Size = New System.Drawing.Size(36, 16)
        Me.LabelNSR2.TabIndex = 28
        Me.LabelNSR2.Text = "MS-"
        Me.LabelNSR2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPos1
        '
        Me.LabelPos1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos1.ForeColor = System.Drawing.Color.Green
        Me.LabelPos1.Location = New System.Drawing.Point(116, 4)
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
        Me.lblResf4.Location = New System.Drawing.Point(116, 64)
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
        Me.lblResf2.Location = New System.Drawing.Point(116, 44)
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
        Me.lblResf1.Location = New System.Drawing.Point(168, 24)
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
        Me.lblResf0.Location = New System.Drawing.Point(116, 24)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(48, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCalc0
        '
        Me.btnCalc0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc0.Location = New System.Drawing.Point(12, 324)
        Me.btnCalc0.Name = "btnCalc0"
        Me.btnCalc0.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc0.TabIndex = 0
        Me.btnCalc0.Text = "検定計算(F5)"
        '
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Controls.Add(Me.TabPageInp4)
        Me.TabInp.Location = New System.Drawing.Point(260, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(340, 380)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.Label27)
        Me.TabPageInp1.Controls.Add(Me.Label25)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.lblDatf20)
        Me.TabPageInp1.Controls.Add(Me.txtDatf14)
        Me.TabPageInp1.Controls.Add(Me.txtDatf13)
        Me.TabPageInp1.Controls.Add(Me.txtDatf12)
        Me.TabPageInp1.Controls.Add(Me.txtDatf11)
        Me.TabPageInp1.Controls.Add(Me.txtDatf10)
        Me.TabPageInp1.Controls.Add(Me.Label28)
        Me.TabPageInp1.Controls.Add(Me.txtDatf0)
        Me.TabPageInp1.Controls.Add(Me.lblDatf0)
        Me.TabPageInp1.Controls.Add(Me.txtDatf1)
        Me.TabPageInp1.Controls.Add(Me.lblDatf1)
        Me.TabPageInp1.Controls.Add(Me.txtDatf5)
        Me.TabPageInp1.Controls.Add(Me.lblDatf5)
        Me.TabPageInp1.Controls.Add(Me.Label3)
        Me.TabPageInp1.Controls.Add(Me.Label6)
        Me.TabPageInp1.Controls.Add(Me.txtDatf2)
        Me.TabPageInp1.Controls.Add(Me.txtDatf3)
        Me.TabPageInp1.Controls.Add(Me.txtDatf4)
        Me.TabPageInp1.Controls.Add(Me.lblDatf2)
        Me.TabPageInp1.Controls.Add(Me.lblDatf3)
        Me.TabPageInp1.Controls.Add(Me.Label26)
        Me.TabPageInp1.Controls.Add(Me.txtDatf6)
        Me.TabPageInp1.Controls.Add(Me.txtDatf7)
        Me.TabPageInp1.Controls.Add(Me.txtDatf8)
        Me.TabPageInp1.Controls.Add(Me.txtDatf9)
        Me.TabPageInp1.Controls.Add(Me.lblDatf4)
        Me.TabPageInp1.Controls.Add(Me.Label14)
        Me.TabPageInp1.Controls.Add(Me.cboBar1)
        Me.TabPageInp1.Controls.Add(Me.lblDatf6)
        Me.TabPageInp1.Controls.Add(Me.lblDatf7)
        Me.TabPageInp1.Controls.Add(Me.Label16)
        Me.TabPageInp1.Controls.Add(Me.Label17)
        Me.TabPageInp1.Controls.Add(Me.txtDati0)
        Me.TabPageInp1.Controls.Add(Me.txtDati3)
        Me.TabPageInp1.Controls.Add(Me.Label15)
        Me.TabPageInp1.Controls.Add(Me.Label20)
        Me.TabPageInp1.Controls.Add(Me.cboBar2)
        Me.TabPageInp1.Controls.Add(Me.txtDati1)
        Me.TabPageInp1.Controls.Add(Me.txtDati2)
        Me.TabPageInp1.Controls.Add(Me.txtDati4)
        Me.TabPageInp1.Controls.Add(Me.txtDati5)
        Me.TabPageInp1.Controls.Add(Me.Label11)
        Me.TabPageInp1.Controls.Add(Me.Label2)
        Me.TabPageInp1.Controls.Add(Me.Label22)
        Me.TabPageInp1.Controls.Add(Me.Label9)
        Me.TabPageInp1.Controls.Add(Me.Label1)
        Me.TabPageInp1.Controls.Add(Me.Label8)
        Me.TabPageInp1.Controls.Add(Me.Label4)
        Me.TabPageInp1.Controls.Add(Me.lblDatf21)
        Me.TabPageInp1.Controls.Add(Me.txtDatf16)
        Me.TabPageInp1.Controls.Add(Me.txtDatf17)
        Me.TabPageInp1.Controls.Add(Me.Label7)
        Me.TabPageInp1.Controls.Add(Me.txtDatf15)
        Me.TabPageInp1.Controls.Add(Me.Label24)
        Me.TabPageInp1.Controls.Add(Me.Label5)
        Me.TabPageInp1.Controls.Add(Me.txtDatf18)
        Me.TabPageInp1.Controls.Add(Me.txtDatf19)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(332, 355)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(196, 304)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(12, 16)
        Me.Label27.TabIndex = 57
        Me.Label27.Text = "-"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(132, 304)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(8, 16)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "-"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboShape)
        Me.GroupBox1.Controls.Add(Me.cboYqs)
        Me.GroupBox1.Controls.Add(Me.cboXqs)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.chkHoko1)
        Me.GroupBox1.Controls.Add(Me.chkHoko0)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Location = New System.Drawing.Point(224, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(104, 336)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "入力の制御"
        '
        'cboShape
        '
        Me.cboShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape.Items.AddRange(New Object() {"長方形", "円形"})
        Me.cboShape.Location = New System.Drawing.Point(8, 40)
        Me.cboShape.Name = "cboShape"
        Me.cboShape.Size = New System.Drawing.Size(88, 20)
        Me.cboShape.TabIndex = 1
        '
        'cboYqs
        '
        Me.cboYqs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYqs.Items.AddRange(New Object() {"直接入力", "メカニズム時", "n・QE", "損傷制御式"})
        Me.cboYqs.Location = New System.Drawing.Point(8, 212)
        Me.cboYqs.Name = "cboYqs"
        Me.cboYqs.Size = New System.Drawing.Size(88, 20)
        Me.cboYqs.TabIndex = 9
        '
        'cboXqs
        '
        Me.cboXqs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboXqs.Items.AddRange(New Object() {"直接入力", "メカニズム時", "n・QE", "損傷制御式"})
        Me.cboXqs.Location = New System.Drawing.Point(8, 164)
        Me.cboXqs.Name = "cboXqs"
        Me.cboXqs.Size = New System.Drawing.Size(88, 20)
        Me.cboXqs.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 192)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 12)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Y方向"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 144)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 12)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "X方向"
        '
        'chkHoko1
        '
        Me.chkHoko1.Location = New System.Drawing.Point(56, 88)
        Me.chkHoko1.Name = "chkHoko1"
        Me.chkHoko1.Size = New System.Drawing.Size(32, 16)
        Me.chkHoko1.TabIndex = 4
        Me.chkHoko1.Text = "Y"
        '
        'chkHoko0
        '
        Me.chkHoko0.Location = New System.Drawing.Point(12, 88)
        Me.chkHoko0.Name = "chkHoko0"
        Me.chkHoko0.Size = New System.Drawing.Size(40, 16)
        Me.chkHoko0.TabIndex = 3
        Me.chkHoko0.Text = "X"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "断面形状"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 68)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 12)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "計算する方向"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 112)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 28)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "短期設計せん断力QSの設定"
        '
        'lblDatf20
        '
        Me.lblDatf20.AutoSize = True
        Me.lblDatf20.Location = New System.Drawing.Point(40, 176)
        Me.lblDatf20.Name = "lblDatf20"
        Me.lblDatf20.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf20.TabIndex = 24
        Me.lblDatf20.Text = "QE"
        '
        'txtDatf14
        '
        Me.txtDatf14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf14.Location = New System.Drawing.Point(96, 192)
        Me.txtDatf14.Name = "txtDatf14"
        Me.txtDatf14.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf14.TabIndex = 29
        Me.txtDatf14.Text = "Datf14"
        Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf13
        '
        Me.txtDatf13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf13.Location = New System.Drawing.Point(160, 152)
        Me.txtDatf13.Name = "txtDatf13"
        Me.txtDatf13.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf13.TabIndex = 40
        Me.txtDatf13.Text = "Datf13"
        Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(96, 152)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf12.TabIndex = 23
        Me.txtDatf12.Text = "Datf12"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(160, 132)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf11.TabIndex = 39
        Me.txtDatf11.Text = "Datf11"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(96, 132)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf10.TabIndex = 20
        Me.txtDatf10.Text = "Datf10"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 32)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "断面"
        '
        'txtDatf0
        '
        Me.txtDatf0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(96, 28)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf0.TabIndex = 4
        Me.txtDatf0.Text = "Datf0"
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf0
        '
        Me.lblDatf0.AutoSize = True
        Me.lblDatf0.Location = New System.Drawing.Point(44, 32)
        Me.lblDatf0.Name = "lblDatf0"
        Me.lblDatf0.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf0.TabIndex = 2
        Me.lblDatf0.Text = "B"
        '
        'txtDatf1
        '
        Me.txtDatf1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(96, 48)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf1.TabIndex = 7
        Me.txtDatf1.Text = "Datf1"
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(44, 52)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf1.TabIndex = 5
        Me.lblDatf1.Text = "D"
        '
        'txtDatf5
        '
        Me.txtDatf5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(160, 72)
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf5.TabIndex = 36
        Me.txtDatf5.Text = "Datf5"
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf5
        '
        Me.lblDatf5.AutoSize = True
        Me.lblDatf5.Location = New System.Drawing.Point(40, 196)
        Me.lblDatf5.Name = "lblDatf5"
        Me.lblDatf5.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf5.TabIndex = 27
        Me.lblDatf5.Text = "QS"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(104, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "X方向"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(168, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 12)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Y方向"
        '
        'txtDatf2
        '
        Me.txtDatf2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(160, 28)
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf2.TabIndex = 34
        Me.txtDatf2.Text = "Datf2"
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3
        '
        Me.txtDatf3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(160, 48)
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf3.TabIndex = 35
        Me.txtDatf3.Text = "Datf3"
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4
        '
        Me.txtDatf4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(96, 72)
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf4.TabIndex = 11
        Me.txtDatf4.Text = "Datf4"
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(40, 116)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf2.TabIndex = 15
        Me.lblDatf2.Text = "ML"
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(40, 136)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(21, 12)
        Me.lblDatf3.TabIndex = 18
        Me.lblDatf3.Text = "ME"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "応力"
        '
        'txtDatf6
        '
        Me.txtDatf6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(96, 92)
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf6.TabIndex = 14
        Me.txtDatf6.Text = "Datf6"
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf7
        '
        Me.txtDatf7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(160, 92)
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf7.TabIndex = 37
        Me.txtDatf7.Text = "Datf7"
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf8
        '
        Me.txtDatf8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(96, 112)
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf8.TabIndex = 17
        Me.txtDatf8.Text = "Datf8"
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf9
        '
        Me.txtDatf9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(160, 112)
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf9.TabIndex = 38
        Me.txtDatf9.Text = "Datf9"
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(40, 156)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf4.TabIndex = 21
        Me.lblDatf4.Text = "QL"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 240)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "主筋"
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Location = New System.Drawing.Point(8, 258)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(68, 20)
        Me.cboBar1.TabIndex = 45
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(40, 76)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf6.TabIndex = 9
        Me.lblDatf6.Text = "NL"
        '
        'lblDatf7
        '
        Me.lblDatf7.AutoSize = True
        Me.lblDatf7.Location = New System.Drawing.Point(40, 96)
        Me.lblDatf7.Name = "lblDatf7"
        Me.lblDatf7.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf7.TabIndex = 12
        Me.lblDatf7.Text = "NE"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Purple
        Me.Label16.Location = New System.Drawing.Point(64, 96)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 12)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "kN"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Purple
        Me.Label17.Location = New System.Drawing.Point(64, 176)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 12)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "kN"
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.Location = New System.Drawing.Point(96, 258)
        Me.txtDati0.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(48, 20)
        Me.txtDati0.TabIndex = 47
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(160, 258)
        Me.txtDati3.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(48, 20)
        Me.txtDati3.TabIndex = 55
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 284)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 12)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "HOOP"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(96, 284)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 12)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "本数 - 間隔"
        '
        'cboBar2
        '
        Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar2.Location = New System.Drawing.Point(8, 302)
        Me.cboBar2.Name = "cboBar2"
        Me.cboBar2.Size = New System.Drawing.Size(68, 20)
        Me.cboBar2.TabIndex = 49
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(96, 302)
        Me.txtDati1.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(36, 20)
        Me.txtDati1.TabIndex = 52
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati2
        '
        Me.txtDati2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati2.Location = New System.Drawing.Point(96, 326)
        Me.txtDati2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.Size = New System.Drawing.Size(48, 20)
        Me.txtDati2.TabIndex = 54
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'txtDati4
        '
        Me.txtDati4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati4.Location = New System.Drawing.Point(160, 302)
        Me.txtDati4.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.Size = New System.Drawing.Size(36, 20)
        Me.txtDati4.TabIndex = 56
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati4.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(160, 326)
        Me.txtDati5.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(48, 20)
        Me.txtDati5.TabIndex = 58
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati5.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(164, 284)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(60, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "mm"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(64, 196)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 12)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "kN"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(64, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 12)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "kN･m"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(60, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(64, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "kN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(64, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 12)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "kN･m"
        '
        'lblDatf21
        '
        Me.lblDatf21.AutoSize = True
        Me.lblDatf21.Location = New System.Drawing.Point(8, 220)
        Me.lblDatf21.Name = "lblDatf21"
        Me.lblDatf21.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf21.TabIndex = 30
        Me.lblDatf21.Text = "計算位置"
        '
        'txtDatf16
        '
        Me.txtDatf16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf16.Location = New System.Drawing.Point(96, 172)
        Me.txtDatf16.Name = "txtDatf16"
        Me.txtDatf16.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf16.TabIndex = 26
        Me.txtDatf16.Text = "Datf16"
        Me.txtDatf16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf17
        '
        Me.txtDatf17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf17.Location = New System.Drawing.Point(160, 172)
        Me.txtDatf17.Name = "txtDatf17"
        Me.txtDatf17.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf17.TabIndex = 41
        Me.txtDatf17.Text = "Datf17"
        Me.txtDatf17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(64, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "kN"
        '
        'txtDatf15
        '
        Me.txtDatf15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf15.Location = New System.Drawing.Point(160, 192)
        Me.txtDatf15.Name = "txtDatf15"
        Me.txtDatf15.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf15.TabIndex = 42
        Me.txtDatf15.Text = "Datf15"
        Me.txtDatf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(96, 240)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "本数"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(64, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 12)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "m"
        '
        'txtDatf18
        '
        Me.txtDatf18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf18.Location = New System.Drawing.Point(96, 216)
        Me.txtDatf18.Name = "txtDatf18"
        Me.txtDatf18.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf18.TabIndex = 32
        Me.txtDatf18.Text = "Datf18"
        Me.txtDatf18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf19
        '
        Me.txtDatf19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf19.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf19.Location = New System.Drawing.Point(160, 216)
        Me.txtDatf19.Name = "txtDatf19"
        Me.txtDatf19.Size = New System.Drawing.Size(56, 19)
        Me.txtDatf19.TabIndex = 43
        Me.txtDatf19.Text = "Datf19"
        Me.txtDatf19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.GroupBox3)
        Me.TabPageInp2.Controls.Add(Me.GroupBox2)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(332, 355)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "補助設定"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        Me.TabPageInp2.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkSnow)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 260)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 44)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "断面計算の条件"
        '
        'chkSnow
        '
        Me.chkSnow.Location = New System.Drawing.Point(12, 20)
        Me.chkSnow.Name = "chkSnow"
        Me.chkSnow.Size = New System.Drawing.Size(212, 16)
        Me.chkSnow.TabIndex = 0
        Me.chkSnow.Text = "つねに短期の許容応力度を使用する"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboQs3)
        Me.GroupBox2.Controls.Add(Me.cboQs2)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txtQs11)
        Me.GroupBox2.Controls.Add(Me.txtQs10)
        Me.GroupBox2.Controls.Add(Me.txtQs9)
        Me.GroupBox2.Controls.Add(Me.txtQs8)
        Me.GroupBox2.Controls.Add(Me.txtQs7)
        Me.GroupBox2.Controls.Add(Me.txtQs6)
        Me.GroupBox2.Controls.Add(Me.txtQs5)
        Me.GroupBox2.Controls.Add(Me.lblQs5)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.lblQs3)
        Me.GroupBox2.Controls.Add(Me.cboQs1)
        Me.GroupBox2.Controls.Add(Me.cboQs0)
        Me.GroupBox2.Controls.Add(Me.lblQs0)
        Me.GroupBox2.Controls.Add(Me.lblQs1)
        Me.GroupBox2.Controls.Add(Me.txtQs0)
        Me.GroupBox2.Controls.Add(Me.txtQs1)
        Me.GroupBox2.Controls.Add(Me.txtQs2)
        Me.GroupBox2.Controls.Add(Me.txtQs3)
        Me.GroupBox2.Controls.Add(Me.txtQs4)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.lblOpt3)
        Me.GroupBox2.Controls.Add(Me.lblDt1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.lblQs2)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(284, 244)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "短期設計せん断力QSの計算条件"
        '
        'cboQs3
        '
        Me.cboQs3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQs3.Items.AddRange(New Object() {"柱降伏", "梁降伏"})
        Me.cboQs3.Location = New System.Drawing.Point(212, 88)
        Me.cboQs3.Name = "cboQs3"
        Me.cboQs3.Size = New System.Drawing.Size(60, 20)
        Me.cboQs3.TabIndex = 23
        '
        'cboQs2
        '
        Me.cboQs2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQs2.Items.AddRange(New Object() {"柱降伏", "梁降伏"})
        Me.cboQs2.Location = New System.Drawing.Point(212, 40)
        Me.cboQs2.Name = "cboQs2"
        Me.cboQs2.Size = New System.Drawing.Size(60, 20)
        Me.cboQs2.TabIndex = 21
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Purple
        Me.Label32.Location = New System.Drawing.Point(72, 140)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 12)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "m"
        '
        'txtQs11
        '
        Me.txtQs11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs11.Location = New System.Drawing.Point(212, 216)
        Me.txtQs11.Name = "txtQs11"
        Me.txtQs11.Size = New System.Drawing.Size(60, 20)
        Me.txtQs11.TabIndex = 28
        Me.txtQs11.Text = "Qs11"
        Me.txtQs11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs10
        '
        Me.txtQs10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs10.Location = New System.Drawing.Point(144, 216)
        Me.txtQs10.Name = "txtQs10"
        Me.txtQs10.Size = New System.Drawing.Size(60, 20)
        Me.txtQs10.TabIndex = 19
        Me.txtQs10.Text = "Qs10"
        Me.txtQs10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs9
        '
        Me.txtQs9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs9.Location = New System.Drawing.Point(212, 188)
        Me.txtQs9.Name = "txtQs9"
        Me.txtQs9.Size = New System.Drawing.Size(60, 20)
        Me.txtQs9.TabIndex = 27
        Me.txtQs9.Text = "Qs9"
        Me.txtQs9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs8
        '
        Me.txtQs8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs8.Location = New System.Drawing.Point(212, 164)
        Me.txtQs8.Name = "txtQs8"
        Me.txtQs8.Size = New System.Drawing.Size(60, 20)
        Me.txtQs8.TabIndex = 26
        Me.txtQs8.Text = "Qs8"
        Me.txtQs8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs7
        '
        Me.txtQs7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs7.Location = New System.Drawing.Point(212, 140)
        Me.txtQs7.Name = "txtQs7"
        Me.txtQs7.Size = New System.Drawing.Size(60, 20)
        Me.txtQs7.TabIndex = 25
        Me.txtQs7.Text = "Qs7"
        Me.txtQs7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs6
        '
        Me.txtQs6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs6.Location = New System.Drawing.Point(212, 112)
        Me.txtQs6.Name = "txtQs6"
        Me.txtQs6.Size = New System.Drawing.Size(60, 20)
        Me.txtQs6.TabIndex = 24
        Me.txtQs6.Text = "Qs6"
        Me.txtQs6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs5
        '
        Me.txtQs5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs5.Location = New System.Drawing.Point(212, 64)
        Me.txtQs5.Name = "txtQs5"
        Me.txtQs5.Size = New System.Drawing.Size(60, 20)
        Me.txtQs5.TabIndex = 22
        Me.txtQs5.Text = "Qs5"
        Me.txtQs5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQs5
        '
        Me.lblQs5.AutoSize = True
        Me.lblQs5.Location = New System.Drawing.Point(12, 216)
        Me.lblQs5.Name = "lblQs5"
        Me.lblQs5.Size = New System.Drawing.Size(63, 12)
        Me.lblQs5.TabIndex = 18
        Me.lblQs5.Text = "QEの割増し"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(12, 188)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 12)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "軸力の割増し"
        '
        'lblQs3
        '
        Me.lblQs3.AutoSize = True
        Me.lblQs3.Location = New System.Drawing.Point(12, 164)
        Me.lblQs3.Name = "lblQs3"
        Me.lblQs3.Size = New System.Drawing.Size(63, 12)
        Me.lblQs3.TabIndex = 14
        Me.lblQs3.Text = "QSの割増し"
        '
        'cboQs1
        '
        Me.cboQs1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQs1.Items.AddRange(New Object() {"柱降伏", "梁降伏"})
        Me.cboQs1.Location = New System.Drawing.Point(144, 88)
        Me.cboQs1.Name = "cboQs1"
        Me.cboQs1.Size = New System.Drawing.Size(60, 20)
        Me.cboQs1.TabIndex = 7
        '
        'cboQs0
        '
        Me.cboQs0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQs0.Items.AddRange(New Object() {"柱降伏", "梁降伏"})
        Me.cboQs0.Location = New System.Drawing.Point(144, 40)
        Me.cboQs0.Name = "cboQs0"
        Me.cboQs0.Size = New System.Drawing.Size(60, 20)
        Me.cboQs0.TabIndex = 2
        '
        'lblQs0
        '
        Me.lblQs0.AutoSize = True
        Me.lblQs0.Location = New System.Drawing.Point(12, 68)
        Me.lblQs0.Name = "lblQs0"
        Me.lblQs0.Size = New System.Drawing.Size(88, 12)
        Me.lblQs0.TabIndex = 3
        Me.lblQs0.Text = "柱頭の梁のΣMy"
        '
        'lblQs1
        '
        Me.lblQs1.AutoSize = True
        Me.lblQs1.Location = New System.Drawing.Point(12, 116)
        Me.lblQs1.Name = "lblQs1"
        Me.lblQs1.Size = New System.Drawing.Size(88, 12)
        Me.lblQs1.TabIndex = 8
        Me.lblQs1.Text = "柱脚の梁のΣMy"
        '
        'txtQs0
        '
        Me.txtQs0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs0.Location = New System.Drawing.Point(144, 64)
        Me.txtQs0.Name = "txtQs0"
        Me.txtQs0.Size = New System.Drawing.Size(60, 20)
        Me.txtQs0.TabIndex = 5
        Me.txtQs0.Text = "Qs0"
        Me.txtQs0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs1
        '
        Me.txtQs1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs1.Location = New System.Drawing.Point(144, 112)
        Me.txtQs1.Name = "txtQs1"
        Me.txtQs1.Size = New System.Drawing.Size(60, 20)
        Me.txtQs1.TabIndex = 10
        Me.txtQs1.Text = "Qs1"
        Me.txtQs1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs2
        '
        Me.txtQs2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs2.Location = New System.Drawing.Point(144, 140)
        Me.txtQs2.Name = "txtQs2"
        Me.txtQs2.Size = New System.Drawing.Size(60, 20)
        Me.txtQs2.TabIndex = 13
        Me.txtQs2.Text = "Qs2"
        Me.txtQs2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs3
        '
        Me.txtQs3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs3.Location = New System.Drawing.Point(144, 164)
        Me.txtQs3.Name = "txtQs3"
        Me.txtQs3.Size = New System.Drawing.Size(60, 20)
        Me.txtQs3.TabIndex = 15
        Me.txtQs3.Text = "Qs3"
        Me.txtQs3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQs4
        '
        Me.txtQs4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs4.Location = New System.Drawing.Point(144, 188)
        Me.txtQs4.Name = "txtQs4"
        Me.txtQs4.Size = New System.Drawing.Size(60, 20)
        Me.txtQs4.TabIndex = 17
        Me.txtQs4.Text = "Qs4"
        Me.txtQs4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(156, 20)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(36, 12)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "X方向"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(224, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(36, 12)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "Y方向"
        '
        'lblOpt3
        '
        Me.lblOpt3.AutoSize = True
        Me.lblOpt3.Location = New System.Drawing.Point(12, 44)
        Me.lblOpt3.Name = "lblOpt3"
        Me.lblOpt3.Size = New System.Drawing.Size(87, 12)
        Me.lblOpt3.TabIndex = 1
        Me.lblOpt3.Text = "柱頭の降伏条件"
        '
        'lblDt1
        '
        Me.lblDt1.AutoSize = True
        Me.lblDt1.Location = New System.Drawing.Point(12, 92)
        Me.lblDt1.Name = "lblDt1"
        Me.lblDt1.Size = New System.Drawing.Size(87, 12)
        Me.lblDt1.TabIndex = 6
        Me.lblDt1.Text = "柱脚の降伏条件"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(104, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "kN･m"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Purple
        Me.Label41.Location = New System.Drawing.Point(104, 116)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(33, 12)
        Me.Label41.TabIndex = 9
        Me.Label41.Text = "kN･m"
        '
        'lblQs2
        '
        Me.lblQs2.AutoSize = True
        Me.lblQs2.Location = New System.Drawing.Point(12, 140)
        Me.lblQs2.Name = "lblQs2"
        Me.lblQs2.Size = New System.Drawing.Size(55, 12)
        Me.lblQs2.TabIndex = 11
        Me.lblQs2.Text = "内のり高さ"
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.Label36)
        Me.TabPageInp3.Controls.Add(Me.Label35)
        Me.TabPageInp3.Controls.Add(Me.Label34)
        Me.TabPageInp3.Controls.Add(Me.txtXf5)
        Me.TabPageInp3.Controls.Add(Me.txtXf4)
        Me.TabPageInp3.Controls.Add(Me.txtXf3)
        Me.TabPageInp3.Controls.Add(Me.txtXf2)
        Me.TabPageInp3.Controls.Add(Me.Label33)
        Me.TabPageInp3.Controls.Add(Me.txtXi1)
        Me.TabPageInp3.Controls.Add(Me.Label54)
        Me.TabPageInp3.Controls.Add(Me.Label49)
        Me.TabPageInp3.Controls.Add(Me.Label48)
        Me.TabPageInp3.Controls.Add(Me.Label47)
        Me.TabPageInp3.Controls.Add(Me.txtXf1)
        Me.TabPageInp3.Controls.Add(Me.txtXf0)
        Me.TabPageInp3.Controls.Add(Me.Label46)
        Me.TabPageInp3.Controls.Add(Me.Label45)
        Me.TabPageInp3.Controls.Add(Me.Label44)
        Me.TabPageInp3.Controls.Add(Me.txtXi0)
        Me.TabPageInp3.Controls.Add(Me.Label43)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(332, 355)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "X形配筋"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        Me.TabPageInp3.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Green
        Me.Label36.Location = New System.Drawing.Point(64, 188)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(195, 12)
        Me.Label36.TabIndex = 19
        Me.Label36.Text = "場合は「反曲点高比」の値は無視します"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Green
        Me.Label35.Location = New System.Drawing.Point(32, 172)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(271, 12)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "（注2） 短期設計せん断力をメカニズム時からもとめている"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(16, 124)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(99, 12)
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "反曲点高比 （注2）"
        '
        'txtXf5
        '
        Me.txtXf5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtXf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtXf5.Location = New System.Drawing.Point(180, 120)
        Me.txtXf5.Name = "txtXf5"
        Me.txtXf5.Size = New System.Drawing.Size(48, 20)
        Me.txtXf5.TabIndex = 16
        Me.txtXf5.Text = "Xf5"
        Me.txtXf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtXf4
        '
        Me.txtXf4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtXf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtXf4.Location = New System.Drawing.Point(124, 120)
        Me.txtXf4.Name = "txtXf4"
        Me.txtXf4.Size = New System.Drawing.Size(48, 20)
        Me.txtXf4.TabIndex = 11
        Me.txtXf4.Text = "Xf4"
        Me.txtXf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtXf3
        '
        Me.txtXf3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtXf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtXf3.Location = New System.Drawing.Point(180, 92)
        Me.txtXf3.Name = "txtXf3"
        Me.txtXf3.Size = New System.Drawing.Size(48, 20)
        Me.txtXf3.TabIndex = 15
        Me.txtXf3.Text = "Xf3"
        Me.txtXf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtXf2
        '
        Me.txtXf2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtXf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtXf2.Location = New System.Drawing.Point(124, 92)
        Me.txtXf2.Name = "txtXf2"
        Me.txtXf2.Size = New System.Drawing.Size(48, 20)
        Me.txtXf2.TabIndex = 9
        Me.txtXf2.Text = "Xf2"
        Me.txtXf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(16, 76)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(71, 12)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "（梁面-梁面）"
        '
        'txtXi1
        '
        Me.txtXi1.Location = New System.Drawing.Point(180, 32)
        Me.txtXi1.Name = "txtXi1"
        Me.txtXi1.Size = New System.Drawing.Size(48, 19)
        Me.txtXi1.TabIndex = 13
        Me.txtXi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.Green
        Me.Label54.Location = New System.Drawing.Point(32, 152)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(260, 12)
        Me.Label54.TabIndex = 17
        Me.Label54.Text = "（注1） X 形筋の垂直投影長さ = 内のり高さ + 2 * dt"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Purple
        Me.Label49.Location = New System.Drawing.Point(92, 96)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(23, 12)
        Me.Label49.TabIndex = 8
        Me.Label49.Text = "mm"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Purple
        Me.Label48.Location = New System.Drawing.Point(100, 60)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(14, 12)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "m"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(16, 96)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(75, 12)
        Me.Label47.TabIndex = 7
        Me.Label47.Text = "梁の dt （注1）"
        '
        'txtXf1
        '
        Me.txtXf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtXf1.Location = New System.Drawing.Point(180, 56)
        Me.txtXf1.Name = "txtXf1"
        Me.txtXf1.Size = New System.Drawing.Size(48, 19)
        Me.txtXf1.TabIndex = 14
        Me.txtXf1.Text = "Xf1"
        Me.txtXf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtXf0
        '
        Me.txtXf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtXf0.Location = New System.Drawing.Point(124, 56)
        Me.txtXf0.Name = "txtXf0"
        Me.txtXf0.Size = New System.Drawing.Size(48, 19)
        Me.txtXf0.TabIndex = 5
        Me.txtXf0.Text = "Xf0"
        Me.txtXf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(16, 60)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(77, 12)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "柱の内のり長さ"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(184, 12)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(36, 12)
        Me.Label45.TabIndex = 12
        Me.Label45.Text = "Y方向"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(128, 12)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(36, 12)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "X方向"
        '
        'txtXi0
        '
        Me.txtXi0.Location = New System.Drawing.Point(124, 32)
        Me.txtXi0.Name = "txtXi0"
        Me.txtXi0.Size = New System.Drawing.Size(52, 19)
        Me.txtXi0.TabIndex = 2
        Me.txtXi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(16, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(74, 12)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "X 形筋の本数"
        '
        'TabPageInp4
        '
        Me.TabPageInp4.Controls.Add(Me.Label31)
        Me.TabPageInp4.Controls.Add(Me.Label12)
        Me.TabPageInp4.Controls.Add(Me.chkGamma)
        Me.TabPageInp4.Controls.Add(Me.LinkBarMat)
        Me.TabPageInp4.Controls.Add(Me.cboFc)
        Me.TabPageInp4.Controls.Add(Me.Label13)
        Me.TabPageInp4.Controls.Add(Me.Label37)
        Me.TabPageInp4.Controls.Add(Me.txtKaburi)
        Me.TabPageInp4.Controls.Add(Me.Label38)
        Me.TabPageInp4.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp4.Name = "TabPageInp4"
        Me.TabPageInp4.Size = New System.Drawing.Size(332, 355)
        Me.TabPageInp4.TabIndex = 3
        Me.TabPageInp4.Text = "使用材料"
        Me.TabPageInp4.UseVisualStyleBackColor = True
        Me.TabPageInp4.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Green
        Me.Label31.Location = New System.Drawing.Point(16, 124)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(220, 12)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "注） コンクリート強度は直接入力も可能です。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(204, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "N/mm2"
        '
        'chkGamma
        '
        Me.chkGamma.Location = New System.Drawing.Point(32, 36)
        Me.chkGamma.Name = "chkGamma"
        Me.chkGamma.Size = New System.Drawing.Size(144, 16)
        Me.chkGamma.TabIndex = 3
        Me.chkGamma.Text = "軽量コンクリートを使用"
        '
        'LinkBarMat
        '
        Me.LinkBarMat.Location = New System.Drawing.Point(16, 92)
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
        Me.cboFc.Location = New System.Drawing.Point(136, 8)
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
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(16, 64)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(79, 12)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "鉄筋のかぶり厚"
        '
        'txtKaburi
        '
        Me.txtKaburi.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKaburi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKaburi.Location = New System.Drawing.Point(104, 60)
        Me.txtKaburi.Name = "txtKaburi"
        Me.txtKaburi.Size = New System.Drawing.Size(40, 20)
        Me.txtKaburi.TabIndex = 5
        Me.txtKaburi.Text = "Kaburi"
        Me.txtKaburi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.Purple
        Me.Label38.Location = New System.Drawing.Point(148, 64)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 12)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "mm"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "-"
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
        Me.ClientSize = New System.Drawing.Size(610, 455)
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
        Me.Text = "柱の設計（更新）"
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
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
        CType(Me.txtXi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtXi0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp4.ResumeLayout(False)
        Me.TabPageInp4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
