Partial Public Class frmBase_n
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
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
    Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSB As System.Windows.Forms.Label
    Friend WithEvents txtDati0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelSD As System.Windows.Forms.Label
    Friend WithEvents txtDati12 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPB As System.Windows.Forms.Label
    Friend WithEvents txtDati2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelPD As System.Windows.Forms.Label
    Friend WithEvents txtDati13 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelBoltN As System.Windows.Forms.Label
    Friend WithEvents txtDati14 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelBoltD As System.Windows.Forms.Label
    Friend WithEvents txtDati4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelBoltF As System.Windows.Forms.Label
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelNL As System.Windows.Forms.Label
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelNE As System.Windows.Forms.Label
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelM As System.Windows.Forms.Label
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabelQ As System.Windows.Forms.Label
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelL As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelFc As System.Windows.Forms.Label
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabelB As System.Windows.Forms.Label
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LabelD As System.Windows.Forms.Label
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LabelH As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LabelDt As System.Windows.Forms.Label
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelBarN As System.Windows.Forms.Label
    Friend WithEvents txtDati5 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelBar As System.Windows.Forms.Label
    Friend WithEvents cboDati7 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelBarMat As System.Windows.Forms.Label
    Friend WithEvents cboDati9 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelHoop As System.Windows.Forms.Label
    Friend WithEvents cboDati8 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPitch As System.Windows.Forms.Label
    Friend WithEvents txtDati6 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LabelHoopMat As System.Windows.Forms.Label
    Friend WithEvents cboDati10 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents radShear0 As System.Windows.Forms.RadioButton
    Friend WithEvents radShear1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase_n))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgTool2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuName = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuNameOld = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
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
        Me.PanelTool2 = New System.Windows.Forms.Panel
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.btnWrite = New System.Windows.Forms.ToolBarButton
        Me.btnUpdate = New System.Windows.Forms.ToolBarButton
        Me.PanelTool3 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.lblData = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelSB = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelSD = New System.Windows.Forms.Label
        Me.txtDati12 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LabelPB = New System.Windows.Forms.Label
        Me.txtDati2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabelPD = New System.Windows.Forms.Label
        Me.txtDati13 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LabelBoltN = New System.Windows.Forms.Label
        Me.txtDati14 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelBoltD = New System.Windows.Forms.Label
        Me.txtDati4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.LabelBoltF = New System.Windows.Forms.Label
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.LabelNL = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.LabelNE = New System.Windows.Forms.Label
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.LabelM = New System.Windows.Forms.Label
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.LabelQ = New System.Windows.Forms.Label
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.LabelL = New System.Windows.Forms.Label
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LabelFc = New System.Windows.Forms.Label
        Me.txtDatf9 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.LabelB = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.LabelD = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabelH = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.LabelDt = New System.Windows.Forms.Label
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.LabelBarN = New System.Windows.Forms.Label
        Me.txtDati5 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.LabelBar = New System.Windows.Forms.Label
        Me.cboDati7 = New System.Windows.Forms.ComboBox
        Me.LabelBarMat = New System.Windows.Forms.Label
        Me.cboDati9 = New System.Windows.Forms.ComboBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.LabelHoop = New System.Windows.Forms.Label
        Me.cboDati8 = New System.Windows.Forms.ComboBox
        Me.LabelPitch = New System.Windows.Forms.Label
        Me.txtDati6 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.LabelHoopMat = New System.Windows.Forms.Label
        Me.cboDati10 = New System.Windows.Forms.ComboBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.radShear0 = New System.Windows.Forms.RadioButton
        Me.radShear1 = New System.Windows.Forms.RadioButton
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.btnCalc = New System.Windows.Forms.Button
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.SuspendLayout()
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
        'ImgTool2
        '
        Me.ImgTool2.ImageStream = CType(resources.GetObject("ImgTool2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTool2.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgTool2.Images.SetKeyName(0, "Kakutei1.bmp")
        Me.ImgTool2.Images.SetKeyName(1, "Koshin1.bmp")
        '
        'PanelTool1
        '
        Me.PanelTool1.Controls.Add(Me.ToolBar1)
        Me.PanelTool1.Location = New System.Drawing.Point(0, 0)
        Me.PanelTool1.Size = New System.Drawing.Size(152, 28)
        Me.PanelTool1.Name = "PanelTool1"
        Me.PanelTool1.TabIndex = 0
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnOpen, Me.btnSave, Me.btnPrint, Me.btnPreview, Me.btnCopy})
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImgTool1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Size = New System.Drawing.Size(152, 28)
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.TabIndex = 1
        '
        'btnOpen
        '
        Me.btnOpen.ImageIndex = 0
        Me.btnOpen.ToolTipText = "開く"
        Me.btnOpen.Name = "btnOpen"
        '
        'btnSave
        '
        Me.btnSave.ImageIndex = 1
        Me.btnSave.ToolTipText = "上書き保存"
        Me.btnSave.Name = "btnSave"
        '
        'btnPrint
        '
        Me.btnPrint.ImageIndex = 2
        Me.btnPrint.ToolTipText = "印刷"
        Me.btnPrint.Name = "btnPrint"
        '
        'btnPreview
        '
        Me.btnPreview.ImageIndex = 3
        Me.btnPreview.ToolTipText = "印刷プレビュー"
        Me.btnPreview.Name = "btnPreview"
        '
        'btnCopy
        '
        Me.btnCopy.ImageIndex = 4
        Me.btnCopy.ToolTipText = "直前のデータをコピー"
        Me.btnCopy.Name = "btnCopy"
        '
        'PanelTool2
        '
        Me.PanelTool2.Controls.Add(Me.ToolBar2)
        Me.PanelTool2.Location = New System.Drawing.Point(152, 0)
        Me.PanelTool2.Size = New System.Drawing.Size(422, 28)
        Me.PanelTool2.Name = "PanelTool2"
        Me.PanelTool2.TabIndex = 2
        '
        'ToolBar2
        '
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnWrite, Me.btnUpdate})
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImgTool2
        Me.ToolBar2.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar2.Size = New System.Drawing.Size(422, 28)
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.TabIndex = 3
        '
        'btnWrite
        '
        Me.btnWrite.ImageIndex = 0
        Me.btnWrite.Text = "データの確定"
        Me.btnWrite.Name = "btnWrite"
        '
        'btnUpdate
        '
        Me.btnUpdate.ImageIndex = 1
        Me.btnUpdate.Text = "データの更新"
        Me.btnUpdate.Name = "btnUpdate"
        '
        'PanelTool3
        '
        Me.PanelTool3.Controls.Add(Me.lblCount)
        Me.PanelTool3.Controls.Add(Me.lblData)
        Me.PanelTool3.Controls.Add(Me.txtTitle)
        Me.PanelTool3.Controls.Add(Me.lblTitle)
        Me.PanelTool3.Location = New System.Drawing.Point(0, 28)
        Me.PanelTool3.Size = New System.Drawing.Size(574, 28)
        Me.PanelTool3.Name = "PanelTool3"
        Me.PanelTool3.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(4, 8)
        Me.lblTitle.Text = "タイトル"
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 5
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(52, 4)
        Me.txtTitle.MaxLength = 49
        Me.txtTitle.Size = New System.Drawing.Size(296, 19)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.TabIndex = 6
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Location = New System.Drawing.Point(364, 8)
        Me.lblData.Text = "現在のデータ数 ："
        Me.lblData.Name = "lblData"
        Me.lblData.TabIndex = 7
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(460, 8)
        Me.lblCount.Text = "0"
        Me.lblCount.Name = "lblCount"
        Me.lblCount.TabIndex = 8
        '
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Location = New System.Drawing.Point(4, 60)
        Me.TabInp.Size = New System.Drawing.Size(370, 384)
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Name = "TabInp"
        Me.TabInp.TabIndex = 9
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupBox4)
        Me.TabPageInp1.Controls.Add(Me.GroupBox3)
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInp1.Size = New System.Drawing.Size(362, 358)
        Me.TabPageInp1.Text = "鉄骨・ベースプレート・応力"
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.TabIndex = 10
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.GroupBox8)
        Me.TabPageInp2.Controls.Add(Me.GroupBox7)
        Me.TabPageInp2.Controls.Add(Me.GroupBox6)
        Me.TabPageInp2.Controls.Add(Me.GroupBox5)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInp2.Size = New System.Drawing.Size(362, 358)
        Me.TabPageInp2.Text = "根巻き柱"
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.TabIndex = 11
        Me.TabPageInp2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDati12)
        Me.GroupBox1.Controls.Add(Me.LabelSD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtDati0)
        Me.GroupBox1.Controls.Add(Me.LabelSB)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(172, 70)
        Me.GroupBox1.Text = "鉄骨"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 12
        '
        'LabelSB
        '
        Me.LabelSB.AutoSize = True
        Me.LabelSB.Location = New System.Drawing.Point(12, 21)
        Me.LabelSB.Text = "B"
        Me.LabelSB.Name = "LabelSB"
        Me.LabelSB.TabIndex = 13
        '
        'txtDati0
        '
        Me.txtDati0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati0.Location = New System.Drawing.Point(60, 18)
        Me.txtDati0.Size = New System.Drawing.Size(54, 19)
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(118, 21)
        Me.Label1.Text = "mm"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 15
        '
        'LabelSD
        '
        Me.LabelSD.AutoSize = True
        Me.LabelSD.Location = New System.Drawing.Point(12, 45)
        Me.LabelSD.Text = "D"
        Me.LabelSD.Name = "LabelSD"
        Me.LabelSD.TabIndex = 16
        '
        'txtDati12
        '
        Me.txtDati12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati12.Location = New System.Drawing.Point(60, 42)
        Me.txtDati12.Size = New System.Drawing.Size(54, 19)
        Me.txtDati12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati12.Name = "txtDati12"
        Me.txtDati12.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(118, 45)
        Me.Label2.Text = "mm"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 18
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtDati13)
        Me.GroupBox2.Controls.Add(Me.LabelPD)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtDati2)
        Me.GroupBox2.Controls.Add(Me.LabelPB)
        Me.GroupBox2.Location = New System.Drawing.Point(182, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(172, 70)
        Me.GroupBox2.Text = "ベースプレート"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 19
        '
        'LabelPB
        '
        Me.LabelPB.AutoSize = True
        Me.LabelPB.Location = New System.Drawing.Point(12, 21)
        Me.LabelPB.Text = "B"
        Me.LabelPB.Name = "LabelPB"
        Me.LabelPB.TabIndex = 20
        '
        'txtDati2
        '
        Me.txtDati2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati2.Location = New System.Drawing.Point(60, 18)
        Me.txtDati2.Size = New System.Drawing.Size(54, 19)
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(118, 21)
        Me.Label3.Text = "mm"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 22
        '
        'LabelPD
        '
        Me.LabelPD.AutoSize = True
        Me.LabelPD.Location = New System.Drawing.Point(12, 45)
        Me.LabelPD.Text = "D"
        Me.LabelPD.Name = "LabelPD"
        Me.LabelPD.TabIndex = 23
        '
        'txtDati13
        '
        Me.txtDati13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati13.Location = New System.Drawing.Point(60, 42)
        Me.txtDati13.Size = New System.Drawing.Size(54, 19)
        Me.txtDati13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati13.Name = "txtDati13"
        Me.txtDati13.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(118, 45)
        Me.Label4.Text = "mm"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 25
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtDatf7)
        Me.GroupBox3.Controls.Add(Me.LabelBoltF)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtDati4)
        Me.GroupBox3.Controls.Add(Me.LabelBoltD)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtDati14)
        Me.GroupBox3.Controls.Add(Me.LabelBoltN)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 80)
        Me.GroupBox3.Size = New System.Drawing.Size(350, 94)
        Me.GroupBox3.Text = "アンカーボルト"
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 26
        '
        'LabelBoltN
        '
        Me.LabelBoltN.AutoSize = True
        Me.LabelBoltN.Location = New System.Drawing.Point(12, 21)
        Me.LabelBoltN.Text = "本数"
        Me.LabelBoltN.Name = "LabelBoltN"
        Me.LabelBoltN.TabIndex = 27
        '
        'txtDati14
        '
        Me.txtDati14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati14.Location = New System.Drawing.Point(120, 18)
        Me.txtDati14.Size = New System.Drawing.Size(54, 19)
        Me.txtDati14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati14.Name = "txtDati14"
        Me.txtDati14.TabIndex = 28
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(178, 21)
        Me.Label5.Text = "本"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 29
        '
        'LabelBoltD
        '
        Me.LabelBoltD.AutoSize = True
        Me.LabelBoltD.Location = New System.Drawing.Point(12, 45)
        Me.LabelBoltD.Text = "径"
        Me.LabelBoltD.Name = "LabelBoltD"
        Me.LabelBoltD.TabIndex = 30
        '
        'txtDati4
        '
        Me.txtDati4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati4.Location = New System.Drawing.Point(120, 42)
        Me.txtDati4.Size = New System.Drawing.Size(54, 19)
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(178, 45)
        Me.Label6.Text = "mm"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 32
        '
        'LabelBoltF
        '
        Me.LabelBoltF.AutoSize = True
        Me.LabelBoltF.Location = New System.Drawing.Point(12, 69)
        Me.LabelBoltF.Text = "材料の F"
        Me.LabelBoltF.Name = "LabelBoltF"
        Me.LabelBoltF.TabIndex = 33
        '
        'txtDatf7
        '
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(120, 66)
        Me.txtDatf7.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.TabIndex = 34
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(178, 69)
        Me.Label7.Text = "N/mm2"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 35
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtDatf5)
        Me.GroupBox4.Controls.Add(Me.LabelL)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtDatf4)
        Me.GroupBox4.Controls.Add(Me.LabelQ)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtDatf3)
        Me.GroupBox4.Controls.Add(Me.LabelM)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtDatf10)
        Me.GroupBox4.Controls.Add(Me.LabelNE)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtDatf2)
        Me.GroupBox4.Controls.Add(Me.LabelNL)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 180)
        Me.GroupBox4.Size = New System.Drawing.Size(350, 142)
        Me.GroupBox4.Text = "設計応力"
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabIndex = 36
        '
        'LabelNL
        '
        Me.LabelNL.AutoSize = True
        Me.LabelNL.Location = New System.Drawing.Point(12, 21)
        Me.LabelNL.Text = "長期軸力 NL"
        Me.LabelNL.Name = "LabelNL"
        Me.LabelNL.TabIndex = 37
        '
        'txtDatf2
        '
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(120, 18)
        Me.txtDatf2.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.TabIndex = 38
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(178, 21)
        Me.Label8.Text = "kN"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 39
        '
        'LabelNE
        '
        Me.LabelNE.AutoSize = True
        Me.LabelNE.Location = New System.Drawing.Point(12, 45)
        Me.LabelNE.Text = "地震時軸力 NE"
        Me.LabelNE.Name = "LabelNE"
        Me.LabelNE.TabIndex = 40
        '
        'txtDatf10
        '
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(120, 42)
        Me.txtDatf10.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.TabIndex = 41
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(178, 45)
        Me.Label9.Text = "kN"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 42
        '
        'LabelM
        '
        Me.LabelM.AutoSize = True
        Me.LabelM.Location = New System.Drawing.Point(12, 69)
        Me.LabelM.Text = "曲げ M"
        Me.LabelM.Name = "LabelM"
        Me.LabelM.TabIndex = 43
        '
        'txtDatf3
        '
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(120, 66)
        Me.txtDatf3.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.TabIndex = 44
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(178, 69)
        Me.Label10.Text = "kN･m"
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 45
        '
        'LabelQ
        '
        Me.LabelQ.AutoSize = True
        Me.LabelQ.Location = New System.Drawing.Point(12, 93)
        Me.LabelQ.Text = "せん断力 Q"
        Me.LabelQ.Name = "LabelQ"
        Me.LabelQ.TabIndex = 46
        '
        'txtDatf4
        '
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(120, 90)
        Me.txtDatf4.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.TabIndex = 47
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(178, 93)
        Me.Label11.Text = "kN"
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 48
        '
        'LabelL
        '
        Me.LabelL.AutoSize = True
        Me.LabelL.Location = New System.Drawing.Point(12, 117)
        Me.LabelL.Text = "反曲点高さ"
        Me.LabelL.Name = "LabelL"
        Me.LabelL.TabIndex = 49
        '
        'txtDatf5
        '
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(120, 114)
        Me.txtDatf5.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.TabIndex = 50
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(178, 117)
        Me.Label12.Text = "m"
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 51
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.txtDatf8)
        Me.GroupBox5.Controls.Add(Me.LabelDt)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtDatf1)
        Me.GroupBox5.Controls.Add(Me.LabelH)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.txtDatf11)
        Me.GroupBox5.Controls.Add(Me.LabelD)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.txtDatf0)
        Me.GroupBox5.Controls.Add(Me.LabelB)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.txtDatf9)
        Me.GroupBox5.Controls.Add(Me.LabelFc)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(350, 142)
        Me.GroupBox5.Text = "根巻き柱"
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabIndex = 52
        '
        'LabelFc
        '
        Me.LabelFc.AutoSize = True
        Me.LabelFc.Location = New System.Drawing.Point(12, 21)
        Me.LabelFc.Text = "コンクリート Fc"
        Me.LabelFc.Name = "LabelFc"
        Me.LabelFc.TabIndex = 53
        '
        'txtDatf9
        '
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(120, 18)
        Me.txtDatf9.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.TabIndex = 54
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(178, 21)
        Me.Label13.Text = "N/mm2"
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 55
        '
        'LabelB
        '
        Me.LabelB.AutoSize = True
        Me.LabelB.Location = New System.Drawing.Point(12, 45)
        Me.LabelB.Text = "幅 B"
        Me.LabelB.Name = "LabelB"
        Me.LabelB.TabIndex = 56
        '
        'txtDatf0
        '
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(120, 42)
        Me.txtDatf0.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.TabIndex = 57
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(178, 45)
        Me.Label14.Text = "mm"
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 58
        '
        'LabelD
        '
        Me.LabelD.AutoSize = True
        Me.LabelD.Location = New System.Drawing.Point(12, 69)
        Me.LabelD.Text = "せい D"
        Me.LabelD.Name = "LabelD"
        Me.LabelD.TabIndex = 59
        '
        'txtDatf11
        '
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(120, 66)
        Me.txtDatf11.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.TabIndex = 60
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(178, 69)
        Me.Label15.Text = "mm"
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 61
        '
        'LabelH
        '
        Me.LabelH.AutoSize = True
        Me.LabelH.Location = New System.Drawing.Point(12, 93)
        Me.LabelH.Text = "高さ H"
        Me.LabelH.Name = "LabelH"
        Me.LabelH.TabIndex = 62
        '
        'txtDatf1
        '
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(120, 90)
        Me.txtDatf1.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.TabIndex = 63
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(178, 93)
        Me.Label16.Text = "mm"
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 64
        '
        'LabelDt
        '
        Me.LabelDt.AutoSize = True
        Me.LabelDt.Location = New System.Drawing.Point(12, 117)
        Me.LabelDt.Text = "dt"
        Me.LabelDt.Name = "LabelDt"
        Me.LabelDt.TabIndex = 65
        '
        'txtDatf8
        '
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(120, 114)
        Me.txtDatf8.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.TabIndex = 66
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(178, 117)
        Me.Label17.Text = "mm"
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 67
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cboDati9)
        Me.GroupBox6.Controls.Add(Me.LabelBarMat)
        Me.GroupBox6.Controls.Add(Me.cboDati7)
        Me.GroupBox6.Controls.Add(Me.LabelBar)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.txtDati5)
        Me.GroupBox6.Controls.Add(Me.LabelBarN)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 150)
        Me.GroupBox6.Size = New System.Drawing.Size(172, 94)
        Me.GroupBox6.Text = "主筋"
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabIndex = 68
        '
        'LabelBarN
        '
        Me.LabelBarN.AutoSize = True
        Me.LabelBarN.Location = New System.Drawing.Point(12, 21)
        Me.LabelBarN.Text = "本数"
        Me.LabelBarN.Name = "LabelBarN"
        Me.LabelBarN.TabIndex = 69
        '
        'txtDati5
        '
        Me.txtDati5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati5.Location = New System.Drawing.Point(60, 18)
        Me.txtDati5.Size = New System.Drawing.Size(54, 19)
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.TabIndex = 70
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(118, 21)
        Me.Label18.Text = "本"
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 71
        '
        'LabelBar
        '
        Me.LabelBar.AutoSize = True
        Me.LabelBar.Location = New System.Drawing.Point(12, 45)
        Me.LabelBar.Text = "径"
        Me.LabelBar.Name = "LabelBar"
        Me.LabelBar.TabIndex = 72
        '
        'cboDati7
        '
        Me.cboDati7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDati7.Items.AddRange(New Object() {"D10", "D13", "D16", "D19", "D22", "D25", "D29", "D32", "D35", "D38", "D41"})
        Me.cboDati7.Location = New System.Drawing.Point(60, 42)
        Me.cboDati7.Size = New System.Drawing.Size(70, 20)
        Me.cboDati7.Name = "cboDati7"
        Me.cboDati7.TabIndex = 73
        '
        'LabelBarMat
        '
        Me.LabelBarMat.AutoSize = True
        Me.LabelBarMat.Location = New System.Drawing.Point(12, 69)
        Me.LabelBarMat.Text = "材料"
        Me.LabelBarMat.Name = "LabelBarMat"
        Me.LabelBarMat.TabIndex = 74
        '
        'cboDati9
        '
        Me.cboDati9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDati9.Items.AddRange(New Object() {"SD295", "SD345", "SD390"})
        Me.cboDati9.Location = New System.Drawing.Point(60, 66)
        Me.cboDati9.Size = New System.Drawing.Size(70, 20)
        Me.cboDati9.Name = "cboDati9"
        Me.cboDati9.TabIndex = 75
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cboDati10)
        Me.GroupBox7.Controls.Add(Me.LabelHoopMat)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.txtDati6)
        Me.GroupBox7.Controls.Add(Me.LabelPitch)
        Me.GroupBox7.Controls.Add(Me.cboDati8)
        Me.GroupBox7.Controls.Add(Me.LabelHoop)
        Me.GroupBox7.Location = New System.Drawing.Point(182, 150)
        Me.GroupBox7.Size = New System.Drawing.Size(172, 94)
        Me.GroupBox7.Text = "帯筋"
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabIndex = 76
        '
        'LabelHoop
        '
        Me.LabelHoop.AutoSize = True
        Me.LabelHoop.Location = New System.Drawing.Point(12, 21)
        Me.LabelHoop.Text = "径"
        Me.LabelHoop.Name = "LabelHoop"
        Me.LabelHoop.TabIndex = 77
        '
        'cboDati8
        '
        Me.cboDati8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDati8.Items.AddRange(New Object() {"D10", "D13", "D16", "D19", "D22", "D25", "D29", "D32", "D35", "D38", "D41"})
        Me.cboDati8.Location = New System.Drawing.Point(60, 18)
        Me.cboDati8.Size = New System.Drawing.Size(70, 20)
        Me.cboDati8.Name = "cboDati8"
        Me.cboDati8.TabIndex = 78
        '
        'LabelPitch
        '
        Me.LabelPitch.AutoSize = True
        Me.LabelPitch.Location = New System.Drawing.Point(12, 45)
        Me.LabelPitch.Text = "間隔 @"
        Me.LabelPitch.Name = "LabelPitch"
        Me.LabelPitch.TabIndex = 79
        '
        'txtDati6
        '
        Me.txtDati6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati6.Location = New System.Drawing.Point(60, 42)
        Me.txtDati6.Size = New System.Drawing.Size(54, 19)
        Me.txtDati6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati6.Name = "txtDati6"
        Me.txtDati6.TabIndex = 80
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(118, 45)
        Me.Label19.Text = "mm"
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 81
        '
        'LabelHoopMat
        '
        Me.LabelHoopMat.AutoSize = True
        Me.LabelHoopMat.Location = New System.Drawing.Point(12, 69)
        Me.LabelHoopMat.Text = "材料"
        Me.LabelHoopMat.Name = "LabelHoopMat"
        Me.LabelHoopMat.TabIndex = 82
        '
        'cboDati10
        '
        Me.cboDati10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDati10.Items.AddRange(New Object() {"SD295", "SD345", "SD390"})
        Me.cboDati10.Location = New System.Drawing.Point(60, 66)
        Me.cboDati10.Size = New System.Drawing.Size(70, 20)
        Me.cboDati10.Name = "cboDati10"
        Me.cboDati10.TabIndex = 83
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.radShear1)
        Me.GroupBox8.Controls.Add(Me.radShear0)
        Me.GroupBox8.Location = New System.Drawing.Point(4, 250)
        Me.GroupBox8.Size = New System.Drawing.Size(350, 66)
        Me.GroupBox8.Text = "ベースプレート下面のせん断耐力"
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabIndex = 84
        '
        'radShear0
        '
        Me.radShear0.Location = New System.Drawing.Point(12, 18)
        Me.radShear0.Size = New System.Drawing.Size(300, 20)
        Me.radShear0.Text = "下面の摩擦 (0.4N)"
        Me.radShear0.Name = "radShear0"
        Me.radShear0.TabIndex = 85
        '
        'radShear1
        '
        Me.radShear1.Location = New System.Drawing.Point(12, 40)
        Me.radShear1.Size = New System.Drawing.Size(300, 20)
        Me.radShear1.Text = "根巻き部分のせん断抵抗"
        Me.radShear1.Name = "radShear1"
        Me.radShear1.TabIndex = 86
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(378, 60)
        Me.TabResult.Size = New System.Drawing.Size(192, 384)
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Name = "TabResult"
        Me.TabResult.TabIndex = 87
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 22)
        Me.TabPageResult.Size = New System.Drawing.Size(184, 358)
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.TabIndex = 88
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(4, 4)
        Me.btnCalc.Size = New System.Drawing.Size(80, 26)
        Me.btnCalc.Text = "計算"
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.TabIndex = 89
        '
        'PanelResult1
        '
        Me.PanelResult1.Controls.Add(Me.lblResf7)
        Me.PanelResult1.Controls.Add(Me.Label27)
        Me.PanelResult1.Controls.Add(Me.lblResf6)
        Me.PanelResult1.Controls.Add(Me.Label26)
        Me.PanelResult1.Controls.Add(Me.lblResf5)
        Me.PanelResult1.Controls.Add(Me.Label25)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.Label24)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.Label23)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.Label22)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.Label21)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.Label20)
        Me.PanelResult1.Location = New System.Drawing.Point(4, 36)
        Me.PanelResult1.Size = New System.Drawing.Size(176, 180)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.TabIndex = 90
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(2, 4)
        Me.Label20.Text = "σc/fc"
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 91
        '
        'lblResf0
        '
        Me.lblResf0.Location = New System.Drawing.Point(112, 4)
        Me.lblResf0.Size = New System.Drawing.Size(60, 14)
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.TabIndex = 92
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(2, 24)
        Me.Label21.Text = "σt/ft"
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 93
        '
        'lblResf1
        '
        Me.lblResf1.Location = New System.Drawing.Point(112, 24)
        Me.lblResf1.Size = New System.Drawing.Size(60, 14)
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.TabIndex = 94
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(2, 44)
        Me.Label22.Text = "必要 at (mm2)"
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 95
        '
        'lblResf2
        '
        Me.lblResf2.Location = New System.Drawing.Point(112, 44)
        Me.lblResf2.Size = New System.Drawing.Size(60, 14)
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.TabIndex = 96
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(2, 64)
        Me.Label23.Text = "at (mm2)"
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 97
        '
        'lblResf3
        '
        Me.lblResf3.Location = New System.Drawing.Point(112, 64)
        Me.lblResf3.Size = New System.Drawing.Size(60, 14)
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.TabIndex = 98
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(2, 84)
        Me.Label24.Text = "Qa (kN)"
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 99
        '
        'lblResf4
        '
        Me.lblResf4.Location = New System.Drawing.Point(112, 84)
        Me.lblResf4.Size = New System.Drawing.Size(60, 14)
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.TabIndex = 100
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(2, 104)
        Me.Label25.Text = "rQ (kN)"
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 101
        '
        'lblResf5
        '
        Me.lblResf5.Location = New System.Drawing.Point(112, 104)
        Me.lblResf5.Size = New System.Drawing.Size(60, 14)
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.TabIndex = 102
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(2, 124)
        Me.Label26.Text = "下面のせん断力 (kN)"
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 103
        '
        'lblResf6
        '
        Me.lblResf6.Location = New System.Drawing.Point(112, 124)
        Me.lblResf6.Size = New System.Drawing.Size(60, 14)
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.TabIndex = 104
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(2, 144)
        Me.Label27.Text = "せん断耐力 (kN)"
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 105
        '
        'lblResf7
        '
        Me.lblResf7.Location = New System.Drawing.Point(112, 144)
        Me.lblResf7.Size = New System.Drawing.Size(60, 14)
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.TabIndex = 106
        '
        'frmBase_n
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(574, 448)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBase_n"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "根巻き柱脚の設計（新規）"
        Me.PanelResult1.ResumeLayout(False)
        Me.PanelResult1.PerformLayout()
        Me.TabPageResult.ResumeLayout(False)
        Me.TabPageResult.PerformLayout()
        Me.TabResult.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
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
        Me.TabPageInp1.ResumeLayout(False)
        Me.TabPageInp1.PerformLayout()
        Me.TabInp.ResumeLayout(False)
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
