Partial Class frmPrnStyle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboFontName As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboFont0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboFont1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboLineSpace As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMargin0 As System.Windows.Forms.Label
    Friend WithEvents lblMargin1 As System.Windows.Forms.Label
    Friend WithEvents lblMargin2 As System.Windows.Forms.Label
    Friend WithEvents lblMargin3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkCentering As System.Windows.Forms.CheckBox
    Friend WithEvents chkSection As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPage As System.Windows.Forms.CheckBox
    Friend WithEvents lblPage0 As System.Windows.Forms.Label
    Friend WithEvents lblPage1 As System.Windows.Forms.Label
    Friend WithEvents cboPagePos As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblMargin4 As System.Windows.Forms.Label
    Friend WithEvents chkCapStyle As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblMargin4 = New System.Windows.Forms.Label
        Me.chkSection = New System.Windows.Forms.CheckBox
        Me.chkCentering = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblMargin3 = New System.Windows.Forms.Label
        Me.lblMargin2 = New System.Windows.Forms.Label
        Me.lblMargin1 = New System.Windows.Forms.Label
        Me.lblMargin0 = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.txtDati4 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboLineSpace = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFont1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboFont0 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboFontName = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cboLineWidth = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkCapStyle = New System.Windows.Forms.CheckBox
        Me.txtCaption = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboPagePos = New System.Windows.Forms.ComboBox
        Me.lblPage1 = New System.Windows.Forms.Label
        Me.lblPage0 = New System.Windows.Forms.Label
        Me.chkPage = New System.Windows.Forms.CheckBox
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(252, 308)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(244, 283)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "文字・行間・余白"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblMargin4)
        Me.GroupBox2.Controls.Add(Me.chkSection)
        Me.GroupBox2.Controls.Add(Me.chkCentering)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblMargin3)
        Me.GroupBox2.Controls.Add(Me.lblMargin2)
        Me.GroupBox2.Controls.Add(Me.lblMargin1)
        Me.GroupBox2.Controls.Add(Me.lblMargin0)
        Me.GroupBox2.Controls.Add(Me.txtDati0)
        Me.GroupBox2.Controls.Add(Me.txtDati1)
        Me.GroupBox2.Controls.Add(Me.txtDati2)
        Me.GroupBox2.Controls.Add(Me.txtDati3)
        Me.GroupBox2.Controls.Add(Me.txtDati4)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(228, 140)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "用紙の余白"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(196, 116)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 15)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "mm"
        '
        'lblMargin4
        '
        Me.lblMargin4.Location = New System.Drawing.Point(32, 116)
        Me.lblMargin4.Name = "lblMargin4"
        Me.lblMargin4.Size = New System.Drawing.Size(108, 12)
        Me.lblMargin4.TabIndex = 14
        Me.lblMargin4.Text = "左右の段組の間隔"
        '
        'chkSection
        '
        Me.chkSection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSection.Location = New System.Drawing.Point(16, 92)
        Me.chkSection.Name = "chkSection"
        Me.chkSection.Size = New System.Drawing.Size(200, 16)
        Me.chkSection.TabIndex = 13
        Me.chkSection.Text = "左右二段に段組出力する"
        '
        'chkCentering
        '
        Me.chkCentering.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCentering.Location = New System.Drawing.Point(16, 72)
        Me.chkCentering.Name = "chkCentering"
        Me.chkCentering.Size = New System.Drawing.Size(200, 16)
        Me.chkCentering.TabIndex = 12
        Me.chkCentering.Text = "左右方向は用紙中央に出力する"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(88, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "mm"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(88, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "mm"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(196, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "mm"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(196, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "mm"
        '
        'lblMargin3
        '
        Me.lblMargin3.AutoSize = True
        Me.lblMargin3.Location = New System.Drawing.Point(120, 48)
        Me.lblMargin3.Name = "lblMargin3"
        Me.lblMargin3.Size = New System.Drawing.Size(17, 15)
        Me.lblMargin3.TabIndex = 9
        Me.lblMargin3.Text = "下"
        '
        'lblMargin2
        '
        Me.lblMargin2.AutoSize = True
        Me.lblMargin2.Location = New System.Drawing.Point(12, 48)
        Me.lblMargin2.Name = "lblMargin2"
        Me.lblMargin2.Size = New System.Drawing.Size(17, 15)
        Me.lblMargin2.TabIndex = 6
        Me.lblMargin2.Text = "上"
        '
        'lblMargin1
        '
        Me.lblMargin1.AutoSize = True
        Me.lblMargin1.Location = New System.Drawing.Point(120, 24)
        Me.lblMargin1.Name = "lblMargin1"
        Me.lblMargin1.Size = New System.Drawing.Size(17, 15)
        Me.lblMargin1.TabIndex = 3
        Me.lblMargin1.Text = "右"
        '
        'lblMargin0
        '
        Me.lblMargin0.AutoSize = True
        Me.lblMargin0.Location = New System.Drawing.Point(12, 24)
        Me.lblMargin0.Name = "lblMargin0"
        Me.lblMargin0.Size = New System.Drawing.Size(17, 15)
        Me.lblMargin0.TabIndex = 0
        Me.lblMargin0.Text = "左"
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.Location = New System.Drawing.Point(36, 20)
        Me.txtDati0.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(52, 20)
        Me.txtDati0.TabIndex = 1
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(144, 20)
        Me.txtDati1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(52, 20)
        Me.txtDati1.TabIndex = 4
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati2
        '
        Me.txtDati2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati2.Location = New System.Drawing.Point(36, 44)
        Me.txtDati2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.Size = New System.Drawing.Size(52, 20)
        Me.txtDati2.TabIndex = 7
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(144, 44)
        Me.txtDati3.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(52, 20)
        Me.txtDati3.TabIndex = 10
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati4
        '
        Me.txtDati4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati4.Location = New System.Drawing.Point(144, 112)
        Me.txtDati4.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.Size = New System.Drawing.Size(52, 20)
        Me.txtDati4.TabIndex = 15
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboLineSpace)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboFont1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboFont0)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboFontName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(228, 124)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "文字・行間"
        '
        'cboLineSpace
        '
        Me.cboLineSpace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineSpace.Items.AddRange(New Object() {"1行", "1.25行", "1.5行"})
        Me.cboLineSpace.Location = New System.Drawing.Point(56, 96)
        Me.cboLineSpace.Name = "cboLineSpace"
        Me.cboLineSpace.Size = New System.Drawing.Size(116, 20)
        Me.cboLineSpace.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "行間"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(176, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "pt."
        '
        'cboFont1
        '
        Me.cboFont1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont1.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12"})
        Me.cboFont1.Location = New System.Drawing.Point(120, 68)
        Me.cboFont1.Name = "cboFont1"
        Me.cboFont1.Size = New System.Drawing.Size(52, 20)
        Me.cboFont1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "図中の文字のサイズ"
        '
        'cboFont0
        '
        Me.cboFont0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont0.Items.AddRange(New Object() {"8", "9", "10", "11", "12"})
        Me.cboFont0.Location = New System.Drawing.Point(120, 44)
        Me.cboFont0.Name = "cboFont0"
        Me.cboFont0.Size = New System.Drawing.Size(52, 20)
        Me.cboFont0.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "通常の文字のサイズ"
        '
        'cboFontName
        '
        Me.cboFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontName.Items.AddRange(New Object() {"ＭＳ 明朝", "ＭＳ ゴシック"})
        Me.cboFontName.Location = New System.Drawing.Point(56, 16)
        Me.cboFontName.Name = "cboFontName"
        Me.cboFontName.Size = New System.Drawing.Size(116, 20)
        Me.cboFontName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "書体"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(244, 283)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ページ番号・表題・線の太さ"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboLineWidth)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 216)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(228, 56)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "罫線の太さ"
        '
        'cboLineWidth
        '
        Me.cboLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth.Items.AddRange(New Object() {"極細", "0.15 mm", "0.3 mm"})
        Me.cboLineWidth.Location = New System.Drawing.Point(12, 24)
        Me.cboLineWidth.Name = "cboLineWidth"
        Me.cboLineWidth.Size = New System.Drawing.Size(108, 20)
        Me.cboLineWidth.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkCapStyle)
        Me.GroupBox4.Controls.Add(Me.txtCaption)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 132)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(228, 76)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "表題 （1ページ目の冒頭に出力）"
        '
        'chkCapStyle
        '
        Me.chkCapStyle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCapStyle.Location = New System.Drawing.Point(12, 52)
        Me.chkCapStyle.Name = "chkCapStyle"
        Me.chkCapStyle.Size = New System.Drawing.Size(176, 16)
        Me.chkCapStyle.TabIndex = 1
        Me.chkCapStyle.Text = "表題はゴシック文字で印刷する"
        '
        'txtCaption
        '
        Me.txtCaption.Location = New System.Drawing.Point(12, 24)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(204, 19)
        Me.txtCaption.TabIndex = 0
        Me.txtCaption.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboPagePos)
        Me.GroupBox3.Controls.Add(Me.lblPage1)
        Me.GroupBox3.Controls.Add(Me.lblPage0)
        Me.GroupBox3.Controls.Add(Me.chkPage)
        Me.GroupBox3.Controls.Add(Me.txtDati5)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(228, 116)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ページ番号"
        '
        'cboPagePos
        '
        Me.cboPagePos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPagePos.Items.AddRange(New Object() {"用紙の右端・上部", "用紙の右端・下部", "用紙の中央・上部", "用紙の中央・下部"})
        Me.cboPagePos.Location = New System.Drawing.Point(28, 88)
        Me.cboPagePos.Name = "cboPagePos"
        Me.cboPagePos.Size = New System.Drawing.Size(152, 20)
        Me.cboPagePos.TabIndex = 4
        '
        'lblPage1
        '
        Me.lblPage1.AutoSize = True
        Me.lblPage1.Location = New System.Drawing.Point(28, 68)
        Me.lblPage1.Name = "lblPage1"
        Me.lblPage1.Size = New System.Drawing.Size(119, 15)
        Me.lblPage1.TabIndex = 3
        Me.lblPage1.Text = "ページ番号の出力位置"
        '
        'lblPage0
        '
        Me.lblPage0.AutoSize = True
        Me.lblPage0.Location = New System.Drawing.Point(28, 44)
        Me.lblPage0.Name = "lblPage0"
        Me.lblPage0.Size = New System.Drawing.Size(97, 15)
        Me.lblPage0.TabIndex = 1
        Me.lblPage0.Text = "ページ番号初期値"
        '
        'chkPage
        '
        Me.chkPage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPage.Location = New System.Drawing.Point(12, 20)
        Me.chkPage.Name = "chkPage"
        Me.chkPage.Size = New System.Drawing.Size(172, 16)
        Me.chkPage.TabIndex = 0
        Me.chkPage.Text = "ページ番号を出力する"
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(132, 40)
        Me.txtDati5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(60, 20)
        Me.txtDati5.TabIndex = 2
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(108, 328)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(188, 328)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "中止"
        '
        'frmPrnStyle
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(270, 364)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrnStyle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "印刷書式の設定"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
