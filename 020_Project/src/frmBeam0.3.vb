Partial Public Class frmBeam0
	Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeam0))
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
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.lblResf63 = New System.Windows.Forms.Label
        Me.lblResf64 = New System.Windows.Forms.Label
        Me.lblResf62 = New System.Windows.Forms.Label
        Me.lblResf61 = New System.Windows.Forms.Label
        Me.lblResf60 = New System.Windows.Forms.Label
        Me.lblResf59 = New System.Windows.Forms.Label
        Me.lblResf56 = New System.Windows.Forms.Label
        Me.lblResf58 = New System.Windows.Forms.Label
        Me.lblResf54 = New System.Windows.Forms.Label
        Me.lblResf57 = New System.Windows.Forms.Label
        Me.lblResf55 = New System.Windows.Forms.Label
        Me.lblResf53 = New System.Windows.Forms.Label
        Me.lblResf52 = New System.Windows.Forms.Label
        Me.lblResf51 = New System.Windows.Forms.Label
        Me.lblResf48 = New System.Windows.Forms.Label
        Me.lblResf50 = New System.Windows.Forms.Label
        Me.lblResf46 = New System.Windows.Forms.Label
        Me.lblResf49 = New System.Windows.Forms.Label
        Me.lblResf47 = New System.Windows.Forms.Label
        Me.lblResf45 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.LabelrM0 = New System.Windows.Forms.Label
        Me.lblResf44 = New System.Windows.Forms.Label
        Me.lblResf43 = New System.Windows.Forms.Label
        Me.lblResf40 = New System.Windows.Forms.Label
        Me.lblResf42 = New System.Windows.Forms.Label
        Me.lblResf36 = New System.Windows.Forms.Label
        Me.lblResf38 = New System.Windows.Forms.Label
        Me.lblResf41 = New System.Windows.Forms.Label
        Me.lblResf39 = New System.Windows.Forms.Label
        Me.lblResf37 = New System.Windows.Forms.Label
        Me.lblResf35 = New System.Windows.Forms.Label
        Me.lblResf33 = New System.Windows.Forms.Label
        Me.lblResf34 = New System.Windows.Forms.Label
        Me.lblResf32 = New System.Windows.Forms.Label
        Me.LabelQLR_RC = New System.Windows.Forms.Label
        Me.LabelPos5 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.LabelMy = New System.Windows.Forms.Label
        Me.LabelsM0 = New System.Windows.Forms.Label
        Me.LabelPw = New System.Windows.Forms.Label
        Me.LabelQSR_S = New System.Windows.Forms.Label
        Me.lblResf29 = New System.Windows.Forms.Label
        Me.lblResf26 = New System.Windows.Forms.Label
        Me.lblResf28 = New System.Windows.Forms.Label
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
        Me.LabelQS = New System.Windows.Forms.Label
        Me.LabelMS = New System.Windows.Forms.Label
        Me.LabelTanki = New System.Windows.Forms.Label
        Me.LabelPos3 = New System.Windows.Forms.Label
        Me.LabelPos2 = New System.Windows.Forms.Label
        Me.LabelMSR2 = New System.Windows.Forms.Label
        Me.LabelPos1 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.lblResf30 = New System.Windows.Forms.Label
        Me.lblResf31 = New System.Windows.Forms.Label
        Me.LabelQSR_RC = New System.Windows.Forms.Label
        Me.LabelPos4 = New System.Windows.Forms.Label
        Me.btnCalc = New System.Windows.Forms.Button
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optFace1 = New System.Windows.Forms.RadioButton
        Me.optFace0 = New System.Windows.Forms.RadioButton
        Me.txtDummy6 = New System.Windows.Forms.TextBox
        Me.txtDummy5 = New System.Windows.Forms.TextBox
        Me.txtDummy4 = New System.Windows.Forms.TextBox
        Me.txtDummy3 = New System.Windows.Forms.TextBox
        Me.txtDummy2 = New System.Windows.Forms.TextBox
        Me.txtDummy1 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkTanbu0 = New System.Windows.Forms.CheckBox
        Me.chkHunch = New System.Windows.Forms.CheckBox
        Me.txtDatf114 = New System.Windows.Forms.TextBox
        Me.txtDatf113 = New System.Windows.Forms.TextBox
        Me.txtDatf112 = New System.Windows.Forms.TextBox
        Me.txtDatf111 = New System.Windows.Forms.TextBox
        Me.txtDatf110 = New System.Windows.Forms.TextBox
        Me.cboTanbu1 = New System.Windows.Forms.ComboBox
        Me.cboTanbu0 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.lblDatf0 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.lblDatf1 = New System.Windows.Forms.Label
        Me.txtDatf15 = New System.Windows.Forms.TextBox
        Me.lblDatf5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtDatf13 = New System.Windows.Forms.TextBox
        Me.txtDatf14 = New System.Windows.Forms.TextBox
        Me.lblDatf2 = New System.Windows.Forms.Label
        Me.lblDatf3 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtDatf16 = New System.Windows.Forms.TextBox
        Me.txtDatf17 = New System.Windows.Forms.TextBox
        Me.txtDatf18 = New System.Windows.Forms.TextBox
        Me.txtDatf19 = New System.Windows.Forms.TextBox
        Me.lblDatf4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDatf6 = New System.Windows.Forms.Label
        Me.txtDatf116 = New System.Windows.Forms.TextBox
        Me.txtDatf117 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDatf115 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.chkTanbu2 = New System.Windows.Forms.CheckBox
        Me.chkTanbu1 = New System.Windows.Forms.CheckBox
        Me.cboMem2 = New System.Windows.Forms.ComboBox
        Me.LabelMM2 = New System.Windows.Forms.Label
        Me.LabelX23 = New System.Windows.Forms.Label
        Me.LabelX22 = New System.Windows.Forms.Label
        Me.LabelX21 = New System.Windows.Forms.Label
        Me.txtDatf211 = New System.Windows.Forms.TextBox
        Me.txtDatf210 = New System.Windows.Forms.TextBox
        Me.txtDatf29 = New System.Windows.Forms.TextBox
        Me.txtDatf28 = New System.Windows.Forms.TextBox
        Me.LabelSize2 = New System.Windows.Forms.Label
        Me.cboShape2 = New System.Windows.Forms.ComboBox
        Me.LabelShape2 = New System.Windows.Forms.Label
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
        Me.LabelLj2 = New System.Windows.Forms.Label
        Me.txtDatf118 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtDatf119 = New System.Windows.Forms.TextBox
        Me.LabelLj1 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.chkJoint = New System.Windows.Forms.CheckBox
        Me.chkWeb = New System.Windows.Forms.CheckBox
        Me.LabelBolt = New System.Windows.Forms.Label
        Me.cboBolt = New System.Windows.Forms.ComboBox
        Me.LabelBoltHole = New System.Windows.Forms.Label
        Me.txtSvf10 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.LabelSvf12 = New System.Windows.Forms.Label
        Me.txtSvf12 = New System.Windows.Forms.TextBox
        Me.LabelSvf13 = New System.Windows.Forms.Label
        Me.txtSvf13 = New System.Windows.Forms.TextBox
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDati12 = New System.Windows.Forms.NumericUpDown
        Me.txtDati13 = New System.Windows.Forms.NumericUpDown
        Me.txtDati14 = New System.Windows.Forms.NumericUpDown
        Me.txtDati15 = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtDati16 = New System.Windows.Forms.NumericUpDown
        Me.txtDati17 = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.txtDati6 = New System.Windows.Forms.NumericUpDown
        Me.txtDati7 = New System.Windows.Forms.NumericUpDown
        Me.txtDati8 = New System.Windows.Forms.NumericUpDown
        Me.txtDati9 = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboBar2 = New System.Windows.Forms.ComboBox
        Me.txtDati4 = New System.Windows.Forms.NumericUpDown
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.txtDati10 = New System.Windows.Forms.NumericUpDown
        Me.txtDati11 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtQs0 = New System.Windows.Forms.TextBox
        Me.optQs2 = New System.Windows.Forms.RadioButton
        Me.optQs1 = New System.Windows.Forms.RadioButton
        Me.optQs0 = New System.Windows.Forms.RadioButton
        Me.lblQs0 = New System.Windows.Forms.Label
        Me.TabPageInp4 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.LabelSteelMat1 = New System.Windows.Forms.Label
        Me.cboSteelMat1 = New System.Windows.Forms.ComboBox
        Me.LabelSteelMat0 = New System.Windows.Forms.Label
        Me.cboSteelMat0 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkCon = New System.Windows.Forms.CheckBox
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtKaburi = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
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
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.TabPageInp3.SuspendLayout()
        CType(Me.txtDati12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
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
        Me.TabResult.Size = New System.Drawing.Size(324, 360)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(316, 335)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.SystemColors.Control
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.lblResf63)
        Me.PanelResult1.Controls.Add(Me.lblResf64)
        Me.PanelResult1.Controls.Add(Me.lblResf62)
        Me.PanelResult1.Controls.Add(Me.lblResf61)
        Me.PanelResult1.Controls.Add(Me.lblResf60)
        Me.PanelResult1.Controls.Add(Me.lblResf59)
        Me.PanelResult1.Controls.Add(Me.lblResf56)
        Me.PanelResult1.Controls.Add(Me.lblResf58)
        Me.PanelResult1.Controls.Add(Me.lblResf54)
        Me.PanelResult1.Controls.Add(Me.lblResf57)
        Me.PanelResult1.Controls.Add(Me.lblResf55)
        Me.PanelResult1.Controls.Add(Me.lblResf53)
        Me.PanelResult1.Controls.Add(Me.lblResf52)
        Me.PanelResult1.Controls.Add(Me.lblResf51)
        Me.PanelResult1.Controls.Add(Me.lblResf48)
        Me.PanelResult1.Controls.Add(Me.lblResf50)
        Me.PanelResult1.Controls.Add(Me.lblResf46)
        Me.PanelResult1.Controls.Add(Me.lblResf49)
        Me.PanelResult1.Controls.Add(Me.lblResf47)
        Me.PanelResult1.Controls.Add(Me.lblResf45)
        Me.PanelResult1.Controls.Add(Me.Label35)
        Me.PanelResult1.Controls.Add(Me.LabelrM0)
        Me.PanelResult1.Controls.Add(Me.lblResf44)
        Me.PanelResult1.Controls.Add(Me.lblResf43)
        Me.PanelResult1.Controls.Add(Me.lblResf40)
        Me.PanelResult1.Controls.Add(Me.lblResf42)
        Me.PanelResult1.Controls.Add(Me.lblResf36)
        Me.PanelResult1.Controls.Add(Me.lblResf38)
        Me.PanelResult1.Controls.Add(Me.lblResf41)
        Me.PanelResult1.Controls.Add(Me.lblResf39)
        Me.PanelResult1.Controls.Add(Me.lblResf37)
        Me.PanelResult1.Controls.Add(Me.lblResf35)
        Me.PanelResult1.Controls.Add(Me.lblResf33)
        Me.PanelResult1.Controls.Add(Me.lblResf34)
        Me.PanelResult1.Controls.Add(Me.lblResf32)
        Me.PanelResult1.Controls.Add(Me.LabelQLR_RC)
        Me.PanelResult1.Controls.Add(Me.LabelPos5)
        Me.PanelResult1.Controls.Add(Me.Label52)
        Me.PanelResult1.Controls.Add(Me.LabelMy)
        Me.PanelResult1.Controls.Add(Me.LabelsM0)
        Me.PanelResult1.Controls.Add(Me.LabelPw)
        Me.PanelResult1.Controls.Add(Me.LabelQSR_S)
        Me.PanelResult1.Controls.Add(Me.lblResf29)
        Me.PanelResult1.Controls.Add(Me.lblResf26)
        Me.PanelResult1.Controls.Add(Me.lblResf28)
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
        Me.PanelResult1.Controls.Add(Me.LabelQS)
        Me.PanelResult1.Controls.Add(Me.LabelMS)
        Me.PanelResult1.Controls.Add(Me.LabelTanki)
        Me.PanelResult1.Controls.Add(Me.LabelPos3)
        Me.PanelResult1.Controls.Add(Me.LabelPos2)
        Me.PanelResult1.Controls.Add(Me.LabelMSR2)
        Me.PanelResult1.Controls.Add(Me.LabelPos1)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.lblResf30)
        Me.PanelResult1.Controls.Add(Me.lblResf31)
        Me.PanelResult1.Controls.Add(Me.LabelQSR_RC)
        Me.PanelResult1.Controls.Add(Me.LabelPos4)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(304, 288)
        Me.PanelResult1.TabIndex = 0
        '
        'lblResf63
        '
        Me.lblResf63.BackColor = System.Drawing.Color.White
        Me.lblResf63.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf63.Location = New System.Drawing.Point(212, 264)
        Me.lblResf63.Name = "lblResf63"
        Me.lblResf63.Size = New System.Drawing.Size(40, 16)
        Me.lblResf63.TabIndex = 123
        Me.lblResf63.Text = "63"
        Me.lblResf63.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf64
        '
        Me.lblResf64.BackColor = System.Drawing.Color.White
        Me.lblResf64.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf64.Location = New System.Drawing.Point(256, 264)
        Me.lblResf64.Name = "lblResf64"
        Me.lblResf64.Size = New System.Drawing.Size(40, 16)
        Me.lblResf64.TabIndex = 122
        Me.lblResf64.Text = "64"
        Me.lblResf64.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf62
        '
        Me.lblResf62.BackColor = System.Drawing.Color.White
        Me.lblResf62.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf62.Location = New System.Drawing.Point(168, 264)
        Me.lblResf62.Name = "lblResf62"
        Me.lblResf62.Size = New System.Drawing.Size(40, 16)
        Me.lblResf62.TabIndex = 121
        Me.lblResf62.Text = "62"
        Me.lblResf62.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf61
        '
        Me.lblResf61.BackColor = System.Drawing.Color.White
        Me.lblResf61.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf61.Location = New System.Drawing.Point(124, 264)
        Me.lblResf61.Name = "lblResf61"
        Me.lblResf61.Size = New System.Drawing.Size(40, 16)
        Me.lblResf61.TabIndex = 120
        Me.lblResf61.Text = "61"
        Me.lblResf61.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf60
        '
        Me.lblResf60.BackColor = System.Drawing.Color.White
        Me.lblResf60.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf60.Location = New System.Drawing.Point(80, 264)
        Me.lblResf60.Name = "lblResf60"
        Me.lblResf60.Size = New System.Drawing.Size(40, 16)
        Me.lblResf60.TabIndex = 119
        Me.lblResf60.Text = "60"
        Me.lblResf60.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf59
        '
        Me.lblResf59.BackColor = System.Drawing.Color.White
        Me.lblResf59.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf59.Location = New System.Drawing.Point(256, 244)
        Me.lblResf59.Name = "lblResf59"
        Me.lblResf59.Size = New System.Drawing.Size(40, 16)
        Me.lblResf59.TabIndex = 118
        Me.lblResf59.Text = "59"
        Me.lblResf59.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf56
        '
        Me.lblResf56.BackColor = System.Drawing.Color.White
        Me.lblResf56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf56.Location = New System.Drawing.Point(124, 244)
        Me.lblResf56.Name = "lblResf56"
        Me.lblResf56.Size = New System.Drawing.Size(40, 16)
        Me.lblResf56.TabIndex = 117
        Me.lblResf56.Text = "56"
        Me.lblResf56.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf58
        '
        Me.lblResf58.BackColor = System.Drawing.Color.White
        Me.lblResf58.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf58.Location = New System.Drawing.Point(212, 244)
        Me.lblResf58.Name = "lblResf58"
        Me.lblResf58.Size = New System.Drawing.Size(40, 16)
        Me.lblResf58.TabIndex = 116
        Me.lblResf58.Text = "58"
        Me.lblResf58.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf54
        '
        Me.lblResf54.BackColor = System.Drawing.Color.White
        Me.lblResf54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf54.Location = New System.Drawing.Point(256, 224)
        Me.lblResf54.Name = "lblResf54"
        Me.lblResf54.Size = New System.Drawing.Size(40, 16)
        Me.lblResf54.TabIndex = 115
        Me.lblResf54.Text = "54"
        Me.lblResf54.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf57
        '
        Me.lblResf57.BackColor = System.Drawing.Color.White
        Me.lblResf57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf57.Location = New System.Drawing.Point(168, 244)
        Me.lblResf57.Name = "lblResf57"
        Me.lblResf57.Size = New System.Drawing.Size(40, 16)
        Me.lblResf57.TabIndex = 114
        Me.lblResf57.Text = "57"
        Me.lblResf57.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf55
        '
        Me.lblResf55.BackColor = System.Drawing.Color.White
        Me.lblResf55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf55.Location = New System.Drawing.Point(80, 244)
        Me.lblResf55.Name = "lblResf55"
        Me.lblResf55.Size = New System.Drawing.Size(40, 16)
        Me.lblResf55.TabIndex = 113
        Me.lblResf55.Text = "55"
        Me.lblResf55.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf53
        '
        Me.lblResf53.BackColor = System.Drawing.Color.White
        Me.lblResf53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf53.Location = New System.Drawing.Point(212, 224)
        Me.lblResf53.Name = "lblResf53"
        Me.lblResf53.Size = New System.Drawing.Size(40, 16)
        Me.lblResf53.TabIndex = 112
        Me.lblResf53.Text = "53"
        Me.lblResf53.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf52
        '
        Me.lblResf52.BackColor = System.Drawing.Color.White
        Me.lblResf52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf52.Location = New System.Drawing.Point(168, 224)
        Me.lblResf52.Name = "lblResf52"
        Me.lblResf52.Size = New System.Drawing.Size(40, 16)
        Me.lblResf52.TabIndex = 111
        Me.lblResf52.Text = "52"
        Me.lblResf52.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf51
        '
        Me.lblResf51.BackColor = System.Drawing.Color.White
        Me.lblResf51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf51.Location = New System.Drawing.Point(124, 224)
        Me.lblResf51.Name = "lblResf51"
        Me.lblResf51.Size = New System.Drawing.Size(40, 16)
        Me.lblResf51.TabIndex = 110
        Me.lblResf51.Text = "51"
        Me.lblResf51.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf48
        '
        Me.lblResf48.BackColor = System.Drawing.Color.White
        Me.lblResf48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf48.Location = New System.Drawing.Point(212, 204)
        Me.lblResf48.Name = "lblResf48"
        Me.lblResf48.Size = New System.Drawing.Size(40, 16)
        Me.lblResf48.TabIndex = 109
        Me.lblResf48.Text = "48"
        Me.lblResf48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf50
        '
        Me.lblResf50.BackColor = System.Drawing.Color.White
        Me.lblResf50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf50.Location = New System.Drawing.Point(80, 224)
        Me.lblResf50.Name = "lblResf50"
        Me.lblResf50.Size = New System.Drawing.Size(40, 16)
        Me.lblResf50.TabIndex = 108
        Me.lblResf50.Text = "50"
        Me.lblResf50.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf46
        '
        Me.lblResf46.BackColor = System.Drawing.Color.White
        Me.lblResf46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf46.Location = New System.Drawing.Point(124, 204)
        Me.lblResf46.Name = "lblResf46"
        Me.lblResf46.Size = New System.Drawing.Size(40, 16)
        Me.lblResf46.TabIndex = 107
        Me.lblResf46.Text = "46"
        Me.lblResf46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf49
        '
        Me.lblResf49.BackColor = System.Drawing.Color.White
        Me.lblResf49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf49.Location = New System.Drawing.Point(256, 204)
        Me.lblResf49.Name = "lblResf49"
        Me.lblResf49.Size = New System.Drawing.Size(40, 16)
        Me.lblResf49.TabIndex = 106
        Me.lblResf49.Text = "49"
        Me.lblResf49.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf47
        '
        Me.lblResf47.BackColor = System.Drawing.Color.White
        Me.lblResf47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf47.Location = New System.Drawing.Point(168, 204)
        Me.lblResf47.Name = "lblResf47"
        Me.lblResf47.Size = New System.Drawing.Size(40, 16)
        Me.lblResf47.TabIndex = 105
        Me.lblResf47.Text = "47"
        Me.lblResf47.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf45
        '
        Me.lblResf45.BackColor = System.Drawing.Color.White
        Me.lblResf45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf45.Location = New System.Drawing.Point(80, 204)
        Me.lblResf45.Name = "lblResf45"
        Me.lblResf45.Size = New System.Drawing.Size(40, 16)
        Me.lblResf45.TabIndex = 104
        Me.lblResf45.Text = "45"
        Me.lblResf45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.ForeColor = System.Drawing.Color.Green
        Me.Label35.Location = New System.Drawing.Point(28, 244)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(48, 16)
        Me.Label35.TabIndex = 103
        Me.Label35.Text = "sMd/M"
        '
        'LabelrM0
        '
        Me.LabelrM0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelrM0.ForeColor = System.Drawing.Color.Green
        Me.LabelrM0.Location = New System.Drawing.Point(28, 224)
        Me.LabelrM0.Name = "LabelrM0"
        Me.LabelrM0.Size = New System.Drawing.Size(48, 16)
        Me.LabelrM0.TabIndex = 102
        Me.LabelrM0.Text = "rMo"
        '
        'lblResf44
        '
        Me.lblResf44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf44.Location = New System.Drawing.Point(256, 184)
        Me.lblResf44.Name = "lblResf44"
        Me.lblResf44.Size = New System.Drawing.Size(40, 16)
        Me.lblResf44.TabIndex = 101
        Me.lblResf44.Text = "44"
        Me.lblResf44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf43
        '
        Me.lblResf43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf43.Location = New System.Drawing.Point(212, 184)
        Me.lblResf43.Name = "lblResf43"
        Me.lblResf43.Size = New System.Drawing.Size(40, 16)
        Me.lblResf43.TabIndex = 100
        Me.lblResf43.Text = "43"
        Me.lblResf43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf40
        '
        Me.lblResf40.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf40.Location = New System.Drawing.Point(80, 184)
        Me.lblResf40.Name = "lblResf40"
        Me.lblResf40.Size = New System.Drawing.Size(40, 16)
        Me.lblResf40.TabIndex = 99
        Me.lblResf40.Text = "40"
        Me.lblResf40.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf42
        '
        Me.lblResf42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf42.Location = New System.Drawing.Point(168, 184)
        Me.lblResf42.Name = "lblResf42"
        Me.lblResf42.Size = New System.Drawing.Size(40, 16)
        Me.lblResf42.TabIndex = 98
        Me.lblResf42.Text = "42"
        Me.lblResf42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf36
        '
        Me.lblResf36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf36.Location = New System.Drawing.Point(124, 164)
        Me.lblResf36.Name = "lblResf36"
        Me.lblResf36.Size = New System.Drawing.Size(40, 16)
        Me.lblResf36.TabIndex = 97
        Me.lblResf36.Text = "36"
        Me.lblResf36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf38
        '
        Me.lblResf38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf38.Location = New System.Drawing.Point(212, 164)
        Me.lblResf38.Name = "lblResf38"
        Me.lblResf38.Size = New System.Drawing.Size(40, 16)
        Me.lblResf38.TabIndex = 96
        Me.lblResf38.Text = "38"
        Me.lblResf38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf41
        '
        Me.lblResf41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf41.Location = New System.Drawing.Point(124, 184)
        Me.lblResf41.Name = "lblResf41"
        Me.lblResf41.Size = New System.Drawing.Size(40, 16)
        Me.lblResf41.TabIndex = 95
        Me.lblResf41.Text = "41"
        Me.lblResf41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf39
        '
        Me.lblResf39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf39.Location = New System.Drawing.Point(256, 164)
        Me.lblResf39.Name = "lblResf39"
        Me.lblResf39.Size = New System.Drawing.Size(40, 16)
        Me.lblResf39.TabIndex = 94
        Me.lblResf39.Text = "39"
        Me.lblResf39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf37
        '
        Me.lblResf37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf37.Location = New System.Drawing.Point(168, 164)
        Me.lblResf37.Name = "lblResf37"
        Me.lblResf37.Size = New System.Drawing.Size(40, 16)
        Me.lblResf37.TabIndex = 93
        Me.lblResf37.Text = "37"
        Me.lblResf37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf35
        '
        Me.lblResf35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf35.Location = New System.Drawing.Point(80, 164)
        Me.lblResf35.Name = "lblResf35"
        Me.lblResf35.Size = New System.Drawing.Size(40, 16)
        Me.lblResf35.TabIndex = 92
        Me.lblResf35.Text = "35"
        Me.lblResf35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf33
        '
        Me.lblResf33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf33.Location = New System.Drawing.Point(212, 144)
        Me.lblResf33.Name = "lblResf33"
        Me.lblResf33.Size = New System.Drawing.Size(40, 16)
        Me.lblResf33.TabIndex = 91
        Me.lblResf33.Text = "33"
        Me.lblResf33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf34
        '
        Me.lblResf34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf34.Location = New System.Drawing.Point(256, 144)
        Me.lblResf34.Name = "lblResf34"
        Me.lblResf34.Size = New System.Drawing.Size(40, 16)
        Me.lblResf34.TabIndex = 90
        Me.lblResf34.Text = "34"
        Me.lblResf34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf32
        '
        Me.lblResf32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf32.Location = New System.Drawing.Point(168, 144)
        Me.lblResf32.Name = "lblResf32"
        Me.lblResf32.Size = New System.Drawing.Size(40, 16)
        Me.lblResf32.TabIndex = 89
        Me.lblResf32.Text = "32"
        Me.lblResf32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQLR_RC
        '
        Me.LabelQLR_RC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelQLR_RC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQLR_RC.ForeColor = System.Drawing.Color.Green
        Me.LabelQLR_RC.Location = New System.Drawing.Point(28, 144)
        Me.LabelQLR_RC.Name = "LabelQLR_RC"
        Me.LabelQLR_RC.Size = New System.Drawing.Size(48, 16)
        Me.LabelQLR_RC.TabIndex = 88
        Me.LabelQLR_RC.Text = "QL-RC"
        '
        'LabelPos5
        '
        Me.LabelPos5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos5.ForeColor = System.Drawing.Color.Green
        Me.LabelPos5.Location = New System.Drawing.Point(256, 4)
        Me.LabelPos5.Name = "LabelPos5"
        Me.LabelPos5.Size = New System.Drawing.Size(40, 16)
        Me.LabelPos5.TabIndex = 87
        Me.LabelPos5.Text = "右端"
        Me.LabelPos5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Location = New System.Drawing.Point(4, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(72, 16)
        Me.Label52.TabIndex = 86
        '
        'LabelMy
        '
        Me.LabelMy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMy.ForeColor = System.Drawing.Color.Green
        Me.LabelMy.Location = New System.Drawing.Point(4, 204)
        Me.LabelMy.Name = "LabelMy"
        Me.LabelMy.Size = New System.Drawing.Size(20, 56)
        Me.LabelMy.TabIndex = 85
        Me.LabelMy.Text = "耐力"
        '
        'LabelsM0
        '
        Me.LabelsM0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelsM0.ForeColor = System.Drawing.Color.Green
        Me.LabelsM0.Location = New System.Drawing.Point(28, 204)
        Me.LabelsM0.Name = "LabelsM0"
        Me.LabelsM0.Size = New System.Drawing.Size(48, 16)
        Me.LabelsM0.TabIndex = 84
        Me.LabelsM0.Text = "sMo"
        '
        'LabelPw
        '
        Me.LabelPw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPw.ForeColor = System.Drawing.Color.Green
        Me.LabelPw.Location = New System.Drawing.Point(4, 264)
        Me.LabelPw.Name = "LabelPw"
        Me.LabelPw.Size = New System.Drawing.Size(72, 16)
        Me.LabelPw.TabIndex = 83
        Me.LabelPw.Text = "pw"
        Me.LabelPw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelQSR_S
        '
        Me.LabelQSR_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelQSR_S.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQSR_S.ForeColor = System.Drawing.Color.Green
        Me.LabelQSR_S.Location = New System.Drawing.Point(28, 164)
        Me.LabelQSR_S.Name = "LabelQSR_S"
        Me.LabelQSR_S.Size = New System.Drawing.Size(48, 16)
        Me.LabelQSR_S.TabIndex = 82
        Me.LabelQSR_S.Text = "QS-S"
        Me.LabelQSR_S.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResf29
        '
        Me.lblResf29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf29.Location = New System.Drawing.Point(256, 124)
        Me.lblResf29.Name = "lblResf29"
        Me.lblResf29.Size = New System.Drawing.Size(40, 16)
        Me.lblResf29.TabIndex = 79
        Me.lblResf29.Text = "29"
        Me.lblResf29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf26
        '
        Me.lblResf26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf26.Location = New System.Drawing.Point(124, 124)
        Me.lblResf26.Name = "lblResf26"
        Me.lblResf26.Size = New System.Drawing.Size(40, 16)
        Me.lblResf26.TabIndex = 78
        Me.lblResf26.Text = "26"
        Me.lblResf26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf28
        '
        Me.lblResf28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf28.Location = New System.Drawing.Point(212, 124)
        Me.lblResf28.Name = "lblResf28"
        Me.lblResf28.Size = New System.Drawing.Size(40, 16)
        Me.lblResf28.TabIndex = 77
        Me.lblResf28.Text = "28"
        Me.lblResf28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf24
        '
        Me.lblResf24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf24.Location = New System.Drawing.Point(256, 104)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(40, 16)
        Me.lblResf24.TabIndex = 76
        Me.lblResf24.Text = "24"
        Me.lblResf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf27
        '
        Me.lblResf27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf27.Location = New System.Drawing.Point(168, 124)
        Me.lblResf27.Name = "lblResf27"
        Me.lblResf27.Size = New System.Drawing.Size(40, 16)
        Me.lblResf27.TabIndex = 75
        Me.lblResf27.Text = "27"
        Me.lblResf27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf25
        '
        Me.lblResf25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf25.Location = New System.Drawing.Point(80, 124)
        Me.lblResf25.Name = "lblResf25"
        Me.lblResf25.Size = New System.Drawing.Size(40, 16)
        Me.lblResf25.TabIndex = 74
        Me.lblResf25.Text = "25"
        Me.lblResf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf23
        '
        Me.lblResf23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf23.Location = New System.Drawing.Point(212, 104)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(40, 16)
        Me.lblResf23.TabIndex = 73
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf22
        '
        Me.lblResf22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf22.Location = New System.Drawing.Point(168, 104)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(40, 16)
        Me.lblResf22.TabIndex = 72
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf21.Location = New System.Drawing.Point(124, 104)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(40, 16)
        Me.lblResf21.TabIndex = 71
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf18.Location = New System.Drawing.Point(212, 84)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(40, 16)
        Me.lblResf18.TabIndex = 70
        Me.lblResf18.Text = "18"
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf20.Location = New System.Drawing.Point(80, 104)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(40, 16)
        Me.lblResf20.TabIndex = 69
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf16.Location = New System.Drawing.Point(124, 84)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(40, 16)
        Me.lblResf16.TabIndex = 68
        Me.lblResf16.Text = "16"
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf19.Location = New System.Drawing.Point(256, 84)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(40, 16)
        Me.lblResf19.TabIndex = 67
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf17.Location = New System.Drawing.Point(168, 84)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(40, 16)
        Me.lblResf17.TabIndex = 66
        Me.lblResf17.Text = "17"
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf15.Location = New System.Drawing.Point(80, 84)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(40, 16)
        Me.lblResf15.TabIndex = 57
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf14.Location = New System.Drawing.Point(256, 64)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(40, 16)
        Me.lblResf14.TabIndex = 56
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf13.Location = New System.Drawing.Point(212, 64)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(40, 16)
        Me.lblResf13.TabIndex = 55
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf10.Location = New System.Drawing.Point(80, 64)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(40, 16)
        Me.lblResf10.TabIndex = 54
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf12.Location = New System.Drawing.Point(168, 64)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(40, 16)
        Me.lblResf12.TabIndex = 53
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf6.Location = New System.Drawing.Point(124, 44)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(40, 16)
        Me.lblResf6.TabIndex = 52
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf8.Location = New System.Drawing.Point(212, 44)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(40, 16)
        Me.lblResf8.TabIndex = 51
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf11.Location = New System.Drawing.Point(124, 64)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(40, 16)
        Me.lblResf11.TabIndex = 50
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.White
        Me.lblResf9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf9.Location = New System.Drawing.Point(256, 44)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(40, 16)
        Me.lblResf9.TabIndex = 49
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf7.Location = New System.Drawing.Point(168, 44)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(40, 16)
        Me.lblResf7.TabIndex = 48
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf5.Location = New System.Drawing.Point(80, 44)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(40, 16)
        Me.lblResf5.TabIndex = 47
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf3.Location = New System.Drawing.Point(212, 24)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(40, 16)
        Me.lblResf3.TabIndex = 46
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQLR_S
        '
        Me.LabelQLR_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelQLR_S.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQLR_S.ForeColor = System.Drawing.Color.Green
        Me.LabelQLR_S.Location = New System.Drawing.Point(28, 124)
        Me.LabelQLR_S.Name = "LabelQLR_S"
        Me.LabelQLR_S.Size = New System.Drawing.Size(48, 16)
        Me.LabelQLR_S.TabIndex = 44
        Me.LabelQLR_S.Text = "QL-S"
        Me.LabelQLR_S.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMSR1
        '
        Me.LabelMSR1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSR1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMSR1.ForeColor = System.Drawing.Color.Green
        Me.LabelMSR1.Location = New System.Drawing.Point(28, 84)
        Me.LabelMSR1.Name = "LabelMSR1"
        Me.LabelMSR1.Size = New System.Drawing.Size(48, 16)
        Me.LabelMSR1.TabIndex = 41
        Me.LabelMSR1.Text = "MS上"
        Me.LabelMSR1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMLR
        '
        Me.LabelMLR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMLR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMLR.ForeColor = System.Drawing.Color.Green
        Me.LabelMLR.Location = New System.Drawing.Point(28, 64)
        Me.LabelMLR.Name = "LabelMLR"
        Me.LabelMLR.Size = New System.Drawing.Size(48, 16)
        Me.LabelMLR.TabIndex = 39
        Me.LabelMLR.Text = "ML"
        Me.LabelMLR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelKentei
        '
        Me.LabelKentei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelKentei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelKentei.ForeColor = System.Drawing.Color.Green
        Me.LabelKentei.Location = New System.Drawing.Point(4, 64)
        Me.LabelKentei.Name = "LabelKentei"
        Me.LabelKentei.Size = New System.Drawing.Size(20, 136)
        Me.LabelKentei.TabIndex = 38
        Me.LabelKentei.Text = "検定比"
        '
        'LabelQS
        '
        Me.LabelQS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS.ForeColor = System.Drawing.Color.Green
        Me.LabelQS.Location = New System.Drawing.Point(28, 44)
        Me.LabelQS.Name = "LabelQS"
        Me.LabelQS.Size = New System.Drawing.Size(48, 16)
        Me.LabelQS.TabIndex = 37
        Me.LabelQS.Text = "QS"
        Me.LabelQS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMS
        '
        Me.LabelMS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMS.ForeColor = System.Drawing.Color.Green
        Me.LabelMS.Location = New System.Drawing.Point(28, 24)
        Me.LabelMS.Name = "LabelMS"
        Me.LabelMS.Size = New System.Drawing.Size(48, 16)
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
        Me.LabelTanki.Size = New System.Drawing.Size(20, 36)
        Me.LabelTanki.TabIndex = 33
        Me.LabelTanki.Text = "応力"
        '
        'LabelPos3
        '
        Me.LabelPos3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos3.ForeColor = System.Drawing.Color.Green
        Me.LabelPos3.Location = New System.Drawing.Point(168, 4)
        Me.LabelPos3.Name = "LabelPos3"
        Me.LabelPos3.Size = New System.Drawing.Size(40, 16)
        Me.LabelPos3.TabIndex = 31
        Me.LabelPos3.Text = "中央"
        Me.LabelPos3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPos2
        '
        Me.LabelPos2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos2.ForeColor = System.Drawing.Color.Green
        Me.LabelPos2.Location = New System.Drawing.Point(124, 4)
        Me.LabelPos2.Name = "LabelPos2"
        Me.LabelPos2.Size = New System.Drawing.Size(40, 16)
        Me.LabelPos2.TabIndex = 30
        Me.LabelPos2.Text = "継手"
        Me.LabelPos2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelMSR2
        '
        Me.LabelMSR2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSR2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMSR2.ForeColor = System.Drawing.Color.Green
        Me.LabelMSR2.Location = New System.Drawing.Point(28, 104)
        Me.LabelMSR2.Name = "LabelMSR2"
        Me.LabelMSR2.Size = New System.Drawing.Size(48, 16)
        Me.LabelMSR2.TabIndex = 28
        Me.LabelMSR2.Text = "MS下"
        Me.LabelMSR2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPos1
        '
        Me.LabelPos1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos1.ForeColor = System.Drawing.Color.Green
        Me.LabelPos1.Location = New System.Drawing.Point(80, 4)
        Me.LabelPos1.Name = "LabelPos1"
        Me.LabelPos1.Size = New System.Drawing.Size(40, 16)
        Me.LabelPos1.TabIndex = 25
        Me.LabelPos1.Text = "左端"
        Me.LabelPos1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf4.Location = New System.Drawing.Point(256, 24)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(40, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf2.Location = New System.Drawing.Point(168, 24)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(40, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf1.Location = New System.Drawing.Point(124, 24)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(40, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf0.Location = New System.Drawing.Point(80, 24)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(40, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf30
        '
        Me.lblResf30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf30.Location = New System.Drawing.Point(80, 144)
        Me.lblResf30.Name = "lblResf30"
        Me.lblResf30.Size = New System.Drawing.Size(40, 16)
        Me.lblResf30.TabIndex = 80
        Me.lblResf30.Text = "30"
        Me.lblResf30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf31
        '
        Me.lblResf31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf31.Location = New System.Drawing.Point(124, 144)
        Me.lblResf31.Name = "lblResf31"
        Me.lblResf31.Size = New System.Drawing.Size(40, 16)
        Me.lblResf31.TabIndex = 81
        Me.lblResf31.Text = "31"
        Me.lblResf31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQSR_RC
        '
        Me.LabelQSR_RC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelQSR_RC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQSR_RC.ForeColor = System.Drawing.Color.Green
        Me.LabelQSR_RC.Location = New System.Drawing.Point(28, 184)
        Me.LabelQSR_RC.Name = "LabelQSR_RC"
        Me.LabelQSR_RC.Size = New System.Drawing.Size(48, 16)
        Me.LabelQSR_RC.TabIndex = 1
        Me.LabelQSR_RC.Text = "QS-RC"
        '
        'LabelPos4
        '
        Me.LabelPos4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos4.ForeColor = System.Drawing.Color.Green
        Me.LabelPos4.Location = New System.Drawing.Point(212, 4)
        Me.LabelPos4.Name = "LabelPos4"
        Me.LabelPos4.Size = New System.Drawing.Size(40, 16)
        Me.LabelPos4.TabIndex = 2
        Me.LabelPos4.Text = "継手"
        Me.LabelPos4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(12, 304)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算(F5)"
        '
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Controls.Add(Me.TabPageInp4)
        Me.TabInp.Location = New System.Drawing.Point(340, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(356, 360)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.txtDatf12)
        Me.TabPageInp1.Controls.Add(Me.GroupBox3)
        Me.TabPageInp1.Controls.Add(Me.txtDummy6)
        Me.TabPageInp1.Controls.Add(Me.txtDummy5)
        Me.TabPageInp1.Controls.Add(Me.txtDummy4)
        Me.TabPageInp1.Controls.Add(Me.txtDummy3)
        Me.TabPageInp1.Controls.Add(Me.txtDummy2)
        Me.TabPageInp1.Controls.Add(Me.txtDummy1)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.txtDatf114)
        Me.TabPageInp1.Controls.Add(Me.txtDatf113)
        Me.TabPageInp1.Controls.Add(Me.txtDatf112)
        Me.TabPageInp1.Controls.Add(Me.txtDatf111)
        Me.TabPageInp1.Controls.Add(Me.txtDatf110)
        Me.TabPageInp1.Controls.Add(Me.cboTanbu1)
        Me.TabPageInp1.Controls.Add(Me.cboTanbu0)
        Me.TabPageInp1.Controls.Add(Me.Label28)
        Me.TabPageInp1.Controls.Add(Me.txtDatf10)
        Me.TabPageInp1.Controls.Add(Me.lblDatf0)
        Me.TabPageInp1.Controls.Add(Me.txtDatf11)
        Me.TabPageInp1.Controls.Add(Me.lblDatf1)
        Me.TabPageInp1.Controls.Add(Me.txtDatf15)
        Me.TabPageInp1.Controls.Add(Me.lblDatf5)
        Me.TabPageInp1.Controls.Add(Me.Label3)
        Me.TabPageInp1.Controls.Add(Me.Label6)
        Me.TabPageInp1.Controls.Add(Me.Label25)
        Me.TabPageInp1.Controls.Add(Me.txtDatf13)
        Me.TabPageInp1.Controls.Add(Me.txtDatf14)
        Me.TabPageInp1.Controls.Add(Me.lblDatf2)
        Me.TabPageInp1.Controls.Add(Me.lblDatf3)
        Me.TabPageInp1.Controls.Add(Me.Label26)
        Me.TabPageInp1.Controls.Add(Me.txtDatf16)
        Me.TabPageInp1.Controls.Add(Me.txtDatf17)
        Me.TabPageInp1.Controls.Add(Me.txtDatf18)
        Me.TabPageInp1.Controls.Add(Me.txtDatf19)
        Me.TabPageInp1.Controls.Add(Me.lblDatf4)
        Me.TabPageInp1.Controls.Add(Me.Label2)
        Me.TabPageInp1.Controls.Add(Me.Label22)
        Me.TabPageInp1.Controls.Add(Me.Label9)
        Me.TabPageInp1.Controls.Add(Me.Label1)
        Me.TabPageInp1.Controls.Add(Me.Label8)
        Me.TabPageInp1.Controls.Add(Me.Label4)
        Me.TabPageInp1.Controls.Add(Me.lblDatf6)
        Me.TabPageInp1.Controls.Add(Me.txtDatf116)
        Me.TabPageInp1.Controls.Add(Me.txtDatf117)
        Me.TabPageInp1.Controls.Add(Me.Label7)
        Me.TabPageInp1.Controls.Add(Me.txtDatf115)
        Me.TabPageInp1.Controls.Add(Me.Label24)
        Me.TabPageInp1.Controls.Add(Me.Label5)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(348, 335)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(180, 28)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf12.TabIndex = 4
        Me.txtDatf12.Text = "Datf2"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optFace1)
        Me.GroupBox3.Controls.Add(Me.optFace0)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 252)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(328, 44)
        Me.GroupBox3.TabIndex = 48
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "地震時の断面計算位置"
        '
        'optFace1
        '
        Me.optFace1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optFace1.Location = New System.Drawing.Point(104, 20)
        Me.optFace1.Name = "optFace1"
        Me.optFace1.Size = New System.Drawing.Size(52, 16)
        Me.optFace1.TabIndex = 1
        Me.optFace1.Text = "節点"
        '
        'optFace0
        '
        Me.optFace0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optFace0.Location = New System.Drawing.Point(12, 20)
        Me.optFace0.Name = "optFace0"
        Me.optFace0.Size = New System.Drawing.Size(84, 16)
        Me.optFace0.TabIndex = 0
        Me.optFace0.Text = "部材フェイス"
        '
        'txtDummy6
        '
        Me.txtDummy6.Enabled = False
        Me.txtDummy6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDummy6.Location = New System.Drawing.Point(180, 172)
        Me.txtDummy6.Name = "txtDummy6"
        Me.txtDummy6.Size = New System.Drawing.Size(60, 19)
        Me.txtDummy6.TabIndex = 40
        '
        'txtDummy5
        '
        Me.txtDummy5.Enabled = False
        Me.txtDummy5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDummy5.Location = New System.Drawing.Point(260, 152)
        Me.txtDummy5.Name = "txtDummy5"
        Me.txtDummy5.Size = New System.Drawing.Size(60, 19)
        Me.txtDummy5.TabIndex = 36
        '
        'txtDummy4
        '
        Me.txtDummy4.Enabled = False
        Me.txtDummy4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDummy4.Location = New System.Drawing.Point(180, 152)
        Me.txtDummy4.Name = "txtDummy4"
        Me.txtDummy4.Size = New System.Drawing.Size(60, 19)
        Me.txtDummy4.TabIndex = 35
        '
        'txtDummy3
        '
        Me.txtDummy3.Enabled = False
        Me.txtDummy3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDummy3.Location = New System.Drawing.Point(260, 132)
        Me.txtDummy3.Name = "txtDummy3"
        Me.txtDummy3.Size = New System.Drawing.Size(60, 19)
        Me.txtDummy3.TabIndex = 31
        '
        'txtDummy2
        '
        Me.txtDummy2.Enabled = False
        Me.txtDummy2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDummy2.Location = New System.Drawing.Point(180, 132)
        Me.txtDummy2.Name = "txtDummy2"
        Me.txtDummy2.Size = New System.Drawing.Size(60, 19)
        Me.txtDummy2.TabIndex = 30
        '
        'txtDummy1
        '
        Me.txtDummy1.Enabled = False
        Me.txtDummy1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDummy1.Location = New System.Drawing.Point(180, 112)
        Me.txtDummy1.Name = "txtDummy1"
        Me.txtDummy1.Size = New System.Drawing.Size(60, 19)
        Me.txtDummy1.TabIndex = 25
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkTanbu0)
        Me.GroupBox1.Controls.Add(Me.chkHunch)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 200)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 44)
        Me.GroupBox1.TabIndex = 47
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "入力の制御"
        '
        'chkTanbu0
        '
        Me.chkTanbu0.Location = New System.Drawing.Point(136, 20)
        Me.chkTanbu0.Name = "chkTanbu0"
        Me.chkTanbu0.Size = New System.Drawing.Size(184, 16)
        Me.chkTanbu0.TabIndex = 1
        Me.chkTanbu0.Text = "左端と中央のみ入力・計算する"
        '
        'chkHunch
        '
        Me.chkHunch.Location = New System.Drawing.Point(12, 20)
        Me.chkHunch.Name = "chkHunch"
        Me.chkHunch.Size = New System.Drawing.Size(120, 16)
        Me.chkHunch.TabIndex = 0
        Me.chkHunch.Text = "端部にハンチがある"
        '
        'txtDatf114
        '
        Me.txtDatf114.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf114.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf114.Location = New System.Drawing.Point(96, 132)
        Me.txtDatf114.Name = "txtDatf114"
        Me.txtDatf114.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf114.TabIndex = 29
        Me.txtDatf114.Text = "Datf14"
        Me.txtDatf114.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf113
        '
        Me.txtDatf113.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf113.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf113.Location = New System.Drawing.Point(260, 112)
        Me.txtDatf113.Name = "txtDatf113"
        Me.txtDatf113.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf113.TabIndex = 26
        Me.txtDatf113.Text = "Datf13"
        Me.txtDatf113.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf112
        '
        Me.txtDatf112.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf112.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf112.Location = New System.Drawing.Point(96, 112)
        Me.txtDatf112.Name = "txtDatf112"
        Me.txtDatf112.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf112.TabIndex = 24
        Me.txtDatf112.Text = "Datf12"
        Me.txtDatf112.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf111
        '
        Me.txtDatf111.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf111.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf111.Location = New System.Drawing.Point(260, 92)
        Me.txtDatf111.Name = "txtDatf111"
        Me.txtDatf111.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf111.TabIndex = 21
        Me.txtDatf111.Text = "Datf11"
        Me.txtDatf111.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf110
        '
        Me.txtDatf110.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf110.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf110.Location = New System.Drawing.Point(180, 92)
        Me.txtDatf110.Name = "txtDatf110"
        Me.txtDatf110.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf110.TabIndex = 20
        Me.txtDatf110.Text = "Datf10"
        Me.txtDatf110.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboTanbu1
        '
        Me.cboTanbu1.Location = New System.Drawing.Point(260, 4)
        Me.cboTanbu1.Name = "cboTanbu1"
        Me.cboTanbu1.Size = New System.Drawing.Size(60, 20)
        Me.cboTanbu1.TabIndex = 45
        Me.cboTanbu1.Text = "ComboBox1"
        '
        'cboTanbu0
        '
        Me.cboTanbu0.Location = New System.Drawing.Point(96, 4)
        Me.cboTanbu0.Name = "cboTanbu0"
        Me.cboTanbu0.Size = New System.Drawing.Size(60, 20)
        Me.cboTanbu0.TabIndex = 42
        Me.cboTanbu0.Text = "ComboBox1"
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
        Me.txtDatf10.Location = New System.Drawing.Point(96, 28)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf10.TabIndex = 3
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
        Me.txtDatf11.Location = New System.Drawing.Point(96, 48)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf11.TabIndex = 8
        Me.txtDatf11.Text = "Datf1"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(44, 52)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf1.TabIndex = 6
        Me.lblDatf1.Text = "D"
        '
        'txtDatf15
        '
        Me.txtDatf15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf15.Location = New System.Drawing.Point(260, 48)
        Me.txtDatf15.Name = "txtDatf15"
        Me.txtDatf15.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf15.TabIndex = 10
        Me.txtDatf15.Text = "Datf5"
        Me.txtDatf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf5
        '
        Me.lblDatf5.AutoSize = True
        Me.lblDatf5.Location = New System.Drawing.Point(40, 136)
        Me.lblDatf5.Name = "lblDatf5"
        Me.lblDatf5.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf5.TabIndex = 27
        Me.lblDatf5.Text = "QE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(160, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "端"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(196, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "中央"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(324, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "端"
        '
        'txtDatf13
        '
        Me.txtDatf13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf13.Location = New System.Drawing.Point(180, 48)
        Me.txtDatf13.Name = "txtDatf13"
        Me.txtDatf13.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf13.TabIndex = 9
        Me.txtDatf13.Text = "Datf3"
        Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf14
        '
        Me.txtDatf14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf14.Location = New System.Drawing.Point(260, 28)
        Me.txtDatf14.Name = "txtDatf14"
        Me.txtDatf14.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf14.TabIndex = 5
        Me.txtDatf14.Text = "Datf4"
        Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(40, 76)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf2.TabIndex = 12
        Me.lblDatf2.Text = "ML"
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(40, 96)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(21, 12)
        Me.lblDatf3.TabIndex = 17
        Me.lblDatf3.Text = "ME"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "応力"
        '
        'txtDatf16
        '
        Me.txtDatf16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf16.Location = New System.Drawing.Point(96, 72)
        Me.txtDatf16.Name = "txtDatf16"
        Me.txtDatf16.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf16.TabIndex = 14
        Me.txtDatf16.Text = "Datf6"
        Me.txtDatf16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf17
        '
        Me.txtDatf17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf17.Location = New System.Drawing.Point(180, 72)
        Me.txtDatf17.Name = "txtDatf17"
        Me.txtDatf17.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf17.TabIndex = 15
        Me.txtDatf17.Text = "Datf7"
        Me.txtDatf17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf18
        '
        Me.txtDatf18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf18.Location = New System.Drawing.Point(260, 72)
        Me.txtDatf18.Name = "txtDatf18"
        Me.txtDatf18.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf18.TabIndex = 16
        Me.txtDatf18.Text = "Datf8"
        Me.txtDatf18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf19
        '
        Me.txtDatf19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf19.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf19.Location = New System.Drawing.Point(96, 92)
        Me.txtDatf19.Name = "txtDatf19"
        Me.txtDatf19.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf19.TabIndex = 19
        Me.txtDatf19.Text = "Datf9"
        Me.txtDatf19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(40, 116)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf4.TabIndex = 22
        Me.lblDatf4.Text = "QL"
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
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(60, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 12)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "kN"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(60, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 12)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "kN･m"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(60, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(60, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "kN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(60, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "kN･m"
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(8, 176)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf6.TabIndex = 37
        Me.lblDatf6.Text = "計算位置"
        '
        'txtDatf116
        '
        Me.txtDatf116.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf116.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf116.Location = New System.Drawing.Point(96, 172)
        Me.txtDatf116.Name = "txtDatf116"
        Me.txtDatf116.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf116.TabIndex = 39
        Me.txtDatf116.Text = "Datf16"
        Me.txtDatf116.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf117
        '
        Me.txtDatf117.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf117.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf117.Location = New System.Drawing.Point(260, 172)
        Me.txtDatf117.Name = "txtDatf117"
        Me.txtDatf117.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf117.TabIndex = 41
        Me.txtDatf117.Text = "Datf17"
        Me.txtDatf117.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(64, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 12)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "m"
        '
        'txtDatf115
        '
        Me.txtDatf115.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf115.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf115.Location = New System.Drawing.Point(96, 152)
        Me.txtDatf115.Name = "txtDatf115"
        Me.txtDatf115.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf115.TabIndex = 34
        Me.txtDatf115.Text = "Datf15"
        Me.txtDatf115.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 156)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "部材長"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(64, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 12)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "m"
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.chkTanbu2)
        Me.TabPageInp2.Controls.Add(Me.chkTanbu1)
        Me.TabPageInp2.Controls.Add(Me.cboMem2)
        Me.TabPageInp2.Controls.Add(Me.LabelMM2)
        Me.TabPageInp2.Controls.Add(Me.LabelX23)
        Me.TabPageInp2.Controls.Add(Me.LabelX22)
        Me.TabPageInp2.Controls.Add(Me.LabelX21)
        Me.TabPageInp2.Controls.Add(Me.txtDatf211)
        Me.TabPageInp2.Controls.Add(Me.txtDatf210)
        Me.TabPageInp2.Controls.Add(Me.txtDatf29)
        Me.TabPageInp2.Controls.Add(Me.txtDatf28)
        Me.TabPageInp2.Controls.Add(Me.LabelSize2)
        Me.TabPageInp2.Controls.Add(Me.cboShape2)
        Me.TabPageInp2.Controls.Add(Me.LabelShape2)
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
        Me.TabPageInp2.Controls.Add(Me.LabelLj2)
        Me.TabPageInp2.Controls.Add(Me.txtDatf118)
        Me.TabPageInp2.Controls.Add(Me.Label33)
        Me.TabPageInp2.Controls.Add(Me.txtDatf119)
        Me.TabPageInp2.Controls.Add(Me.LabelLj1)
        Me.TabPageInp2.Controls.Add(Me.Label32)
        Me.TabPageInp2.Controls.Add(Me.chkJoint)
        Me.TabPageInp2.Controls.Add(Me.chkWeb)
        Me.TabPageInp2.Controls.Add(Me.LabelBolt)
        Me.TabPageInp2.Controls.Add(Me.cboBolt)
        Me.TabPageInp2.Controls.Add(Me.LabelBoltHole)
        Me.TabPageInp2.Controls.Add(Me.txtSvf10)
        Me.TabPageInp2.Controls.Add(Me.Label34)
        Me.TabPageInp2.Controls.Add(Me.LabelSvf12)
        Me.TabPageInp2.Controls.Add(Me.txtSvf12)
        Me.TabPageInp2.Controls.Add(Me.LabelSvf13)
        Me.TabPageInp2.Controls.Add(Me.txtSvf13)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(348, 335)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "鉄骨断面"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        Me.TabPageInp2.Visible = False
        '
        'chkTanbu2
        '
        Me.chkTanbu2.Location = New System.Drawing.Point(164, 156)
        Me.chkTanbu2.Name = "chkTanbu2"
        Me.chkTanbu2.Size = New System.Drawing.Size(148, 16)
        Me.chkTanbu2.TabIndex = 37
        Me.chkTanbu2.Text = "中央部材は左端に同じ"
        '
        'chkTanbu1
        '
        Me.chkTanbu1.Location = New System.Drawing.Point(12, 156)
        Me.chkTanbu1.Name = "chkTanbu1"
        Me.chkTanbu1.Size = New System.Drawing.Size(144, 16)
        Me.chkTanbu1.TabIndex = 36
        Me.chkTanbu1.Text = "右端部材は左端に同じ"
        '
        'cboMem2
        '
        Me.cboMem2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMem2.Location = New System.Drawing.Point(132, 104)
        Me.cboMem2.Name = "cboMem2"
        Me.cboMem2.Size = New System.Drawing.Size(180, 20)
        Me.cboMem2.TabIndex = 26
        Me.cboMem2.Tag = "2"
        '
        'LabelMM2
        '
        Me.LabelMM2.AutoSize = True
        Me.LabelMM2.ForeColor = System.Drawing.Color.Purple
        Me.LabelMM2.Location = New System.Drawing.Point(312, 132)
        Me.LabelMM2.Name = "LabelMM2"
        Me.LabelMM2.Size = New System.Drawing.Size(23, 12)
        Me.LabelMM2.TabIndex = 35
        Me.LabelMM2.Text = "mm"
        '
        'LabelX23
        '
        Me.LabelX23.AutoSize = True
        Me.LabelX23.Location = New System.Drawing.Point(244, 132)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(11, 12)
        Me.LabelX23.TabIndex = 33
        Me.LabelX23.Text = "x"
        '
        'LabelX22
        '
        Me.LabelX22.AutoSize = True
        Me.LabelX22.Location = New System.Drawing.Point(176, 132)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(11, 12)
        Me.LabelX22.TabIndex = 31
        Me.LabelX22.Text = "x"
        '
        'LabelX21
        '
        Me.LabelX21.AutoSize = True
        Me.LabelX21.Location = New System.Drawing.Point(108, 132)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(11, 12)
        Me.LabelX21.TabIndex = 29
        Me.LabelX21.Text = "x"
        '
        'txtDatf211
        '
        Me.txtDatf211.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf211.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf211.Location = New System.Drawing.Point(260, 128)
        Me.txtDatf211.Name = "txtDatf211"
        Me.txtDatf211.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf211.TabIndex = 34
        Me.txtDatf211.Text = "Datf211"
        Me.txtDatf211.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf210
        '
        Me.txtDatf210.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf210.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf210.Location = New System.Drawing.Point(192, 128)
        Me.txtDatf210.Name = "txtDatf210"
        Me.txtDatf210.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf210.TabIndex = 32
        Me.txtDatf210.Text = "Datf210"
        Me.txtDatf210.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf29
        '
        Me.txtDatf29.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf29.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf29.Location = New System.Drawing.Point(124, 128)
        Me.txtDatf29.Name = "txtDatf29"
        Me.txtDatf29.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf29.TabIndex = 30
        Me.txtDatf29.Text = "Datf29"
        Me.txtDatf29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf28
        '
        Me.txtDatf28.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf28.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf28.Location = New System.Drawing.Point(56, 128)
        Me.txtDatf28.Name = "txtDatf28"
        Me.txtDatf28.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf28.TabIndex = 28
        Me.txtDatf28.Text = "Datf28"
        Me.txtDatf28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelSize2
        '
        Me.LabelSize2.AutoSize = True
        Me.LabelSize2.Location = New System.Drawing.Point(12, 132)
        Me.LabelSize2.Name = "LabelSize2"
        Me.LabelSize2.Size = New System.Drawing.Size(31, 12)
        Me.LabelSize2.TabIndex = 27
        Me.LabelSize2.Text = "BH -"
        '
        'cboShape2
        '
        Me.cboShape2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape2.Items.AddRange(New Object() {"H-細幅", "H-中幅", "H-広幅", "BH"})
        Me.cboShape2.Location = New System.Drawing.Point(56, 104)
        Me.cboShape2.Name = "cboShape2"
        Me.cboShape2.Size = New System.Drawing.Size(68, 20)
        Me.cboShape2.TabIndex = 25
        Me.cboShape2.Tag = "2"
        '
        'LabelShape2
        '
        Me.LabelShape2.Location = New System.Drawing.Point(12, 104)
        Me.LabelShape2.Name = "LabelShape2"
        Me.LabelShape2.Size = New System.Drawing.Size(32, 20)
        Me.LabelShape2.TabIndex = 24
        Me.LabelShape2.Text = "右端"
        Me.LabelShape2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMem1
        '
        Me.cboMem1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMem1.Location = New System.Drawing.Point(132, 56)
        Me.cboMem1.Name = "cboMem1"
        Me.cboMem1.Size = New System.Drawing.Size(180, 20)
        Me.cboMem1.TabIndex = 14
        Me.cboMem1.Tag = "1"
        '
        'LabelMM1
        '
        Me.LabelMM1.AutoSize = True
        Me.LabelMM1.ForeColor = System.Drawing.Color.Purple
        Me.LabelMM1.Location = New System.Drawing.Point(312, 84)
        Me.LabelMM1.Name = "LabelMM1"
        Me.LabelMM1.Size = New System.Drawing.Size(23, 12)
        Me.LabelMM1.TabIndex = 23
        Me.LabelMM1.Text = "mm"
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.Location = New System.Drawing.Point(244, 84)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(11, 12)
        Me.LabelX13.TabIndex = 21
        Me.LabelX13.Text = "x"
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.Location = New System.Drawing.Point(176, 84)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(11, 12)
        Me.LabelX12.TabIndex = 19
        Me.LabelX12.Text = "x"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.Location = New System.Drawing.Point(108, 84)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(11, 12)
        Me.LabelX11.TabIndex = 17
        Me.LabelX11.Text = "x"
        '
        'txtDatf27
        '
        Me.txtDatf27.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf27.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf27.Location = New System.Drawing.Point(260, 80)
        Me.txtDatf27.Name = "txtDatf27"
        Me.txtDatf27.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf27.TabIndex = 22
        Me.txtDatf27.Text = "Datf27"
        Me.txtDatf27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf26
        '
        Me.txtDatf26.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf26.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf26.Location = New System.Drawing.Point(192, 80)
        Me.txtDatf26.Name = "txtDatf26"
        Me.txtDatf26.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf26.TabIndex = 20
        Me.txtDatf26.Text = "Datf26"
        Me.txtDatf26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf25
        '
        Me.txtDatf25.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf25.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf25.Location = New System.Drawing.Point(124, 80)
        Me.txtDatf25.Name = "txtDatf25"
        Me.txtDatf25.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf25.TabIndex = 18
        Me.txtDatf25.Text = "Datf25"
        Me.txtDatf25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf24
        '
        Me.txtDatf24.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf24.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf24.Location = New System.Drawing.Point(56, 80)
        Me.txtDatf24.Name = "txtDatf24"
        Me.txtDatf24.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf24.TabIndex = 16
        Me.txtDatf24.Text = "Datf24"
        Me.txtDatf24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelSize1
        '
        Me.LabelSize1.AutoSize = True
        Me.LabelSize1.Location = New System.Drawing.Point(12, 84)
        Me.LabelSize1.Name = "LabelSize1"
        Me.LabelSize1.Size = New System.Drawing.Size(31, 12)
        Me.LabelSize1.TabIndex = 15
        Me.LabelSize1.Text = "BH -"
        '
        'cboShape1
        '
        Me.cboShape1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape1.Items.AddRange(New Object() {"H-細幅", "H-中幅", "H-広幅", "BH"})
        Me.cboShape1.Location = New System.Drawing.Point(56, 56)
        Me.cboShape1.Name = "cboShape1"
        Me.cboShape1.Size = New System.Drawing.Size(68, 20)
        Me.cboShape1.TabIndex = 13
        Me.cboShape1.Tag = "1"
        '
        'LabelShape1
        '
        Me.LabelShape1.Location = New System.Drawing.Point(12, 56)
        Me.LabelShape1.Name = "LabelShape1"
        Me.LabelShape1.Size = New System.Drawing.Size(32, 20)
        Me.LabelShape1.TabIndex = 12
        Me.LabelShape1.Text = "中央"
        Me.LabelShape1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMem0
        '
        Me.cboMem0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMem0.Location = New System.Drawing.Point(132, 8)
        Me.cboMem0.Name = "cboMem0"
        Me.cboMem0.Size = New System.Drawing.Size(180, 20)
        Me.cboMem0.TabIndex = 2
        Me.cboMem0.Tag = "0"
        '
        'LabelMM0
        '
        Me.LabelMM0.AutoSize = True
        Me.LabelMM0.ForeColor = System.Drawing.Color.Purple
        Me.LabelMM0.Location = New System.Drawing.Point(312, 36)
        Me.LabelMM0.Name = "LabelMM0"
        Me.LabelMM0.Size = New System.Drawing.Size(23, 12)
        Me.LabelMM0.TabIndex = 11
        Me.LabelMM0.Text = "mm"
        '
        'LabelX03
        '
        Me.LabelX03.AutoSize = True
        Me.LabelX03.Location = New System.Drawing.Point(244, 36)
        Me.LabelX03.Name = "LabelX03"
        Me.LabelX03.Size = New System.Drawing.Size(11, 12)
        Me.LabelX03.TabIndex = 9
        Me.LabelX03.Text = "x"
        '
        'LabelX02
        '
        Me.LabelX02.AutoSize = True
        Me.LabelX02.Location = New System.Drawing.Point(176, 36)
        Me.LabelX02.Name = "LabelX02"
        Me.LabelX02.Size = New System.Drawing.Size(11, 12)
        Me.LabelX02.TabIndex = 7
        Me.LabelX02.Text = "x"
        '
        'LabelX01
        '
        Me.LabelX01.AutoSize = True
        Me.LabelX01.Location = New System.Drawing.Point(108, 36)
        Me.LabelX01.Name = "LabelX01"
        Me.LabelX01.Size = New System.Drawing.Size(11, 12)
        Me.LabelX01.TabIndex = 5
        Me.LabelX01.Text = "x"
        '
        'txtDatf23
        '
        Me.txtDatf23.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf23.Location = New System.Drawing.Point(260, 32)
        Me.txtDatf23.Name = "txtDatf23"
        Me.txtDatf23.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf23.TabIndex = 10
        Me.txtDatf23.Text = "Datf23"
        Me.txtDatf23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf22
        '
        Me.txtDatf22.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf22.Location = New System.Drawing.Point(192, 32)
        Me.txtDatf22.Name = "txtDatf22"
        Me.txtDatf22.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf22.TabIndex = 8
        Me.txtDatf22.Text = "Datf22"
        Me.txtDatf22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf21
        '
        Me.txtDatf21.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf21.Location = New System.Drawing.Point(124, 32)
        Me.txtDatf21.Name = "txtDatf21"
        Me.txtDatf21.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf21.TabIndex = 6
        Me.txtDatf21.Text = "Datf21"
        Me.txtDatf21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf20
        '
        Me.txtDatf20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf20.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf20.Location = New System.Drawing.Point(56, 32)
        Me.txtDatf20.Name = "txtDatf20"
        Me.txtDatf20.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf20.TabIndex = 4
        Me.txtDatf20.Text = "Datf20"
        Me.txtDatf20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelSize0
        '
        Me.LabelSize0.AutoSize = True
        Me.LabelSize0.Location = New System.Drawing.Point(12, 36)
        Me.LabelSize0.Name = "LabelSize0"
        Me.LabelSize0.Size = New System.Drawing.Size(31, 12)
        Me.LabelSize0.TabIndex = 3
        Me.LabelSize0.Text = "BH -"
        '
        'cboShape0
        '
        Me.cboShape0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape0.Items.AddRange(New Object() {"H-細幅", "H-中幅", "H-広幅", "BH"})
        Me.cboShape0.Location = New System.Drawing.Point(56, 8)
        Me.cboShape0.Name = "cboShape0"
        Me.cboShape0.Size = New System.Drawing.Size(68, 20)
        Me.cboShape0.TabIndex = 1
        Me.cboShape0.Tag = "0"
        '
        'LabelShape0
        '
        Me.LabelShape0.Location = New System.Drawing.Point(12, 8)
        Me.LabelShape0.Name = "LabelShape0"
        Me.LabelShape0.Size = New System.Drawing.Size(32, 20)
        Me.LabelShape0.TabIndex = 0
        Me.LabelShape0.Text = "左端"
        Me.LabelShape0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLj2
        '
        Me.LabelLj2.AutoSize = True
        Me.LabelLj2.Location = New System.Drawing.Point(160, 184)
        Me.LabelLj2.Name = "LabelLj2"
        Me.LabelLj2.Size = New System.Drawing.Size(17, 12)
        Me.LabelLj2.TabIndex = 41
        Me.LabelLj2.Text = "右"
        '
        'txtDatf118
        '
        Me.txtDatf118.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf118.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf118.Location = New System.Drawing.Point(76, 180)
        Me.txtDatf118.Name = "txtDatf118"
        Me.txtDatf118.Size = New System.Drawing.Size(56, 20)
        Me.txtDatf118.TabIndex = 39
        Me.txtDatf118.Text = "Datf18"
        Me.txtDatf118.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Purple
        Me.Label33.Location = New System.Drawing.Point(136, 184)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(14, 12)
        Me.Label33.TabIndex = 40
        Me.Label33.Text = "m"
        '
        'txtDatf119
        '
        Me.txtDatf119.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf119.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf119.Location = New System.Drawing.Point(184, 180)
        Me.txtDatf119.Name = "txtDatf119"
        Me.txtDatf119.Size = New System.Drawing.Size(60, 20)
        Me.txtDatf119.TabIndex = 42
        Me.txtDatf119.Text = "Datf19"
        Me.txtDatf119.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLj1
        '
        Me.LabelLj1.AutoSize = True
        Me.LabelLj1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelLj1.Location = New System.Drawing.Point(12, 184)
        Me.LabelLj1.Name = "LabelLj1"
        Me.LabelLj1.Size = New System.Drawing.Size(57, 12)
        Me.LabelLj1.TabIndex = 38
        Me.LabelLj1.Text = "継手長 左"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Purple
        Me.Label32.Location = New System.Drawing.Point(248, 184)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 12)
        Me.Label32.TabIndex = 43
        Me.Label32.Text = "m"
        '
        'chkJoint
        '
        Me.chkJoint.Location = New System.Drawing.Point(12, 204)
        Me.chkJoint.Name = "chkJoint"
        Me.chkJoint.Size = New System.Drawing.Size(224, 16)
        Me.chkJoint.TabIndex = 44
        Me.chkJoint.Text = "継手部のフランジの断面欠損を考慮する"
        '
        'chkWeb
        '
        Me.chkWeb.Location = New System.Drawing.Point(12, 224)
        Me.chkWeb.Name = "chkWeb"
        Me.chkWeb.Size = New System.Drawing.Size(176, 16)
        Me.chkWeb.TabIndex = 45
        Me.chkWeb.Text = "ウェブの曲げ耐力を考慮する"
        '
        'LabelBolt
        '
        Me.LabelBolt.AutoSize = True
        Me.LabelBolt.Location = New System.Drawing.Point(12, 248)
        Me.LabelBolt.Name = "LabelBolt"
        Me.LabelBolt.Size = New System.Drawing.Size(90, 12)
        Me.LabelBolt.TabIndex = 46
        Me.LabelBolt.Text = "フランジのボルト径"
        '
        'cboBolt
        '
        Me.cboBolt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBolt.Location = New System.Drawing.Point(116, 244)
        Me.cboBolt.Name = "cboBolt"
        Me.cboBolt.Size = New System.Drawing.Size(72, 20)
        Me.cboBolt.TabIndex = 47
        '
        'LabelBoltHole
        '
        Me.LabelBoltHole.AutoSize = True
        Me.LabelBoltHole.Location = New System.Drawing.Point(12, 272)
        Me.LabelBoltHole.Name = "LabelBoltHole"
        Me.LabelBoltHole.Size = New System.Drawing.Size(121, 12)
        Me.LabelBoltHole.TabIndex = 48
        Me.LabelBoltHole.Text = "ボルト穴径 = ボルト径 +"
        Me.LabelBoltHole.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSvf10
        '
        Me.txtSvf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf10.Location = New System.Drawing.Point(140, 268)
        Me.txtSvf10.Name = "txtSvf10"
        Me.txtSvf10.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf10.TabIndex = 49
        Me.txtSvf10.Text = "Svf10"
        Me.txtSvf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Purple
        Me.Label34.Location = New System.Drawing.Point(192, 272)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(23, 12)
        Me.Label34.TabIndex = 50
        Me.Label34.Text = "mm"
        '
        'LabelSvf12
        '
        Me.LabelSvf12.AutoSize = True
        Me.LabelSvf12.Location = New System.Drawing.Point(12, 296)
        Me.LabelSvf12.Name = "LabelSvf12"
        Me.LabelSvf12.Size = New System.Drawing.Size(116, 12)
        Me.LabelSvf12.TabIndex = 51
        Me.LabelSvf12.Text = "ウェブの有効率    端部"
        '
        'txtSvf12
        '
        Me.txtSvf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf12.Location = New System.Drawing.Point(140, 292)
        Me.txtSvf12.Name = "txtSvf12"
        Me.txtSvf12.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf12.TabIndex = 52
        Me.txtSvf12.Text = "Svf12"
        Me.txtSvf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelSvf13
        '
        Me.LabelSvf13.AutoSize = True
        Me.LabelSvf13.Location = New System.Drawing.Point(200, 296)
        Me.LabelSvf13.Name = "LabelSvf13"
        Me.LabelSvf13.Size = New System.Drawing.Size(41, 12)
        Me.LabelSvf13.TabIndex = 53
        Me.LabelSvf13.Text = "継手部"
        '
        'txtSvf13
        '
        Me.txtSvf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf13.Location = New System.Drawing.Point(252, 292)
        Me.txtSvf13.Name = "txtSvf13"
        Me.txtSvf13.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf13.TabIndex = 54
        Me.txtSvf13.Text = "Svf13"
        Me.txtSvf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.Label31)
        Me.TabPageInp3.Controls.Add(Me.Label27)
        Me.TabPageInp3.Controls.Add(Me.Label10)
        Me.TabPageInp3.Controls.Add(Me.txtDati12)
        Me.TabPageInp3.Controls.Add(Me.txtDati13)
        Me.TabPageInp3.Controls.Add(Me.txtDati14)
        Me.TabPageInp3.Controls.Add(Me.txtDati15)
        Me.TabPageInp3.Controls.Add(Me.Label29)
        Me.TabPageInp3.Controls.Add(Me.Label30)
        Me.TabPageInp3.Controls.Add(Me.txtDati16)
        Me.TabPageInp3.Controls.Add(Me.txtDati17)
        Me.TabPageInp3.Controls.Add(Me.Label14)
        Me.TabPageInp3.Controls.Add(Me.cboBar1)
        Me.TabPageInp3.Controls.Add(Me.Label18)
        Me.TabPageInp3.Controls.Add(Me.Label19)
        Me.TabPageInp3.Controls.Add(Me.Label16)
        Me.TabPageInp3.Controls.Add(Me.Label17)
        Me.TabPageInp3.Controls.Add(Me.txtDati0)
        Me.TabPageInp3.Controls.Add(Me.txtDati1)
        Me.TabPageInp3.Controls.Add(Me.txtDati2)
        Me.TabPageInp3.Controls.Add(Me.txtDati3)
        Me.TabPageInp3.Controls.Add(Me.txtDati6)
        Me.TabPageInp3.Controls.Add(Me.txtDati7)
        Me.TabPageInp3.Controls.Add(Me.txtDati8)
        Me.TabPageInp3.Controls.Add(Me.txtDati9)
        Me.TabPageInp3.Controls.Add(Me.Label21)
        Me.TabPageInp3.Controls.Add(Me.Label23)
        Me.TabPageInp3.Controls.Add(Me.Label15)
        Me.TabPageInp3.Controls.Add(Me.Label20)
        Me.TabPageInp3.Controls.Add(Me.cboBar2)
        Me.TabPageInp3.Controls.Add(Me.txtDati4)
        Me.TabPageInp3.Controls.Add(Me.txtDati5)
        Me.TabPageInp3.Controls.Add(Me.txtDati10)
        Me.TabPageInp3.Controls.Add(Me.txtDati11)
        Me.TabPageInp3.Controls.Add(Me.Label11)
        Me.TabPageInp3.Controls.Add(Me.GroupBox5)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(348, 335)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "RC断面"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        Me.TabPageInp3.Visible = False
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(282, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(36, 16)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "右端"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(200, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 16)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "中央"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(116, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "左端"
        '
        'txtDati12
        '
        Me.txtDati12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati12.Location = New System.Drawing.Point(262, 44)
        Me.txtDati12.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati12.Name = "txtDati12"
        Me.txtDati12.Size = New System.Drawing.Size(36, 20)
        Me.txtDati12.TabIndex = 29
        Me.txtDati12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati12.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati13
        '
        Me.txtDati13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati13.Location = New System.Drawing.Point(300, 44)
        Me.txtDati13.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati13.Name = "txtDati13"
        Me.txtDati13.Size = New System.Drawing.Size(36, 20)
        Me.txtDati13.TabIndex = 30
        Me.txtDati13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati14
        '
        Me.txtDati14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati14.Location = New System.Drawing.Point(262, 68)
        Me.txtDati14.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati14.Name = "txtDati14"
        Me.txtDati14.Size = New System.Drawing.Size(36, 20)
        Me.txtDati14.TabIndex = 31
        Me.txtDati14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati14.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati15
        '
        Me.txtDati15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati15.Location = New System.Drawing.Point(300, 68)
        Me.txtDati15.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati15.Name = "txtDati15"
        Me.txtDati15.Size = New System.Drawing.Size(36, 20)
        Me.txtDati15.TabIndex = 32
        Me.txtDati15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(270, 26)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 12)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "1段"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(302, 26)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(23, 12)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "2段"
        '
        'txtDati16
        '
        Me.txtDati16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati16.Location = New System.Drawing.Point(262, 112)
        Me.txtDati16.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati16.Name = "txtDati16"
        Me.txtDati16.Size = New System.Drawing.Size(32, 20)
        Me.txtDati16.TabIndex = 33
        Me.txtDati16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati16.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati17
        '
        Me.txtDati17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati17.Location = New System.Drawing.Point(296, 112)
        Me.txtDati17.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati17.Name = "txtDati17"
        Me.txtDati17.Size = New System.Drawing.Size(44, 20)
        Me.txtDati17.TabIndex = 34
        Me.txtDati17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati17.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "主筋"
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Location = New System.Drawing.Point(8, 44)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(60, 20)
        Me.cboBar1.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(72, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "上"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(72, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "下"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(100, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 12)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "1段"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(144, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "2段"
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.Location = New System.Drawing.Point(96, 44)
        Me.txtDati0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(36, 20)
        Me.txtDati0.TabIndex = 12
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati0.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(134, 44)
        Me.txtDati1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(36, 20)
        Me.txtDati1.TabIndex = 13
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati2
        '
        Me.txtDati2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati2.Location = New System.Drawing.Point(96, 68)
        Me.txtDati2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.Size = New System.Drawing.Size(36, 20)
        Me.txtDati2.TabIndex = 15
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(134, 68)
        Me.txtDati3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(36, 20)
        Me.txtDati3.TabIndex = 16
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati6
        '
        Me.txtDati6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati6.Location = New System.Drawing.Point(180, 44)
        Me.txtDati6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati6.Name = "txtDati6"
        Me.txtDati6.Size = New System.Drawing.Size(36, 20)
        Me.txtDati6.TabIndex = 23
        Me.txtDati6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati6.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati7
        '
        Me.txtDati7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati7.Location = New System.Drawing.Point(218, 44)
        Me.txtDati7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati7.Name = "txtDati7"
        Me.txtDati7.Size = New System.Drawing.Size(36, 20)
        Me.txtDati7.TabIndex = 24
        Me.txtDati7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati8
        '
        Me.txtDati8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati8.Location = New System.Drawing.Point(180, 68)
        Me.txtDati8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati8.Name = "txtDati8"
        Me.txtDati8.Size = New System.Drawing.Size(36, 20)
        Me.txtDati8.TabIndex = 25
        Me.txtDati8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati8.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati9
        '
        Me.txtDati9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati9.Location = New System.Drawing.Point(218, 68)
        Me.txtDati9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati9.Name = "txtDati9"
        Me.txtDati9.Size = New System.Drawing.Size(36, 20)
        Me.txtDati9.TabIndex = 26
        Me.txtDati9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(188, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(23, 12)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "1段"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(220, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(23, 12)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "2段"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 94)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 12)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "ST."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(96, 94)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 12)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "本数 - 間隔"
        '
        'cboBar2
        '
        Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar2.Location = New System.Drawing.Point(8, 112)
        Me.cboBar2.Name = "cboBar2"
        Me.cboBar2.Size = New System.Drawing.Size(60, 20)
        Me.cboBar2.TabIndex = 18
        '
        'txtDati4
        '
        Me.txtDati4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati4.Location = New System.Drawing.Point(96, 112)
        Me.txtDati4.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.Size = New System.Drawing.Size(32, 20)
        Me.txtDati4.TabIndex = 21
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati4.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(130, 112)
        Me.txtDati5.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(44, 20)
        Me.txtDati5.TabIndex = 22
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati5.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'txtDati10
        '
        Me.txtDati10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati10.Location = New System.Drawing.Point(180, 112)
        Me.txtDati10.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati10.Name = "txtDati10"
        Me.txtDati10.Size = New System.Drawing.Size(32, 20)
        Me.txtDati10.TabIndex = 27
        Me.txtDati10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati10.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati11
        '
        Me.txtDati11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati11.Location = New System.Drawing.Point(214, 112)
        Me.txtDati11.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati11.Name = "txtDati11"
        Me.txtDati11.Size = New System.Drawing.Size(44, 20)
        Me.txtDati11.TabIndex = 28
        Me.txtDati11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati11.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(164, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "mm"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtQs0)
        Me.GroupBox5.Controls.Add(Me.optQs2)
        Me.GroupBox5.Controls.Add(Me.optQs1)
        Me.GroupBox5.Controls.Add(Me.optQs0)
        Me.GroupBox5.Controls.Add(Me.lblQs0)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 148)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(328, 84)
        Me.GroupBox5.TabIndex = 35
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "RC部分の短期設計せん断力"
        '
        'txtQs0
        '
        Me.txtQs0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtQs0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtQs0.Location = New System.Drawing.Point(200, 56)
        Me.txtQs0.Name = "txtQs0"
        Me.txtQs0.Size = New System.Drawing.Size(48, 20)
        Me.txtQs0.TabIndex = 4
        Me.txtQs0.Text = "Qs0"
        Me.txtQs0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optQs2
        '
        Me.optQs2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optQs2.Location = New System.Drawing.Point(12, 60)
        Me.optQs2.Name = "optQs2"
        Me.optQs2.Size = New System.Drawing.Size(152, 16)
        Me.optQs2.TabIndex = 2
        Me.optQs2.Text = "( rMd/M )・( QL + n・QE )"
        '
        'optQs1
        '
        Me.optQs1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optQs1.Location = New System.Drawing.Point(12, 40)
        Me.optQs1.Name = "optQs1"
        Me.optQs1.Size = New System.Drawing.Size(152, 16)
        Me.optQs1.TabIndex = 1
        Me.optQs1.Text = "( rMd/M )・QL+ΣrMy/L'"
        '
        'optQs0
        '
        Me.optQs0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optQs0.Location = New System.Drawing.Point(12, 20)
        Me.optQs0.Name = "optQs0"
        Me.optQs0.Size = New System.Drawing.Size(104, 16)
        Me.optQs0.TabIndex = 0
        Me.optQs0.Text = "( rMd/M )・Qd"
        '
        'lblQs0
        '
        Me.lblQs0.AutoSize = True
        Me.lblQs0.Location = New System.Drawing.Point(172, 60)
        Me.lblQs0.Name = "lblQs0"
        Me.lblQs0.Size = New System.Drawing.Size(21, 12)
        Me.lblQs0.TabIndex = 3
        Me.lblQs0.Text = "n ="
        '
        'TabPageInp4
        '
        Me.TabPageInp4.Controls.Add(Me.GroupBox7)
        Me.TabPageInp4.Controls.Add(Me.GroupBox2)
        Me.TabPageInp4.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp4.Name = "TabPageInp4"
        Me.TabPageInp4.Size = New System.Drawing.Size(348, 335)
        Me.TabPageInp4.TabIndex = 3
        Me.TabPageInp4.Text = "使用材料"
        Me.TabPageInp4.UseVisualStyleBackColor = True
        Me.TabPageInp4.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.LabelSteelMat1)
        Me.GroupBox7.Controls.Add(Me.cboSteelMat1)
        Me.GroupBox7.Controls.Add(Me.LabelSteelMat0)
        Me.GroupBox7.Controls.Add(Me.cboSteelMat0)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(328, 48)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "鉄骨"
        '
        'LabelSteelMat1
        '
        Me.LabelSteelMat1.Location = New System.Drawing.Point(132, 20)
        Me.LabelSteelMat1.Name = "LabelSteelMat1"
        Me.LabelSteelMat1.Size = New System.Drawing.Size(32, 20)
        Me.LabelSteelMat1.TabIndex = 2
        Me.LabelSteelMat1.Text = "中央"
        Me.LabelSteelMat1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSteelMat1
        '
        Me.cboSteelMat1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSteelMat1.Items.AddRange(New Object() {"SS400", "SN400", "SM490", "SN490", "SM520", "SA440"})
        Me.cboSteelMat1.Location = New System.Drawing.Point(168, 20)
        Me.cboSteelMat1.Name = "cboSteelMat1"
        Me.cboSteelMat1.Size = New System.Drawing.Size(72, 20)
        Me.cboSteelMat1.TabIndex = 3
        '
        'LabelSteelMat0
        '
        Me.LabelSteelMat0.Location = New System.Drawing.Point(12, 20)
        Me.LabelSteelMat0.Name = "LabelSteelMat0"
        Me.LabelSteelMat0.Size = New System.Drawing.Size(32, 20)
        Me.LabelSteelMat0.TabIndex = 0
        Me.LabelSteelMat0.Text = "端部"
        Me.LabelSteelMat0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSteelMat0
        '
        Me.cboSteelMat0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSteelMat0.Items.AddRange(New Object() {"SS400", "SN400", "SM490", "SN490", "SM520", "SA440"})
        Me.cboSteelMat0.Location = New System.Drawing.Point(48, 20)
        Me.cboSteelMat0.Name = "cboSteelMat0"
        Me.cboSteelMat0.Size = New System.Drawing.Size(72, 20)
        Me.cboSteelMat0.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.chkCon)
        Me.GroupBox2.Controls.Add(Me.LinkBarMat)
        Me.GroupBox2.Controls.Add(Me.cboFc)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.txtKaburi)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 164)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "RC"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Green
        Me.Label36.Location = New System.Drawing.Point(12, 132)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(220, 12)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "注） コンクリート強度は直接入力も可能です。"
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
        Me.LinkBarMat.Location = New System.Drawing.Point(12, 100)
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
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(12, 76)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(79, 12)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "鉄筋のかぶり厚"
        '
        'txtKaburi
        '
        Me.txtKaburi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKaburi.Location = New System.Drawing.Point(96, 72)
        Me.txtKaburi.Name = "txtKaburi"
        Me.txtKaburi.Size = New System.Drawing.Size(48, 19)
        Me.txtKaburi.TabIndex = 5
        Me.txtKaburi.Text = "Kaburi"
        Me.txtKaburi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.Purple
        Me.Label38.Location = New System.Drawing.Point(148, 76)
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
        'frmBeam0
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(706, 435)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBeam0"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SRC梁の設計（更新）"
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
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
        CType(Me.txtDati12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPageInp4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
