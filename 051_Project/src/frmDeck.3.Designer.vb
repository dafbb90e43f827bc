Partial Public Class frmDeck
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeck))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgTool2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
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
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboDati0 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboDati1 = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lvDeckList = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.LinkSelect = New System.Windows.Forms.LinkLabel
        Me.LinkRegist = New System.Windows.Forms.LinkLabel
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.LabelT = New System.Windows.Forms.Label
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.LabelA = New System.Windows.Forms.Label
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.LabelY = New System.Windows.Forms.Label
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.LabelI = New System.Windows.Forms.Label
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.LabelZe1 = New System.Windows.Forms.Label
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabelZe2 = New System.Windows.Forms.Label
        Me.txtDatf9 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.LabelS = New System.Windows.Forms.Label
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtDatf13 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDatf14 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.LabelFc = New System.Windows.Forms.Label
        Me.txtFc = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.LabelGamma = New System.Windows.Forms.Label
        Me.txtGamma = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.LabelFt = New System.Windows.Forms.Label
        Me.cboFt = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.LabelRD = New System.Windows.Forms.Label
        Me.txtDatf15 = New System.Windows.Forms.TextBox
        Me.LabelBar = New System.Windows.Forms.Label
        Me.txtDati = New System.Windows.Forms.NumericUpDown
        Me.cboBar = New System.Windows.Forms.ComboBox
        Me.LabelBarMat = New System.Windows.Forms.Label
        Me.cboBarMat = New System.Windows.Forms.ComboBox
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.btnCalc = New System.Windows.Forms.Button
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.PanelResult2 = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.picEx = New System.Windows.Forms.PictureBox
        Me.LinkShape = New System.Windows.Forms.LinkLabel
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.PanelResult2.SuspendLayout()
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
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.ImageSize = New System.Drawing.Size(180, 120)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageList3.Images.SetKeyName(0, "Deck.bmp")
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
        Me.PanelTool2.Size = New System.Drawing.Size(454, 28)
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
        Me.ToolBar2.Size = New System.Drawing.Size(454, 28)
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
        Me.PanelTool3.Size = New System.Drawing.Size(606, 28)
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
        Me.TabInp.Size = New System.Drawing.Size(390, 424)
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Name = "TabInp"
        Me.TabInp.TabIndex = 9
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Controls.Add(Me.GroupBox3)
        Me.TabPageInp1.Controls.Add(Me.cboDati1)
        Me.TabPageInp1.Controls.Add(Me.Label13)
        Me.TabPageInp1.Controls.Add(Me.cboDati0)
        Me.TabPageInp1.Controls.Add(Me.Label12)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInp1.Size = New System.Drawing.Size(382, 398)
        Me.TabPageInp1.Text = "デッキプレート"
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.TabIndex = 10
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.cboBarMat)
        Me.TabPageInp2.Controls.Add(Me.LabelBarMat)
        Me.TabPageInp2.Controls.Add(Me.cboBar)
        Me.TabPageInp2.Controls.Add(Me.txtDati)
        Me.TabPageInp2.Controls.Add(Me.LabelBar)
        Me.TabPageInp2.Controls.Add(Me.txtDatf15)
        Me.TabPageInp2.Controls.Add(Me.LabelRD)
        Me.TabPageInp2.Controls.Add(Me.Label39)
        Me.TabPageInp2.Controls.Add(Me.cboFt)
        Me.TabPageInp2.Controls.Add(Me.LabelFt)
        Me.TabPageInp2.Controls.Add(Me.Label38)
        Me.TabPageInp2.Controls.Add(Me.txtGamma)
        Me.TabPageInp2.Controls.Add(Me.LabelGamma)
        Me.TabPageInp2.Controls.Add(Me.Label37)
        Me.TabPageInp2.Controls.Add(Me.txtFc)
        Me.TabPageInp2.Controls.Add(Me.LabelFc)
        Me.TabPageInp2.Controls.Add(Me.Label18)
        Me.TabPageInp2.Controls.Add(Me.txtDatf14)
        Me.TabPageInp2.Controls.Add(Me.Label28)
        Me.TabPageInp2.Controls.Add(Me.Label27)
        Me.TabPageInp2.Controls.Add(Me.txtDatf13)
        Me.TabPageInp2.Controls.Add(Me.Label26)
        Me.TabPageInp2.Controls.Add(Me.Label25)
        Me.TabPageInp2.Controls.Add(Me.txtDatf12)
        Me.TabPageInp2.Controls.Add(Me.Label24)
        Me.TabPageInp2.Controls.Add(Me.Label23)
        Me.TabPageInp2.Controls.Add(Me.txtDatf11)
        Me.TabPageInp2.Controls.Add(Me.Label22)
        Me.TabPageInp2.Controls.Add(Me.Label21)
        Me.TabPageInp2.Controls.Add(Me.txtDatf10)
        Me.TabPageInp2.Controls.Add(Me.LabelS)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInp2.Size = New System.Drawing.Size(382, 398)
        Me.TabPageInp2.Text = "荷重・材料"
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.TabIndex = 11
        Me.TabPageInp2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 11)
        Me.Label12.Text = "種類"
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 12
        '
        'cboDati0
        '
        Me.cboDati0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDati0.Items.AddRange(New Object() {"合成スラブ", "複合スラブ", "構造スラブ"})
        Me.cboDati0.Location = New System.Drawing.Point(56, 8)
        Me.cboDati0.Size = New System.Drawing.Size(120, 20)
        Me.cboDati0.Name = "cboDati0"
        Me.cboDati0.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(196, 11)
        Me.Label13.Text = "支持条件"
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 14
        '
        'cboDati1
        '
        Me.cboDati1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDati1.Items.AddRange(New Object() {"単純梁", "二連梁"})
        Me.cboDati1.Location = New System.Drawing.Point(260, 8)
        Me.cboDati1.Size = New System.Drawing.Size(110, 20)
        Me.cboDati1.Name = "cboDati1"
        Me.cboDati1.TabIndex = 15
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.LinkRegist)
        Me.GroupBox3.Controls.Add(Me.LinkSelect)
        Me.GroupBox3.Controls.Add(Me.lvDeckList)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 34)
        Me.GroupBox3.Size = New System.Drawing.Size(374, 128)
        Me.GroupBox3.Text = "登録デッキプレート"
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 16
        '
        'lvDeckList
        '
        Me.lvDeckList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvDeckList.FullRowSelect = True
        Me.lvDeckList.HideSelection = False
        Me.lvDeckList.MultiSelect = False
        Me.lvDeckList.Location = New System.Drawing.Point(8, 16)
        Me.lvDeckList.Size = New System.Drawing.Size(358, 84)
        Me.lvDeckList.View = System.Windows.Forms.View.Details
        Me.lvDeckList.Name = "lvDeckList"
        Me.lvDeckList.TabIndex = 17
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "H"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader1.Width = 64
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "B"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 64
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "b1"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 64
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "b"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 64
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "t"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 64
        '
        'LinkSelect
        '
        Me.LinkSelect.AutoSize = True
        Me.LinkSelect.Location = New System.Drawing.Point(8, 106)
        Me.LinkSelect.Text = "選択したデッキプレートを使う"
        Me.LinkSelect.Name = "LinkSelect"
        Me.LinkSelect.TabIndex = 18
        '
        'LinkRegist
        '
        Me.LinkRegist.AutoSize = True
        Me.LinkRegist.Location = New System.Drawing.Point(200, 106)
        Me.LinkRegist.Text = "デッキプレートの登録"
        Me.LinkRegist.Name = "LinkRegist"
        Me.LinkRegist.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(330, 106)
        Me.Label11.Text = "(mm)"
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 20
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtDatf9)
        Me.GroupBox2.Controls.Add(Me.LabelZe2)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtDatf8)
        Me.GroupBox2.Controls.Add(Me.LabelZe1)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtDatf7)
        Me.GroupBox2.Controls.Add(Me.LabelI)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtDatf6)
        Me.GroupBox2.Controls.Add(Me.LabelY)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtDatf5)
        Me.GroupBox2.Controls.Add(Me.LabelA)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtDatf4)
        Me.GroupBox2.Controls.Add(Me.LabelT)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtDatf3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtDatf2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtDatf1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtDatf0)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 166)
        Me.GroupBox2.Size = New System.Drawing.Size(374, 150)
        Me.GroupBox2.Text = "形状・断面性能 (幅1mあたり)"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Text = "H"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 22
        '
        'txtDatf0
        '
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(48, 20)
        Me.txtDatf0.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(106, 23)
        Me.Label5.Text = "mm"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Text = "B"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 25
        '
        'txtDatf1
        '
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(48, 44)
        Me.txtDatf1.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(106, 47)
        Me.Label6.Text = "mm"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Text = "b"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 28
        '
        'txtDatf2
        '
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(48, 68)
        Me.txtDatf2.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.TabIndex = 29
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(106, 71)
        Me.Label7.Text = "mm"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Text = "b1"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 31
        '
        'txtDatf3
        '
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(48, 92)
        Me.txtDatf3.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.TabIndex = 32
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(106, 95)
        Me.Label8.Text = "mm"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 33
        '
        'LabelT
        '
        Me.LabelT.AutoSize = True
        Me.LabelT.Location = New System.Drawing.Point(12, 119)
        Me.LabelT.Text = "t"
        Me.LabelT.Name = "LabelT"
        Me.LabelT.TabIndex = 34
        '
        'txtDatf4
        '
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(48, 116)
        Me.txtDatf4.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.TabIndex = 35
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(106, 119)
        Me.Label10.Text = "mm"
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 36
        '
        'LabelA
        '
        Me.LabelA.AutoSize = True
        Me.LabelA.Location = New System.Drawing.Point(190, 23)
        Me.LabelA.Text = "A"
        Me.LabelA.Name = "LabelA"
        Me.LabelA.TabIndex = 37
        '
        'txtDatf5
        '
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(230, 20)
        Me.txtDatf5.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.TabIndex = 38
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(288, 23)
        Me.Label19.Text = "cm2"
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 39
        '
        'LabelY
        '
        Me.LabelY.AutoSize = True
        Me.LabelY.Location = New System.Drawing.Point(190, 47)
        Me.LabelY.Text = "y"
        Me.LabelY.Name = "LabelY"
        Me.LabelY.TabIndex = 40
        '
        'txtDatf6
        '
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(230, 44)
        Me.txtDatf6.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.TabIndex = 41
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(288, 47)
        Me.Label20.Text = "cm"
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 42
        '
        'LabelI
        '
        Me.LabelI.AutoSize = True
        Me.LabelI.Location = New System.Drawing.Point(190, 71)
        Me.LabelI.Text = "I"
        Me.LabelI.Name = "LabelI"
        Me.LabelI.TabIndex = 43
        '
        'txtDatf7
        '
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(230, 68)
        Me.txtDatf7.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.TabIndex = 44
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(288, 71)
        Me.Label14.Text = "cm4"
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 45
        '
        'LabelZe1
        '
        Me.LabelZe1.AutoSize = True
        Me.LabelZe1.Location = New System.Drawing.Point(190, 95)
        Me.LabelZe1.Text = "Ze1"
        Me.LabelZe1.Name = "LabelZe1"
        Me.LabelZe1.TabIndex = 46
        '
        'txtDatf8
        '
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(230, 92)
        Me.txtDatf8.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.TabIndex = 47
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(288, 95)
        Me.Label15.Text = "cm3"
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 48
        '
        'LabelZe2
        '
        Me.LabelZe2.AutoSize = True
        Me.LabelZe2.Location = New System.Drawing.Point(190, 119)
        Me.LabelZe2.Text = "Ze2"
        Me.LabelZe2.Name = "LabelZe2"
        Me.LabelZe2.TabIndex = 49
        '
        'txtDatf9
        '
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(230, 116)
        Me.txtDatf9.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.TabIndex = 50
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(288, 119)
        Me.Label17.Text = "cm3"
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 51
        '
        'LabelS
        '
        Me.LabelS.AutoSize = True
        Me.LabelS.Location = New System.Drawing.Point(8, 13)
        Me.LabelS.Text = "コンクリート厚さ S"
        Me.LabelS.Name = "LabelS"
        Me.LabelS.TabIndex = 52
        '
        'txtDatf10
        '
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(170, 10)
        Me.txtDatf10.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.TabIndex = 53
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(228, 13)
        Me.Label21.Text = "mm"
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 54
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 39)
        Me.Label22.Text = "スパン長 L"
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 55
        '
        'txtDatf11
        '
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(170, 36)
        Me.txtDatf11.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.TabIndex = 56
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(228, 39)
        Me.Label23.Text = "m"
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 57
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 65)
        Me.Label24.Text = "仕上荷重"
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 58
        '
        'txtDatf12
        '
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(170, 62)
        Me.txtDatf12.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.TabIndex = 59
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(228, 65)
        Me.Label25.Text = "kN/m2"
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 60
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 91)
        Me.Label26.Text = "積載荷重 常時"
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 61
        '
        'txtDatf13
        '
        Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf13.Location = New System.Drawing.Point(170, 88)
        Me.txtDatf13.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf13.Name = "txtDatf13"
        Me.txtDatf13.TabIndex = 62
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(228, 91)
        Me.Label27.Text = "kN/m2"
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 63
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 117)
        Me.Label28.Text = "積載荷重 施工時"
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 64
        '
        'txtDatf14
        '
        Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf14.Location = New System.Drawing.Point(170, 114)
        Me.txtDatf14.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf14.Name = "txtDatf14"
        Me.txtDatf14.TabIndex = 65
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(228, 117)
        Me.Label18.Text = "kN/m2"
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 66
        '
        'LabelFc
        '
        Me.LabelFc.AutoSize = True
        Me.LabelFc.Location = New System.Drawing.Point(8, 143)
        Me.LabelFc.Text = "コンクリート Fc"
        Me.LabelFc.Name = "LabelFc"
        Me.LabelFc.TabIndex = 67
        '
        'txtFc
        '
        Me.txtFc.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFc.Location = New System.Drawing.Point(170, 140)
        Me.txtFc.Size = New System.Drawing.Size(54, 19)
        Me.txtFc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFc.Name = "txtFc"
        Me.txtFc.TabIndex = 68
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(228, 143)
        Me.Label37.Text = "N/mm2"
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 69
        '
        'LabelGamma
        '
        Me.LabelGamma.AutoSize = True
        Me.LabelGamma.Location = New System.Drawing.Point(8, 169)
        Me.LabelGamma.Text = "コンクリート単位重量 γ"
        Me.LabelGamma.Name = "LabelGamma"
        Me.LabelGamma.TabIndex = 70
        '
        'txtGamma
        '
        Me.txtGamma.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtGamma.Location = New System.Drawing.Point(170, 166)
        Me.txtGamma.Size = New System.Drawing.Size(54, 19)
        Me.txtGamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGamma.Name = "txtGamma"
        Me.txtGamma.TabIndex = 71
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(228, 169)
        Me.Label38.Text = "kN/m3"
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 72
        '
        'LabelFt
        '
        Me.LabelFt.AutoSize = True
        Me.LabelFt.Location = New System.Drawing.Point(8, 195)
        Me.LabelFt.Text = "デッキ鋼板の許容応力度 ft"
        Me.LabelFt.Name = "LabelFt"
        Me.LabelFt.TabIndex = 73
        '
        'cboFt
        '
        Me.cboFt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFt.Items.AddRange(New Object() {"135", "155"})
        Me.cboFt.Location = New System.Drawing.Point(170, 192)
        Me.cboFt.Size = New System.Drawing.Size(54, 20)
        Me.cboFt.Name = "cboFt"
        Me.cboFt.TabIndex = 74
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(228, 195)
        Me.Label39.Text = "N/mm2"
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 75
        '
        'LabelRD
        '
        Me.LabelRD.AutoSize = True
        Me.LabelRD.Location = New System.Drawing.Point(8, 229)
        Me.LabelRD.Text = "鉄筋位置 rd"
        Me.LabelRD.Name = "LabelRD"
        Me.LabelRD.TabIndex = 76
        '
        'txtDatf15
        '
        Me.txtDatf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf15.Location = New System.Drawing.Point(170, 226)
        Me.txtDatf15.Size = New System.Drawing.Size(54, 19)
        Me.txtDatf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf15.Name = "txtDatf15"
        Me.txtDatf15.TabIndex = 77
        '
        'LabelBar
        '
        Me.LabelBar.AutoSize = True
        Me.LabelBar.Location = New System.Drawing.Point(8, 255)
        Me.LabelBar.Text = "鉄筋"
        Me.LabelBar.Name = "LabelBar"
        Me.LabelBar.TabIndex = 78
        '
        'txtDati
        '
        Me.txtDati.Location = New System.Drawing.Point(170, 252)
        Me.txtDati.Maximum = 99
        Me.txtDati.Size = New System.Drawing.Size(44, 19)
        Me.txtDati.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati.Name = "txtDati"
        Me.txtDati.TabIndex = 79
        '
        'cboBar
        '
        Me.cboBar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar.Items.AddRange(New Object() {"D10", "D13", "D16", "D19", "D22", "D25"})
        Me.cboBar.Location = New System.Drawing.Point(228, 252)
        Me.cboBar.Size = New System.Drawing.Size(60, 20)
        Me.cboBar.Name = "cboBar"
        Me.cboBar.TabIndex = 80
        '
        'LabelBarMat
        '
        Me.LabelBarMat.AutoSize = True
        Me.LabelBarMat.Location = New System.Drawing.Point(8, 281)
        Me.LabelBarMat.Text = "鉄筋材料"
        Me.LabelBarMat.Name = "LabelBarMat"
        Me.LabelBarMat.TabIndex = 81
        '
        'cboBarMat
        '
        Me.cboBarMat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarMat.Items.AddRange(New Object() {"SD295", "SD345", "SD390"})
        Me.cboBarMat.Location = New System.Drawing.Point(170, 278)
        Me.cboBarMat.Size = New System.Drawing.Size(80, 20)
        Me.cboBarMat.Name = "cboBarMat"
        Me.cboBarMat.TabIndex = 82
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(398, 60)
        Me.TabResult.Size = New System.Drawing.Size(204, 424)
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Name = "TabResult"
        Me.TabResult.TabIndex = 83
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.LinkShape)
        Me.TabPageResult.Controls.Add(Me.picEx)
        Me.TabPageResult.Controls.Add(Me.PanelResult2)
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 22)
        Me.TabPageResult.Size = New System.Drawing.Size(196, 398)
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.TabIndex = 84
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(4, 4)
        Me.btnCalc.Size = New System.Drawing.Size(80, 26)
        Me.btnCalc.Text = "計算"
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.TabIndex = 85
        '
        'PanelResult1
        '
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.Label32)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.Label31)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.Label30)
        Me.PanelResult1.Controls.Add(Me.Label9)
        Me.PanelResult1.Location = New System.Drawing.Point(4, 36)
        Me.PanelResult1.Size = New System.Drawing.Size(188, 72)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.TabIndex = 86
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 2)
        Me.Label9.Text = "検定比"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 87
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 20)
        Me.Label30.Text = "施工時"
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 88
        '
        'lblResf0
        '
        Me.lblResf0.Location = New System.Drawing.Point(110, 20)
        Me.lblResf0.Size = New System.Drawing.Size(60, 14)
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.TabIndex = 89
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 36)
        Me.Label31.Text = "常時 正曲げ"
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 90
        '
        'lblResf1
        '
        Me.lblResf1.Location = New System.Drawing.Point(110, 36)
        Me.lblResf1.Size = New System.Drawing.Size(60, 14)
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.TabIndex = 91
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 52)
        Me.Label32.Text = "常時 負曲げ"
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 92
        '
        'lblResf2
        '
        Me.lblResf2.Location = New System.Drawing.Point(110, 52)
        Me.lblResf2.Size = New System.Drawing.Size(60, 14)
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.TabIndex = 93
        '
        'PanelResult2
        '
        Me.PanelResult2.Controls.Add(Me.lblResf7)
        Me.PanelResult2.Controls.Add(Me.Label36)
        Me.PanelResult2.Controls.Add(Me.lblResf6)
        Me.PanelResult2.Controls.Add(Me.lblResf4)
        Me.PanelResult2.Controls.Add(Me.Label35)
        Me.PanelResult2.Controls.Add(Me.lblResf5)
        Me.PanelResult2.Controls.Add(Me.lblResf3)
        Me.PanelResult2.Controls.Add(Me.Label34)
        Me.PanelResult2.Controls.Add(Me.Label33)
        Me.PanelResult2.Location = New System.Drawing.Point(4, 112)
        Me.PanelResult2.Size = New System.Drawing.Size(188, 90)
        Me.PanelResult2.Name = "PanelResult2"
        Me.PanelResult2.TabIndex = 94
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(2, 2)
        Me.Label33.Text = "たわみ"
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 95
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 20)
        Me.Label34.Text = "施工時"
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 96
        '
        'lblResf3
        '
        Me.lblResf3.Location = New System.Drawing.Point(70, 20)
        Me.lblResf3.Size = New System.Drawing.Size(50, 14)
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.TabIndex = 97
        '
        'lblResf5
        '
        Me.lblResf5.Location = New System.Drawing.Point(124, 20)
        Me.lblResf5.Size = New System.Drawing.Size(60, 14)
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.TabIndex = 98
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 36)
        Me.Label35.Text = "常時"
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 99
        '
        'lblResf4
        '
        Me.lblResf4.Location = New System.Drawing.Point(70, 36)
        Me.lblResf4.Size = New System.Drawing.Size(50, 14)
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.TabIndex = 100
        '
        'lblResf6
        '
        Me.lblResf6.Location = New System.Drawing.Point(124, 36)
        Me.lblResf6.Size = New System.Drawing.Size(60, 14)
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.TabIndex = 101
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 56)
        Me.Label36.Text = "t/lx"
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 102
        '
        'lblResf7
        '
        Me.lblResf7.Location = New System.Drawing.Point(124, 56)
        Me.lblResf7.Size = New System.Drawing.Size(60, 14)
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.TabIndex = 103
        '
        'picEx
        '
        Me.picEx.Location = New System.Drawing.Point(4, 210)
        Me.picEx.Size = New System.Drawing.Size(180, 120)
        Me.picEx.Name = "picEx"
        Me.picEx.TabIndex = 104
        '
        'LinkShape
        '
        Me.LinkShape.AutoSize = True
        Me.LinkShape.Location = New System.Drawing.Point(4, 338)
        Me.LinkShape.Text = "デッキプレートの形状図"
        Me.LinkShape.Name = "LinkShape"
        Me.LinkShape.TabIndex = 105
        '
        'frmDeck
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(606, 488)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmDeck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "デッキ床の設計（新規）"
        Me.PanelResult2.ResumeLayout(False)
        Me.PanelResult2.PerformLayout()
        Me.PanelResult1.ResumeLayout(False)
        Me.PanelResult1.PerformLayout()
        Me.TabPageResult.ResumeLayout(False)
        Me.TabPageResult.PerformLayout()
        Me.TabResult.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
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
