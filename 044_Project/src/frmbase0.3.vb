Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Partial Public Class frmBase0
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase0))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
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
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPile = New System.Windows.Forms.ImageList(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.LabelWarning = New System.Windows.Forms.Label
        Me.lblResf31 = New System.Windows.Forms.Label
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.cboBar0 = New System.Windows.Forms.ComboBox
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.LabelDesign = New System.Windows.Forms.Label
        Me.LabelResult2 = New System.Windows.Forms.Label
        Me.LabelResult1 = New System.Windows.Forms.Label
        Me.picDirY1 = New System.Windows.Forms.PictureBox
        Me.picDirX1 = New System.Windows.Forms.PictureBox
        Me.PanelResult3 = New System.Windows.Forms.Panel
        Me.LabelFa2 = New System.Windows.Forms.Label
        Me.LabelBar2 = New System.Windows.Forms.Label
        Me.LabelTau2 = New System.Windows.Forms.Label
        Me.LabelTauA2 = New System.Windows.Forms.Label
        Me.LabelQ2 = New System.Windows.Forms.Label
        Me.Labelat2 = New System.Windows.Forms.Label
        Me.LabelM2 = New System.Windows.Forms.Label
        Me.LabelSmin2 = New System.Windows.Forms.Label
        Me.LabelSmax2 = New System.Windows.Forms.Label
        Me.LabelN2 = New System.Windows.Forms.Label
        Me.PanelResult4 = New System.Windows.Forms.Panel
        Me.lblResf34 = New System.Windows.Forms.Label
        Me.lblResf16 = New System.Windows.Forms.Label
        Me.lblResf17 = New System.Windows.Forms.Label
        Me.lblResf18 = New System.Windows.Forms.Label
        Me.lblResf19 = New System.Windows.Forms.Label
        Me.lblResf20 = New System.Windows.Forms.Label
        Me.lblResf21 = New System.Windows.Forms.Label
        Me.lblResf22 = New System.Windows.Forms.Label
        Me.lblResf23 = New System.Windows.Forms.Label
        Me.lblResf24 = New System.Windows.Forms.Label
        Me.PanelResult0 = New System.Windows.Forms.Panel
        Me.LabelFa1 = New System.Windows.Forms.Label
        Me.LabelBar1 = New System.Windows.Forms.Label
        Me.LabelTau1 = New System.Windows.Forms.Label
        Me.LabelTauA1 = New System.Windows.Forms.Label
        Me.LabelQ1 = New System.Windows.Forms.Label
        Me.Labelat1 = New System.Windows.Forms.Label
        Me.LabelM1 = New System.Windows.Forms.Label
        Me.LabelSmin1 = New System.Windows.Forms.Label
        Me.LabelSmax1 = New System.Windows.Forms.Label
        Me.LabelN1 = New System.Windows.Forms.Label
        Me.LabelN = New System.Windows.Forms.Label
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.lblResf32 = New System.Windows.Forms.Label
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
        Me.radPic1 = New System.Windows.Forms.RadioButton
        Me.radPic0 = New System.Windows.Forms.RadioButton
        Me.picShape = New System.Windows.Forms.PictureBox
        Me.btnCalc = New System.Windows.Forms.Button
        Me.PanelResult2 = New System.Windows.Forms.Panel
        Me.lblResf33 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.PanelResult5 = New System.Windows.Forms.Panel
        Me.lblResf35 = New System.Windows.Forms.Label
        Me.lblResf25 = New System.Windows.Forms.Label
        Me.lblResf26 = New System.Windows.Forms.Label
        Me.lblResf27 = New System.Windows.Forms.Label
        Me.lblResf28 = New System.Windows.Forms.Label
        Me.lblResf29 = New System.Windows.Forms.Label
        Me.lblResf30 = New System.Windows.Forms.Label
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblDatf10 = New System.Windows.Forms.Label
        Me.cboPile = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblDatf18 = New System.Windows.Forms.Label
        Me.lblDatf17 = New System.Windows.Forms.Label
        Me.txtDatf18 = New System.Windows.Forms.TextBox
        Me.txtDatf17 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkHenshin = New System.Windows.Forms.CheckBox
        Me.cboXY = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDatf14 = New System.Windows.Forms.Label
        Me.lblDatf13 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDatf14 = New System.Windows.Forms.TextBox
        Me.txtDatf13 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.lblDatf12 = New System.Windows.Forms.Label
        Me.lblDatf4 = New System.Windows.Forms.Label
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.lblDatf0 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.lblDatf1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblDatf2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblDatf3 = New System.Windows.Forms.Label
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblDatf5 = New System.Windows.Forms.Label
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblDatf8 = New System.Windows.Forms.Label
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.lblDatf9 = New System.Windows.Forms.Label
        Me.txtDatf9 = New System.Windows.Forms.TextBox
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.lblDatf6 = New System.Windows.Forms.Label
        Me.lblDatf7 = New System.Windows.Forms.Label
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.txtDatf15 = New System.Windows.Forms.TextBox
        Me.lblDatf15 = New System.Windows.Forms.Label
        Me.txtDatf16 = New System.Windows.Forms.TextBox
        Me.lblDatf16 = New System.Windows.Forms.Label
        Me.lblDatf11 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkHook = New System.Windows.Forms.CheckBox
        Me.chkFuchaku = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkXY = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkWeight1 = New System.Windows.Forms.CheckBox
        Me.chkWeight2 = New System.Windows.Forms.CheckBox
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboGamma = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDirY1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDirX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelResult3.SuspendLayout()
        Me.PanelResult4.SuspendLayout()
        Me.PanelResult0.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        CType(Me.picShape, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelResult2.SuspendLayout()
        Me.PanelResult5.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.White
        Me.ImageList3.Images.SetKeyName(0, "")
        Me.ImageList3.Images.SetKeyName(1, "")
        '
        'ImageListPile
        '
        Me.ImageListPile.ImageStream = CType(resources.GetObject("ImageListPile.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListPile.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListPile.Images.SetKeyName(0, "")
        Me.ImageListPile.Images.SetKeyName(1, "")
        Me.ImageListPile.Images.SetKeyName(2, "")
        Me.ImageListPile.Images.SetKeyName(3, "")
        Me.ImageListPile.Images.SetKeyName(4, "")
        Me.ImageListPile.Images.SetKeyName(5, "")
        Me.ImageListPile.Images.SetKeyName(6, "")
        Me.ImageListPile.Images.SetKeyName(7, "")
        Me.ImageListPile.Images.SetKeyName(8, "")
        Me.ImageListPile.Images.SetKeyName(9, "")
        Me.ImageListPile.Images.SetKeyName(10, "")
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(8, 64)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(416, 376)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.LabelWarning)
        Me.TabPageResult.Controls.Add(Me.lblResf31)
        Me.TabPageResult.Controls.Add(Me.cboBar1)
        Me.TabPageResult.Controls.Add(Me.cboBar0)
        Me.TabPageResult.Controls.Add(Me.txtDati1)
        Me.TabPageResult.Controls.Add(Me.txtDati0)
        Me.TabPageResult.Controls.Add(Me.LabelDesign)
        Me.TabPageResult.Controls.Add(Me.LabelResult2)
        Me.TabPageResult.Controls.Add(Me.LabelResult1)
        Me.TabPageResult.Controls.Add(Me.picDirY1)
        Me.TabPageResult.Controls.Add(Me.picDirX1)
        Me.TabPageResult.Controls.Add(Me.PanelResult3)
        Me.TabPageResult.Controls.Add(Me.PanelResult4)
        Me.TabPageResult.Controls.Add(Me.PanelResult0)
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.radPic1)
        Me.TabPageResult.Controls.Add(Me.radPic0)
        Me.TabPageResult.Controls.Add(Me.picShape)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Controls.Add(Me.PanelResult2)
        Me.TabPageResult.Controls.Add(Me.PanelResult5)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(408, 351)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'LabelWarning
        '
        Me.LabelWarning.AutoSize = True
        Me.LabelWarning.ForeColor = System.Drawing.Color.Blue
        Me.LabelWarning.Location = New System.Drawing.Point(16, 296)
        Me.LabelWarning.Name = "LabelWarning"
        Me.LabelWarning.Size = New System.Drawing.Size(39, 12)
        Me.LabelWarning.TabIndex = 26
        Me.LabelWarning.Text = "警告 ："
        '
        'lblResf31
        '
        Me.lblResf31.Location = New System.Drawing.Point(60, 296)
        Me.lblResf31.Name = "lblResf31"
        Me.lblResf31.Size = New System.Drawing.Size(224, 12)
        Me.lblResf31.TabIndex = 25
        Me.lblResf31.Text = "31"
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Location = New System.Drawing.Point(200, 268)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(44, 20)
        Me.cboBar1.TabIndex = 4
        '
        'cboBar0
        '
        Me.cboBar0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar0.Location = New System.Drawing.Point(104, 268)
        Me.cboBar0.Name = "cboBar0"
        Me.cboBar0.Size = New System.Drawing.Size(44, 20)
        Me.cboBar0.TabIndex = 2
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(156, 268)
        Me.txtDati1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(40, 20)
        Me.txtDati1.TabIndex = 3
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.Location = New System.Drawing.Point(60, 268)
        Me.txtDati0.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(40, 20)
        Me.txtDati0.TabIndex = 1
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelDesign
        '
        Me.LabelDesign.AutoSize = True
        Me.LabelDesign.ForeColor = System.Drawing.Color.Blue
        Me.LabelDesign.Location = New System.Drawing.Point(16, 272)
        Me.LabelDesign.Name = "LabelDesign"
        Me.LabelDesign.Size = New System.Drawing.Size(39, 12)
        Me.LabelDesign.TabIndex = 0
        Me.LabelDesign.Text = "設計 ："
        '
        'LabelResult2
        '
        Me.LabelResult2.AutoSize = True
        Me.LabelResult2.ForeColor = System.Drawing.Color.Blue
        Me.LabelResult2.Location = New System.Drawing.Point(12, 142)
        Me.LabelResult2.Name = "LabelResult2"
        Me.LabelResult2.Size = New System.Drawing.Size(63, 12)
        Me.LabelResult2.TabIndex = 19
        Me.LabelResult2.Text = "短期の計算"
        '
        'LabelResult1
        '
        Me.LabelResult1.AutoSize = True
        Me.LabelResult1.ForeColor = System.Drawing.Color.Blue
        Me.LabelResult1.Location = New System.Drawing.Point(12, 10)
        Me.LabelResult1.Name = "LabelResult1"
        Me.LabelResult1.Size = New System.Drawing.Size(63, 12)
        Me.LabelResult1.TabIndex = 18
        Me.LabelResult1.Text = "長期の計算"
        '
        'picDirY1
        '
        Me.picDirY1.Location = New System.Drawing.Point(188, 4)
        Me.picDirY1.Name = "picDirY1"
        Me.picDirY1.Size = New System.Drawing.Size(20, 20)
        Me.picDirY1.TabIndex = 17
        Me.picDirY1.TabStop = False
        '
        'picDirX1
        '
        Me.picDirX1.Location = New System.Drawing.Point(116, 4)
        Me.picDirX1.Name = "picDirX1"
        Me.picDirX1.Size = New System.Drawing.Size(20, 20)
        Me.picDirX1.TabIndex = 16
        Me.picDirX1.TabStop = False
        '
        'PanelResult3
        '
        Me.PanelResult3.BackColor = System.Drawing.Color.White
        Me.PanelResult3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelResult3.Controls.Add(Me.LabelFa2)
        Me.PanelResult3.Controls.Add(Me.LabelBar2)
        Me.PanelResult3.Controls.Add(Me.LabelTau2)
        Me.PanelResult3.Controls.Add(Me.LabelTauA2)
        Me.PanelResult3.Controls.Add(Me.LabelQ2)
        Me.PanelResult3.Controls.Add(Me.Labelat2)
        Me.PanelResult3.Controls.Add(Me.LabelM2)
        Me.PanelResult3.Controls.Add(Me.LabelSmin2)
        Me.PanelResult3.Controls.Add(Me.LabelSmax2)
        Me.PanelResult3.Controls.Add(Me.LabelN2)
        Me.PanelResult3.Location = New System.Drawing.Point(8, 160)
        Me.PanelResult3.Name = "PanelResult3"
        Me.PanelResult3.Size = New System.Drawing.Size(80, 100)
        Me.PanelResult3.TabIndex = 13
        '
        'LabelFa2
        '
        Me.LabelFa2.ForeColor = System.Drawing.Color.Green
        Me.LabelFa2.Location = New System.Drawing.Point(40, 68)
        Me.LabelFa2.Name = "LabelFa2"
        Me.LabelFa2.Size = New System.Drawing.Size(40, 16)
        Me.LabelFa2.TabIndex = 14
        Me.LabelFa2.Text = "fa"
        Me.LabelFa2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelBar2
        '
        Me.LabelBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelBar2.ForeColor = System.Drawing.Color.Black
        Me.LabelBar2.Location = New System.Drawing.Point(0, 84)
        Me.LabelBar2.Name = "LabelBar2"
        Me.LabelBar2.Size = New System.Drawing.Size(80, 15)
        Me.LabelBar2.TabIndex = 12
        Me.LabelBar2.Text = "必要配筋"
        Me.LabelBar2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelTau2
        '
        Me.LabelTau2.ForeColor = System.Drawing.Color.Green
        Me.LabelTau2.Location = New System.Drawing.Point(40, 52)
        Me.LabelTau2.Name = "LabelTau2"
        Me.LabelTau2.Size = New System.Drawing.Size(40, 16)
        Me.LabelTau2.TabIndex = 9
        Me.LabelTau2.Text = "τ"
        Me.LabelTau2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelTauA2
        '
        Me.LabelTauA2.ForeColor = System.Drawing.Color.Green
        Me.LabelTauA2.Location = New System.Drawing.Point(0, 68)
        Me.LabelTauA2.Name = "LabelTauA2"
        Me.LabelTauA2.Size = New System.Drawing.Size(40, 16)
        Me.LabelTauA2.TabIndex = 8
        Me.LabelTauA2.Text = "τa1"
        Me.LabelTauA2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelQ2
        '
        Me.LabelQ2.ForeColor = System.Drawing.Color.Green
        Me.LabelQ2.Location = New System.Drawing.Point(0, 52)
        Me.LabelQ2.Name = "LabelQ2"
        Me.LabelQ2.Size = New System.Drawing.Size(40, 16)
        Me.LabelQ2.TabIndex = 7
        Me.LabelQ2.Text = "Q"
        Me.LabelQ2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labelat2
        '
        Me.Labelat2.ForeColor = System.Drawing.Color.Green
        Me.Labelat2.Location = New System.Drawing.Point(40, 36)
        Me.Labelat2.Name = "Labelat2"
        Me.Labelat2.Size = New System.Drawing.Size(40, 16)
        Me.Labelat2.TabIndex = 6
        Me.Labelat2.Text = "at"
        Me.Labelat2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelM2
        '
        Me.LabelM2.ForeColor = System.Drawing.Color.Green
        Me.LabelM2.Location = New System.Drawing.Point(0, 36)
        Me.LabelM2.Name = "LabelM2"
        Me.LabelM2.Size = New System.Drawing.Size(40, 16)
        Me.LabelM2.TabIndex = 5
        Me.LabelM2.Text = "M"
        Me.LabelM2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelSmin2
        '
        Me.LabelSmin2.ForeColor = System.Drawing.Color.Green
        Me.LabelSmin2.Location = New System.Drawing.Point(40, 20)
        Me.LabelSmin2.Name = "LabelSmin2"
        Me.LabelSmin2.Size = New System.Drawing.Size(40, 16)
        Me.LabelSmin2.TabIndex = 4
        Me.LabelSmin2.Text = "Rmax"
        Me.LabelSmin2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelSmax2
        '
        Me.LabelSmax2.ForeColor = System.Drawing.Color.Green
        Me.LabelSmax2.Location = New System.Drawing.Point(0, 20)
        Me.LabelSmax2.Name = "LabelSmax2"
        Me.LabelSmax2.Size = New System.Drawing.Size(40, 16)
        Me.LabelSmax2.TabIndex = 3
        Me.LabelSmax2.Text = "Rmin"
        Me.LabelSmax2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelN2
        '
        Me.LabelN2.ForeColor = System.Drawing.Color.Green
        Me.LabelN2.Location = New System.Drawing.Point(0, 4)
        Me.LabelN2.Name = "LabelN2"
        Me.LabelN2.Size = New System.Drawing.Size(40, 16)
        Me.LabelN2.TabIndex = 1
        Me.LabelN2.Text = "ΣN"
        Me.LabelN2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelResult4
        '
        Me.PanelResult4.BackColor = System.Drawing.Color.White
        Me.PanelResult4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelResult4.Controls.Add(Me.lblResf34)
        Me.PanelResult4.Controls.Add(Me.lblResf16)
        Me.PanelResult4.Controls.Add(Me.lblResf17)
        Me.PanelResult4.Controls.Add(Me.lblResf18)
        Me.PanelResult4.Controls.Add(Me.lblResf19)
        Me.PanelResult4.Controls.Add(Me.lblResf20)
        Me.PanelResult4.Controls.Add(Me.lblResf21)
        Me.PanelResult4.Controls.Add(Me.lblResf22)
        Me.PanelResult4.Controls.Add(Me.lblResf23)
        Me.PanelResult4.Controls.Add(Me.lblResf24)
        Me.PanelResult4.Location = New System.Drawing.Point(84, 160)
        Me.PanelResult4.Name = "PanelResult4"
        Me.PanelResult4.Size = New System.Drawing.Size(80, 100)
        Me.PanelResult4.TabIndex = 14
        '
        'lblResf34
        '
        Me.lblResf34.Location = New System.Drawing.Point(40, 68)
        Me.lblResf34.Name = "lblResf34"
        Me.lblResf34.Size = New System.Drawing.Size(36, 16)
        Me.lblResf34.TabIndex = 16
        Me.lblResf34.Text = "34"
        Me.lblResf34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.White
        Me.lblResf16.Location = New System.Drawing.Point(4, 4)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(36, 16)
        Me.lblResf16.TabIndex = 2
        Me.lblResf16.Text = "16"
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.White
        Me.lblResf17.Location = New System.Drawing.Point(4, 20)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(36, 16)
        Me.lblResf17.TabIndex = 4
        Me.lblResf17.Text = "17"
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.White
        Me.lblResf18.Location = New System.Drawing.Point(40, 20)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(36, 16)
        Me.lblResf18.TabIndex = 5
        Me.lblResf18.Text = "18"
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.White
        Me.lblResf19.Location = New System.Drawing.Point(4, 36)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(36, 16)
        Me.lblResf19.TabIndex = 6
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.White
        Me.lblResf20.Location = New System.Drawing.Point(40, 36)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(36, 16)
        Me.lblResf20.TabIndex = 7
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.White
        Me.lblResf21.Location = New System.Drawing.Point(4, 52)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(36, 16)
        Me.lblResf21.TabIndex = 8
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf22
        '
        Me.lblResf22.BackColor = System.Drawing.Color.White
        Me.lblResf22.Location = New System.Drawing.Point(40, 52)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(36, 16)
        Me.lblResf22.TabIndex = 9
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf23
        '
        Me.lblResf23.BackColor = System.Drawing.Color.White
        Me.lblResf23.Location = New System.Drawing.Point(4, 68)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(36, 16)
        Me.lblResf23.TabIndex = 10
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf24
        '
        Me.lblResf24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblResf24.Location = New System.Drawing.Point(4, 84)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(76, 16)
        Me.lblResf24.TabIndex = 14
        Me.lblResf24.Text = "24"
        Me.lblResf24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelResult0
        '
        Me.PanelResult0.BackColor = System.Drawing.Color.White
        Me.PanelResult0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelResult0.Controls.Add(Me.LabelFa1)
        Me.PanelResult0.Controls.Add(Me.LabelBar1)
        Me.PanelResult0.Controls.Add(Me.LabelTau1)
        Me.PanelResult0.Controls.Add(Me.LabelTauA1)
        Me.PanelResult0.Controls.Add(Me.LabelQ1)
        Me.PanelResult0.Controls.Add(Me.Labelat1)
        Me.PanelResult0.Controls.Add(Me.LabelM1)
        Me.PanelResult0.Controls.Add(Me.LabelSmin1)
        Me.PanelResult0.Controls.Add(Me.LabelSmax1)
        Me.PanelResult0.Controls.Add(Me.LabelN1)
        Me.PanelResult0.Controls.Add(Me.LabelN)
        Me.PanelResult0.Location = New System.Drawing.Point(8, 28)
        Me.PanelResult0.Name = "PanelResult0"
        Me.PanelResult0.Size = New System.Drawing.Size(80, 100)
        Me.PanelResult0.TabIndex = 11
        '
        'LabelFa1
        '
        Me.LabelFa1.ForeColor = System.Drawing.Color.Green
        Me.LabelFa1.Location = New System.Drawing.Point(40, 68)
        Me.LabelFa1.Name = "LabelFa1"
        Me.LabelFa1.Size = New System.Drawing.Size(40, 16)
        Me.LabelFa1.TabIndex = 14
        Me.LabelFa1.Text = "fa"
        Me.LabelFa1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelBar1
        '
        Me.LabelBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelBar1.ForeColor = System.Drawing.Color.Black
        Me.LabelBar1.Location = New System.Drawing.Point(0, 84)
        Me.LabelBar1.Name = "LabelBar1"
        Me.LabelBar1.Size = New System.Drawing.Size(80, 15)
        Me.LabelBar1.TabIndex = 12
        Me.LabelBar1.Text = "必要配筋"
        Me.LabelBar1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelTau1
        '
        Me.LabelTau1.ForeColor = System.Drawing.Color.Green
        Me.LabelTau1.Location = New System.Drawing.Point(40, 52)
        Me.LabelTau1.Name = "LabelTau1"
        Me.LabelTau1.Size = New System.Drawing.Size(40, 16)
        Me.LabelTau1.TabIndex = 9
        Me.LabelTau1.Text = "τ"
        Me.LabelTau1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelTauA1
        '
        Me.LabelTauA1.ForeColor = System.Drawing.Color.Green
        Me.LabelTauA1.Location = New System.Drawing.Point(0, 68)
        Me.LabelTauA1.Name = "LabelTauA1"
        Me.LabelTauA1.Size = New System.Drawing.Size(40, 16)
        Me.LabelTauA1.TabIndex = 8
        Me.LabelTauA1.Text = "τa1"
        Me.LabelTauA1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelQ1
        '
        Me.LabelQ1.ForeColor = System.Drawing.Color.Green
        Me.LabelQ1.Location = New System.Drawing.Point(0, 52)
        Me.LabelQ1.Name = "LabelQ1"
        Me.LabelQ1.Size = New System.Drawing.Size(40, 16)
        Me.LabelQ1.TabIndex = 7
        Me.LabelQ1.Text = "Q"
        Me.LabelQ1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labelat1
        '
        Me.Labelat1.ForeColor = System.Drawing.Color.Green
        Me.Labelat1.Location = New System.Drawing.Point(40, 36)
        Me.Labelat1.Name = "Labelat1"
        Me.Labelat1.Size = New System.Drawing.Size(40, 16)
        Me.Labelat1.TabIndex = 6
        Me.Labelat1.Text = "at"
        Me.Labelat1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelM1
        '
        Me.LabelM1.ForeColor = System.Drawing.Color.Green
        Me.LabelM1.Location = New System.Drawing.Point(0, 36)
        Me.LabelM1.Name = "LabelM1"
        Me.LabelM1.Size = New System.Drawing.Size(40, 16)
        Me.LabelM1.TabIndex = 5
        Me.LabelM1.Text = "M"
        Me.LabelM1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelSmin1
        '
        Me.LabelSmin1.ForeColor = System.Drawing.Color.Green
        Me.LabelSmin1.Location = New System.Drawing.Point(40, 20)
        Me.LabelSmin1.Name = "LabelSmin1"
        Me.LabelSmin1.Size = New System.Drawing.Size(40, 16)
        Me.LabelSmin1.TabIndex = 4
        Me.LabelSmin1.Text = "Rmax"
        Me.LabelSmin1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelSmax1
        '
        Me.LabelSmax1.ForeColor = System.Drawing.Color.Green
        Me.LabelSmax1.Location = New System.Drawing.Point(0, 20)
        Me.LabelSmax1.Name = "LabelSmax1"
        Me.LabelSmax1.Size = New System.Drawing.Size(40, 16)
        Me.LabelSmax1.TabIndex = 3
        Me.LabelSmax1.Text = "Rmin"
        Me.LabelSmax1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelN1
        '
        Me.LabelN1.ForeColor = System.Drawing.Color.Green
        Me.LabelN1.Location = New System.Drawing.Point(0, 4)
        Me.LabelN1.Name = "LabelN1"
        Me.LabelN1.Size = New System.Drawing.Size(40, 16)
        Me.LabelN1.TabIndex = 1
        Me.LabelN1.Text = "ΣN"
        Me.LabelN1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelN
        '
        Me.LabelN.ForeColor = System.Drawing.Color.Green
        Me.LabelN.Location = New System.Drawing.Point(40, 4)
        Me.LabelN.Name = "LabelN"
        Me.LabelN.Size = New System.Drawing.Size(40, 16)
        Me.LabelN.TabIndex = 0
        Me.LabelN.Text = "N '"
        Me.LabelN.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.Color.White
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelResult1.Controls.Add(Me.lblResf32)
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
        Me.PanelResult1.Location = New System.Drawing.Point(84, 28)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(80, 100)
        Me.PanelResult1.TabIndex = 8
        '
        'lblResf32
        '
        Me.lblResf32.Location = New System.Drawing.Point(40, 68)
        Me.lblResf32.Name = "lblResf32"
        Me.lblResf32.Size = New System.Drawing.Size(36, 16)
        Me.lblResf32.TabIndex = 16
        Me.lblResf32.Text = "32"
        Me.lblResf32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Location = New System.Drawing.Point(4, 4)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(36, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Location = New System.Drawing.Point(40, 4)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(36, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Location = New System.Drawing.Point(4, 20)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(36, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Location = New System.Drawing.Point(40, 20)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(36, 16)
        Me.lblResf3.TabIndex = 4
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.Location = New System.Drawing.Point(4, 36)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(36, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.Location = New System.Drawing.Point(40, 36)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(36, 16)
        Me.lblResf5.TabIndex = 6
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.Location = New System.Drawing.Point(4, 52)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(36, 16)
        Me.lblResf6.TabIndex = 7
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.Location = New System.Drawing.Point(40, 52)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(36, 16)
        Me.lblResf7.TabIndex = 8
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.Location = New System.Drawing.Point(4, 68)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(36, 16)
        Me.lblResf8.TabIndex = 9
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblResf9.Location = New System.Drawing.Point(4, 84)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(76, 16)
        Me.lblResf9.TabIndex = 14
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'radPic1
        '
        Me.radPic1.BackColor = System.Drawing.Color.White
        Me.radPic1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPic1.Location = New System.Drawing.Point(320, 264)
        Me.radPic1.Name = "radPic1"
        Me.radPic1.Size = New System.Drawing.Size(56, 20)
        Me.radPic1.TabIndex = 7
        Me.radPic1.Text = "姿図"
        Me.radPic1.UseVisualStyleBackColor = False
        '
        'radPic0
        '
        Me.radPic0.BackColor = System.Drawing.Color.White
        Me.radPic0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPic0.Location = New System.Drawing.Point(256, 264)
        Me.radPic0.Name = "radPic0"
        Me.radPic0.Size = New System.Drawing.Size(64, 20)
        Me.radPic0.TabIndex = 6
        Me.radPic0.Text = "凡例図"
        Me.radPic0.UseVisualStyleBackColor = False
        '
        'picShape
        '
        Me.picShape.BackColor = System.Drawing.Color.White
        Me.picShape.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picShape.Location = New System.Drawing.Point(248, 28)
        Me.picShape.Name = "picShape"
        Me.picShape.Size = New System.Drawing.Size(156, 260)
        Me.picShape.TabIndex = 3
        Me.picShape.TabStop = False
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(308, 296)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc.TabIndex = 5
        Me.btnCalc.Text = "計算 (F5)"
        '
        'PanelResult2
        '
        Me.PanelResult2.BackColor = System.Drawing.Color.White
        Me.PanelResult2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelResult2.Controls.Add(Me.lblResf33)
        Me.PanelResult2.Controls.Add(Me.lblResf10)
        Me.PanelResult2.Controls.Add(Me.lblResf11)
        Me.PanelResult2.Controls.Add(Me.lblResf12)
        Me.PanelResult2.Controls.Add(Me.lblResf13)
        Me.PanelResult2.Controls.Add(Me.lblResf14)
        Me.PanelResult2.Controls.Add(Me.lblResf15)
        Me.PanelResult2.Location = New System.Drawing.Point(160, 28)
        Me.PanelResult2.Name = "PanelResult2"
        Me.PanelResult2.Size = New System.Drawing.Size(80, 100)
        Me.PanelResult2.TabIndex = 10
        '
        'lblResf33
        '
        Me.lblResf33.Location = New System.Drawing.Point(40, 68)
        Me.lblResf33.Name = "lblResf33"
        Me.lblResf33.Size = New System.Drawing.Size(36, 16)
        Me.lblResf33.TabIndex = 16
        Me.lblResf33.Text = "33"
        Me.lblResf33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.White
        Me.lblResf10.Location = New System.Drawing.Point(4, 36)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(36, 16)
        Me.lblResf10.TabIndex = 2
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.White
        Me.lblResf11.Location = New System.Drawing.Point(40, 36)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(36, 16)
        Me.lblResf11.TabIndex = 3
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.White
        Me.lblResf12.Location = New System.Drawing.Point(4, 52)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(36, 16)
        Me.lblResf12.TabIndex = 4
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.White
        Me.lblResf13.Location = New System.Drawing.Point(40, 52)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(36, 16)
        Me.lblResf13.TabIndex = 5
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.White
        Me.lblResf14.Location = New System.Drawing.Point(4, 68)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(36, 16)
        Me.lblResf14.TabIndex = 6
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblResf15.Location = New System.Drawing.Point(4, 84)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(76, 16)
        Me.lblResf15.TabIndex = 14
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelResult5
        '
        Me.PanelResult5.BackColor = System.Drawing.Color.White
        Me.PanelResult5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelResult5.Controls.Add(Me.lblResf35)
        Me.PanelResult5.Controls.Add(Me.lblResf25)
        Me.PanelResult5.Controls.Add(Me.lblResf26)
        Me.PanelResult5.Controls.Add(Me.lblResf27)
        Me.PanelResult5.Controls.Add(Me.lblResf28)
        Me.PanelResult5.Controls.Add(Me.lblResf29)
        Me.PanelResult5.Controls.Add(Me.lblResf30)
        Me.PanelResult5.Location = New System.Drawing.Point(160, 160)
        Me.PanelResult5.Name = "PanelResult5"
        Me.PanelResult5.Size = New System.Drawing.Size(80, 100)
        Me.PanelResult5.TabIndex = 15
        '
        'lblResf35
        '
        Me.lblResf35.Location = New System.Drawing.Point(40, 68)
        Me.lblResf35.Name = "lblResf35"
        Me.lblResf35.Size = New System.Drawing.Size(36, 16)
        Me.lblResf35.TabIndex = 16
        Me.lblResf35.Text = "35"
        Me.lblResf35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf25
        '
        Me.lblResf25.BackColor = System.Drawing.Color.White
        Me.lblResf25.Location = New System.Drawing.Point(4, 36)
        Me.lblResf25.Name = "lblResf25"
        Me.lblResf25.Size = New System.Drawing.Size(36, 16)
        Me.lblResf25.TabIndex = 6
        Me.lblResf25.Text = "25"
        Me.lblResf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf26
        '
        Me.lblResf26.BackColor = System.Drawing.Color.White
        Me.lblResf26.Location = New System.Drawing.Point(40, 36)
        Me.lblResf26.Name = "lblResf26"
        Me.lblResf26.Size = New System.Drawing.Size(36, 16)
        Me.lblResf26.TabIndex = 7
        Me.lblResf26.Text = "26"
        Me.lblResf26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf27
        '
        Me.lblResf27.BackColor = System.Drawing.Color.White
        Me.lblResf27.Location = New System.Drawing.Point(4, 52)
        Me.lblResf27.Name = "lblResf27"
        Me.lblResf27.Size = New System.Drawing.Size(36, 16)
        Me.lblResf27.TabIndex = 8
        Me.lblResf27.Text = "27"
        Me.lblResf27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf28
        '
        Me.lblResf28.BackColor = System.Drawing.Color.White
        Me.lblResf28.Location = New System.Drawing.Point(40, 52)
        Me.lblResf28.Name = "lblResf28"
        Me.lblResf28.Size = New System.Drawing.Size(36, 16)
        Me.lblResf28.TabIndex = 9
        Me.lblResf28.Text = "28"
        Me.lblResf28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf29
        '
        Me.lblResf29.BackColor = System.Drawing.Color.White
        Me.lblResf29.Location = New System.Drawing.Point(4, 68)
        Me.lblResf29.Name = "lblResf29"
        Me.lblResf29.Size = New System.Drawing.Size(36, 16)
        Me.lblResf29.TabIndex = 10
        Me.lblResf29.Text = "29"
        Me.lblResf29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf30
        '
        Me.lblResf30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblResf30.Location = New System.Drawing.Point(4, 84)
        Me.lblResf30.Name = "lblResf30"
        Me.lblResf30.Size = New System.Drawing.Size(76, 16)
        Me.lblResf30.TabIndex = 14
        Me.lblResf30.Text = "30"
        Me.lblResf30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Location = New System.Drawing.Point(432, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(268, 376)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.Label25)
        Me.TabPageInp1.Controls.Add(Me.Label24)
        Me.TabPageInp1.Controls.Add(Me.lblDatf10)
        Me.TabPageInp1.Controls.Add(Me.cboPile)
        Me.TabPageInp1.Controls.Add(Me.Label23)
        Me.TabPageInp1.Controls.Add(Me.lblDatf18)
        Me.TabPageInp1.Controls.Add(Me.lblDatf17)
        Me.TabPageInp1.Controls.Add(Me.txtDatf18)
        Me.TabPageInp1.Controls.Add(Me.txtDatf17)
        Me.TabPageInp1.Controls.Add(Me.Label18)
        Me.TabPageInp1.Controls.Add(Me.Label15)
        Me.TabPageInp1.Controls.Add(Me.Label14)
        Me.TabPageInp1.Controls.Add(Me.Label12)
        Me.TabPageInp1.Controls.Add(Me.Label9)
        Me.TabPageInp1.Controls.Add(Me.Label2)
        Me.TabPageInp1.Controls.Add(Me.chkHenshin)
        Me.TabPageInp1.Controls.Add(Me.cboXY)
        Me.TabPageInp1.Controls.Add(Me.Label1)
        Me.TabPageInp1.Controls.Add(Me.Label19)
        Me.TabPageInp1.Controls.Add(Me.Label7)
        Me.TabPageInp1.Controls.Add(Me.lblDatf14)
        Me.TabPageInp1.Controls.Add(Me.lblDatf13)
        Me.TabPageInp1.Controls.Add(Me.Label17)
        Me.TabPageInp1.Controls.Add(Me.Label4)
        Me.TabPageInp1.Controls.Add(Me.txtDatf14)
        Me.TabPageInp1.Controls.Add(Me.txtDatf13)
        Me.TabPageInp1.Controls.Add(Me.Label16)
        Me.TabPageInp1.Controls.Add(Me.txtDatf12)
        Me.TabPageInp1.Controls.Add(Me.lblDatf12)
        Me.TabPageInp1.Controls.Add(Me.lblDatf4)
        Me.TabPageInp1.Controls.Add(Me.txtDatf4)
        Me.TabPageInp1.Controls.Add(Me.lblDatf0)
        Me.TabPageInp1.Controls.Add(Me.txtDatf0)
        Me.TabPageInp1.Controls.Add(Me.Label3)
        Me.TabPageInp1.Controls.Add(Me.txtDatf1)
        Me.TabPageInp1.Controls.Add(Me.lblDatf1)
        Me.TabPageInp1.Controls.Add(Me.Label6)
        Me.TabPageInp1.Controls.Add(Me.txtDatf2)
        Me.TabPageInp1.Controls.Add(Me.Label11)
        Me.TabPageInp1.Controls.Add(Me.lblDatf2)
        Me.TabPageInp1.Controls.Add(Me.Label5)
        Me.TabPageInp1.Controls.Add(Me.lblDatf3)
        Me.TabPageInp1.Controls.Add(Me.txtDatf3)
        Me.TabPageInp1.Controls.Add(Me.Label8)
        Me.TabPageInp1.Controls.Add(Me.lblDatf5)
        Me.TabPageInp1.Controls.Add(Me.txtDatf5)
        Me.TabPageInp1.Controls.Add(Me.Label10)
        Me.TabPageInp1.Controls.Add(Me.lblDatf8)
        Me.TabPageInp1.Controls.Add(Me.txtDatf8)
        Me.TabPageInp1.Controls.Add(Me.lblDatf9)
        Me.TabPageInp1.Controls.Add(Me.txtDatf9)
        Me.TabPageInp1.Controls.Add(Me.txtDatf6)
        Me.TabPageInp1.Controls.Add(Me.lblDatf6)
        Me.TabPageInp1.Controls.Add(Me.lblDatf7)
        Me.TabPageInp1.Controls.Add(Me.txtDatf7)
        Me.TabPageInp1.Controls.Add(Me.txtDatf15)
        Me.TabPageInp1.Controls.Add(Me.lblDatf15)
        Me.TabPageInp1.Controls.Add(Me.txtDatf16)
        Me.TabPageInp1.Controls.Add(Me.lblDatf16)
        Me.TabPageInp1.Controls.Add(Me.lblDatf11)
        Me.TabPageInp1.Controls.Add(Me.txtDatf11)
        Me.TabPageInp1.Controls.Add(Me.txtDatf10)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(260, 351)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Purple
        Me.Label25.Location = New System.Drawing.Point(220, 204)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 12)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "mm"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Purple
        Me.Label24.Location = New System.Drawing.Point(96, 204)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 12)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "mm"
        '
        'lblDatf10
        '
        Me.lblDatf10.AutoSize = True
        Me.lblDatf10.Location = New System.Drawing.Point(136, 132)
        Me.lblDatf10.Name = "lblDatf10"
        Me.lblDatf10.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf10.TabIndex = 26
        Me.lblDatf10.Text = "D2"
        '
        'cboPile
        '
        Me.cboPile.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboPile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPile.ItemHeight = 32
        Me.cboPile.Items.AddRange(New Object() {"1", "2", "3", "3", "4", "5", "6", "7", "8", "8", "9"})
        Me.cboPile.Location = New System.Drawing.Point(168, 8)
        Me.cboPile.Name = "cboPile"
        Me.cboPile.Size = New System.Drawing.Size(80, 38)
        Me.cboPile.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(124, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "杭本数"
        '
        'lblDatf18
        '
        Me.lblDatf18.AutoSize = True
        Me.lblDatf18.Location = New System.Drawing.Point(136, 204)
        Me.lblDatf18.Name = "lblDatf18"
        Me.lblDatf18.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf18.TabIndex = 44
        Me.lblDatf18.Text = "ey"
        '
        'lblDatf17
        '
        Me.lblDatf17.AutoSize = True
        Me.lblDatf17.Location = New System.Drawing.Point(12, 204)
        Me.lblDatf17.Name = "lblDatf17"
        Me.lblDatf17.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf17.TabIndex = 41
        Me.lblDatf17.Text = "ex"
        '
        'txtDatf18
        '
        Me.txtDatf18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf18.Location = New System.Drawing.Point(168, 200)
        Me.txtDatf18.Name = "txtDatf18"
        Me.txtDatf18.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf18.TabIndex = 45
        Me.txtDatf18.Text = "Datf18"
        Me.txtDatf18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf17
        '
        Me.txtDatf17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf17.Location = New System.Drawing.Point(44, 200)
        Me.txtDatf17.Name = "txtDatf17"
        Me.txtDatf17.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf17.TabIndex = 42
        Me.txtDatf17.Text = "Datf17"
        Me.txtDatf17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(220, 180)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 12)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "mm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Purple
        Me.Label15.Location = New System.Drawing.Point(96, 156)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 12)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "mm"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Purple
        Me.Label14.Location = New System.Drawing.Point(220, 156)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 12)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "mm"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(220, 132)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 12)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(96, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(96, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 12)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "mm"
        '
        'chkHenshin
        '
        Me.chkHenshin.Location = New System.Drawing.Point(16, 228)
        Me.chkHenshin.Name = "chkHenshin"
        Me.chkHenshin.Size = New System.Drawing.Size(216, 16)
        Me.chkHenshin.TabIndex = 47
        Me.chkHenshin.Text = "曲げによる付加応力を考慮する"
        '
        'cboXY
        '
        Me.cboXY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboXY.Items.AddRange(New Object() {"二方向曲げを受けるものとする", "MLx・MExのみ考慮する", "MLy・MEyのみ考慮する"})
        Me.cboXY.Location = New System.Drawing.Point(12, 324)
        Me.cboXY.Name = "cboXY"
        Me.cboXY.Size = New System.Drawing.Size(240, 20)
        Me.cboXY.TabIndex = 61
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 304)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(236, 12)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "XY軸回りの曲げが同時に指定された場合の処理"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Purple
        Me.Label19.Location = New System.Drawing.Point(96, 180)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 12)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(220, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 12)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "kN・m"
        '
        'lblDatf14
        '
        Me.lblDatf14.AutoSize = True
        Me.lblDatf14.Location = New System.Drawing.Point(136, 256)
        Me.lblDatf14.Name = "lblDatf14"
        Me.lblDatf14.Size = New System.Drawing.Size(27, 12)
        Me.lblDatf14.TabIndex = 51
        Me.lblDatf14.Text = "MEx"
        '
        'lblDatf13
        '
        Me.lblDatf13.AutoSize = True
        Me.lblDatf13.Location = New System.Drawing.Point(12, 256)
        Me.lblDatf13.Name = "lblDatf13"
        Me.lblDatf13.Size = New System.Drawing.Size(26, 12)
        Me.lblDatf13.TabIndex = 48
        Me.lblDatf13.Text = "MLx"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Purple
        Me.Label17.Location = New System.Drawing.Point(96, 280)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 12)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "kN・m"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(220, 256)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 12)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "kN・m"
        '
        'txtDatf14
        '
        Me.txtDatf14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf14.Location = New System.Drawing.Point(168, 252)
        Me.txtDatf14.Name = "txtDatf14"
        Me.txtDatf14.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf14.TabIndex = 52
        Me.txtDatf14.Text = "Datf14"
        Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf13
        '
        Me.txtDatf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf13.Location = New System.Drawing.Point(44, 252)
        Me.txtDatf13.Name = "txtDatf13"
        Me.txtDatf13.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf13.TabIndex = 49
        Me.txtDatf13.Text = "Datf13"
        Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Purple
        Me.Label16.Location = New System.Drawing.Point(96, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 12)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "kN・m"
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(168, 152)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf12.TabIndex = 33
        Me.txtDatf12.Text = "Datf12"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf12
        '
        Me.lblDatf12.AutoSize = True
        Me.lblDatf12.Location = New System.Drawing.Point(136, 156)
        Me.lblDatf12.Name = "lblDatf12"
        Me.lblDatf12.Size = New System.Drawing.Size(17, 12)
        Me.lblDatf12.TabIndex = 32
        Me.lblDatf12.Text = "Df"
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(136, 84)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(18, 12)
        Me.lblDatf4.TabIndex = 14
        Me.lblDatf4.Text = "Ex"
        '
        'txtDatf4
        '
        Me.txtDatf4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(168, 80)
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf4.TabIndex = 15
        Me.txtDatf4.Text = "Datf4"
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf0
        '
        Me.lblDatf0.AutoSize = True
        Me.lblDatf0.Location = New System.Drawing.Point(12, 12)
        Me.lblDatf0.Name = "lblDatf0"
        Me.lblDatf0.Size = New System.Drawing.Size(29, 12)
        Me.lblDatf0.TabIndex = 0
        Me.lblDatf0.Text = "杭径"
        '
        'txtDatf0
        '
        Me.txtDatf0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(44, 8)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf0.TabIndex = 1
        Me.txtDatf0.Text = "Datf0"
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(96, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "kN"
        '
        'txtDatf1
        '
        Me.txtDatf1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(44, 56)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf1.TabIndex = 6
        Me.txtDatf1.Text = "Datf1"
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(12, 60)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf1.TabIndex = 5
        Me.lblDatf1.Text = "NL"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(220, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "kN"
        '
        'txtDatf2
        '
        Me.txtDatf2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(168, 56)
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf2.TabIndex = 9
        Me.txtDatf2.Text = "Datf2"
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(96, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "mm"
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(136, 60)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(20, 12)
        Me.lblDatf2.TabIndex = 8
        Me.lblDatf2.Text = "NE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(220, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "mm"
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(12, 84)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(18, 12)
        Me.lblDatf3.TabIndex = 11
        Me.lblDatf3.Text = "Px"
        '
        'txtDatf3
        '
        Me.txtDatf3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(44, 80)
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf3.TabIndex = 12
        Me.txtDatf3.Text = "Datf3"
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(96, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 12)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "mm"
        '
        'lblDatf5
        '
        Me.lblDatf5.AutoSize = True
        Me.lblDatf5.Location = New System.Drawing.Point(12, 108)
        Me.lblDatf5.Name = "lblDatf5"
        Me.lblDatf5.Size = New System.Drawing.Size(18, 12)
        Me.lblDatf5.TabIndex = 17
        Me.lblDatf5.Text = "Py"
        '
        'txtDatf5
        '
        Me.txtDatf5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(44, 104)
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf5.TabIndex = 18
        Me.txtDatf5.Text = "Datf5"
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(220, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 12)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "mm"
        '
        'lblDatf8
        '
        Me.lblDatf8.AutoSize = True
        Me.lblDatf8.Location = New System.Drawing.Point(136, 180)
        Me.lblDatf8.Name = "lblDatf8"
        Me.lblDatf8.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf8.TabIndex = 38
        Me.lblDatf8.Text = "Ay"
        '
        'txtDatf8
        '
        Me.txtDatf8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(168, 176)
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf8.TabIndex = 39
        Me.txtDatf8.Text = "Datf8"
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf9
        '
        Me.lblDatf9.AutoSize = True
        Me.lblDatf9.Location = New System.Drawing.Point(12, 132)
        Me.lblDatf9.Name = "lblDatf9"
        Me.lblDatf9.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf9.TabIndex = 23
        Me.lblDatf9.Text = "D1"
        '
        'txtDatf9
        '
        Me.txtDatf9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(44, 128)
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf9.TabIndex = 24
        Me.txtDatf9.Text = "Datf9"
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf6
        '
        Me.txtDatf6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(168, 104)
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf6.TabIndex = 21
        Me.txtDatf6.Text = "Datf6"
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(136, 108)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(18, 12)
        Me.lblDatf6.TabIndex = 20
        Me.lblDatf6.Text = "Ey"
        '
        'lblDatf7
        '
        Me.lblDatf7.AutoSize = True
        Me.lblDatf7.Location = New System.Drawing.Point(12, 180)
        Me.lblDatf7.Name = "lblDatf7"
        Me.lblDatf7.Size = New System.Drawing.Size(19, 12)
        Me.lblDatf7.TabIndex = 35
        Me.lblDatf7.Text = "Ax"
        '
        'txtDatf7
        '
        Me.txtDatf7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(44, 176)
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf7.TabIndex = 36
        Me.txtDatf7.Text = "Datf7"
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf15
        '
        Me.txtDatf15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf15.Location = New System.Drawing.Point(44, 276)
        Me.txtDatf15.Name = "txtDatf15"
        Me.txtDatf15.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf15.TabIndex = 55
        Me.txtDatf15.Text = "Dtaf15"
        Me.txtDatf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf15
        '
        Me.lblDatf15.AutoSize = True
        Me.lblDatf15.Location = New System.Drawing.Point(12, 276)
        Me.lblDatf15.Name = "lblDatf15"
        Me.lblDatf15.Size = New System.Drawing.Size(26, 12)
        Me.lblDatf15.TabIndex = 54
        Me.lblDatf15.Text = "MLy"
        '
        'txtDatf16
        '
        Me.txtDatf16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf16.Location = New System.Drawing.Point(168, 276)
        Me.txtDatf16.Name = "txtDatf16"
        Me.txtDatf16.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf16.TabIndex = 58
        Me.txtDatf16.Text = "Datf16"
        Me.txtDatf16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf16
        '
        Me.lblDatf16.AutoSize = True
        Me.lblDatf16.Location = New System.Drawing.Point(136, 280)
        Me.lblDatf16.Name = "lblDatf16"
        Me.lblDatf16.Size = New System.Drawing.Size(27, 12)
        Me.lblDatf16.TabIndex = 57
        Me.lblDatf16.Text = "MEy"
        '
        'lblDatf11
        '
        Me.lblDatf11.AutoSize = True
        Me.lblDatf11.Location = New System.Drawing.Point(12, 156)
        Me.lblDatf11.Name = "lblDatf11"
        Me.lblDatf11.Size = New System.Drawing.Size(15, 12)
        Me.lblDatf11.TabIndex = 29
        Me.lblDatf11.Text = "dt"
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(44, 152)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf11.TabIndex = 30
        Me.txtDatf11.Text = "Datf11"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(168, 128)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf10.TabIndex = 27
        Me.txtDatf10.Text = "Datf10"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.GroupBox3)
        Me.TabPageInp2.Controls.Add(Me.GroupBox2)
        Me.TabPageInp2.Controls.Add(Me.GroupBox1)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(260, 351)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "補助設定"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        Me.TabPageInp2.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkHook)
        Me.GroupBox3.Controls.Add(Me.chkFuchaku)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 132)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(236, 64)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "付着応力度の検討"
        '
        'chkHook
        '
        Me.chkHook.Location = New System.Drawing.Point(12, 40)
        Me.chkHook.Name = "chkHook"
        Me.chkHook.Size = New System.Drawing.Size(184, 16)
        Me.chkHook.TabIndex = 1
        Me.chkHook.Text = "鉄筋端にフックを設ける"
        '
        'chkFuchaku
        '
        Me.chkFuchaku.AutoSize = True
        Me.chkFuchaku.Location = New System.Drawing.Point(12, 20)
        Me.chkFuchaku.Name = "chkFuchaku"
        Me.chkFuchaku.Size = New System.Drawing.Size(177, 16)
        Me.chkFuchaku.TabIndex = 0
        Me.chkFuchaku.Text = "平均付着応力度により検討する"
        Me.chkFuchaku.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkXY)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(236, 44)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "配筋方法"
        '
        'chkXY
        '
        Me.chkXY.Location = New System.Drawing.Point(12, 20)
        Me.chkXY.Name = "chkXY"
        Me.chkXY.Size = New System.Drawing.Size(188, 16)
        Me.chkXY.TabIndex = 0
        Me.chkXY.Text = "縦横とも同一鉄筋径を使用する"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkWeight1)
        Me.GroupBox1.Controls.Add(Me.chkWeight2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(236, 64)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基礎自重の取り扱い"
        '
        'chkWeight1
        '
        Me.chkWeight1.Location = New System.Drawing.Point(12, 20)
        Me.chkWeight1.Name = "chkWeight1"
        Me.chkWeight1.Size = New System.Drawing.Size(188, 16)
        Me.chkWeight1.TabIndex = 0
        Me.chkWeight1.Text = "基礎自重を自動計算しない"
        '
        'chkWeight2
        '
        Me.chkWeight2.Location = New System.Drawing.Point(12, 40)
        Me.chkWeight2.Name = "chkWeight2"
        Me.chkWeight2.Size = New System.Drawing.Size(192, 16)
        Me.chkWeight2.TabIndex = 1
        Me.chkWeight2.Text = "応力計算時に自重を引かない"
        '
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.Label29)
        Me.TabPageInp3.Controls.Add(Me.Label28)
        Me.TabPageInp3.Controls.Add(Me.Label22)
        Me.TabPageInp3.Controls.Add(Me.Label21)
        Me.TabPageInp3.Controls.Add(Me.cboGamma)
        Me.TabPageInp3.Controls.Add(Me.Label20)
        Me.TabPageInp3.Controls.Add(Me.LinkBarMat)
        Me.TabPageInp3.Controls.Add(Me.cboFc)
        Me.TabPageInp3.Controls.Add(Me.Label13)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(260, 351)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "使用材料"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        Me.TabPageInp3.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Location = New System.Drawing.Point(36, 120)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(66, 12)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "も可能です。"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Green
        Me.Label28.Location = New System.Drawing.Point(16, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(213, 12)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "注） コンクリート強度・単位重量は直接入力"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(204, 44)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 12)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "kN/m3"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Purple
        Me.Label21.Location = New System.Drawing.Point(204, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "N/mm2"
        '
        'cboGamma
        '
        Me.cboGamma.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboGamma.Items.AddRange(New Object() {"18", "20", "22", "23.5", "24", "24.5", "25"})
        Me.cboGamma.Location = New System.Drawing.Point(136, 40)
        Me.cboGamma.Name = "cboGamma"
        Me.cboGamma.Size = New System.Drawing.Size(64, 21)
        Me.cboGamma.TabIndex = 4
        Me.cboGamma.Text = "24"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(68, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 20)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "単位重量"
        '
        'LinkBarMat
        '
        Me.LinkBarMat.Location = New System.Drawing.Point(16, 72)
        Me.LinkBarMat.Name = "LinkBarMat"
        Me.LinkBarMat.Size = New System.Drawing.Size(148, 20)
        Me.LinkBarMat.TabIndex = 6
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
        'frmBase0
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(710, 451)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBase0"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "杭基礎の設計（更新）"
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.TabResult.ResumeLayout(False)
        Me.TabPageResult.ResumeLayout(False)
        Me.TabPageResult.PerformLayout()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDirY1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDirX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelResult3.ResumeLayout(False)
        Me.PanelResult4.ResumeLayout(False)
        Me.PanelResult0.ResumeLayout(False)
        Me.PanelResult1.ResumeLayout(False)
        CType(Me.picShape, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelResult2.ResumeLayout(False)
        Me.PanelResult5.ResumeLayout(False)
        Me.TabInp.ResumeLayout(False)
        Me.TabPageInp1.ResumeLayout(False)
        Me.TabPageInp1.PerformLayout()
        Me.TabPageInp2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region


End Class
