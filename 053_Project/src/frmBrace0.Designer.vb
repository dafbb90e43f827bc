Partial Public Class frmBrace0
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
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
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboShape As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMem As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboSteel As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboBolt As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboHtb As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDati3 As System.Windows.Forms.TextBox
    Friend WithEvents cboRow As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDati4 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDati5 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDati6 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkBolt As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDati0 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDati7 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDati1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDati2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrace0))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuName = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuNameOld = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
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
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuContents = New System.Windows.Forms.MenuItem
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgTool2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTool1 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.PanelTool2 = New System.Windows.Forms.Panel
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.btnOpen = New System.Windows.Forms.ToolBarButton
        Me.btnSave = New System.Windows.Forms.ToolBarButton
        Me.btnPrint = New System.Windows.Forms.ToolBarButton
        Me.btnPreview = New System.Windows.Forms.ToolBarButton
        Me.btnAdd = New System.Windows.Forms.ToolBarButton
        Me.btnBefore = New System.Windows.Forms.ToolBarButton
        Me.btnNext = New System.Windows.Forms.ToolBarButton
        Me.PanelTool3 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.cboTitle = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboShape = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMem = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboSteel = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboBolt = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboHtb = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDati3 = New System.Windows.Forms.TextBox
        Me.cboRow = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDati4 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDati5 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDati6 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkBolt = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDati7 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDati1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDati2 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.btnCalc = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuHelp})
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.mnuNameOld, Me.MenuItem6, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem2, Me.mnuExpXml, Me.mnuImpXml, Me.mnuPdf, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuDataPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuClose, Me.mnuEnd})
        Me.mnuFile.Text = "ファイル(&F)"
        Me.mnuNew.Index = 0
        Me.mnuNew.Text = "新規作成(&N)"
        Me.mnuOpen.Index = 1
        Me.mnuOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuOpen.Text = "開く(&O)..."
        Me.mnuName.Index = 2
        Me.mnuName.Text = "名前をつけて保存(&A)..."
        Me.mnuSave.Index = 3
        Me.mnuSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSave.Text = "上書き保存(&S)"
        Me.mnuNameOld.Index = 4
        Me.mnuNameOld.Text = "旧版の形式で保存(&L)..."
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        Me.mnuOpenZip.Index = 6
        Me.mnuOpenZip.Text = "ZIP形式のファイルを開く(&Z)..."
        Me.mnuSaveZip.Index = 7
        Me.mnuSaveZip.Text = "ZIP形式で保存(&I)..."
        Me.MenuItem2.Index = 8
        Me.MenuItem2.Text = "-"
        Me.mnuExpXml.Index = 9
        Me.mnuExpXml.Text = "XML/HTML文書の作成(&W)..."
        Me.mnuImpXml.Index = 10
        Me.mnuImpXml.Text = "XML文書の読込み(&R)..."
        Me.mnuPdf.Index = 11
        Me.mnuPdf.Text = "PDF文書の作成(&M)..."
        Me.MenuItem8.Index = 12
        Me.MenuItem8.Text = "-"
        Me.mnuPrnset.Index = 13
        Me.mnuPrnset.Text = "印刷書式の設定(&U)..."
        Me.mnuPrint.Index = 14
        Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrint.Text = "印刷(&P)..."
        Me.mnuDataPrint.Index = 15
        Me.mnuDataPrint.Text = "データを選択して印刷(&D)..."
        Me.mnuPreview.Index = 16
        Me.mnuPreview.Text = "印刷プレビュー(&V)..."
        Me.MenuItem13.Index = 17
        Me.MenuItem13.Text = "-"
        Me.mnuClose.Index = 18
        Me.mnuClose.Text = "閉じる(&C)"
        Me.mnuEnd.Index = 19
        Me.mnuEnd.Text = "終了(&X)"
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReturn, Me.mnuErase, Me.mnuSort, Me.mnuDelete, Me.MenuItem7, Me.mnuAdd, Me.mnuBefore, Me.mnuNext})
        Me.mnuEdit.Text = "編集(&E)"
        Me.mnuReturn.Index = 0
        Me.mnuReturn.Text = "現在のデータを元に戻す(&R)"
        Me.mnuErase.Index = 1
        Me.mnuErase.Text = "現在のデータを削除(&E)"
        Me.mnuSort.Index = 2
        Me.mnuSort.Text = "データの並べ替え(&S)..."
        Me.mnuDelete.Index = 3
        Me.mnuDelete.Text = "任意のデータを削除(&D)..."
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Text = "-"
        Me.mnuAdd.Index = 5
        Me.mnuAdd.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.mnuAdd.Text = "データの追加(&A)"
        Me.mnuBefore.Index = 6
        Me.mnuBefore.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.mnuBefore.Text = "前のデータを表示(&B)"
        Me.mnuNext.Index = 7
        Me.mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.mnuNext.Text = "次のデータを表示(&F)"
        Me.mnuRun.Index = 2
        Me.mnuRun.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCalc})
        Me.mnuRun.Text = "実行(&R)"
        Me.mnuCalc.Index = 0
        Me.mnuCalc.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuCalc.Text = "計算(&C)"
        Me.mnuHelp.Index = 3
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuContents, Me.mnuSearch})
        Me.mnuHelp.Text = "ヘルプ(&H)"
        Me.mnuContents.Index = 0
        Me.mnuContents.Text = "目次(&C)..."
        Me.mnuSearch.Index = 1
        Me.mnuSearch.Text = "検索(&S)..."
        Me.ImgTool1.ImageStream = CType(resources.GetObject("ImgTool1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTool1.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgTool1.Images.SetKeyName(0, "Open1.bmp")
        Me.ImgTool1.Images.SetKeyName(1, "Save1.bmp")
        Me.ImgTool1.Images.SetKeyName(2, "Print1.bmp")
        Me.ImgTool1.Images.SetKeyName(3, "Preview2.bmp")
        Me.ImgTool2.ImageStream = CType(resources.GetObject("ImgTool2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTool2.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgTool2.Images.SetKeyName(0, "Tuika1.bmp")
        Me.ImgTool2.Images.SetKeyName(1, "Before2.bmp")
        Me.ImgTool2.Images.SetKeyName(2, "Next2.bmp")
        Me.PanelTool1.Controls.Add(Me.ToolBar1)
        Me.PanelTool1.Location = New System.Drawing.Point(0, 0)
        Me.PanelTool1.Size = New System.Drawing.Size(124, 28)
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnOpen, Me.btnSave, Me.btnPrint, Me.btnPreview})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImgTool1
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(124, 28)
        Me.btnOpen.ImageIndex = 0
        Me.btnOpen.ToolTipText = "開く"
        Me.btnSave.ImageIndex = 1
        Me.btnSave.ToolTipText = "上書き保存"
        Me.btnPrint.ImageIndex = 2
        Me.btnPrint.ToolTipText = "印刷"
        Me.btnPreview.ImageIndex = 3
        Me.btnPreview.ToolTipText = "印刷プレビュー"
        Me.PanelTool2.Controls.Add(Me.ToolBar2)
        Me.PanelTool2.Location = New System.Drawing.Point(124, 0)
        Me.PanelTool2.Size = New System.Drawing.Size(526, 28)
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnAdd, Me.btnBefore, Me.btnNext})
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImgTool2
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(526, 28)
        Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.btnAdd.ImageIndex = 0
        Me.btnAdd.Text = "データの追加"
        Me.btnBefore.ImageIndex = 1
        Me.btnBefore.Text = "前のデータ"
        Me.btnNext.ImageIndex = 2
        Me.btnNext.Text = "次のデータ"
        Me.PanelTool3.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitle, Me.cboTitle, Me.lblData, Me.lblCount})
        Me.PanelTool3.Location = New System.Drawing.Point(0, 28)
        Me.PanelTool3.Size = New System.Drawing.Size(650, 28)
        Me.lblTitle.Location = New System.Drawing.Point(4, 8)
        Me.lblTitle.Size = New System.Drawing.Size(44, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "タイトル"
        Me.cboTitle.Location = New System.Drawing.Point(52, 4)
        Me.cboTitle.Size = New System.Drawing.Size(304, 20)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.MaxLength = 49
        Me.lblData.Location = New System.Drawing.Point(364, 8)
        Me.lblData.Size = New System.Drawing.Size(80, 12)
        Me.lblData.Name = "lblData"
        Me.lblData.Text = "現在のデータ ："
        Me.lblCount.Location = New System.Drawing.Point(448, 8)
        Me.lblCount.Size = New System.Drawing.Size(80, 12)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Text = "0"
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "種別"
        Me.cboShape.Location = New System.Drawing.Point(80, 18)
        Me.cboShape.Size = New System.Drawing.Size(72, 20)
        Me.cboShape.Name = "cboShape"
        Me.cboShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape.Items.AddRange(New Object() {"L", "2L", "[", "2["})
        Me.Label2.Location = New System.Drawing.Point(8, 50)
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "部材"
        Me.cboMem.Location = New System.Drawing.Point(80, 46)
        Me.cboMem.Size = New System.Drawing.Size(208, 20)
        Me.cboMem.Name = "cboMem"
        Me.cboMem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Label3.Location = New System.Drawing.Point(8, 78)
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "鋼材"
        Me.cboSteel.Location = New System.Drawing.Point(80, 74)
        Me.cboSteel.Size = New System.Drawing.Size(96, 20)
        Me.cboSteel.Name = "cboSteel"
        Me.cboSteel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSteel.Items.AddRange(New Object() {"400N級", "490N級"})
        Me.Label4.Location = New System.Drawing.Point(8, 22)
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "ボルト径"
        Me.cboBolt.Location = New System.Drawing.Point(80, 18)
        Me.cboBolt.Size = New System.Drawing.Size(64, 20)
        Me.cboBolt.Name = "cboBolt"
        Me.cboBolt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Label5.Location = New System.Drawing.Point(156, 22)
        Me.Label5.Size = New System.Drawing.Size(36, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "材質"
        Me.cboHtb.Location = New System.Drawing.Point(196, 18)
        Me.cboHtb.Size = New System.Drawing.Size(64, 20)
        Me.cboHtb.Name = "cboHtb"
        Me.cboHtb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Label6.Location = New System.Drawing.Point(8, 50)
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "本数"
        Me.txtDati3.Location = New System.Drawing.Point(80, 46)
        Me.txtDati3.Size = New System.Drawing.Size(40, 20)
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboRow.Location = New System.Drawing.Point(156, 46)
        Me.cboRow.Size = New System.Drawing.Size(64, 20)
        Me.cboRow.Name = "cboRow"
        Me.cboRow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRow.Items.AddRange(New Object() {"1列", "2列"})
        Me.Label7.Location = New System.Drawing.Point(8, 78)
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "ピッチ p"
        Me.txtDati4.Location = New System.Drawing.Point(80, 74)
        Me.txtDati4.Size = New System.Drawing.Size(40, 20)
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label8.Location = New System.Drawing.Point(124, 78)
        Me.Label8.Size = New System.Drawing.Size(30, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "mm"
        Me.Label9.Location = New System.Drawing.Point(8, 106)
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "はしあき be"
        Me.txtDati5.Location = New System.Drawing.Point(80, 102)
        Me.txtDati5.Size = New System.Drawing.Size(40, 20)
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label10.Location = New System.Drawing.Point(156, 106)
        Me.Label10.Size = New System.Drawing.Size(36, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "ge"
        Me.txtDati6.Location = New System.Drawing.Point(196, 102)
        Me.txtDati6.Size = New System.Drawing.Size(40, 20)
        Me.txtDati6.Name = "txtDati6"
        Me.txtDati6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label11.Location = New System.Drawing.Point(240, 106)
        Me.Label11.Size = New System.Drawing.Size(30, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "mm"
        Me.chkBolt.Location = New System.Drawing.Point(8, 130)
        Me.chkBolt.Size = New System.Drawing.Size(284, 20)
        Me.chkBolt.Name = "chkBolt"
        Me.chkBolt.Text = "ねじ部がせん断面にかかるものとする"
        Me.Label12.Location = New System.Drawing.Point(8, 22)
        Me.Label12.Size = New System.Drawing.Size(64, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "板厚 t"
        Me.txtDati0.Location = New System.Drawing.Point(80, 18)
        Me.txtDati0.Size = New System.Drawing.Size(40, 20)
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label13.Location = New System.Drawing.Point(156, 22)
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "溶接サイズ s"
        Me.txtDati7.Location = New System.Drawing.Point(232, 18)
        Me.txtDati7.Size = New System.Drawing.Size(40, 20)
        Me.txtDati7.Name = "txtDati7"
        Me.txtDati7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label14.Location = New System.Drawing.Point(8, 50)
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "L1"
        Me.txtDati1.Location = New System.Drawing.Point(80, 46)
        Me.txtDati1.Size = New System.Drawing.Size(40, 20)
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label15.Location = New System.Drawing.Point(156, 50)
        Me.Label15.Size = New System.Drawing.Size(72, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "L2"
        Me.txtDati2.Location = New System.Drawing.Point(232, 46)
        Me.txtDati2.Size = New System.Drawing.Size(40, 20)
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label16.Location = New System.Drawing.Point(328, 68)
        Me.Label16.Size = New System.Drawing.Size(120, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "耐力の安全率 α"
        Me.txtDatf0.Location = New System.Drawing.Point(456, 64)
        Me.txtDatf0.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label17.Location = New System.Drawing.Point(328, 96)
        Me.Label17.Size = New System.Drawing.Size(120, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "ボルト孔のクリアランス"
        Me.txtDatf1.Location = New System.Drawing.Point(456, 92)
        Me.txtDatf1.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label18.Location = New System.Drawing.Point(508, 96)
        Me.Label18.Size = New System.Drawing.Size(30, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "mm"
        Me.lblResf0.Location = New System.Drawing.Point(8, 20)
        Me.lblResf0.Size = New System.Drawing.Size(300, 16)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Text = ""
        Me.Label19.Location = New System.Drawing.Point(8, 48)
        Me.Label19.Size = New System.Drawing.Size(160, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "1.ブレース端部の破断"
        Me.lblResf1.Location = New System.Drawing.Point(172, 48)
        Me.lblResf1.Size = New System.Drawing.Size(56, 16)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Text = ""
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf2.Location = New System.Drawing.Point(236, 48)
        Me.lblResf2.Size = New System.Drawing.Size(80, 16)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Text = ""
        Me.Label20.Location = New System.Drawing.Point(8, 80)
        Me.Label20.Size = New System.Drawing.Size(160, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "2.接合部ボルトの破断"
        Me.lblResf3.Location = New System.Drawing.Point(172, 80)
        Me.lblResf3.Size = New System.Drawing.Size(56, 16)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Text = ""
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf4.Location = New System.Drawing.Point(236, 80)
        Me.lblResf4.Size = New System.Drawing.Size(80, 16)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Text = ""
        Me.Label21.Location = New System.Drawing.Point(8, 112)
        Me.Label21.Size = New System.Drawing.Size(160, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "3.はしあき ブレース側"
        Me.lblResf5.Location = New System.Drawing.Point(172, 112)
        Me.lblResf5.Size = New System.Drawing.Size(56, 16)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Text = ""
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf6.Location = New System.Drawing.Point(236, 112)
        Me.lblResf6.Size = New System.Drawing.Size(80, 16)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Text = ""
        Me.Label22.Location = New System.Drawing.Point(8, 144)
        Me.Label22.Size = New System.Drawing.Size(160, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "3.はしあき ガセットプレート側"
        Me.lblResf7.Location = New System.Drawing.Point(172, 144)
        Me.lblResf7.Size = New System.Drawing.Size(56, 16)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Text = ""
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf8.Location = New System.Drawing.Point(236, 144)
        Me.lblResf8.Size = New System.Drawing.Size(80, 16)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Text = ""
        Me.Label23.Location = New System.Drawing.Point(8, 176)
        Me.Label23.Size = New System.Drawing.Size(160, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "4.ガセットプレートの破断"
        Me.lblResf9.Location = New System.Drawing.Point(172, 176)
        Me.lblResf9.Size = New System.Drawing.Size(56, 16)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Text = ""
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf10.Location = New System.Drawing.Point(236, 176)
        Me.lblResf10.Size = New System.Drawing.Size(80, 16)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Text = ""
        Me.Label24.Location = New System.Drawing.Point(8, 208)
        Me.Label24.Size = New System.Drawing.Size(160, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "5.溶接部の破断"
        Me.lblResf11.Location = New System.Drawing.Point(172, 208)
        Me.lblResf11.Size = New System.Drawing.Size(56, 16)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Text = ""
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblResf12.Location = New System.Drawing.Point(236, 208)
        Me.lblResf12.Size = New System.Drawing.Size(80, 16)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Text = ""
        Me.btnCalc.Location = New System.Drawing.Point(558, 392)
        Me.btnCalc.Size = New System.Drawing.Size(84, 20)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Text = "計算 (F5)"
        Me.btnCalc.Size = New System.Drawing.Size(84, 24)
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cboShape, Me.Label2, Me.cboMem, Me.Label3, Me.cboSteel})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 60)
        Me.GroupBox1.Size = New System.Drawing.Size(300, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "ブレース材"
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.cboBolt, Me.Label5, Me.cboHtb, Me.Label6, Me.txtDati3, Me.cboRow, Me.Label7, Me.txtDati4, Me.Label8, Me.Label9, Me.txtDati5, Me.Label10, Me.txtDati6, Me.Label11, Me.chkBolt})
        Me.GroupBox2.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox2.Size = New System.Drawing.Size(300, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "ボルト"
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label12, Me.txtDati0, Me.Label13, Me.txtDati7, Me.Label14, Me.txtDati1, Me.Label15, Me.txtDati2})
        Me.GroupBox3.Location = New System.Drawing.Point(8, 332)
        Me.GroupBox3.Size = New System.Drawing.Size(300, 76)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "ガセットプレート"
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblResf0, Me.Label19, Me.lblResf1, Me.lblResf2, Me.Label20, Me.lblResf3, Me.lblResf4, Me.Label21, Me.lblResf5, Me.lblResf6, Me.Label22, Me.lblResf7, Me.lblResf8, Me.Label23, Me.lblResf9, Me.lblResf10, Me.Label24, Me.lblResf11, Me.lblResf12})
        Me.GroupBox4.Location = New System.Drawing.Point(320, 124)
        Me.GroupBox4.Size = New System.Drawing.Size(322, 260)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "計算結果"
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(650, 424)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelTool1, Me.PanelTool2, Me.PanelTool3, Me.GroupBox1, Me.GroupBox2, Me.GroupBox3, Me.GroupBox4, Me.Label16, Me.txtDatf0, Me.Label17, Me.txtDatf1, Me.Label18, Me.btnCalc})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBrace0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ブレース接合部の設計（更新）"
    End Sub
End Class
