Partial Class frmSwall
#Region " Windows フォーム デザイナで生成されたコード "

	Public Sub New()
		'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'この呼び出しは Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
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
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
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
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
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
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents txtDati2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents ChkDelta As System.Windows.Forms.CheckBox
    Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents mnuHiBar As System.Windows.Forms.MenuItem
    Friend WithEvents lblBar2 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents lblBar3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf8 As System.Windows.Forms.Label
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboBar3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblHoop2 As System.Windows.Forms.Label
    Friend WithEvents lblHoop1 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents ChkShinrai As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSwall))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabResult = New System.Windows.Forms.TabControl
        Me.TabPageResult = New System.Windows.Forms.TabPage
        Me.PanelResult2 = New System.Windows.Forms.Panel
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.btnCalc = New System.Windows.Forms.Button
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuName = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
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
        Me.mnuTool = New System.Windows.Forms.MenuItem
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
        Me.TabPageInp1 = New System.Windows.Forms.TabPage
        Me.ChkDelta = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblHoop2 = New System.Windows.Forms.Label
        Me.lblHoop1 = New System.Windows.Forms.Label
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.cboBar2 = New System.Windows.Forms.ComboBox
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.lblBar2 = New System.Windows.Forms.Label
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDatf5 = New System.Windows.Forms.Label
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblDatf6 = New System.Windows.Forms.Label
        Me.lblBar3 = New System.Windows.Forms.Label
        Me.cboBar3 = New System.Windows.Forms.ComboBox
        Me.lblDatf8 = New System.Windows.Forms.Label
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDatf0 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.lblDatf7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.lblDatf4 = New System.Windows.Forms.Label
        Me.lblDatf3 = New System.Windows.Forms.Label
        Me.lblDatf2 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.lblDatf1 = New System.Windows.Forms.Label
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.TabPageInp2 = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.ChkShinrai = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.LinkBarMat = New System.Windows.Forms.LinkLabel
        Me.cboFc = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.TabResult.SuspendLayout()
        Me.TabPageResult.SuspendLayout()
        Me.PanelResult2.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabInp.SuspendLayout()
        Me.TabPageInp1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabResult
        '
        Me.TabResult.Controls.Add(Me.TabPageResult)
        Me.TabResult.Location = New System.Drawing.Point(8, 64)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.SelectedIndex = 0
        Me.TabResult.Size = New System.Drawing.Size(228, 336)
        Me.TabResult.TabIndex = 1
        Me.TabResult.TabStop = False
        '
        'TabPageResult
        '
        Me.TabPageResult.Controls.Add(Me.PanelResult2)
        Me.TabPageResult.Controls.Add(Me.btnCalc)
        Me.TabPageResult.Controls.Add(Me.PanelResult1)
        Me.TabPageResult.Location = New System.Drawing.Point(4, 21)
        Me.TabPageResult.Name = "TabPageResult"
        Me.TabPageResult.Size = New System.Drawing.Size(220, 311)
        Me.TabPageResult.TabIndex = 0
        Me.TabPageResult.Text = "計算結果"
        Me.TabPageResult.UseVisualStyleBackColor = True
        '
        'PanelResult2
        '
        Me.PanelResult2.BackColor = System.Drawing.Color.White
        Me.PanelResult2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult2.Controls.Add(Me.Label50)
        Me.PanelResult2.Controls.Add(Me.Label45)
        Me.PanelResult2.Controls.Add(Me.lblResf12)
        Me.PanelResult2.Controls.Add(Me.Label42)
        Me.PanelResult2.Controls.Add(Me.lblResf9)
        Me.PanelResult2.Controls.Add(Me.lblResf10)
        Me.PanelResult2.Controls.Add(Me.lblResf11)
        Me.PanelResult2.Location = New System.Drawing.Point(8, 132)
        Me.PanelResult2.Name = "PanelResult2"
        Me.PanelResult2.Size = New System.Drawing.Size(204, 128)
        Me.PanelResult2.TabIndex = 1
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Green
        Me.Label50.Location = New System.Drawing.Point(8, 24)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(178, 12)
        Me.Label50.TabIndex = 33
        Me.Label50.Text = "① 壁アーチ機構による柱のせん断力"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(8, 64)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(175, 12)
        Me.Label45.TabIndex = 28
        Me.Label45.Text = "② 柱のトラス機構によるせん断強度"
        '
        'lblResf12
        '
        Me.lblResf12.ForeColor = System.Drawing.Color.Black
        Me.lblResf12.Location = New System.Drawing.Point(8, 104)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(188, 15)
        Me.lblResf12.TabIndex = 26
        Me.lblResf12.Text = "12"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(8, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(63, 12)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "側柱の検討"
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.White
        Me.lblResf9.Location = New System.Drawing.Point(24, 44)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(56, 16)
        Me.lblResf9.TabIndex = 10
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.White
        Me.lblResf10.Location = New System.Drawing.Point(24, 84)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(56, 16)
        Me.lblResf10.TabIndex = 11
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.White
        Me.lblResf11.Location = New System.Drawing.Point(84, 84)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(72, 16)
        Me.lblResf11.TabIndex = 12
        Me.lblResf11.Text = "11"
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc.Location = New System.Drawing.Point(124, 268)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(88, 24)
        Me.btnCalc.TabIndex = 0
        Me.btnCalc.Text = "計算 (F5)"
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.Color.White
        Me.PanelResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult1.Controls.Add(Me.Label40)
        Me.PanelResult1.Controls.Add(Me.Label39)
        Me.PanelResult1.Controls.Add(Me.Label38)
        Me.PanelResult1.Controls.Add(Me.Label37)
        Me.PanelResult1.Controls.Add(Me.Label36)
        Me.PanelResult1.Controls.Add(Me.Label35)
        Me.PanelResult1.Controls.Add(Me.Label34)
        Me.PanelResult1.Controls.Add(Me.Label33)
        Me.PanelResult1.Controls.Add(Me.Label32)
        Me.PanelResult1.Controls.Add(Me.Label29)
        Me.PanelResult1.Controls.Add(Me.lblResf8)
        Me.PanelResult1.Controls.Add(Me.lblResf7)
        Me.PanelResult1.Controls.Add(Me.lblResf6)
        Me.PanelResult1.Controls.Add(Me.lblResf5)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 8)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(204, 120)
        Me.PanelResult1.TabIndex = 0
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Green
        Me.Label40.Location = New System.Drawing.Point(92, 64)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(34, 12)
        Me.Label40.TabIndex = 36
        Me.Label40.Text = "⊿lwb"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Green
        Me.Label39.Location = New System.Drawing.Point(8, 48)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(22, 12)
        Me.Label39.TabIndex = 35
        Me.Label39.Text = "lwa"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Green
        Me.Label38.Location = New System.Drawing.Point(8, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(19, 12)
        Me.Label38.TabIndex = 34
        Me.Label38.Text = "Vu"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Green
        Me.Label37.Location = New System.Drawing.Point(8, 80)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 12)
        Me.Label37.TabIndex = 33
        Me.Label37.Text = "ν"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Green
        Me.Label36.Location = New System.Drawing.Point(92, 80)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 12)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "tanθ"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Green
        Me.Label35.Location = New System.Drawing.Point(8, 96)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 12)
        Me.Label35.TabIndex = 31
        Me.Label35.Text = "β"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Green
        Me.Label34.Location = New System.Drawing.Point(88, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 12)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "Vu / Q"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Green
        Me.Label33.Location = New System.Drawing.Point(8, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(22, 12)
        Me.Label33.TabIndex = 29
        Me.Label33.Text = "lwb"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Green
        Me.Label32.Location = New System.Drawing.Point(92, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(34, 12)
        Me.Label32.TabIndex = 28
        Me.Label32.Text = "⊿lwa"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(8, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(107, 12)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "耐震壁のせん断強度"
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.Location = New System.Drawing.Point(36, 96)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(52, 16)
        Me.lblResf8.TabIndex = 9
        Me.lblResf8.Text = "8"
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.Location = New System.Drawing.Point(136, 80)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(52, 16)
        Me.lblResf7.TabIndex = 8
        Me.lblResf7.Text = "7"
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.Location = New System.Drawing.Point(36, 80)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(52, 16)
        Me.lblResf6.TabIndex = 7
        Me.lblResf6.Text = "6"
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.Location = New System.Drawing.Point(136, 64)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(52, 16)
        Me.lblResf5.TabIndex = 6
        Me.lblResf5.Text = "5"
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.Location = New System.Drawing.Point(36, 64)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(52, 16)
        Me.lblResf4.TabIndex = 5
        Me.lblResf4.Text = "4"
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Location = New System.Drawing.Point(136, 48)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(52, 16)
        Me.lblResf3.TabIndex = 4
        Me.lblResf3.Text = "3"
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Location = New System.Drawing.Point(36, 48)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(52, 16)
        Me.lblResf2.TabIndex = 3
        Me.lblResf2.Text = "2"
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Location = New System.Drawing.Point(136, 24)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(52, 16)
        Me.lblResf1.TabIndex = 2
        Me.lblResf1.Text = "1"
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Location = New System.Drawing.Point(36, 24)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(52, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuTool, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.MenuItem1, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem6, Me.mnuExpXml, Me.mnuImpXml, Me.mnuPdf, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuDataPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuEnd})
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
        'MenuItem6
        '
        Me.MenuItem6.Index = 7
        Me.MenuItem6.Text = "-"
        '
        'mnuExpXml
        '
        Me.mnuExpXml.Index = 8
        Me.mnuExpXml.Text = "XML/HTML文書の作成(&W)..."
        '
        'mnuImpXml
        '
        Me.mnuImpXml.Index = 9
        Me.mnuImpXml.Text = "XML文書の読込み(&R)..."
        '
        'mnuPdf
        '
        Me.mnuPdf.Index = 10
        Me.mnuPdf.Text = "PDF文書の作成(&M)..."
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 11
        Me.MenuItem8.Text = "-"
        '
        'mnuPrnset
        '
        Me.mnuPrnset.Index = 12
        Me.mnuPrnset.Text = "印刷書式の設定(&U)..."
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 13
        Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrint.Text = "印刷(&P)..."
        '
        'mnuDataPrint
        '
        Me.mnuDataPrint.Index = 14
        Me.mnuDataPrint.Text = "データを選択して印刷(&D)..."
        '
        'mnuPreview
        '
        Me.mnuPreview.Index = 15
        Me.mnuPreview.Text = "印刷プレビュー(&V)..."
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 16
        Me.MenuItem13.Text = "-"
        '
        'mnuEnd
        '
        Me.mnuEnd.Index = 17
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
        'mnuTool
        '
        Me.mnuTool.Index = 3
        Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHiBar})
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuHiBar
        '
        Me.mnuHiBar.Index = 0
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
        Me.ImgTool1.ImageStream = CType(resources.GetObject("ImgTool1.ImageStream"), System.Windows.Forms.ImageListStreamer)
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
        Me.ImgTool2.ImageStream = CType(resources.GetObject("ImgTool2.ImageStream"), System.Windows.Forms.ImageListStreamer)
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
        Me.TabInp.Location = New System.Drawing.Point(244, 64)
        Me.TabInp.Name = "TabInp"
        Me.TabInp.SelectedIndex = 0
        Me.TabInp.Size = New System.Drawing.Size(292, 336)
        Me.TabInp.TabIndex = 0
        Me.TabInp.TabStop = False
        '
        'TabPageInp1
        '
        Me.TabPageInp1.Controls.Add(Me.ChkDelta)
        Me.TabPageInp1.Controls.Add(Me.Label5)
        Me.TabPageInp1.Controls.Add(Me.GroupBox2)
        Me.TabPageInp1.Controls.Add(Me.GroupBox1)
        Me.TabPageInp1.Controls.Add(Me.lblDatf7)
        Me.TabPageInp1.Controls.Add(Me.Label6)
        Me.TabPageInp1.Controls.Add(Me.Label4)
        Me.TabPageInp1.Controls.Add(Me.Label3)
        Me.TabPageInp1.Controls.Add(Me.Label2)
        Me.TabPageInp1.Controls.Add(Me.txtDatf4)
        Me.TabPageInp1.Controls.Add(Me.txtDatf3)
        Me.TabPageInp1.Controls.Add(Me.txtDatf2)
        Me.TabPageInp1.Controls.Add(Me.lblDatf4)
        Me.TabPageInp1.Controls.Add(Me.lblDatf3)
        Me.TabPageInp1.Controls.Add(Me.lblDatf2)
        Me.TabPageInp1.Controls.Add(Me.txtDatf1)
        Me.TabPageInp1.Controls.Add(Me.lblDatf1)
        Me.TabPageInp1.Controls.Add(Me.txtDatf7)
        Me.TabPageInp1.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp1.Name = "TabPageInp1"
        Me.TabPageInp1.Size = New System.Drawing.Size(284, 311)
        Me.TabPageInp1.TabIndex = 0
        Me.TabPageInp1.Text = "基本入力"
        Me.TabPageInp1.UseVisualStyleBackColor = True
        '
        'ChkDelta
        '
        Me.ChkDelta.Location = New System.Drawing.Point(20, 252)
        Me.ChkDelta.Name = "ChkDelta"
        Me.ChkDelta.Size = New System.Drawing.Size(212, 16)
        Me.ChkDelta.TabIndex = 14
        Me.ChkDelta.Text = "⊿lwa および ⊿lwb の値を考慮する"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(176, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "1 /"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblHoop2)
        Me.GroupBox2.Controls.Add(Me.lblHoop1)
        Me.GroupBox2.Controls.Add(Me.txtDati2)
        Me.GroupBox2.Controls.Add(Me.cboBar2)
        Me.GroupBox2.Controls.Add(Me.txtDati1)
        Me.GroupBox2.Controls.Add(Me.lblBar2)
        Me.GroupBox2.Controls.Add(Me.txtDatf5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblDatf5)
        Me.GroupBox2.Controls.Add(Me.txtDatf6)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.lblDatf6)
        Me.GroupBox2.Controls.Add(Me.lblBar3)
        Me.GroupBox2.Controls.Add(Me.cboBar3)
        Me.GroupBox2.Controls.Add(Me.lblDatf8)
        Me.GroupBox2.Controls.Add(Me.txtDatf8)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 100)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "側柱の断面と配筋"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(224, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 12)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "mm"
        '
        'lblHoop2
        '
        Me.lblHoop2.AutoSize = True
        Me.lblHoop2.ForeColor = System.Drawing.Color.Black
        Me.lblHoop2.Location = New System.Drawing.Point(184, 76)
        Me.lblHoop2.Name = "lblHoop2"
        Me.lblHoop2.Size = New System.Drawing.Size(13, 12)
        Me.lblHoop2.TabIndex = 15
        Me.lblHoop2.Text = "@"
        '
        'lblHoop1
        '
        Me.lblHoop1.AutoSize = True
        Me.lblHoop1.Location = New System.Drawing.Point(92, 76)
        Me.lblHoop1.Name = "lblHoop1"
        Me.lblHoop1.Size = New System.Drawing.Size(11, 12)
        Me.lblHoop1.TabIndex = 13
        Me.lblHoop1.Text = "-"
        '
        'txtDati2
        '
        Me.txtDati2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati2.Location = New System.Drawing.Point(200, 72)
        Me.txtDati2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.Size = New System.Drawing.Size(52, 20)
        Me.txtDati2.TabIndex = 16
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'cboBar2
        '
        Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar2.Location = New System.Drawing.Point(108, 72)
        Me.cboBar2.Name = "cboBar2"
        Me.cboBar2.Size = New System.Drawing.Size(72, 20)
        Me.cboBar2.TabIndex = 14
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(56, 72)
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(32, 20)
        Me.txtDati1.TabIndex = 12
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblBar2
        '
        Me.lblBar2.AutoSize = True
        Me.lblBar2.Location = New System.Drawing.Point(12, 76)
        Me.lblBar2.Name = "lblBar2"
        Me.lblBar2.Size = New System.Drawing.Size(36, 12)
        Me.lblBar2.TabIndex = 11
        Me.lblBar2.Text = "HOOP"
        '
        'txtDatf5
        '
        Me.txtDatf5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(32, 20)
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf5.TabIndex = 1
        Me.txtDatf5.Text = "Datf5"
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(84, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "mm"
        '
        'lblDatf5
        '
        Me.lblDatf5.AutoSize = True
        Me.lblDatf5.Location = New System.Drawing.Point(12, 24)
        Me.lblDatf5.Name = "lblDatf5"
        Me.lblDatf5.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf5.TabIndex = 0
        Me.lblDatf5.Text = "B"
        '
        'txtDatf6
        '
        Me.txtDatf6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(32, 44)
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf6.TabIndex = 4
        Me.txtDatf6.Text = "Datf6"
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(84, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 12)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "mm"
        '
        'lblDatf6
        '
        Me.lblDatf6.AutoSize = True
        Me.lblDatf6.Location = New System.Drawing.Point(12, 48)
        Me.lblDatf6.Name = "lblDatf6"
        Me.lblDatf6.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf6.TabIndex = 3
        Me.lblDatf6.Text = "D"
        '
        'lblBar3
        '
        Me.lblBar3.AutoSize = True
        Me.lblBar3.Location = New System.Drawing.Point(120, 24)
        Me.lblBar3.Name = "lblBar3"
        Me.lblBar3.Size = New System.Drawing.Size(41, 12)
        Me.lblBar3.TabIndex = 6
        Me.lblBar3.Text = "主筋径"
        '
        'cboBar3
        '
        Me.cboBar3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar3.Location = New System.Drawing.Point(172, 20)
        Me.cboBar3.Name = "cboBar3"
        Me.cboBar3.Size = New System.Drawing.Size(48, 20)
        Me.cboBar3.TabIndex = 7
        '
        'lblDatf8
        '
        Me.lblDatf8.AutoSize = True
        Me.lblDatf8.Location = New System.Drawing.Point(120, 48)
        Me.lblDatf8.Name = "lblDatf8"
        Me.lblDatf8.Size = New System.Drawing.Size(45, 12)
        Me.lblDatf8.TabIndex = 8
        Me.lblDatf8.Text = "かぶり厚"
        '
        'txtDatf8
        '
        Me.txtDatf8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(172, 44)
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf8.TabIndex = 9
        Me.txtDatf8.Text = "Datf8"
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblDatf0)
        Me.GroupBox1.Controls.Add(Me.txtDatf0)
        Me.GroupBox1.Controls.Add(Me.cboBar1)
        Me.GroupBox1.Controls.Add(Me.txtDati0)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 76)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "壁厚と配筋"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 52)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "配筋"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(140, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 12)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "@"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(48, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 12)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "2 -"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(100, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "mm"
        '
        'lblDatf0
        '
        Me.lblDatf0.AutoSize = True
        Me.lblDatf0.Location = New System.Drawing.Point(12, 24)
        Me.lblDatf0.Name = "lblDatf0"
        Me.lblDatf0.Size = New System.Drawing.Size(29, 12)
        Me.lblDatf0.TabIndex = 0
        Me.lblDatf0.Text = "壁厚"
        '
        'txtDatf0
        '
        Me.txtDatf0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(48, 20)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf0.TabIndex = 1
        Me.txtDatf0.Text = "Datf0"
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Location = New System.Drawing.Point(72, 48)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(64, 20)
        Me.cboBar1.TabIndex = 5
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDati0.Location = New System.Drawing.Point(156, 48)
        Me.txtDati0.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(52, 20)
        Me.txtDati0.TabIndex = 7
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati0.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'lblDatf7
        '
        Me.lblDatf7.AutoSize = True
        Me.lblDatf7.Location = New System.Drawing.Point(20, 276)
        Me.lblDatf7.Name = "lblDatf7"
        Me.lblDatf7.Size = New System.Drawing.Size(159, 12)
        Me.lblDatf7.TabIndex = 15
        Me.lblDatf7.Text = "階の上部における壁の軸力 Ncc"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(240, 276)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 12)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "kN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(88, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "m"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(252, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "kN"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(88, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "m"
        '
        'txtDatf4
        '
        Me.txtDatf4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(200, 32)
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf4.TabIndex = 11
        Me.txtDatf4.Text = "Datf4"
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3
        '
        Me.txtDatf3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(200, 8)
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf3.TabIndex = 7
        Me.txtDatf3.Text = "Datf3"
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf2
        '
        Me.txtDatf2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(36, 32)
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf2.TabIndex = 4
        Me.txtDatf2.Text = "Datf2"
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf4
        '
        Me.lblDatf4.AutoSize = True
        Me.lblDatf4.Location = New System.Drawing.Point(108, 36)
        Me.lblDatf4.Name = "lblDatf4"
        Me.lblDatf4.Size = New System.Drawing.Size(59, 12)
        Me.lblDatf4.TabIndex = 9
        Me.lblDatf4.Text = "変形角 Ru"
        '
        'lblDatf3
        '
        Me.lblDatf3.AutoSize = True
        Me.lblDatf3.Location = New System.Drawing.Point(108, 12)
        Me.lblDatf3.Name = "lblDatf3"
        Me.lblDatf3.Size = New System.Drawing.Size(53, 12)
        Me.lblDatf3.TabIndex = 6
        Me.lblDatf3.Text = "限界時 Q"
        '
        'lblDatf2
        '
        Me.lblDatf2.AutoSize = True
        Me.lblDatf2.Location = New System.Drawing.Point(16, 36)
        Me.lblDatf2.Name = "lblDatf2"
        Me.lblDatf2.Size = New System.Drawing.Size(13, 12)
        Me.lblDatf2.TabIndex = 3
        Me.lblDatf2.Text = "H"
        '
        'txtDatf1
        '
        Me.txtDatf1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(36, 8)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf1.TabIndex = 1
        Me.txtDatf1.Text = "Datf1"
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf1
        '
        Me.lblDatf1.AutoSize = True
        Me.lblDatf1.Location = New System.Drawing.Point(16, 12)
        Me.lblDatf1.Name = "lblDatf1"
        Me.lblDatf1.Size = New System.Drawing.Size(11, 12)
        Me.lblDatf1.TabIndex = 0
        Me.lblDatf1.Text = "L"
        '
        'txtDatf7
        '
        Me.txtDatf7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(188, 272)
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.Size = New System.Drawing.Size(48, 20)
        Me.txtDatf7.TabIndex = 16
        Me.txtDatf7.Text = "Datf7"
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPageInp2
        '
        Me.TabPageInp2.Controls.Add(Me.Label9)
        Me.TabPageInp2.Controls.Add(Me.ChkShinrai)
        Me.TabPageInp2.Controls.Add(Me.Label12)
        Me.TabPageInp2.Controls.Add(Me.LinkBarMat)
        Me.TabPageInp2.Controls.Add(Me.cboFc)
        Me.TabPageInp2.Controls.Add(Me.Label13)
        Me.TabPageInp2.Location = New System.Drawing.Point(4, 21)
        Me.TabPageInp2.Name = "TabPageInp2"
        Me.TabPageInp2.Size = New System.Drawing.Size(284, 311)
        Me.TabPageInp2.TabIndex = 1
        Me.TabPageInp2.Text = "使用材料・強度"
        Me.TabPageInp2.UseVisualStyleBackColor = True
        Me.TabPageInp2.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(16, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "注） コンクリート強度は直接入力も可能です。"
        '
        'ChkShinrai
        '
        Me.ChkShinrai.Location = New System.Drawing.Point(16, 44)
        Me.ChkShinrai.Name = "ChkShinrai"
        Me.ChkShinrai.Size = New System.Drawing.Size(192, 16)
        Me.ChkShinrai.TabIndex = 3
        Me.ChkShinrai.Text = "鉄筋の信頼強度を 1.1σy とする"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(192, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "N/mm2"
        '
        'LinkBarMat
        '
        Me.LinkBarMat.Location = New System.Drawing.Point(16, 68)
        Me.LinkBarMat.Name = "LinkBarMat"
        Me.LinkBarMat.Size = New System.Drawing.Size(148, 20)
        Me.LinkBarMat.TabIndex = 4
        Me.LinkBarMat.TabStop = True
        Me.LinkBarMat.Text = "径ごとに鉄筋材料を指定する"
        '
        'cboFc
        '
        Me.cboFc.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboFc.Items.AddRange(New Object() {"18", "21", "24"})
        Me.cboFc.Location = New System.Drawing.Point(124, 12)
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
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        '
        'mnuOpenZip
        '
        Me.mnuOpenZip.Index = 5
        Me.mnuOpenZip.Text = "書庫ファイルを開く(&E)..."
        '
        'mnuSaveZip
        '
        Me.mnuSaveZip.Index = 6
        Me.mnuSaveZip.Text = "書庫ファイルに保存(&Z)..."
        '
        'frmSwall
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(550, 411)
        Me.Controls.Add(Me.TabInp)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool1)
        Me.Controls.Add(Me.TabResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmSwall"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "耐震壁の変形能力（新規）"
        Me.TabResult.ResumeLayout(False)
        Me.TabPageResult.ResumeLayout(False)
        Me.PanelResult2.ResumeLayout(False)
        Me.PanelResult2.PerformLayout()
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
        Me.TabPageInp1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInp2.ResumeLayout(False)
        Me.TabPageInp2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
End Class
