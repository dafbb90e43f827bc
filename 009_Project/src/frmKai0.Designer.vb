Partial Class frmKai0
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrnset As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDataPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuErase As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBefore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNext As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents PanelBar As System.Windows.Forms.Panel
    Friend WithEvents cboBarPitch7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei4 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkBarClose As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkBarOK As System.Windows.Forms.LinkLabel
    Friend WithEvents cboBarPitch3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch0 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei0 As System.Windows.Forms.ComboBox
    Friend WithEvents radPic1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic0 As System.Windows.Forms.RadioButton
    Friend WithEvents picShape As System.Windows.Forms.PictureBox
    Friend WithEvents LinkBar1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkBar2 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents LabelCnd1 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents LabelPos8 As System.Windows.Forms.Label
    Friend WithEvents LabelCol3 As System.Windows.Forms.Label
    Friend WithEvents LabelPos3 As System.Windows.Forms.Label
    Friend WithEvents LabelPos2 As System.Windows.Forms.Label
    Friend WithEvents LabelPos6 As System.Windows.Forms.Label
    Friend WithEvents LabelPos7 As System.Windows.Forms.Label
    Friend WithEvents LabelPos5 As System.Windows.Forms.Label
    Friend WithEvents LabelPos4 As System.Windows.Forms.Label
    Friend WithEvents LabelCol2 As System.Windows.Forms.Label
    Friend WithEvents LabelPos1 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents LabelCol1 As System.Windows.Forms.Label
    Friend WithEvents LabelCnd2 As System.Windows.Forms.Label
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents chkOpt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDati As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDati2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboBar As System.Windows.Forms.ComboBox
    Friend WithEvents lblDati1 As System.Windows.Forms.Label
    Friend WithEvents lblOpt12 As System.Windows.Forms.Label
    Friend WithEvents cboOpt12 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf12 As System.Windows.Forms.Label
    Friend WithEvents cboOpt11 As System.Windows.Forms.ComboBox
    Friend WithEvents cboOpt10 As System.Windows.Forms.ComboBox
    Friend WithEvents lblOpt11 As System.Windows.Forms.Label
    Friend WithEvents lblOpt10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDatf10 As System.Windows.Forms.Label
    Friend WithEvents lblDatf9 As System.Windows.Forms.Label
    Friend WithEvents lblDatf8 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkGamma As System.Windows.Forms.CheckBox
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKai0))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuNew = New System.Windows.Forms.MenuItem()
        Me.mnuOpen = New System.Windows.Forms.MenuItem()
        Me.mnuName = New System.Windows.Forms.MenuItem()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuNameOld = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuExpXml = New System.Windows.Forms.MenuItem()
        Me.mnuImpXml = New System.Windows.Forms.MenuItem()
        Me.mnuPdf = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuPrnset = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuDataPrint = New System.Windows.Forms.MenuItem()
        Me.mnuPreview = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.mnuClose = New System.Windows.Forms.MenuItem()
        Me.mnuEnd = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuReturn = New System.Windows.Forms.MenuItem()
        Me.mnuErase = New System.Windows.Forms.MenuItem()
        Me.mnuSort = New System.Windows.Forms.MenuItem()
        Me.mnuDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.mnuAdd = New System.Windows.Forms.MenuItem()
        Me.mnuBefore = New System.Windows.Forms.MenuItem()
        Me.mnuNext = New System.Windows.Forms.MenuItem()
        Me.mnuRun = New System.Windows.Forms.MenuItem()
        Me.mnuCalc = New System.Windows.Forms.MenuItem()
        Me.mnuTool = New System.Windows.Forms.MenuItem()
        Me.mnuUserMat = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuContents = New System.Windows.Forms.MenuItem()
        Me.mnuSearch = New System.Windows.Forms.MenuItem()
        Me.PanelTool1 = New System.Windows.Forms.Panel()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.btnOpen = New System.Windows.Forms.ToolBarButton()
        Me.btnSave = New System.Windows.Forms.ToolBarButton()
        Me.btnPrint = New System.Windows.Forms.ToolBarButton()
        Me.btnPreview = New System.Windows.Forms.ToolBarButton()
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTool3 = New System.Windows.Forms.Panel()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PanelTool2 = New System.Windows.Forms.Panel()
        Me.ToolBar2 = New System.Windows.Forms.ToolBar()
        Me.btnAdd = New System.Windows.Forms.ToolBarButton()
        Me.btnBefore = New System.Windows.Forms.ToolBarButton()
        Me.btnNext = New System.Windows.Forms.ToolBarButton()
        Me.ImgTool21 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl()
        Me.TabPageResult = New System.Windows.Forms.TabPage()
        Me.PanelBar = New System.Windows.Forms.Panel()
        Me.cboBarPitch7 = New System.Windows.Forms.ComboBox()
        Me.cboBarPitch6 = New System.Windows.Forms.ComboBox()
        Me.cboBarPitch5 = New System.Windows.Forms.ComboBox()
        Me.cboBarPitch4 = New System.Windows.Forms.ComboBox()
        Me.cboBarKei7 = New System.Windows.Forms.ComboBox()
        Me.cboBarKei6 = New System.Windows.Forms.ComboBox()
        Me.cboBarKei5 = New System.Windows.Forms.ComboBox()
        Me.cboBarKei4 = New System.Windows.Forms.ComboBox()
        Me.LinkBarClose = New System.Windows.Forms.LinkLabel()
        Me.LinkBarOK = New System.Windows.Forms.LinkLabel()
        Me.cboBarPitch3 = New System.Windows.Forms.ComboBox()
        Me.cboBarPitch2 = New System.Windows.Forms.ComboBox()
        Me.cboBarPitch1 = New System.Windows.Forms.ComboBox()
        Me.cboBarPitch0 = New System.Windows.Forms.ComboBox()
        Me.cboBarKei3 = New System.Windows.Forms.ComboBox()
        Me.cboBarKei2 = New System.Windows.Forms.ComboBox()
        Me.cboBarKei1 = New System.Windows.Forms.ComboBox()
        Me.cboBarKei0 = New System.Windows.Forms.ComboBox()
        Me.radPic1 = New System.Windows.Forms.RadioButton()
        Me.radPic0 = New System.Windows.Forms.RadioButton()
        Me.picShape = New System.Windows.Forms.PictureBox()
        Me.LinkBar1 = New System.Windows.Forms.LinkLabel()
        Me.LinkBar2 = New System.Windows.Forms.LinkLabel()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.PanelResult1 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblResf25 = New System.Windows.Forms.Label()
        Me.LabelCnd1 = New System.Windows.Forms.Label()
        Me.lblResf24 = New System.Windows.Forms.Label()
        Me.LabelPos8 = New System.Windows.Forms.Label()
        Me.LabelCol3 = New System.Windows.Forms.Label()
        Me.LabelPos3 = New System.Windows.Forms.Label()
        Me.LabelPos2 = New System.Windows.Forms.Label()
        Me.LabelPos6 = New System.Windows.Forms.Label()
        Me.LabelPos7 = New System.Windows.Forms.Label()
        Me.LabelPos5 = New System.Windows.Forms.Label()
        Me.LabelPos4 = New System.Windows.Forms.Label()
        Me.LabelCol2 = New System.Windows.Forms.Label()
        Me.LabelPos1 = New System.Windows.Forms.Label()
        Me.lblResf23 = New System.Windows.Forms.Label()
        Me.lblResf22 = New System.Windows.Forms.Label()
        Me.lblResf21 = New System.Windows.Forms.Label()
        Me.lblResf20 = New System.Windows.Forms.Label()
        Me.lblResf19 = New System.Windows.Forms.Label()
        Me.lblResf18 = New System.Windows.Forms.Label()
        Me.lblResf17 = New System.Windows.Forms.Label()
        Me.lblResf16 = New System.Windows.Forms.Label()
        Me.lblResf15 = New System.Windows.Forms.Label()
        Me.lblResf14 = New System.Windows.Forms.Label()
        Me.lblResf13 = New System.Windows.Forms.Label()
        Me.lblResf12 = New System.Windows.Forms.Label()
        Me.lblResf11 = New System.Windows.Forms.Label()
        Me.lblResf10 = New System.Windows.Forms.Label()
        Me.lblResf9 = New System.Windows.Forms.Label()
        Me.lblResf8 = New System.Windows.Forms.Label()
        Me.lblResf7 = New System.Windows.Forms.Label()
        Me.lblResf6 = New System.Windows.Forms.Label()
        Me.lblResf5 = New System.Windows.Forms.Label()
        Me.lblResf4 = New System.Windows.Forms.Label()
        Me.lblResf3 = New System.Windows.Forms.Label()
        Me.lblResf2 = New System.Windows.Forms.Label()
        Me.lblResf1 = New System.Windows.Forms.Label()
        Me.lblResf0 = New System.Windows.Forms.Label()
        Me.LabelCol1 = New System.Windows.Forms.Label()
        Me.LabelCnd2 = New System.Windows.Forms.Label()
        Me.TabInp = New System.Windows.Forms.TabControl()
        Me.TabPageInp1 = New System.Windows.Forms.TabPage()
        Me.chkOpt = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDati = New System.Windows.Forms.NumericUpDown()
        Me.lblDati2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboBar = New System.Windows.Forms.ComboBox()
        Me.lblDati1 = New System.Windows.Forms.Label()
        Me.lblOpt12 = New System.Windows.Forms.Label()
        Me.cboOpt12 = New System.Windows.Forms.ComboBox()
        Me.txtDatf11 = New System.Windows.Forms.TextBox()
        Me.lblDatf11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDatf12 = New System.Windows.Forms.TextBox()
        Me.lblDatf12 = New System.Windows.Forms.Label()
        Me.cboOpt11 = New System.Windows.Forms.ComboBox()
        Me.cboOpt10 = New System.Windows.Forms.ComboBox()
        Me.lblOpt11 = New System.Windows.Forms.Label()
        Me.lblOpt10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDatf10 = New System.Windows.Forms.Label()
        Me.lblDatf9 = New System.Windows.Forms.Label()
        Me.lblDatf8 = New System.Windows.Forms.Label()
        Me.lblDatf7 = New System.Windows.Forms.Label()
        Me.lblDatf6 = New System.Windows.Forms.Label()
        Me.txtDatf10 = New System.Windows.Forms.TextBox()
        Me.txtDatf9 = New System.Windows.Forms.TextBox()
        Me.txtDatf8 = New System.Windows.Forms.TextBox()
        Me.txtDatf7 = New System.Windows.Forms.TextBox()
        Me.txtDatf6 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDatf5 = New System.Windows.Forms.TextBox()
        Me.txtDatf4 = New System.Windows.Forms.TextBox()
        Me.txtDatf3 = New System.Windows.Forms.TextBox()
        Me.txtDatf2 = New System.Windows.Forms.TextBox()
        Me.lblDatf5 = New System.Windows.Forms.Label()
        Me.lblDatf4 = New System.Windows.Forms.Label()
        Me.lblDatf3 = New System.Windows.Forms.Label()
        Me.lblDatf2 = New System.Windows.Forms.Label()
        Me.txtDatf1 = New System.Windows.Forms.TextBox()
        Me.txtDatf0 = New System.Windows.Forms.TextBox()
        Me.lblDatf1 = New System.Windows.Forms.Label()
        Me.lblDatf0 = New System.Windows.Forms.Label()
        Me.TabPageInp2 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkGamma = New System.Windows.Forms.CheckBox()
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel()
        Me.cboFc = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem()
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem()
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelBar.SuspendLayout()
        CType(Me.picShape, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelResult1.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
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
        Me.TabResult.Size = New System.Drawing.Size(404, 388)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelBar)
        Me.TabPageResult.Controls.Add(Me.radPic1)
        Me.TabPageResult.Controls.Add(Me.radPic0)
        Me.TabPageResult.Controls.Add(Me.picShape)
        Me.TabPageResult.Controls.Add(Me.LinkBar1)
        Me.TabPageResult.Controls.Add(Me.LinkBar2)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(396, 363)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'PanelBar
        '
        Me.PanelBar.BackColor = System.Drawing.Color.White
        Me.PanelBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBar.Controls.Add(Me.cboBarPitch7)
        Me.PanelBar.Controls.Add(Me.cboBarPitch6)
        Me.PanelBar.Controls.Add(Me.cboBarPitch5)
        Me.PanelBar.Controls.Add(Me.cboBarPitch4)
        Me.PanelBar.Controls.Add(Me.cboBarKei7)
        Me.PanelBar.Controls.Add(Me.cboBarKei6)
        Me.PanelBar.Controls.Add(Me.cboBarKei5)
        Me.PanelBar.Controls.Add(Me.cboBarKei4)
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
        Me.PanelBar.Location = New System.Drawing.Point(344, 60)
        Me.PanelBar.Name = "PanelBar"
        Me.PanelBar.Size = New System.Drawing.Size(148, 348)
        Me.PanelBar.TabIndex = 2
        '
        'cboBarPitch7
        '
        Me.cboBarPitch7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch7.Location = New System.Drawing.Point(72, 264)
        Me.cboBarPitch7.Name = "cboBarPitch7"
        Me.cboBarPitch7.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch7.TabIndex = 15
        '
        'cboBarPitch6
        '
        Me.cboBarPitch6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch6.Location = New System.Drawing.Point(72, 232)
        Me.cboBarPitch6.Name = "cboBarPitch6"
        Me.cboBarPitch6.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch6.TabIndex = 13
        '
        'cboBarPitch5
        '
        Me.cboBarPitch5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch5.Location = New System.Drawing.Point(72, 200)
        Me.cboBarPitch5.Name = "cboBarPitch5"
        Me.cboBarPitch5.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch5.TabIndex = 11
        '
        'cboBarPitch4
        '
        Me.cboBarPitch4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch4.Location = New System.Drawing.Point(72, 168)
        Me.cboBarPitch4.Name = "cboBarPitch4"
        Me.cboBarPitch4.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch4.TabIndex = 9
        '
        'cboBarKei7
        '
        Me.cboBarKei7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei7.Location = New System.Drawing.Point(8, 264)
        Me.cboBarKei7.Name = "cboBarKei7"
        Me.cboBarKei7.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei7.TabIndex = 14
        '
        'cboBarKei6
        '
        Me.cboBarKei6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei6.Location = New System.Drawing.Point(8, 232)
        Me.cboBarKei6.Name = "cboBarKei6"
        Me.cboBarKei6.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei6.TabIndex = 12
        '
        'cboBarKei5
        '
        Me.cboBarKei5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei5.Location = New System.Drawing.Point(8, 200)
        Me.cboBarKei5.Name = "cboBarKei5"
        Me.cboBarKei5.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei5.TabIndex = 10
        '
        'cboBarKei4
        '
        Me.cboBarKei4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei4.Location = New System.Drawing.Point(8, 168)
        Me.cboBarKei4.Name = "cboBarKei4"
        Me.cboBarKei4.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei4.TabIndex = 8
        '
        'LinkBarClose
        '
        Me.LinkBarClose.Location = New System.Drawing.Point(8, 320)
        Me.LinkBarClose.Name = "LinkBarClose"
        Me.LinkBarClose.Size = New System.Drawing.Size(80, 16)
        Me.LinkBarClose.TabIndex = 17
        Me.LinkBarClose.TabStop = True
        Me.LinkBarClose.Text = "この画面を隠す"
        '
        'LinkBarOK
        '
        Me.LinkBarOK.Location = New System.Drawing.Point(8, 300)
        Me.LinkBarOK.Name = "LinkBarOK"
        Me.LinkBarOK.Size = New System.Drawing.Size(132, 16)
        Me.LinkBarOK.TabIndex = 16
        Me.LinkBarOK.TabStop = True
        Me.LinkBarOK.Text = "上のように配筋を変更する"
        '
        'cboBarPitch3
        '
        Me.cboBarPitch3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch3.Location = New System.Drawing.Point(72, 136)
        Me.cboBarPitch3.Name = "cboBarPitch3"
        Me.cboBarPitch3.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch3.TabIndex = 7
        '
        'cboBarPitch2
        '
        Me.cboBarPitch2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch2.Location = New System.Drawing.Point(72, 104)
        Me.cboBarPitch2.Name = "cboBarPitch2"
        Me.cboBarPitch2.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch2.TabIndex = 5
        '
        'cboBarPitch1
        '
        Me.cboBarPitch1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch1.Location = New System.Drawing.Point(72, 72)
        Me.cboBarPitch1.Name = "cboBarPitch1"
        Me.cboBarPitch1.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch1.TabIndex = 3
        '
        'cboBarPitch0
        '
        Me.cboBarPitch0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarPitch0.Location = New System.Drawing.Point(72, 40)
        Me.cboBarPitch0.Name = "cboBarPitch0"
        Me.cboBarPitch0.Size = New System.Drawing.Size(64, 20)
        Me.cboBarPitch0.TabIndex = 1
        '
        'cboBarKei3
        '
        Me.cboBarKei3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei3.Location = New System.Drawing.Point(8, 136)
        Me.cboBarKei3.Name = "cboBarKei3"
        Me.cboBarKei3.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei3.TabIndex = 6
        '
        'cboBarKei2
        '
        Me.cboBarKei2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei2.Location = New System.Drawing.Point(8, 104)
        Me.cboBarKei2.Name = "cboBarKei2"
        Me.cboBarKei2.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei2.TabIndex = 4
        '
        'cboBarKei1
        '
        Me.cboBarKei1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei1.Location = New System.Drawing.Point(8, 72)
        Me.cboBarKei1.Name = "cboBarKei1"
        Me.cboBarKei1.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei1.TabIndex = 2
        '
        'cboBarKei0
        '
        Me.cboBarKei0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarKei0.Location = New System.Drawing.Point(8, 40)
        Me.cboBarKei0.Name = "cboBarKei0"
        Me.cboBarKei0.Size = New System.Drawing.Size(60, 20)
        Me.cboBarKei0.TabIndex = 0
        '
        'radPic1
        '
        Me.radPic1.BackColor = System.Drawing.Color.White
        Me.radPic1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPic1.Location = New System.Drawing.Point(316, 224)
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
        Me.radPic0.Location = New System.Drawing.Point(252, 224)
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
        Me.picShape.Location = New System.Drawing.Point(244, 8)
        Me.picShape.Name = "picShape"
        Me.picShape.Size = New System.Drawing.Size(148, 240)
        Me.picShape.TabIndex = 3
        Me.picShape.TabStop = False
        '
        'LinkBar1
        '
        Me.LinkBar1.Location = New System.Drawing.Point(248, 296)
        Me.LinkBar1.Name = "LinkBar1"
        Me.LinkBar1.Size = New System.Drawing.Size(132, 16)
        Me.LinkBar1.TabIndex = 1
        Me.LinkBar1.TabStop = True
        Me.LinkBar1.Text = "検定比の一覧を表示する"
        '
        'LinkBar2
        '
        Me.LinkBar2.Location = New System.Drawing.Point(248, 276)
        Me.LinkBar2.Name = "LinkBar2"
        Me.LinkBar2.Size = New System.Drawing.Size(88, 16)
        Me.LinkBar2.TabIndex = 2
        Me.LinkBar2.TabStop = True
        Me.LinkBar2.Text = "配筋を変更する"
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(248, 320)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算 (F5)"
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.SystemColors.Control
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.Label14)
        Me.PanelResult1.Controls.Add(Me.lblResf25)
        Me.PanelResult1.Controls.Add(Me.LabelCnd1)
        Me.PanelResult1.Controls.Add(Me.lblResf24)
        Me.PanelResult1.Controls.Add(Me.LabelPos8)
        Me.PanelResult1.Controls.Add(Me.LabelCol3)
        Me.PanelResult1.Controls.Add(Me.LabelPos3)
        Me.PanelResult1.Controls.Add(Me.LabelPos2)
        Me.PanelResult1.Controls.Add(Me.LabelPos6)
        Me.PanelResult1.Controls.Add(Me.LabelPos7)
        Me.PanelResult1.Controls.Add(Me.LabelPos5)
        Me.PanelResult1.Controls.Add(Me.LabelPos4)
        Me.PanelResult1.Controls.Add(Me.LabelCol2)
        Me.PanelResult1.Controls.Add(Me.LabelPos1)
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
        Me.PanelResult1.Controls.Add(Me.LabelCol1)
        Me.PanelResult1.Controls.Add(Me.LabelCnd2)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(228, 344)
        Me.PanelResult1.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(4, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 28)
        Me.Label14.TabIndex = 39
        '
        'lblResf25
        '
        Me.lblResf25.Location = New System.Drawing.Point(108, 320)
        Me.lblResf25.Name = "lblResf25"
        Me.lblResf25.Size = New System.Drawing.Size(112, 12)
        Me.lblResf25.TabIndex = 38
        Me.lblResf25.Text = "25"
        '
        'LabelCnd1
        '
        Me.LabelCnd1.AutoSize = True
        Me.LabelCnd1.ForeColor = System.Drawing.Color.Green
        Me.LabelCnd1.Location = New System.Drawing.Point(4, 300)
        Me.LabelCnd1.Name = "LabelCnd1"
        Me.LabelCnd1.Size = New System.Drawing.Size(97, 12)
        Me.LabelCnd1.TabIndex = 36
        Me.LabelCnd1.Text = "段床の計算条件 ："
        '
        'lblResf24
        '
        Me.lblResf24.BackColor = System.Drawing.SystemColors.Control
        Me.lblResf24.Location = New System.Drawing.Point(108, 300)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(112, 16)
        Me.lblResf24.TabIndex = 35
        Me.lblResf24.Text = "24"
        '
        'LabelPos8
        '
        Me.LabelPos8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos8.ForeColor = System.Drawing.Color.Green
        Me.LabelPos8.Location = New System.Drawing.Point(4, 264)
        Me.LabelPos8.Name = "LabelPos8"
        Me.LabelPos8.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos8.TabIndex = 34
        Me.LabelPos8.Text = "踊場Y方向"
        '
        'LabelCol3
        '
        Me.LabelCol3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCol3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCol3.ForeColor = System.Drawing.Color.Green
        Me.LabelCol3.Location = New System.Drawing.Point(176, 4)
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
        Me.LabelPos3.Location = New System.Drawing.Point(4, 104)
        Me.LabelPos3.Name = "LabelPos3"
        Me.LabelPos3.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos3.TabIndex = 32
        Me.LabelPos3.Text = "段床Y方向"
        '
        'LabelPos2
        '
        Me.LabelPos2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos2.ForeColor = System.Drawing.Color.Green
        Me.LabelPos2.Location = New System.Drawing.Point(4, 72)
        Me.LabelPos2.Name = "LabelPos2"
        Me.LabelPos2.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos2.TabIndex = 31
        Me.LabelPos2.Text = "段床X方向"
        '
        'LabelPos6
        '
        Me.LabelPos6.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos6.ForeColor = System.Drawing.Color.Green
        Me.LabelPos6.Location = New System.Drawing.Point(4, 200)
        Me.LabelPos6.Name = "LabelPos6"
        Me.LabelPos6.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos6.TabIndex = 30
        Me.LabelPos6.Text = "踊場X方向"
        '
        'LabelPos7
        '
        Me.LabelPos7.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos7.ForeColor = System.Drawing.Color.Green
        Me.LabelPos7.Location = New System.Drawing.Point(4, 232)
        Me.LabelPos7.Name = "LabelPos7"
        Me.LabelPos7.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos7.TabIndex = 29
        Me.LabelPos7.Text = "踊場Y方向"
        '
        'LabelPos5
        '
        Me.LabelPos5.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos5.ForeColor = System.Drawing.Color.Green
        Me.LabelPos5.Location = New System.Drawing.Point(4, 168)
        Me.LabelPos5.Name = "LabelPos5"
        Me.LabelPos5.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos5.TabIndex = 28
        Me.LabelPos5.Text = "踊場X方向"
        '
        'LabelPos4
        '
        Me.LabelPos4.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos4.ForeColor = System.Drawing.Color.Green
        Me.LabelPos4.Location = New System.Drawing.Point(4, 136)
        Me.LabelPos4.Name = "LabelPos4"
        Me.LabelPos4.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos4.TabIndex = 27
        Me.LabelPos4.Text = "段床Y方向"
        '
        'LabelCol2
        '
        Me.LabelCol2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCol2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCol2.ForeColor = System.Drawing.Color.Green
        Me.LabelCol2.Location = New System.Drawing.Point(124, 4)
        Me.LabelCol2.Name = "LabelCol2"
        Me.LabelCol2.Size = New System.Drawing.Size(48, 28)
        Me.LabelCol2.TabIndex = 26
        Me.LabelCol2.Text = "配筋"
        Me.LabelCol2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPos1
        '
        Me.LabelPos1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPos1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPos1.ForeColor = System.Drawing.Color.Green
        Me.LabelPos1.Location = New System.Drawing.Point(4, 40)
        Me.LabelPos1.Name = "LabelPos1"
        Me.LabelPos1.Size = New System.Drawing.Size(64, 28)
        Me.LabelPos1.TabIndex = 25
        Me.LabelPos1.Text = "段床X方向"
        '
        'lblResf23
        '
        Me.lblResf23.BackColor = System.Drawing.Color.White
        Me.lblResf23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf23.Location = New System.Drawing.Point(176, 264)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(44, 28)
        Me.lblResf23.TabIndex = 24
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf22
        '
        Me.lblResf22.BackColor = System.Drawing.Color.White
        Me.lblResf22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf22.Location = New System.Drawing.Point(176, 232)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(44, 28)
        Me.lblResf22.TabIndex = 23
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.White
        Me.lblResf21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf21.Location = New System.Drawing.Point(176, 200)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(44, 28)
        Me.lblResf21.TabIndex = 22
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.White
        Me.lblResf20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf20.Location = New System.Drawing.Point(176, 168)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(44, 28)
        Me.lblResf20.TabIndex = 21
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.White
        Me.lblResf19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf19.Location = New System.Drawing.Point(176, 136)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(44, 28)
        Me.lblResf19.TabIndex = 20
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.White
        Me.lblResf18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf18.Location = New System.Drawing.Point(176, 104)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(44, 28)
        Me.lblResf18.TabIndex = 19
        Me.lblResf18.Text = "18"
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.White
        Me.lblResf17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf17.Location = New System.Drawing.Point(176, 72)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(44, 28)
        Me.lblResf17.TabIndex = 18
        Me.lblResf17.Text = "17"
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.White
        Me.lblResf16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf16.Location = New System.Drawing.Point(176, 40)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(44, 28)
        Me.lblResf16.TabIndex = 17
        Me.lblResf16.Text = "16"
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.White
        Me.lblResf15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf15.Location = New System.Drawing.Point(124, 264)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(48, 28)
        Me.lblResf15.TabIndex = 16
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.White
        Me.lblResf14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf14.Location = New System.Drawing.Point(124, 232)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(48, 28)
        Me.lblResf14.TabIndex = 15
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.White
        Me.lblResf13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf13.Location = New System.Drawing.Point(124, 200)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(48, 28)
        Me.lblResf13.TabIndex = 14
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.White
        Me.lblResf12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblResf12.Location = New System.Drawing.Point(124, 168)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(48, 28)
        Me.lblResf12.TabIndex = 13
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.White
        Me.lblResf11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf11.Location = New System.Drawing.Point(124, 136)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(48, 28)
        Me.lblResf11.TabIndex = 12
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.White
        Me.lblResf10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf10.Location = New System.Drawing.Point(124, 104)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(48, 28)
        Me.lblResf10.TabIndex = 11
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.White
        Me.lblResf9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf9.Location = New System.Drawing.Point(124, 72)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(48, 28)
        Me.lblResf9.TabIndex = 10
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf8.Location = New System.Drawing.Point(124, 40)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(48, 28)
        Me.lblResf8.TabIndex = 9
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf7.Location = New System.Drawing.Point(72, 264)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(48, 28)
        Me.lblResf7.TabIndex = 8
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf6.Location = New System.Drawing.Point(72, 232)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(48, 28)
        Me.lblResf6.TabIndex = 7
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf5.Location = New System.Drawing.Point(72, 200)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(48, 28)
        Me.lblResf5.TabIndex = 6
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf4.Location = New System.Drawing.Point(72, 168)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(48, 28)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf3.Location = New System.Drawing.Point(72, 136)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(48, 28)
        Me.lblResf3.TabIndex = 4
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf2.Location = New System.Drawing.Point(72, 104)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(48, 28)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf1.Location = New System.Drawing.Point(72, 72)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(48, 28)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf0.Location = New System.Drawing.Point(72, 40)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(48, 28)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.LabelCnd2.Location = New System.Drawing.Point(4, 320)
        Me.LabelCnd2.Name = "LabelCnd2"
        Me.LabelCnd2.Size = New System.Drawing.Size(97, 12)
        Me.LabelCnd2.TabIndex = 37
        Me.LabelCnd2.Text = "踊場の計算条件 ："
        '
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Location = New System.Drawing.Point(420, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(280, 388)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.chkOpt)
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.Label11)
        Me.TabPageInp1.Controls.Add(Me.Label10)
        Me.TabPageInp1.Controls.Add(Me.Label9)
        Me.TabPageInp1.Controls.Add(Me.Label8)
        Me.TabPageInp1.Controls.Add(Me.Label7)
        Me.TabPageInp1.Controls.Add(Me.lblDatf10)
        Me.TabPageInp1.Controls.Add(Me.lblDatf9)
        Me.TabPageInp1.Controls.Add(Me.lblDatf8)
        Me.TabPageInp1.Controls.Add(Me.lblDatf7)
        Me.TabPageInp1.Controls.Add(Me.lblDatf6)
        Me.TabPageInp1.Controls.Add(Me.txtDatf10)
        Me.TabPageInp1.Controls.Add(Me.txtDatf9)
        Me.TabPageInp1.Controls.Add(Me.txtDatf8)
        Me.TabPageInp1.Controls.Add(Me.txtDatf7)
        Me.TabPageInp1.Controls.Add(Me.txtDatf6)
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
        Me.TabPageInp1.Size = New System.Drawing.Size(272, 363)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'chkOpt
        '
        Me.chkOpt.Location = New System.Drawing.Point(140, 128)
        Me.chkOpt.Name = "chkOpt"
        Me.chkOpt.Size = New System.Drawing.Size(120, 20)
        Me.chkOpt.TabIndex = 33
        Me.chkOpt.Text = "Y方向を主筋にする"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtDati)
        Me.GroupBox2.Controls.Add(Me.lblDati2)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.cboBar)
        Me.GroupBox2.Controls.Add(Me.lblDati1)
        Me.GroupBox2.Controls.Add(Me.lblOpt12)
        Me.GroupBox2.Controls.Add(Me.cboOpt12)
        Me.GroupBox2.Controls.Add(Me.txtDatf11)
        Me.GroupBox2.Controls.Add(Me.lblDatf11)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(252, 116)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "段床の計算"
        '
        'txtDati
        '
        Me.txtDati.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati.Location = New System.Drawing.Point(116, 68)
        Me.txtDati.Name = "txtDati"
        Me.txtDati.Size = New System.Drawing.Size(52, 20)
        Me.txtDati.TabIndex = 5
        Me.txtDati.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDati2
        '
        Me.lblDati2.AutoSize = True
        Me.lblDati2.Location = New System.Drawing.Point(12, 96)
        Me.lblDati2.Name = "lblDati2"
        Me.lblDati2.Size = New System.Drawing.Size(217, 12)
        Me.lblDati2.TabIndex = 8
        Me.lblDati2.Text = "（本数が 0 の場合は算定計算を行ないます）"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(172, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 12)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "-"
        '
        'cboBar
        '
        Me.cboBar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar.Items.AddRange(New Object() {"D10", "D13", "D16", "D19", "D22"})
        Me.cboBar.Location = New System.Drawing.Point(184, 68)
        Me.cboBar.Name = "cboBar"
        Me.cboBar.Size = New System.Drawing.Size(60, 20)
        Me.cboBar.TabIndex = 7
        '
        'lblDati1
        '
        Me.lblDati1.AutoSize = True
        Me.lblDati1.Location = New System.Drawing.Point(12, 72)
        Me.lblDati1.Name = "lblDati1"
        Me.lblDati1.Size = New System.Drawing.Size(84, 12)
        Me.lblDati1.TabIndex = 4
        Me.lblDati1.Text = "片持ち版の配筋"
        '
        'lblOpt12
        '
        Me.lblOpt12.AutoSize = True
        Me.lblOpt12.Location = New System.Drawing.Point(12, 20)
        Me.lblOpt12.Name = "lblOpt12"
        Me.lblOpt12.Size = New System.Drawing.Size(53, 12)
        Me.lblOpt12.TabIndex = 0
        Me.lblOpt12.Text = "計算条件"
        '
        'cboOpt12
        '
        Me.cboOpt12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt12.Items.AddRange(New Object() {"片持ち版", "三辺固定"})
        Me.cboOpt12.Location = New System.Drawing.Point(72, 16)
        Me.cboOpt12.Name = "cboOpt12"
        Me.cboOpt12.Size = New System.Drawing.Size(92, 20)
        Me.cboOpt12.TabIndex = 1
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(116, 44)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf11.TabIndex = 3
        Me.txtDatf11.Text = "Datf11"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf11
        '
        Me.lblDatf11.AutoSize = True
        Me.lblDatf11.Location = New System.Drawing.Point(12, 48)
        Me.lblDatf11.Name = "lblDatf11"
        Me.lblDatf11.Size = New System.Drawing.Size(84, 12)
        Me.lblDatf11.TabIndex = 2
        Me.lblDatf11.Text = "応力の割増し率"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDatf12)
        Me.GroupBox1.Controls.Add(Me.lblDatf12)
        Me.GroupBox1.Controls.Add(Me.cboOpt11)
        Me.GroupBox1.Controls.Add(Me.cboOpt10)
        Me.GroupBox1.Controls.Add(Me.lblOpt11)
        Me.GroupBox1.Controls.Add(Me.lblOpt10)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(252, 72)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "周辺の拘束条件"
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(200, 20)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf12.TabIndex = 5
        Me.txtDatf12.Text = "Datf12"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf12
        '
        Me.lblDatf12.AutoSize = True
        Me.lblDatf12.Location = New System.Drawing.Point(116, 24)
        Me.lblDatf12.Name = "lblDatf12"
        Me.lblDatf12.Size = New System.Drawing.Size(76, 12)
        Me.lblDatf12.TabIndex = 4
        Me.lblDatf12.Text = "X0辺の固定度"
        '
        'cboOpt11
        '
        Me.cboOpt11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt11.Items.AddRange(New Object() {"自由", "固定"})
        Me.cboOpt11.Location = New System.Drawing.Point(48, 44)
        Me.cboOpt11.Name = "cboOpt11"
        Me.cboOpt11.Size = New System.Drawing.Size(60, 20)
        Me.cboOpt11.TabIndex = 3
        '
        'cboOpt10
        '
        Me.cboOpt10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpt10.Items.AddRange(New Object() {"自由", "固定"})
        Me.cboOpt10.Location = New System.Drawing.Point(48, 20)
        Me.cboOpt10.Name = "cboOpt10"
        Me.cboOpt10.Size = New System.Drawing.Size(60, 20)
        Me.cboOpt10.TabIndex = 1
        '
        'lblOpt11
        '
        Me.lblOpt11.AutoSize = True
        Me.lblOpt11.Location = New System.Drawing.Point(12, 48)
        Me.lblOpt11.Name = "lblOpt11"
        Me.lblOpt11.Size = New System.Drawing.Size(30, 12)
        Me.lblOpt11.TabIndex = 2
        Me.lblOpt11.Text = "X1辺"
        '
        'lblOpt10
        '
        Me.lblOpt10.AutoSize = True
        Me.lblOpt10.Location = New System.Drawing.Point(12, 24)
        Me.lblOpt10.Name = "lblOpt10"
        Me.lblOpt10.Size = New System.Drawing.Size(30, 12)
        Me.lblOpt10.TabIndex = 0
        Me.lblOpt10.Text = "Y0辺"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(224, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 12)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "kN/m2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(224, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 12)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(92, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(224, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 12)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(92, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 12)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "mm"
        '
        'lblDatf10
        '
        Me.lblDatf10.AutoSize = True
        Me.lblDatf10.Location = New System.Drawing.Point(14, 132)
        Me.lblDatf10.Name = "lblDatf10"
        Me.lblDatf10.Size = New System.Drawing.Size(11, 12)
        Me.lblDatf10.TabIndex = 30
        Me.lblDatf10.Text = "p"
        '
        'lblDatf9
        '
        Me.lblDatf9.AutoSize = True
        Me.lblDatf9.Location = New System.Drawing.Point(140, 108)
        Me.lblDatf9.Name = "lblDatf9"
        Me.lblDatf9.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf9.TabIndex = 27
        Me.lblDatf9.Text = "w2"
        '
        'lblDatf8
        '
        Me.lblDatf8.AutoSize = True
        Me.lblDatf8.Location = New System.Drawing.Point(12, 108)
        Me.lblDatf8.Name = "lblDatf8"
        Me.lblDatf8.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf8.TabIndex = 24
        Me.lblDatf8.Text = "w1"
        '
        'lblDatf7
        '
        Me.lblDatf7.AutoSize = True
        Me.lblDatf7.Location = New System.Drawing.Point(140, 84)
        Me.lblDatf7.Name = "lblDatf7"
        Me.lblDatf7.Size = New System.Drawing.Size(15, 12)
        Me.lblDatf7.TabIndex = 21
        Me.lblDatf7.Text = "dt"
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(14, 84)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(9, 12)
        Me.lblDatf6.TabIndex = 18
        Me.lblDatf6.Text = "t"
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(36, 128)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf10.TabIndex = 31
        Me.txtDatf10.Text = "Datf10"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf9
        '
        Me.txtDatf9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(168, 104)
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf9.TabIndex = 28
        Me.txtDatf9.Text = "Datf9"
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf8
        '
        Me.txtDatf8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(36, 104)
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf8.TabIndex = 25
        Me.txtDatf8.Text = "Datf8"
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf7
        '
        Me.txtDatf7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(168, 80)
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf7.TabIndex = 22
        Me.txtDatf7.Text = "Datf7"
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf6
        '
        Me.txtDatf6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(36, 80)
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf6.TabIndex = 19
        Me.txtDatf6.Text = "Datf6"
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(92, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 12)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "kN/m"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(92, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 12)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "kN/m2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(92, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(224, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(224, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "mm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(92, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "mm"
        '
        'txtDatf5
        '
        Me.txtDatf5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(168, 56)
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
        Me.txtDatf4.Location = New System.Drawing.Point(36, 56)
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
        Me.txtDatf3.Location = New System.Drawing.Point(168, 32)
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
        Me.txtDatf2.Location = New System.Drawing.Point(36, 32)
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf2.TabIndex = 7
        Me.txtDatf2.Text = "Datf2"
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf5
        '
        Me.lblDatf5.AutoSize = True
        Me.lblDatf5.Location = New System.Drawing.Point(140, 60)
        Me.lblDatf5.Name = "lblDatf5"
        Me.lblDatf5.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf5.TabIndex = 15
        Me.lblDatf5.Text = "H"
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(12, 60)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf4.TabIndex = 12
        Me.lblDatf4.Text = "B"
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(140, 36)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf3.TabIndex = 9
        Me.lblDatf3.Text = "L4"
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(12, 36)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf2.TabIndex = 6
        Me.lblDatf2.Text = "L3"
        '
        'txtDatf1
        '
        Me.txtDatf1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(168, 8)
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
        Me.txtDatf0.Location = New System.Drawing.Point(36, 8)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf0.TabIndex = 1
        Me.txtDatf0.Text = "Datf0"
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(140, 12)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf1.TabIndex = 3
        Me.lblDatf1.Text = "L2"
        '
        'lblDatf0
        '
        Me.lblDatf0.AutoSize = True
        Me.lblDatf0.Location = New System.Drawing.Point(12, 12)
        Me.lblDatf0.Name = "lblDatf0"
        Me.lblDatf0.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf0.TabIndex = 0
        Me.lblDatf0.Text = "L1"
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.Label16)
        Me.TabPageInp2.Controls.Add(Me.Label12)
        Me.TabPageInp2.Controls.Add(Me.chkGamma)
        Me.TabPageInp2.Controls.Add(Me.LinkBarMat)
        Me.TabPageInp2.Controls.Add(Me.cboFc)
        Me.TabPageInp2.Controls.Add(Me.Label13)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(272, 363)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "使用材料"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        Me.TabPageInp2.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Green
        Me.Label16.Location = New System.Drawing.Point(16, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(220, 12)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "注） コンクリート強度は直接入力も可能です。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(204, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 12)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "N/mm2"
        '
        'chkGamma
        '
        Me.chkGamma.Location = New System.Drawing.Point(32, 44)
        Me.chkGamma.Name = "chkGamma"
        Me.chkGamma.Size = New System.Drawing.Size(144, 16)
        Me.chkGamma.TabIndex = 2
        Me.chkGamma.Text = "軽量コンクリートを使用"
        '
        'LinkBarMat
        '
        Me.LinkBarMat.Location = New System.Drawing.Point(16, 80)
        Me.LinkBarMat.Name = "LinkBarMat"
        Me.LinkBarMat.Size = New System.Drawing.Size(148, 20)
        Me.LinkBarMat.TabIndex = 3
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
        'frmKai0
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(710, 463)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmKai0"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "階段の設計（更新）"
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.TabResult.ResumeLayout(False)
        Me.TabPageResult.ResumeLayout(False)
        Me.PanelBar.ResumeLayout(False)
        CType(Me.picShape, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelResult1.ResumeLayout(False)
        Me.PanelResult1.PerformLayout()
        Me.TabInp.ResumeLayout(False)
        Me.TabPageInp1.ResumeLayout(False)
        Me.TabPageInp1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
