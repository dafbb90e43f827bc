Partial Public Class frmBase_s
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase_s))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgTool2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListBase1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListBase2 = New System.Windows.Forms.ImageList(Me.components)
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
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cboShape = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblSection0 = New System.Windows.Forms.Label
        Me.txtAddi0 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblSection1 = New System.Windows.Forms.Label
        Me.txtAddi1 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblSection2 = New System.Windows.Forms.Label
        Me.txtAddi2 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblSection3 = New System.Windows.Forms.Label
        Me.txtAddi3 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblSection4 = New System.Windows.Forms.Label
        Me.txtAddi4 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.LabelCase1 = New System.Windows.Forms.Label
        Me.LabelCase2 = New System.Windows.Forms.Label
        Me.LabelNL = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.LabelNE = New System.Windows.Forms.Label
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.LabelNE2 = New System.Windows.Forms.Label
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.LabelMS = New System.Windows.Forms.Label
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.LabelMS2 = New System.Windows.Forms.Label
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.LabelQS = New System.Windows.Forms.Label
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.LabelQS2 = New System.Windows.Forms.Label
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LabelBoltD = New System.Windows.Forms.Label
        Me.txtDati2 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.LabelBoltL = New System.Windows.Forms.Label
        Me.txtAddi5 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelT = New System.Windows.Forms.Label
        Me.txtDati3 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.LabelD = New System.Windows.Forms.Label
        Me.txtDati4 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.LabelB = New System.Windows.Forms.Label
        Me.txtDati5 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelA = New System.Windows.Forms.Label
        Me.txtDati6 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabelG = New System.Windows.Forms.Label
        Me.txtDati7 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.LabelRib = New System.Windows.Forms.Label
        Me.chkRib = New System.Windows.Forms.CheckBox
        Me.LabelRibT = New System.Windows.Forms.Label
        Me.txtDati8 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelRibH = New System.Windows.Forms.Label
        Me.txtDati9 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radSvi10 = New System.Windows.Forms.RadioButton
        Me.radSvi11 = New System.Windows.Forms.RadioButton
        Me.LabelFs = New System.Windows.Forms.Label
        Me.txtSvf10 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkFs = New System.Windows.Forms.CheckBox
        Me.chkFt = New System.Windows.Forms.CheckBox
        Me.radSvi12 = New System.Windows.Forms.RadioButton
        Me.LabelConB = New System.Windows.Forms.Label
        Me.txtSvf11 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.LabelConD = New System.Windows.Forms.Label
        Me.txtSvf12 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkHoyu = New System.Windows.Forms.CheckBox
        Me.LabelGamma = New System.Windows.Forms.Label
        Me.txtSvf13 = New System.Windows.Forms.TextBox
        Me.chkBolt = New System.Windows.Forms.CheckBox
        Me.chkAlpha = New System.Windows.Forms.CheckBox
        Me.LabelAlpha = New System.Windows.Forms.Label
        Me.txtSvf14 = New System.Windows.Forms.TextBox
        Me.LabelBolt = New System.Windows.Forms.Label
        Me.txtSvf15 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtFc = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboMat = New System.Windows.Forms.ComboBox
        Me.picShape = New System.Windows.Forms.PictureBox
        Me.radPic0 = New System.Windows.Forms.RadioButton
        Me.radPic1 = New System.Windows.Forms.RadioButton
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.btnCalc = New System.Windows.Forms.Button
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.lblResf2_0 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf2_1 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf2_2 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf2_3 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf2_4 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.PanelResult2 = New System.Windows.Forms.Panel
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf2_5 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf2_6 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf2_7 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.lblResf2_8 = New System.Windows.Forms.Label
        Me.PanelResult3 = New System.Windows.Forms.Panel
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf2_9 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf2_10 = New System.Windows.Forms.Label
        Me.lblResf18 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.lblResf2_11 = New System.Windows.Forms.Label
        Me.lblResf19 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.lblResf2_12 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf2_13 = New System.Windows.Forms.Label
        Me.lblResf20 = New System.Windows.Forms.Label
        Me.PanelResult4 = New System.Windows.Forms.Panel
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.lblResf2_14 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.lblResf2_15 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.lblResf16 = New System.Windows.Forms.Label
        Me.lblResf2_16 = New System.Windows.Forms.Label
        Me.PanelResult5 = New System.Windows.Forms.Panel
        Me.Label56 = New System.Windows.Forms.Label
        Me.lblResf17 = New System.Windows.Forms.Label
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.TabPageInp3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.PanelResult2.SuspendLayout()
        Me.PanelResult3.SuspendLayout()
        Me.PanelResult4.SuspendLayout()
        Me.PanelResult5.SuspendLayout()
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
        'ImageListBase1
        '
        Me.ImageListBase1.ImageStream = CType(resources.GetObject("ImageListBase1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBase1.ImageSize = New System.Drawing.Size(56, 40)
        Me.ImageListBase1.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageListBase1.Images.SetKeyName(0, "Shape0.bmp")
        Me.ImageListBase1.Images.SetKeyName(1, "Shape1.bmp")
        Me.ImageListBase1.Images.SetKeyName(2, "Shape2.bmp")
        Me.ImageListBase1.Images.SetKeyName(3, "Shape3.bmp")
        Me.ImageListBase1.Images.SetKeyName(4, "Shape4.bmp")
        Me.ImageListBase1.Images.SetKeyName(5, "Shape5.bmp")
        '
        'ImageListBase2
        '
        Me.ImageListBase2.ImageStream = CType(resources.GetObject("ImageListBase2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBase2.ImageSize = New System.Drawing.Size(200, 160)
        Me.ImageListBase2.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageListBase2.Images.SetKeyName(0, "Plan0.bmp")
        Me.ImageListBase2.Images.SetKeyName(1, "Plan1.bmp")
        Me.ImageListBase2.Images.SetKeyName(2, "Plan2.bmp")
        Me.ImageListBase2.Images.SetKeyName(3, "Plan3.bmp")
        Me.ImageListBase2.Images.SetKeyName(4, "Plan4.bmp")
        Me.ImageListBase2.Images.SetKeyName(5, "Plan5.bmp")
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
        Me.PanelTool2.Size = New System.Drawing.Size(598, 28)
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
        Me.ToolBar2.Size = New System.Drawing.Size(598, 28)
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
        Me.PanelTool3.Size = New System.Drawing.Size(750, 28)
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
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Location = New System.Drawing.Point(4, 60)
        Me.TabInp.Size = New System.Drawing.Size(436, 446)
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Name = "TabInp"
        Me.TabInp.TabIndex = 9
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupBox5)
        Me.TabPageInp1.Controls.Add(Me.GroupBox4)
        Me.TabPageInp1.Controls.Add(Me.GroupBox3)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInp1.Size = New System.Drawing.Size(428, 420)
        Me.TabPageInp1.Text = "形状・応力"
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.TabIndex = 10
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.GroupBox2)
        Me.TabPageInp2.Controls.Add(Me.GroupBox1)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInp2.Size = New System.Drawing.Size(428, 420)
        Me.TabPageInp2.Text = "せん断・終局耐力"
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.TabIndex = 11
        Me.TabPageInp2.UseVisualStyleBackColor = True
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.radPic1)
        Me.TabPageInp3.Controls.Add(Me.radPic0)
        Me.TabPageInp3.Controls.Add(Me.picShape)
        Me.TabPageInp3.Controls.Add(Me.cboMat)
        Me.TabPageInp3.Controls.Add(Me.Label20)
        Me.TabPageInp3.Controls.Add(Me.Label31)
        Me.TabPageInp3.Controls.Add(Me.txtFc)
        Me.TabPageInp3.Controls.Add(Me.Label32)
        Me.TabPageInp3.Controls.Add(Me.Label7)
        Me.TabPageInp3.Controls.Add(Me.txtDatf1)
        Me.TabPageInp3.Controls.Add(Me.Label22)
        Me.TabPageInp3.Controls.Add(Me.Label21)
        Me.TabPageInp3.Controls.Add(Me.txtDatf0)
        Me.TabPageInp3.Controls.Add(Me.Label13)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInp3.Size = New System.Drawing.Size(428, 420)
        Me.TabPageInp3.Text = "材料・図"
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.TabIndex = 12
        Me.TabPageInp3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtAddi4)
        Me.GroupBox3.Controls.Add(Me.lblSection4)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtAddi3)
        Me.GroupBox3.Controls.Add(Me.lblSection3)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.txtAddi2)
        Me.GroupBox3.Controls.Add(Me.lblSection2)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.txtAddi1)
        Me.GroupBox3.Controls.Add(Me.lblSection1)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.txtAddi0)
        Me.GroupBox3.Controls.Add(Me.lblSection0)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.cboShape)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(206, 204)
        Me.GroupBox3.Text = "柱"
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 13
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 18)
        Me.Label23.Text = "形状"
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 14
        '
        'cboShape
        '
        Me.cboShape.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape.ItemHeight = 40
        Me.cboShape.Items.AddRange(New Object() {"H形鋼 引張側2本", "H形鋼 引張側3本", "H形鋼 引張側4本", "□形鋼管 引張側2本", "□形鋼管 引張側3本", "□形鋼管 引張側4本"})
        Me.cboShape.Location = New System.Drawing.Point(8, 34)
        Me.cboShape.Size = New System.Drawing.Size(190, 46)
        Me.cboShape.Name = "cboShape"
        Me.cboShape.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 90)
        Me.Label9.Text = "断面寸法"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 16
        '
        'lblSection0
        '
        Me.lblSection0.AutoSize = True
        Me.lblSection0.Location = New System.Drawing.Point(24, 109)
        Me.lblSection0.Text = "sd"
        Me.lblSection0.Name = "lblSection0"
        Me.lblSection0.TabIndex = 17
        '
        'txtAddi0
        '
        Me.txtAddi0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddi0.Location = New System.Drawing.Point(60, 106)
        Me.txtAddi0.Size = New System.Drawing.Size(54, 17)
        Me.txtAddi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAddi0.Name = "txtAddi0"
        Me.txtAddi0.TabIndex = 18
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(118, 109)
        Me.Label26.Text = "mm"
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 19
        '
        'lblSection1
        '
        Me.lblSection1.AutoSize = True
        Me.lblSection1.Location = New System.Drawing.Point(24, 127)
        Me.lblSection1.Text = "sb"
        Me.lblSection1.Name = "lblSection1"
        Me.lblSection1.TabIndex = 20
        '
        'txtAddi1
        '
        Me.txtAddi1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddi1.Location = New System.Drawing.Point(60, 124)
        Me.txtAddi1.Size = New System.Drawing.Size(54, 17)
        Me.txtAddi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAddi1.Name = "txtAddi1"
        Me.txtAddi1.TabIndex = 21
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(118, 127)
        Me.Label27.Text = "mm"
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 22
        '
        'lblSection2
        '
        Me.lblSection2.AutoSize = True
        Me.lblSection2.Location = New System.Drawing.Point(24, 145)
        Me.lblSection2.Text = "tw"
        Me.lblSection2.Name = "lblSection2"
        Me.lblSection2.TabIndex = 23
        '
        'txtAddi2
        '
        Me.txtAddi2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddi2.Location = New System.Drawing.Point(60, 142)
        Me.txtAddi2.Size = New System.Drawing.Size(54, 17)
        Me.txtAddi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAddi2.Name = "txtAddi2"
        Me.txtAddi2.TabIndex = 24
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(118, 145)
        Me.Label28.Text = "mm"
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 25
        '
        'lblSection3
        '
        Me.lblSection3.AutoSize = True
        Me.lblSection3.Location = New System.Drawing.Point(24, 163)
        Me.lblSection3.Text = "tf"
        Me.lblSection3.Name = "lblSection3"
        Me.lblSection3.TabIndex = 26
        '
        'txtAddi3
        '
        Me.txtAddi3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddi3.Location = New System.Drawing.Point(60, 160)
        Me.txtAddi3.Size = New System.Drawing.Size(54, 17)
        Me.txtAddi3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAddi3.Name = "txtAddi3"
        Me.txtAddi3.TabIndex = 27
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(118, 163)
        Me.Label29.Text = "mm"
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 28
        '
        'lblSection4
        '
        Me.lblSection4.AutoSize = True
        Me.lblSection4.Location = New System.Drawing.Point(24, 181)
        Me.lblSection4.Text = "r"
        Me.lblSection4.Name = "lblSection4"
        Me.lblSection4.TabIndex = 29
        '
        'txtAddi4
        '
        Me.txtAddi4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddi4.Location = New System.Drawing.Point(60, 178)
        Me.txtAddi4.Size = New System.Drawing.Size(54, 17)
        Me.txtAddi4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAddi4.Name = "txtAddi4"
        Me.txtAddi4.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(118, 181)
        Me.Label1.Text = "mm"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 31
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelInfo)
        Me.GroupBox4.Controls.Add(Me.txtDatf8)
        Me.GroupBox4.Controls.Add(Me.LabelQS2)
        Me.GroupBox4.Controls.Add(Me.txtDatf4)
        Me.GroupBox4.Controls.Add(Me.LabelQS)
        Me.GroupBox4.Controls.Add(Me.Label58)
        Me.GroupBox4.Controls.Add(Me.txtDatf7)
        Me.GroupBox4.Controls.Add(Me.LabelMS2)
        Me.GroupBox4.Controls.Add(Me.txtDatf3)
        Me.GroupBox4.Controls.Add(Me.LabelMS)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.txtDatf6)
        Me.GroupBox4.Controls.Add(Me.LabelNE2)
        Me.GroupBox4.Controls.Add(Me.txtDatf5)
        Me.GroupBox4.Controls.Add(Me.LabelNE)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.txtDatf2)
        Me.GroupBox4.Controls.Add(Me.LabelNL)
        Me.GroupBox4.Controls.Add(Me.LabelCase2)
        Me.GroupBox4.Controls.Add(Me.LabelCase1)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 212)
        Me.GroupBox4.Size = New System.Drawing.Size(206, 134)
        Me.GroupBox4.Text = "設計応力"
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabIndex = 32
        '
        'LabelCase1
        '
        Me.LabelCase1.AutoSize = True
        Me.LabelCase1.Location = New System.Drawing.Point(36, 16)
        Me.LabelCase1.Text = "条件1"
        Me.LabelCase1.Name = "LabelCase1"
        Me.LabelCase1.TabIndex = 33
        '
        'LabelCase2
        '
        Me.LabelCase2.AutoSize = True
        Me.LabelCase2.Location = New System.Drawing.Point(124, 16)
        Me.LabelCase2.Text = "条件2"
        Me.LabelCase2.Name = "LabelCase2"
        Me.LabelCase2.TabIndex = 34
        '
        'LabelNL
        '
        Me.LabelNL.AutoSize = True
        Me.LabelNL.Location = New System.Drawing.Point(6, 35)
        Me.LabelNL.Text = "NL"
        Me.LabelNL.Name = "LabelNL"
        Me.LabelNL.TabIndex = 35
        '
        'txtDatf2
        '
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(30, 32)
        Me.txtDatf2.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.TabIndex = 36
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(170, 35)
        Me.Label16.Text = "kN"
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 37
        '
        'LabelNE
        '
        Me.LabelNE.AutoSize = True
        Me.LabelNE.Location = New System.Drawing.Point(6, 59)
        Me.LabelNE.Text = "NE"
        Me.LabelNE.Name = "LabelNE"
        Me.LabelNE.TabIndex = 38
        '
        'txtDatf5
        '
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(30, 56)
        Me.txtDatf5.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.TabIndex = 39
        '
        'LabelNE2
        '
        Me.LabelNE2.AutoSize = True
        Me.LabelNE2.Location = New System.Drawing.Point(88, 59)
        Me.LabelNE2.Text = "NE"
        Me.LabelNE2.Name = "LabelNE2"
        Me.LabelNE2.TabIndex = 40
        '
        'txtDatf6
        '
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(114, 56)
        Me.txtDatf6.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.TabIndex = 41
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(170, 59)
        Me.Label17.Text = "kN"
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 42
        '
        'LabelMS
        '
        Me.LabelMS.AutoSize = True
        Me.LabelMS.Location = New System.Drawing.Point(6, 83)
        Me.LabelMS.Text = "MS"
        Me.LabelMS.Name = "LabelMS"
        Me.LabelMS.TabIndex = 43
        '
        'txtDatf3
        '
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(30, 80)
        Me.txtDatf3.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.TabIndex = 44
        '
        'LabelMS2
        '
        Me.LabelMS2.AutoSize = True
        Me.LabelMS2.Location = New System.Drawing.Point(88, 83)
        Me.LabelMS2.Text = "MS"
        Me.LabelMS2.Name = "LabelMS2"
        Me.LabelMS2.TabIndex = 45
        '
        'txtDatf7
        '
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(114, 80)
        Me.txtDatf7.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.TabIndex = 46
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(170, 83)
        Me.Label58.Text = "kN･m"
        Me.Label58.Name = "Label58"
        Me.Label58.TabIndex = 47
        '
        'LabelQS
        '
        Me.LabelQS.AutoSize = True
        Me.LabelQS.Location = New System.Drawing.Point(6, 107)
        Me.LabelQS.Text = "QS"
        Me.LabelQS.Name = "LabelQS"
        Me.LabelQS.TabIndex = 48
        '
        'txtDatf4
        '
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(30, 104)
        Me.txtDatf4.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.TabIndex = 49
        '
        'LabelQS2
        '
        Me.LabelQS2.AutoSize = True
        Me.LabelQS2.Location = New System.Drawing.Point(88, 107)
        Me.LabelQS2.Text = "QS"
        Me.LabelQS2.Name = "LabelQS2"
        Me.LabelQS2.TabIndex = 50
        '
        'txtDatf8
        '
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(114, 104)
        Me.txtDatf8.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.TabIndex = 51
        '
        'LabelInfo
        '
        Me.LabelInfo.AutoSize = True
        Me.LabelInfo.Location = New System.Drawing.Point(170, 107)
        Me.LabelInfo.Text = "kN"
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.TabIndex = 52
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.txtDati9)
        Me.GroupBox5.Controls.Add(Me.LabelRibH)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtDati8)
        Me.GroupBox5.Controls.Add(Me.LabelRibT)
        Me.GroupBox5.Controls.Add(Me.chkRib)
        Me.GroupBox5.Controls.Add(Me.LabelRib)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.txtDati7)
        Me.GroupBox5.Controls.Add(Me.LabelG)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.txtDati6)
        Me.GroupBox5.Controls.Add(Me.LabelA)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.txtDati5)
        Me.GroupBox5.Controls.Add(Me.LabelB)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.txtDati4)
        Me.GroupBox5.Controls.Add(Me.LabelD)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.txtDati3)
        Me.GroupBox5.Controls.Add(Me.LabelT)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txtAddi5)
        Me.GroupBox5.Controls.Add(Me.LabelBoltL)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.txtDati2)
        Me.GroupBox5.Controls.Add(Me.LabelBoltD)
        Me.GroupBox5.Location = New System.Drawing.Point(214, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(210, 272)
        Me.GroupBox5.Text = "ベースプレート・アンカーボルト"
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabIndex = 53
        '
        'LabelBoltD
        '
        Me.LabelBoltD.AutoSize = True
        Me.LabelBoltD.Location = New System.Drawing.Point(8, 23)
        Me.LabelBoltD.Text = "ボルト径"
        Me.LabelBoltD.Name = "LabelBoltD"
        Me.LabelBoltD.TabIndex = 54
        '
        'txtDati2
        '
        Me.txtDati2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati2.Location = New System.Drawing.Point(110, 20)
        Me.txtDati2.Size = New System.Drawing.Size(54, 19)
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.TabIndex = 55
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(168, 23)
        Me.Label19.Text = "mm"
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 56
        '
        'LabelBoltL
        '
        Me.LabelBoltL.AutoSize = True
        Me.LabelBoltL.Location = New System.Drawing.Point(8, 47)
        Me.LabelBoltL.Text = "ボルト長さ L"
        Me.LabelBoltL.Name = "LabelBoltL"
        Me.LabelBoltL.TabIndex = 57
        '
        'txtAddi5
        '
        Me.txtAddi5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddi5.Location = New System.Drawing.Point(110, 44)
        Me.txtAddi5.Size = New System.Drawing.Size(54, 19)
        Me.txtAddi5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAddi5.Name = "txtAddi5"
        Me.txtAddi5.TabIndex = 58
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(168, 47)
        Me.Label4.Text = "mm"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 59
        '
        'LabelT
        '
        Me.LabelT.AutoSize = True
        Me.LabelT.Location = New System.Drawing.Point(8, 71)
        Me.LabelT.Text = "板厚 t"
        Me.LabelT.Name = "LabelT"
        Me.LabelT.TabIndex = 60
        '
        'txtDati3
        '
        Me.txtDati3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati3.Location = New System.Drawing.Point(110, 68)
        Me.txtDati3.Size = New System.Drawing.Size(54, 19)
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.TabIndex = 61
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(168, 71)
        Me.Label11.Text = "mm"
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 62
        '
        'LabelD
        '
        Me.LabelD.AutoSize = True
        Me.LabelD.Location = New System.Drawing.Point(8, 95)
        Me.LabelD.Text = "せい D"
        Me.LabelD.Name = "LabelD"
        Me.LabelD.TabIndex = 63
        '
        'txtDati4
        '
        Me.txtDati4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati4.Location = New System.Drawing.Point(110, 92)
        Me.txtDati4.Size = New System.Drawing.Size(54, 19)
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.TabIndex = 64
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(168, 95)
        Me.Label8.Text = "mm"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 65
        '
        'LabelB
        '
        Me.LabelB.AutoSize = True
        Me.LabelB.Location = New System.Drawing.Point(8, 119)
        Me.LabelB.Text = "幅 B"
        Me.LabelB.Name = "LabelB"
        Me.LabelB.TabIndex = 66
        '
        'txtDati5
        '
        Me.txtDati5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati5.Location = New System.Drawing.Point(110, 116)
        Me.txtDati5.Size = New System.Drawing.Size(54, 19)
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.TabIndex = 67
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(168, 119)
        Me.Label2.Text = "mm"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 68
        '
        'LabelA
        '
        Me.LabelA.AutoSize = True
        Me.LabelA.Location = New System.Drawing.Point(8, 143)
        Me.LabelA.Text = "縁端距離 a"
        Me.LabelA.Name = "LabelA"
        Me.LabelA.TabIndex = 69
        '
        'txtDati6
        '
        Me.txtDati6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati6.Location = New System.Drawing.Point(110, 140)
        Me.txtDati6.Size = New System.Drawing.Size(54, 19)
        Me.txtDati6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati6.Name = "txtDati6"
        Me.txtDati6.TabIndex = 70
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(168, 143)
        Me.Label15.Text = "mm"
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 71
        '
        'LabelG
        '
        Me.LabelG.AutoSize = True
        Me.LabelG.Location = New System.Drawing.Point(8, 167)
        Me.LabelG.Text = "g"
        Me.LabelG.Name = "LabelG"
        Me.LabelG.TabIndex = 72
        '
        'txtDati7
        '
        Me.txtDati7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati7.Location = New System.Drawing.Point(110, 164)
        Me.txtDati7.Size = New System.Drawing.Size(54, 19)
        Me.txtDati7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati7.Name = "txtDati7"
        Me.txtDati7.TabIndex = 73
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(168, 167)
        Me.Label24.Text = "mm"
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 74
        '
        'LabelRib
        '
        Me.LabelRib.AutoSize = True
        Me.LabelRib.Location = New System.Drawing.Point(8, 195)
        Me.LabelRib.Text = "リブプレート"
        Me.LabelRib.Name = "LabelRib"
        Me.LabelRib.TabIndex = 75
        '
        'chkRib
        '
        Me.chkRib.Location = New System.Drawing.Point(110, 190)
        Me.chkRib.Size = New System.Drawing.Size(90, 20)
        Me.chkRib.Text = "設ける"
        Me.chkRib.Name = "chkRib"
        Me.chkRib.TabIndex = 76
        '
        'LabelRibT
        '
        Me.LabelRibT.AutoSize = True
        Me.LabelRibT.Location = New System.Drawing.Point(20, 217)
        Me.LabelRibT.Text = "板厚 t"
        Me.LabelRibT.Name = "LabelRibT"
        Me.LabelRibT.TabIndex = 77
        '
        'txtDati8
        '
        Me.txtDati8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati8.Location = New System.Drawing.Point(110, 214)
        Me.txtDati8.Size = New System.Drawing.Size(54, 19)
        Me.txtDati8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati8.Name = "txtDati8"
        Me.txtDati8.TabIndex = 78
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(168, 217)
        Me.Label5.Text = "mm"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 79
        '
        'LabelRibH
        '
        Me.LabelRibH.AutoSize = True
        Me.LabelRibH.Location = New System.Drawing.Point(20, 241)
        Me.LabelRibH.Text = "せい h"
        Me.LabelRibH.Name = "LabelRibH"
        Me.LabelRibH.TabIndex = 80
        '
        'txtDati9
        '
        Me.txtDati9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati9.Location = New System.Drawing.Point(110, 238)
        Me.txtDati9.Size = New System.Drawing.Size(54, 19)
        Me.txtDati9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati9.Name = "txtDati9"
        Me.txtDati9.TabIndex = 81
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(168, 241)
        Me.Label10.Text = "mm"
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 82
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtSvf12)
        Me.GroupBox1.Controls.Add(Me.LabelConD)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtSvf11)
        Me.GroupBox1.Controls.Add(Me.LabelConB)
        Me.GroupBox1.Controls.Add(Me.radSvi12)
        Me.GroupBox1.Controls.Add(Me.chkFt)
        Me.GroupBox1.Controls.Add(Me.chkFs)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtSvf10)
        Me.GroupBox1.Controls.Add(Me.LabelFs)
        Me.GroupBox1.Controls.Add(Me.radSvi11)
        Me.GroupBox1.Controls.Add(Me.radSvi10)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(420, 212)
        Me.GroupBox1.Text = "せん断力の検定"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 83
        '
        'radSvi10
        '
        Me.radSvi10.Location = New System.Drawing.Point(12, 18)
        Me.radSvi10.Size = New System.Drawing.Size(300, 20)
        Me.radSvi10.Text = "ベースプレート下面の摩擦による"
        Me.radSvi10.Name = "radSvi10"
        Me.radSvi10.TabIndex = 84
        '
        'radSvi11
        '
        Me.radSvi11.Location = New System.Drawing.Point(12, 40)
        Me.radSvi11.Size = New System.Drawing.Size(300, 20)
        Me.radSvi11.Text = "アンカーボルトのせん断による"
        Me.radSvi11.Name = "radSvi11"
        Me.radSvi11.TabIndex = 85
        '
        'LabelFs
        '
        Me.LabelFs.AutoSize = True
        Me.LabelFs.Location = New System.Drawing.Point(32, 67)
        Me.LabelFs.Text = "fs"
        Me.LabelFs.Name = "LabelFs"
        Me.LabelFs.TabIndex = 86
        '
        'txtSvf10
        '
        Me.txtSvf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf10.Location = New System.Drawing.Point(110, 64)
        Me.txtSvf10.Size = New System.Drawing.Size(54, 19)
        Me.txtSvf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSvf10.Name = "txtSvf10"
        Me.txtSvf10.TabIndex = 87
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(168, 67)
        Me.Label12.Text = "N/mm2"
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 88
        '
        'chkFs
        '
        Me.chkFs.Location = New System.Drawing.Point(32, 88)
        Me.chkFs.Size = New System.Drawing.Size(300, 20)
        Me.chkFs.Text = "fs = F/4 とする"
        Me.chkFs.Name = "chkFs"
        Me.chkFs.TabIndex = 89
        '
        'chkFt
        '
        Me.chkFt.Location = New System.Drawing.Point(32, 110)
        Me.chkFt.Size = New System.Drawing.Size(300, 20)
        Me.chkFt.Text = "引張力とせん断力の組合せを考慮する"
        Me.chkFt.Name = "chkFt"
        Me.chkFt.TabIndex = 90
        '
        'radSvi12
        '
        Me.radSvi12.Location = New System.Drawing.Point(12, 134)
        Me.radSvi12.Size = New System.Drawing.Size(300, 20)
        Me.radSvi12.Text = "根巻き柱のせん断抵抗による"
        Me.radSvi12.Name = "radSvi12"
        Me.radSvi12.TabIndex = 91
        '
        'LabelConB
        '
        Me.LabelConB.AutoSize = True
        Me.LabelConB.Location = New System.Drawing.Point(32, 161)
        Me.LabelConB.Text = "根巻き柱 B"
        Me.LabelConB.Name = "LabelConB"
        Me.LabelConB.TabIndex = 92
        '
        'txtSvf11
        '
        Me.txtSvf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf11.Location = New System.Drawing.Point(110, 158)
        Me.txtSvf11.Size = New System.Drawing.Size(54, 19)
        Me.txtSvf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSvf11.Name = "txtSvf11"
        Me.txtSvf11.TabIndex = 93
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(168, 161)
        Me.Label14.Text = "mm"
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 94
        '
        'LabelConD
        '
        Me.LabelConD.AutoSize = True
        Me.LabelConD.Location = New System.Drawing.Point(32, 185)
        Me.LabelConD.Text = "根巻き柱 D"
        Me.LabelConD.Name = "LabelConD"
        Me.LabelConD.TabIndex = 95
        '
        'txtSvf12
        '
        Me.txtSvf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf12.Location = New System.Drawing.Point(110, 182)
        Me.txtSvf12.Size = New System.Drawing.Size(54, 19)
        Me.txtSvf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSvf12.Name = "txtSvf12"
        Me.txtSvf12.TabIndex = 96
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(168, 185)
        Me.Label18.Text = "mm"
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 97
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtSvf15)
        Me.GroupBox2.Controls.Add(Me.LabelBolt)
        Me.GroupBox2.Controls.Add(Me.txtSvf14)
        Me.GroupBox2.Controls.Add(Me.LabelAlpha)
        Me.GroupBox2.Controls.Add(Me.chkAlpha)
        Me.GroupBox2.Controls.Add(Me.chkBolt)
        Me.GroupBox2.Controls.Add(Me.txtSvf13)
        Me.GroupBox2.Controls.Add(Me.LabelGamma)
        Me.GroupBox2.Controls.Add(Me.chkHoyu)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 220)
        Me.GroupBox2.Size = New System.Drawing.Size(420, 166)
        Me.GroupBox2.Text = "終局耐力の検定"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 98
        '
        'chkHoyu
        '
        Me.chkHoyu.Location = New System.Drawing.Point(12, 18)
        Me.chkHoyu.Size = New System.Drawing.Size(300, 20)
        Me.chkHoyu.Text = "終局耐力の検定を行う"
        Me.chkHoyu.Name = "chkHoyu"
        Me.chkHoyu.TabIndex = 99
        '
        'LabelGamma
        '
        Me.LabelGamma.AutoSize = True
        Me.LabelGamma.Location = New System.Drawing.Point(32, 45)
        Me.LabelGamma.Text = "設計応力の割増し率 γ"
        Me.LabelGamma.Name = "LabelGamma"
        Me.LabelGamma.TabIndex = 100
        '
        'txtSvf13
        '
        Me.txtSvf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf13.Location = New System.Drawing.Point(170, 42)
        Me.txtSvf13.Size = New System.Drawing.Size(54, 19)
        Me.txtSvf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSvf13.Name = "txtSvf13"
        Me.txtSvf13.TabIndex = 101
        '
        'chkBolt
        '
        Me.chkBolt.Location = New System.Drawing.Point(32, 66)
        Me.chkBolt.Size = New System.Drawing.Size(300, 20)
        Me.chkBolt.Text = "アンカーボルトの伸び能力あり"
        Me.chkBolt.Name = "chkBolt"
        Me.chkBolt.TabIndex = 102
        '
        'chkAlpha
        '
        Me.chkAlpha.Location = New System.Drawing.Point(52, 88)
        Me.chkAlpha.Size = New System.Drawing.Size(300, 20)
        Me.chkAlpha.Text = "α を規定値とする"
        Me.chkAlpha.Name = "chkAlpha"
        Me.chkAlpha.TabIndex = 103
        '
        'LabelAlpha
        '
        Me.LabelAlpha.AutoSize = True
        Me.LabelAlpha.Location = New System.Drawing.Point(52, 115)
        Me.LabelAlpha.Text = "塑性曲げの割増し α"
        Me.LabelAlpha.Name = "LabelAlpha"
        Me.LabelAlpha.TabIndex = 104
        '
        'txtSvf14
        '
        Me.txtSvf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf14.Location = New System.Drawing.Point(170, 112)
        Me.txtSvf14.Size = New System.Drawing.Size(54, 19)
        Me.txtSvf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSvf14.Name = "txtSvf14"
        Me.txtSvf14.TabIndex = 105
        '
        'LabelBolt
        '
        Me.LabelBolt.AutoSize = True
        Me.LabelBolt.Location = New System.Drawing.Point(32, 139)
        Me.LabelBolt.Text = "ねじ部断面積 A"
        Me.LabelBolt.Name = "LabelBolt"
        Me.LabelBolt.TabIndex = 106
        '
        'txtSvf15
        '
        Me.txtSvf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf15.Location = New System.Drawing.Point(170, 136)
        Me.txtSvf15.Size = New System.Drawing.Size(54, 19)
        Me.txtSvf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSvf15.Name = "txtSvf15"
        Me.txtSvf15.TabIndex = 107
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(228, 139)
        Me.Label25.Text = "cm2"
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 108
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 11)
        Me.Label13.Text = "アンカーボルト F"
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 109
        '
        'txtDatf0
        '
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(130, 8)
        Me.txtDatf0.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.TabIndex = 110
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(188, 11)
        Me.Label21.Text = "N/mm2"
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 111
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 35)
        Me.Label22.Text = "ベースプレート F"
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 112
        '
        'txtDatf1
        '
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(130, 32)
        Me.txtDatf1.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.TabIndex = 113
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(188, 35)
        Me.Label7.Text = "N/mm2"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 114
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 59)
        Me.Label32.Text = "コンクリート Fc"
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 115
        '
        'txtFc
        '
        Me.txtFc.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFc.Location = New System.Drawing.Point(130, 56)
        Me.txtFc.Size = New System.Drawing.Size(54, 19)
        Me.txtFc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFc.Name = "txtFc"
        Me.txtFc.TabIndex = 116
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(188, 59)
        Me.Label31.Text = "N/mm2"
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 117
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 83)
        Me.Label20.Text = "柱の使用鋼材"
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 118
        '
        'cboMat
        '
        Me.cboMat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMat.Items.AddRange(New Object() {"SS400", "SN400", "SM490", "SN490", "SM520", "SA440", "BCP235", "BCP325", "BCR295"})
        Me.cboMat.Location = New System.Drawing.Point(130, 80)
        Me.cboMat.Size = New System.Drawing.Size(100, 20)
        Me.cboMat.Name = "cboMat"
        Me.cboMat.TabIndex = 119
        '
        'picShape
        '
        Me.picShape.BackColor = System.Drawing.Color.White
        Me.picShape.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picShape.Location = New System.Drawing.Point(8, 112)
        Me.picShape.Size = New System.Drawing.Size(200, 160)
        Me.picShape.Name = "picShape"
        Me.picShape.TabIndex = 120
        '
        'radPic0
        '
        Me.radPic0.Location = New System.Drawing.Point(216, 116)
        Me.radPic0.Size = New System.Drawing.Size(100, 20)
        Me.radPic0.Text = "形状"
        Me.radPic0.Name = "radPic0"
        Me.radPic0.TabIndex = 121
        '
        'radPic1
        '
        Me.radPic1.Location = New System.Drawing.Point(216, 138)
        Me.radPic1.Size = New System.Drawing.Size(100, 20)
        Me.radPic1.Text = "配置図"
        Me.radPic1.Name = "radPic1"
        Me.radPic1.TabIndex = 122
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(444, 60)
        Me.TabResult.Size = New System.Drawing.Size(302, 446)
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Name = "TabResult"
        Me.TabResult.TabIndex = 123
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelResult5)
        Me.TabPageResult.Controls.Add(Me.PanelResult4)
        Me.TabPageResult.Controls.Add(Me.PanelResult3)
        Me.TabPageResult.Controls.Add(Me.PanelResult2)
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 22)
        Me.TabPageResult.Size = New System.Drawing.Size(294, 420)
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.TabIndex = 124
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(4, 4)
        Me.btnCalc.Size = New System.Drawing.Size(80, 26)
        Me.btnCalc.Text = "計算"
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.TabIndex = 125
        '
        'PanelResult1
        '
        Me.PanelResult1.Controls.Add(Me.Label34)
        Me.PanelResult1.Controls.Add(Me.Label33)
        Me.PanelResult1.Controls.Add(Me.lblResf2_4)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.Label39)
        Me.PanelResult1.Controls.Add(Me.lblResf2_3)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.Label38)
        Me.PanelResult1.Controls.Add(Me.lblResf2_2)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.Label37)
        Me.PanelResult1.Controls.Add(Me.lblResf2_1)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.Label36)
        Me.PanelResult1.Controls.Add(Me.lblResf2_0)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.Label35)
        Me.PanelResult1.Controls.Add(Me.Label30)
        Me.PanelResult1.Location = New System.Drawing.Point(4, 34)
        Me.PanelResult1.Size = New System.Drawing.Size(286, 102)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.TabIndex = 126
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(2, 2)
        Me.Label30.Text = "検定比"
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 127
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 18)
        Me.Label35.Text = "コンクリート σc/fc"
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 128
        '
        'lblResf0
        '
        Me.lblResf0.Location = New System.Drawing.Point(104, 18)
        Me.lblResf0.Size = New System.Drawing.Size(56, 14)
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.TabIndex = 129
        '
        'lblResf2_0
        '
        Me.lblResf2_0.Location = New System.Drawing.Point(164, 18)
        Me.lblResf2_0.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_0.Name = "lblResf2_0"
        Me.lblResf2_0.TabIndex = 130
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 34)
        Me.Label36.Text = "ボルト σt/ft"
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 131
        '
        'lblResf1
        '
        Me.lblResf1.Location = New System.Drawing.Point(104, 34)
        Me.lblResf1.Size = New System.Drawing.Size(56, 14)
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.TabIndex = 132
        '
        'lblResf2_1
        '
        Me.lblResf2_1.Location = New System.Drawing.Point(164, 34)
        Me.lblResf2_1.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_1.Name = "lblResf2_1"
        Me.lblResf2_1.TabIndex = 133
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(10, 50)
        Me.Label37.Text = "ベースプレート σb/fb"
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 134
        '
        'lblResf2
        '
        Me.lblResf2.Location = New System.Drawing.Point(104, 50)
        Me.lblResf2.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.TabIndex = 135
        '
        'lblResf2_2
        '
        Me.lblResf2_2.Location = New System.Drawing.Point(164, 50)
        Me.lblResf2_2.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_2.Name = "lblResf2_2"
        Me.lblResf2_2.TabIndex = 136
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(10, 66)
        Me.Label38.Text = "リブ τs/fs"
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 137
        '
        'lblResf3
        '
        Me.lblResf3.Location = New System.Drawing.Point(104, 66)
        Me.lblResf3.Size = New System.Drawing.Size(56, 14)
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.TabIndex = 138
        '
        'lblResf2_3
        '
        Me.lblResf2_3.Location = New System.Drawing.Point(164, 66)
        Me.lblResf2_3.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_3.Name = "lblResf2_3"
        Me.lblResf2_3.TabIndex = 139
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(10, 82)
        Me.Label39.Text = "せん断 Q/R"
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 140
        '
        'lblResf4
        '
        Me.lblResf4.Location = New System.Drawing.Point(104, 82)
        Me.lblResf4.Size = New System.Drawing.Size(56, 14)
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.TabIndex = 141
        '
        'lblResf2_4
        '
        Me.lblResf2_4.Location = New System.Drawing.Point(164, 82)
        Me.lblResf2_4.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_4.Name = "lblResf2_4"
        Me.lblResf2_4.TabIndex = 142
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(124, 2)
        Me.Label33.Text = "条件1"
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 143
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(184, 2)
        Me.Label34.Text = "条件2"
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 144
        '
        'PanelResult2
        '
        Me.PanelResult2.Controls.Add(Me.lblResf2_8)
        Me.PanelResult2.Controls.Add(Me.lblResf8)
        Me.PanelResult2.Controls.Add(Me.Label45)
        Me.PanelResult2.Controls.Add(Me.lblResf2_7)
        Me.PanelResult2.Controls.Add(Me.lblResf7)
        Me.PanelResult2.Controls.Add(Me.Label44)
        Me.PanelResult2.Controls.Add(Me.lblResf2_6)
        Me.PanelResult2.Controls.Add(Me.lblResf6)
        Me.PanelResult2.Controls.Add(Me.Label43)
        Me.PanelResult2.Controls.Add(Me.lblResf2_5)
        Me.PanelResult2.Controls.Add(Me.lblResf5)
        Me.PanelResult2.Controls.Add(Me.Label42)
        Me.PanelResult2.Controls.Add(Me.Label41)
        Me.PanelResult2.Controls.Add(Me.Label40)
        Me.PanelResult2.Location = New System.Drawing.Point(4, 138)
        Me.PanelResult2.Size = New System.Drawing.Size(286, 84)
        Me.PanelResult2.Name = "PanelResult2"
        Me.PanelResult2.TabIndex = 145
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(2, 2)
        Me.Label40.Text = "ベースプレートの曲げ"
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 146
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(200, 2)
        Me.Label41.Text = "(N･m)"
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 147
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(10, 18)
        Me.Label42.Text = "片持ち版 M"
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 148
        '
        'lblResf5
        '
        Me.lblResf5.Location = New System.Drawing.Point(104, 18)
        Me.lblResf5.Size = New System.Drawing.Size(56, 14)
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.TabIndex = 149
        '
        'lblResf2_5
        '
        Me.lblResf2_5.Location = New System.Drawing.Point(164, 18)
        Me.lblResf2_5.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_5.Name = "lblResf2_5"
        Me.lblResf2_5.TabIndex = 150
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 34)
        Me.Label43.Text = "二辺固定版 M"
        Me.Label43.Name = "Label43"
        Me.Label43.TabIndex = 151
        '
        'lblResf6
        '
        Me.lblResf6.Location = New System.Drawing.Point(104, 34)
        Me.lblResf6.Size = New System.Drawing.Size(56, 14)
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.TabIndex = 152
        '
        'lblResf2_6
        '
        Me.lblResf2_6.Location = New System.Drawing.Point(164, 34)
        Me.lblResf2_6.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_6.Name = "lblResf2_6"
        Me.lblResf2_6.TabIndex = 153
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(10, 50)
        Me.Label44.Text = "三辺固定版 M"
        Me.Label44.Name = "Label44"
        Me.Label44.TabIndex = 154
        '
        'lblResf7
        '
        Me.lblResf7.Location = New System.Drawing.Point(104, 50)
        Me.lblResf7.Size = New System.Drawing.Size(56, 14)
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.TabIndex = 155
        '
        'lblResf2_7
        '
        Me.lblResf2_7.Location = New System.Drawing.Point(164, 50)
        Me.lblResf2_7.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_7.Name = "lblResf2_7"
        Me.lblResf2_7.TabIndex = 156
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(10, 66)
        Me.Label45.Text = "引張側 M"
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 157
        '
        'lblResf8
        '
        Me.lblResf8.Location = New System.Drawing.Point(104, 66)
        Me.lblResf8.Size = New System.Drawing.Size(56, 14)
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.TabIndex = 158
        '
        'lblResf2_8
        '
        Me.lblResf2_8.Location = New System.Drawing.Point(164, 66)
        Me.lblResf2_8.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_8.Name = "lblResf2_8"
        Me.lblResf2_8.TabIndex = 159
        '
        'PanelResult3
        '
        Me.PanelResult3.Controls.Add(Me.lblResf20)
        Me.PanelResult3.Controls.Add(Me.lblResf2_13)
        Me.PanelResult3.Controls.Add(Me.lblResf13)
        Me.PanelResult3.Controls.Add(Me.Label51)
        Me.PanelResult3.Controls.Add(Me.lblResf2_12)
        Me.PanelResult3.Controls.Add(Me.lblResf12)
        Me.PanelResult3.Controls.Add(Me.Label50)
        Me.PanelResult3.Controls.Add(Me.lblResf19)
        Me.PanelResult3.Controls.Add(Me.lblResf2_11)
        Me.PanelResult3.Controls.Add(Me.lblResf11)
        Me.PanelResult3.Controls.Add(Me.Label49)
        Me.PanelResult3.Controls.Add(Me.lblResf18)
        Me.PanelResult3.Controls.Add(Me.lblResf2_10)
        Me.PanelResult3.Controls.Add(Me.lblResf10)
        Me.PanelResult3.Controls.Add(Me.Label48)
        Me.PanelResult3.Controls.Add(Me.lblResf2_9)
        Me.PanelResult3.Controls.Add(Me.lblResf9)
        Me.PanelResult3.Controls.Add(Me.Label47)
        Me.PanelResult3.Controls.Add(Me.Label46)
        Me.PanelResult3.Location = New System.Drawing.Point(4, 224)
        Me.PanelResult3.Size = New System.Drawing.Size(286, 100)
        Me.PanelResult3.Name = "PanelResult3"
        Me.PanelResult3.TabIndex = 160
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(2, 2)
        Me.Label46.Text = "終局耐力 (伸び能力あり)"
        Me.Label46.Name = "Label46"
        Me.Label46.TabIndex = 161
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(10, 18)
        Me.Label47.Text = "Mu"
        Me.Label47.Name = "Label47"
        Me.Label47.TabIndex = 162
        '
        'lblResf9
        '
        Me.lblResf9.Location = New System.Drawing.Point(104, 18)
        Me.lblResf9.Size = New System.Drawing.Size(56, 14)
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.TabIndex = 163
        '
        'lblResf2_9
        '
        Me.lblResf2_9.Location = New System.Drawing.Point(164, 18)
        Me.lblResf2_9.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_9.Name = "lblResf2_9"
        Me.lblResf2_9.TabIndex = 164
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(10, 34)
        Me.Label48.Text = "αMp"
        Me.Label48.Name = "Label48"
        Me.Label48.TabIndex = 165
        '
        'lblResf10
        '
        Me.lblResf10.Location = New System.Drawing.Point(104, 34)
        Me.lblResf10.Size = New System.Drawing.Size(56, 14)
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.TabIndex = 166
        '
        'lblResf2_10
        '
        Me.lblResf2_10.Location = New System.Drawing.Point(164, 34)
        Me.lblResf2_10.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_10.Name = "lblResf2_10"
        Me.lblResf2_10.TabIndex = 167
        '
        'lblResf18
        '
        Me.lblResf18.Location = New System.Drawing.Point(224, 34)
        Me.lblResf18.Size = New System.Drawing.Size(58, 14)
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.TabIndex = 168
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(10, 50)
        Me.Label49.Text = "γM"
        Me.Label49.Name = "Label49"
        Me.Label49.TabIndex = 169
        '
        'lblResf11
        '
        Me.lblResf11.Location = New System.Drawing.Point(104, 50)
        Me.lblResf11.Size = New System.Drawing.Size(56, 14)
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.TabIndex = 170
        '
        'lblResf2_11
        '
        Me.lblResf2_11.Location = New System.Drawing.Point(164, 50)
        Me.lblResf2_11.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_11.Name = "lblResf2_11"
        Me.lblResf2_11.TabIndex = 171
        '
        'lblResf19
        '
        Me.lblResf19.Location = New System.Drawing.Point(224, 50)
        Me.lblResf19.Size = New System.Drawing.Size(58, 14)
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.TabIndex = 172
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(10, 66)
        Me.Label50.Text = "Qu"
        Me.Label50.Name = "Label50"
        Me.Label50.TabIndex = 173
        '
        'lblResf12
        '
        Me.lblResf12.Location = New System.Drawing.Point(104, 66)
        Me.lblResf12.Size = New System.Drawing.Size(56, 14)
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.TabIndex = 174
        '
        'lblResf2_12
        '
        Me.lblResf2_12.Location = New System.Drawing.Point(164, 66)
        Me.lblResf2_12.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_12.Name = "lblResf2_12"
        Me.lblResf2_12.TabIndex = 175
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(10, 82)
        Me.Label51.Text = "γQ"
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 176
        '
        'lblResf13
        '
        Me.lblResf13.Location = New System.Drawing.Point(104, 82)
        Me.lblResf13.Size = New System.Drawing.Size(56, 14)
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.TabIndex = 177
        '
        'lblResf2_13
        '
        Me.lblResf2_13.Location = New System.Drawing.Point(164, 82)
        Me.lblResf2_13.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_13.Name = "lblResf2_13"
        Me.lblResf2_13.TabIndex = 178
        '
        'lblResf20
        '
        Me.lblResf20.Location = New System.Drawing.Point(224, 82)
        Me.lblResf20.Size = New System.Drawing.Size(58, 14)
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.TabIndex = 179
        '
        'PanelResult4
        '
        Me.PanelResult4.Controls.Add(Me.lblResf2_16)
        Me.PanelResult4.Controls.Add(Me.lblResf16)
        Me.PanelResult4.Controls.Add(Me.Label55)
        Me.PanelResult4.Controls.Add(Me.lblResf2_15)
        Me.PanelResult4.Controls.Add(Me.lblResf15)
        Me.PanelResult4.Controls.Add(Me.Label54)
        Me.PanelResult4.Controls.Add(Me.lblResf2_14)
        Me.PanelResult4.Controls.Add(Me.lblResf14)
        Me.PanelResult4.Controls.Add(Me.Label53)
        Me.PanelResult4.Controls.Add(Me.Label52)
        Me.PanelResult4.Location = New System.Drawing.Point(4, 326)
        Me.PanelResult4.Size = New System.Drawing.Size(286, 68)
        Me.PanelResult4.Name = "PanelResult4"
        Me.PanelResult4.TabIndex = 180
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(2, 2)
        Me.Label52.Text = "終局耐力 (伸び能力なし)"
        Me.Label52.Name = "Label52"
        Me.Label52.TabIndex = 181
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(10, 18)
        Me.Label53.Text = "σc/fc"
        Me.Label53.Name = "Label53"
        Me.Label53.TabIndex = 182
        '
        'lblResf14
        '
        Me.lblResf14.Location = New System.Drawing.Point(104, 18)
        Me.lblResf14.Size = New System.Drawing.Size(56, 14)
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.TabIndex = 183
        '
        'lblResf2_14
        '
        Me.lblResf2_14.Location = New System.Drawing.Point(164, 18)
        Me.lblResf2_14.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_14.Name = "lblResf2_14"
        Me.lblResf2_14.TabIndex = 184
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(10, 34)
        Me.Label54.Text = "σt/ft"
        Me.Label54.Name = "Label54"
        Me.Label54.TabIndex = 185
        '
        'lblResf15
        '
        Me.lblResf15.Location = New System.Drawing.Point(104, 34)
        Me.lblResf15.Size = New System.Drawing.Size(56, 14)
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.TabIndex = 186
        '
        'lblResf2_15
        '
        Me.lblResf2_15.Location = New System.Drawing.Point(164, 34)
        Me.lblResf2_15.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_15.Name = "lblResf2_15"
        Me.lblResf2_15.TabIndex = 187
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(10, 50)
        Me.Label55.Text = "Q/R"
        Me.Label55.Name = "Label55"
        Me.Label55.TabIndex = 188
        '
        'lblResf16
        '
        Me.lblResf16.Location = New System.Drawing.Point(104, 50)
        Me.lblResf16.Size = New System.Drawing.Size(56, 14)
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.TabIndex = 189
        '
        'lblResf2_16
        '
        Me.lblResf2_16.Location = New System.Drawing.Point(164, 50)
        Me.lblResf2_16.Size = New System.Drawing.Size(56, 14)
        Me.lblResf2_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2_16.Name = "lblResf2_16"
        Me.lblResf2_16.TabIndex = 190
        '
        'PanelResult5
        '
        Me.PanelResult5.Controls.Add(Me.lblResf17)
        Me.PanelResult5.Controls.Add(Me.Label56)
        Me.PanelResult5.Location = New System.Drawing.Point(4, 396)
        Me.PanelResult5.Size = New System.Drawing.Size(286, 20)
        Me.PanelResult5.Name = "PanelResult5"
        Me.PanelResult5.TabIndex = 191
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(2, 2)
        Me.Label56.Text = "回転剛性 (x10^7 N･m/rad)"
        Me.Label56.Name = "Label56"
        Me.Label56.TabIndex = 192
        '
        'lblResf17
        '
        Me.lblResf17.Location = New System.Drawing.Point(164, 2)
        Me.lblResf17.Size = New System.Drawing.Size(56, 14)
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.TabIndex = 193
        '
        'frmBase_s
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(750, 510)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBase_s"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "露出柱脚の設計（新規）"
        Me.PanelResult5.ResumeLayout(False)
        Me.PanelResult5.PerformLayout()
        Me.PanelResult4.ResumeLayout(False)
        Me.PanelResult4.PerformLayout()
        Me.PanelResult3.ResumeLayout(False)
        Me.PanelResult3.PerformLayout()
        Me.PanelResult2.ResumeLayout(False)
        Me.PanelResult2.PerformLayout()
        Me.PanelResult1.ResumeLayout(False)
        Me.PanelResult1.PerformLayout()
        Me.TabPageResult.ResumeLayout(False)
        Me.TabPageResult.PerformLayout()
        Me.TabResult.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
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
