Partial Class frmBeamEx
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '必須のデザイナ変数
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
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
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboLevel1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboGuide As System.Windows.Forms.ComboBox
    Friend WithEvents cboLevel2 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabGraph As System.Windows.Forms.TabControl
    Friend WithEvents picGraph As System.Windows.Forms.PictureBox
    Friend WithEvents chkTeigen As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents cboKind As System.Windows.Forms.ComboBox
    Friend WithEvents LabelB As System.Windows.Forms.Label
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelD As System.Windows.Forms.Label
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelH As System.Windows.Forms.Label
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LabelB2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelTw As System.Windows.Forms.Label
    Friend WithEvents txtDatf14 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelTf As System.Windows.Forms.Label
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelR As System.Windows.Forms.Label
    Friend WithEvents txtDatf16 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboGamma As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDatf18 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDatf17 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDatf19 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDatf110 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFreq As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDatf111 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtDatf112 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDatf113 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtDatf114 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim _resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeamEx))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.btnCalc = New System.Windows.Forms.Button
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
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTool2 = New System.Windows.Forms.Panel
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.btnWrite = New System.Windows.Forms.ToolBarButton
        Me.btnUpdate = New System.Windows.Forms.ToolBarButton
        Me.ImgTool2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTool3 = New System.Windows.Forms.Panel
        Me.lblCount = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.TabInp = New System.Windows.Forms.TabControl
        Me.TabPageInp3 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtDatf114 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtDatf113 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.txtDatf18 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.cboGamma = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDatf16 = New System.Windows.Forms.TextBox
        Me.LabelR = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDatf15 = New System.Windows.Forms.TextBox
        Me.LabelTf = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDatf14 = New System.Windows.Forms.TextBox
        Me.LabelTw = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDatf13 = New System.Windows.Forms.TextBox
        Me.LabelB2 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtDatf12 = New System.Windows.Forms.TextBox
        Me.LabelH = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDatf11 = New System.Windows.Forms.TextBox
        Me.LabelD = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDatf10 = New System.Windows.Forms.TextBox
        Me.LabelB = New System.Windows.Forms.Label
        Me.cboKind = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboLevel2 = New System.Windows.Forms.ComboBox
        Me.cboLevel1 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboGuide = New System.Windows.Forms.ComboBox
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDatf112 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDatf111 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboFreq = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDatf110 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDatf19 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDatf17 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkTeigen = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.TabGraph = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.picGraph = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPageInp2.SuspendLayout()
        Me.TabGraph.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(372, 368)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(272, 176)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(264, 151)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'PanelResult1
        '
        Me.PanelResult1.Controls.Add(Me.Label52)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.Label53)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.Label54)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.Label60)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.BackColor = System.Drawing.Color.White
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(248, 84)
        Me.PanelResult1.TabIndex = 0
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(12, 96)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(84, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算(F5)"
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
        'PanelTool1
        '
        Me.PanelTool1.Controls.Add(Me.ToolBar1)
        Me.PanelTool1.Location = New System.Drawing.Point(0, 0)
        Me.PanelTool1.Name = "PanelTool1"
        Me.PanelTool1.Size = New System.Drawing.Size(152, 28)
        Me.PanelTool1.TabIndex = 3
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnOpen, Me.btnSave, Me.btnPrint, Me.btnPreview, Me.btnCopy})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImgTool1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(152, 28)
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
        'btnCopy
        '
        Me.btnCopy.ImageIndex = 4
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.ToolTipText = "直前のデータをコピー"
        '
        'ImgTool1
        '
        Me.ImgTool1.ImageStream = CType(_resources.GetObject("ImgTool1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTool1.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgTool1.Images.SetKeyName(0, "Open1.bmp")
        Me.ImgTool1.Images.SetKeyName(1, "Save1.bmp")
        Me.ImgTool1.Images.SetKeyName(2, "Print1.bmp")
        Me.ImgTool1.Images.SetKeyName(3, "Preview2.bmp")
        Me.ImgTool1.Images.SetKeyName(4, "Copy2.bmp")
        '
        'PanelTool2
        '
        Me.PanelTool2.Controls.Add(Me.ToolBar2)
        Me.PanelTool2.Location = New System.Drawing.Point(152, 0)
        Me.PanelTool2.Name = "PanelTool2"
        Me.PanelTool2.Size = New System.Drawing.Size(608, 28)
        Me.PanelTool2.TabIndex = 4
        '
        'ToolBar2
        '
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnWrite, Me.btnUpdate})
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImgTool2
        Me.ToolBar2.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(608, 28)
        Me.ToolBar2.TabIndex = 0
        Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'btnWrite
        '
        Me.btnWrite.ImageIndex = 0
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Text = "データの確定"
        '
        'btnUpdate
        '
        Me.btnUpdate.ImageIndex = 1
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Text = "データの更新"
        '
        'ImgTool2
        '
        Me.ImgTool2.ImageStream = CType(_resources.GetObject("ImgTool2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTool2.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgTool2.Images.SetKeyName(0, "Kakutei1.bmp")
        Me.ImgTool2.Images.SetKeyName(1, "Koshin1.bmp")
        '
        'PanelTool3
        '
        Me.PanelTool3.Controls.Add(Me.lblCount)
        Me.PanelTool3.Controls.Add(Me.lblData)
        Me.PanelTool3.Controls.Add(Me.txtTitle)
        Me.PanelTool3.Controls.Add(Me.lblTitle)
        Me.PanelTool3.Location = New System.Drawing.Point(0, 28)
        Me.PanelTool3.Name = "PanelTool3"
        Me.PanelTool3.Size = New System.Drawing.Size(760, 28)
        Me.PanelTool3.TabIndex = 3
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(460, 8)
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
        Me.lblData.Size = New System.Drawing.Size(89, 12)
        Me.lblData.TabIndex = 2
        Me.lblData.Text = "現在のデータ数 ："
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(52, 4)
        Me.txtTitle.MaxLength = 49
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(296, 19)
        Me.txtTitle.TabIndex = 1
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
        'TabInp
        '
        Me.TabInp.Controls.Add(Me.TabPageInp1)
        Me.TabInp.Controls.Add(Me.TabPageInp2)
        Me.TabInp.Controls.Add(Me.TabPageInp3)
        Me.TabInp.Location = New System.Drawing.Point(372, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(272, 296)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.cboKind)
        Me.TabPageInp1.Controls.Add(Me.LabelB)
        Me.TabPageInp1.Controls.Add(Me.txtDatf10)
        Me.TabPageInp1.Controls.Add(Me.Label9)
        Me.TabPageInp1.Controls.Add(Me.LabelD)
        Me.TabPageInp1.Controls.Add(Me.txtDatf11)
        Me.TabPageInp1.Controls.Add(Me.Label7)
        Me.TabPageInp1.Controls.Add(Me.LabelH)
        Me.TabPageInp1.Controls.Add(Me.txtDatf12)
        Me.TabPageInp1.Controls.Add(Me.Label24)
        Me.TabPageInp1.Controls.Add(Me.LabelB2)
        Me.TabPageInp1.Controls.Add(Me.txtDatf13)
        Me.TabPageInp1.Controls.Add(Me.Label1)
        Me.TabPageInp1.Controls.Add(Me.LabelTw)
        Me.TabPageInp1.Controls.Add(Me.txtDatf14)
        Me.TabPageInp1.Controls.Add(Me.Label2)
        Me.TabPageInp1.Controls.Add(Me.LabelTf)
        Me.TabPageInp1.Controls.Add(Me.txtDatf15)
        Me.TabPageInp1.Controls.Add(Me.Label3)
        Me.TabPageInp1.Controls.Add(Me.LabelR)
        Me.TabPageInp1.Controls.Add(Me.txtDatf16)
        Me.TabPageInp1.Controls.Add(Me.Label4)
        Me.TabPageInp1.Controls.Add(Me.Label13)
        Me.TabPageInp1.Controls.Add(Me.cboFc)
        Me.TabPageInp1.Controls.Add(Me.Label12)
        Me.TabPageInp1.Controls.Add(Me.Label36)
        Me.TabPageInp1.Controls.Add(Me.cboGamma)
        Me.TabPageInp1.Controls.Add(Me.Label22)
        Me.TabPageInp1.Controls.Add(Me.Label28)
        Me.TabPageInp1.Controls.Add(Me.txtDatf18)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(264, 271)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "梁の断面"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboLevel2)
        Me.GroupBox3.Controls.Add(Me.cboLevel1)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.cboGuide)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(248, 96)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "性能評価の指標"
        '
        'cboLevel2
        '
        Me.cboLevel2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLevel2.Items.AddRange(New Object() {"V-10", "V-30", "V-50", "V-70", "V-90"})
        Me.cboLevel2.Location = New System.Drawing.Point(72, 68)
        Me.cboLevel2.Name = "cboLevel2"
        Me.cboLevel2.Size = New System.Drawing.Size(168, 20)
        Me.cboLevel2.TabIndex = 3
        '
        'cboLevel1
        '
        Me.cboLevel1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLevel1.Items.AddRange(New Object() {"環境係数1（精密作業）", "環境係数2（住宅・病院）", "環境係数4（事務所・学校）", "環境係数8（作業所）"})
        Me.cboLevel1.Location = New System.Drawing.Point(72, 44)
        Me.cboLevel1.Name = "cboLevel1"
        Me.cboLevel1.Size = New System.Drawing.Size(168, 20)
        Me.cboLevel1.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 48)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "目標性能"
        '
        'cboGuide
        '
        Me.cboGuide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGuide.Items.AddRange(New Object() {"鉄筋コンクリート構造計算規準", "建築物の振動に関する居住性能評価指針"})
        Me.cboGuide.Location = New System.Drawing.Point(12, 20)
        Me.cboGuide.Name = "cboGuide"
        Me.cboGuide.Size = New System.Drawing.Size(228, 20)
        Me.cboGuide.TabIndex = 0
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.Label5)
        Me.TabPageInp2.Controls.Add(Me.txtDatf17)
        Me.TabPageInp2.Controls.Add(Me.Label8)
        Me.TabPageInp2.Controls.Add(Me.Label6)
        Me.TabPageInp2.Controls.Add(Me.txtDatf19)
        Me.TabPageInp2.Controls.Add(Me.Label10)
        Me.TabPageInp2.Controls.Add(Me.txtDatf110)
        Me.TabPageInp2.Controls.Add(Me.Label11)
        Me.TabPageInp2.Controls.Add(Me.GroupBox2)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(264, 271)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "梁の条件"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        '
        'chkTeigen
        '
        Me.chkTeigen.Location = New System.Drawing.Point(12, 88)
        Me.chkTeigen.Name = "chkTeigen"
        Me.chkTeigen.Size = New System.Drawing.Size(208, 16)
        Me.chkTeigen.TabIndex = 5
        Me.chkTeigen.Text = "変位振幅の低減を行なわない"
        '
        'TabGraph
        '
        Me.TabGraph.Controls.Add(Me.TabPage1)
        Me.TabGraph.Location = New System.Drawing.Point(8, 64)
        Me.TabGraph.Name = "TabGraph"
        Me.TabGraph.SelectedIndex = 0
        Me.TabGraph.Size = New System.Drawing.Size(356, 480)
        Me.TabGraph.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.picGraph)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(348, 455)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "評価曲線"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'picGraph
        '
        Me.picGraph.BackColor = System.Drawing.Color.White
        Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraph.Location = New System.Drawing.Point(8, 8)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.Size = New System.Drawing.Size(336, 436)
        Me.picGraph.TabIndex = 0
        Me.picGraph.TabStop = False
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
        'TabPageInp3
        '
        Me.TabPageInp3.Controls.Add(Me.GroupBox3)
        Me.TabPageInp3.Controls.Add(Me.chkTeigen)
        Me.TabPageInp3.Controls.Add(Me.Label18)
        Me.TabPageInp3.Controls.Add(Me.Label19)
        Me.TabPageInp3.Controls.Add(Me.txtDatf113)
        Me.TabPageInp3.Controls.Add(Me.Label20)
        Me.TabPageInp3.Controls.Add(Me.Label21)
        Me.TabPageInp3.Controls.Add(Me.txtDatf114)
        Me.TabPageInp3.Controls.Add(Me.Label23)
        Me.TabPageInp3.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp3.Name = "TabPageInp3"
        Me.TabPageInp3.Size = New System.Drawing.Size(264, 271)
        Me.TabPageInp3.TabIndex = 2
        Me.TabPageInp3.Text = "衝撃力・指標"
        Me.TabPageInp3.UseVisualStyleBackColor = True
        '
        'cboKind
        '
        Me.cboKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKind.Items.AddRange(New Object() {"鉄筋コンクリート梁", "鉄骨梁（H形鋼）"})
        Me.cboKind.Location = New System.Drawing.Point(12, 12)
        Me.cboKind.Name = "cboKind"
        Me.cboKind.Size = New System.Drawing.Size(240, 20)
        Me.cboKind.TabIndex = 0
        '
        'LabelB
        '
        Me.LabelB.AutoSize = True
        Me.LabelB.Location = New System.Drawing.Point(12, 44)
        Me.LabelB.Name = "LabelB"
        Me.LabelB.Size = New System.Drawing.Size(17, 12)
        Me.LabelB.TabIndex = 1
        Me.LabelB.Text = "B"
        '
        'txtDatf10
        '
        Me.txtDatf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf10.Location = New System.Drawing.Point(36, 40)
        Me.txtDatf10.Name = "txtDatf10"
        Me.txtDatf10.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf10.TabIndex = 2
        Me.txtDatf10.Text = "Datf10"
        Me.txtDatf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(92, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "mm"
        '
        'LabelD
        '
        Me.LabelD.AutoSize = True
        Me.LabelD.Location = New System.Drawing.Point(116, 44)
        Me.LabelD.Name = "LabelD"
        Me.LabelD.Size = New System.Drawing.Size(17, 12)
        Me.LabelD.TabIndex = 4
        Me.LabelD.Text = "D"
        '
        'txtDatf11
        '
        Me.txtDatf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf11.Location = New System.Drawing.Point(140, 40)
        Me.txtDatf11.Name = "txtDatf11"
        Me.txtDatf11.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf11.TabIndex = 5
        Me.txtDatf11.Text = "Datf11"
        Me.txtDatf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(196, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "mm"
        '
        'LabelH
        '
        Me.LabelH.AutoSize = True
        Me.LabelH.Location = New System.Drawing.Point(12, 76)
        Me.LabelH.Name = "LabelH"
        Me.LabelH.Size = New System.Drawing.Size(17, 12)
        Me.LabelH.TabIndex = 7
        Me.LabelH.Text = "H"
        '
        'txtDatf12
        '
        Me.txtDatf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf12.Location = New System.Drawing.Point(36, 72)
        Me.txtDatf12.Name = "txtDatf12"
        Me.txtDatf12.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf12.TabIndex = 8
        Me.txtDatf12.Text = "Datf12"
        Me.txtDatf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Purple
        Me.Label24.Location = New System.Drawing.Point(92, 76)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 12)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "mm"
        '
        'LabelB2
        '
        Me.LabelB2.AutoSize = True
        Me.LabelB2.Location = New System.Drawing.Point(116, 76)
        Me.LabelB2.Name = "LabelB2"
        Me.LabelB2.Size = New System.Drawing.Size(17, 12)
        Me.LabelB2.TabIndex = 10
        Me.LabelB2.Text = "B"
        '
        'txtDatf13
        '
        Me.txtDatf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf13.Location = New System.Drawing.Point(140, 72)
        Me.txtDatf13.Name = "txtDatf13"
        Me.txtDatf13.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf13.TabIndex = 11
        Me.txtDatf13.Text = "Datf13"
        Me.txtDatf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(196, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "mm"
        '
        'LabelTw
        '
        Me.LabelTw.AutoSize = True
        Me.LabelTw.Location = New System.Drawing.Point(12, 100)
        Me.LabelTw.Name = "LabelTw"
        Me.LabelTw.Size = New System.Drawing.Size(17, 12)
        Me.LabelTw.TabIndex = 13
        Me.LabelTw.Text = "tw"
        '
        'txtDatf14
        '
        Me.txtDatf14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf14.Location = New System.Drawing.Point(36, 96)
        Me.txtDatf14.Name = "txtDatf14"
        Me.txtDatf14.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf14.TabIndex = 14
        Me.txtDatf14.Text = "Datf14"
        Me.txtDatf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(92, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "mm"
        '
        'LabelTf
        '
        Me.LabelTf.AutoSize = True
        Me.LabelTf.Location = New System.Drawing.Point(116, 100)
        Me.LabelTf.Name = "LabelTf"
        Me.LabelTf.Size = New System.Drawing.Size(17, 12)
        Me.LabelTf.TabIndex = 16
        Me.LabelTf.Text = "tf"
        '
        'txtDatf15
        '
        Me.txtDatf15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf15.Location = New System.Drawing.Point(140, 96)
        Me.txtDatf15.Name = "txtDatf15"
        Me.txtDatf15.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf15.TabIndex = 17
        Me.txtDatf15.Text = "Datf15"
        Me.txtDatf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(196, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 12)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "mm"
        '
        'LabelR
        '
        Me.LabelR.AutoSize = True
        Me.LabelR.Location = New System.Drawing.Point(12, 124)
        Me.LabelR.Name = "LabelR"
        Me.LabelR.Size = New System.Drawing.Size(17, 12)
        Me.LabelR.TabIndex = 19
        Me.LabelR.Text = "r"
        '
        'txtDatf16
        '
        Me.txtDatf16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf16.Location = New System.Drawing.Point(36, 120)
        Me.txtDatf16.Name = "txtDatf16"
        Me.txtDatf16.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf16.TabIndex = 20
        Me.txtDatf16.Text = "Datf16"
        Me.txtDatf16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(92, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 12)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "mm"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 156)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 16)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "コンクリート強度 Fc"
        '
        'cboFc
        '
        Me.cboFc.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboFc.Items.AddRange(New Object() {"18", "21", "24"})
        Me.cboFc.Location = New System.Drawing.Point(140, 152)
        Me.cboFc.Name = "cboFc"
        Me.cboFc.Size = New System.Drawing.Size(52, 21)
        Me.cboFc.TabIndex = 23
        Me.cboFc.Text = "21"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(196, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 12)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "N/mm2"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(12, 180)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(108, 16)
        Me.Label36.TabIndex = 25
        Me.Label36.Text = "単位重量"
        '
        'cboGamma
        '
        Me.cboGamma.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboGamma.Items.AddRange(New Object() {"18", "20", "22", "23.5", "24", "24.5", "25"})
        Me.cboGamma.Location = New System.Drawing.Point(140, 176)
        Me.cboGamma.Name = "cboGamma"
        Me.cboGamma.Size = New System.Drawing.Size(52, 21)
        Me.cboGamma.TabIndex = 26
        Me.cboGamma.Text = "24"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Purple
        Me.Label22.Location = New System.Drawing.Point(196, 180)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 12)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "kN/m3"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(12, 212)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 16)
        Me.Label28.TabIndex = 28
        Me.Label28.Text = "剛性増大率 φ"
        '
        'txtDatf18
        '
        Me.txtDatf18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf18.Location = New System.Drawing.Point(140, 208)
        Me.txtDatf18.Name = "txtDatf18"
        Me.txtDatf18.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf18.TabIndex = 29
        Me.txtDatf18.Text = "Datf8"
        Me.txtDatf18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "スパン L"
        '
        'txtDatf17
        '
        Me.txtDatf17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf17.Location = New System.Drawing.Point(140, 12)
        Me.txtDatf17.Name = "txtDatf17"
        Me.txtDatf17.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf17.TabIndex = 1
        Me.txtDatf17.Text = "Datf17"
        Me.txtDatf17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(196, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "m"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "端部固定度 (0～1)"
        '
        'txtDatf19
        '
        Me.txtDatf19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf19.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf19.Location = New System.Drawing.Point(140, 36)
        Me.txtDatf19.Name = "txtDatf19"
        Me.txtDatf19.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf19.TabIndex = 4
        Me.txtDatf19.Text = "Datf19"
        Me.txtDatf19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 16)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "作用している全荷重 W1"
        '
        'txtDatf110
        '
        Me.txtDatf110.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf110.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf110.Location = New System.Drawing.Point(140, 60)
        Me.txtDatf110.Name = "txtDatf110"
        Me.txtDatf110.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf110.TabIndex = 6
        Me.txtDatf110.Text = "Datf110"
        Me.txtDatf110.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(196, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 12)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "kN"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboFreq)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtDatf111)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtDatf112)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 92)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(248, 104)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "固有振動数"
        '
        'cboFreq
        '
        Me.cboFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFreq.Items.AddRange(New Object() {"静的たわみから推定する", "理論式による", "直接入力する"})
        Me.cboFreq.Location = New System.Drawing.Point(12, 20)
        Me.cboFreq.Name = "cboFreq"
        Me.cboFreq.Size = New System.Drawing.Size(228, 20)
        Me.cboFreq.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "静的たわみ δW1"
        '
        'txtDatf111
        '
        Me.txtDatf111.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf111.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf111.Location = New System.Drawing.Point(140, 48)
        Me.txtDatf111.Name = "txtDatf111"
        Me.txtDatf111.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf111.TabIndex = 2
        Me.txtDatf111.Text = "Datf11"
        Me.txtDatf111.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Purple
        Me.Label15.Location = New System.Drawing.Point(196, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 12)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "mm"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 16)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "固有振動数 fv"
        '
        'txtDatf112
        '
        Me.txtDatf112.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf112.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf112.Location = New System.Drawing.Point(140, 72)
        Me.txtDatf112.Name = "txtDatf112"
        Me.txtDatf112.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf112.TabIndex = 5
        Me.txtDatf112.Text = "Datf12"
        Me.txtDatf112.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Purple
        Me.Label17.Location = New System.Drawing.Point(196, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Hz"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(240, 12)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "重量 W の物体が高さ H から自由落下する"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "物体の重量 W"
        '
        'txtDatf113
        '
        Me.txtDatf113.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf113.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf113.Location = New System.Drawing.Point(140, 36)
        Me.txtDatf113.Name = "txtDatf113"
        Me.txtDatf113.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf113.TabIndex = 2
        Me.txtDatf113.Text = "Datf13"
        Me.txtDatf113.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Purple
        Me.Label20.Location = New System.Drawing.Point(196, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 12)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "N"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 16)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "落下高さ H"
        '
        'txtDatf114
        '
        Me.txtDatf114.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf114.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf114.Location = New System.Drawing.Point(140, 60)
        Me.txtDatf114.Name = "txtDatf114"
        Me.txtDatf114.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf114.TabIndex = 5
        Me.txtDatf114.Text = "Datf14"
        Me.txtDatf114.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Purple
        Me.Label23.Location = New System.Drawing.Point(196, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 12)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "mm"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.White
        Me.Label52.ForeColor = System.Drawing.Color.Green
        Me.Label52.Location = New System.Drawing.Point(8, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(130, 12)
        Me.Label52.TabIndex = 80
        Me.Label52.Text = "固有振動数 fv (Hz) = "
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Location = New System.Drawing.Point(136, 4)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(80, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.White
        Me.Label53.ForeColor = System.Drawing.Color.Green
        Me.Label53.Location = New System.Drawing.Point(8, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(130, 12)
        Me.Label53.TabIndex = 81
        Me.Label53.Text = "変位振幅 δd (μ) ="
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Location = New System.Drawing.Point(120, 24)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(96, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.White
        Me.Label54.ForeColor = System.Drawing.Color.Green
        Me.Label54.Location = New System.Drawing.Point(8, 44)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(130, 12)
        Me.Label54.TabIndex = 82
        Me.Label54.Text = "変位振幅の実効値 (μ) ="
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Location = New System.Drawing.Point(152, 44)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(72, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.White
        Me.Label60.ForeColor = System.Drawing.Color.Green
        Me.Label60.Location = New System.Drawing.Point(8, 64)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(130, 12)
        Me.Label60.TabIndex = 83
        Me.Label60.Text = "性能の検証"
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Location = New System.Drawing.Point(76, 64)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(164, 16)
        Me.lblResf3.TabIndex = 4
        Me.lblResf3.Text = "3"
        '
        'frmBeamEx
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(650, 555)
        Me.Controls.Add(Me.TabGraph)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.Controls.Add(Me.TabResult)
        Me.Controls.Add(Me.TabInp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(_resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBeamEx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "梁の振動（新規）"
        Me.TabResult.ResumeLayout(False)
        Me.TabPageResult.ResumeLayout(False)
        Me.PanelResult1.ResumeLayout(False)
        Me.PanelResult1.PerformLayout()
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.TabInp.ResumeLayout(False)
        Me.TabPageInp1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.TabGraph.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp3.ResumeLayout(False)
        Me.TabPageInp3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
