Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports C1.C1Zip
Partial Public Class Mainform
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mainform))
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LinkClear = New System.Windows.Forms.LinkLabel
        Me.LinkEdit = New System.Windows.Forms.LinkLabel
        Me.LinkDown = New System.Windows.Forms.LinkLabel
        Me.LinkUp = New System.Windows.Forms.LinkLabel
        Me.LinkDelete = New System.Windows.Forms.LinkLabel
        Me.LinkAdd = New System.Windows.Forms.LinkLabel
        Me.LinkUpper = New System.Windows.Forms.LinkLabel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LinkBrowse = New System.Windows.Forms.LinkLabel
        Me.picArrow = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.LabelFolderName = New System.Windows.Forms.Label
        Me.LabelCurFolder = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkMomentCurve = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkDetail3 = New System.Windows.Forms.CheckBox
        Me.chkDetail2 = New System.Windows.Forms.CheckBox
        Me.chkDetail1 = New System.Windows.Forms.CheckBox
        Me.LinkSetStyle = New System.Windows.Forms.LinkLabel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtFooter = New System.Windows.Forms.TextBox
        Me.txtHeader = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkCapStyle = New System.Windows.Forms.CheckBox
        Me.cboLineWidth = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboPagePos = New System.Windows.Forms.ComboBox
        Me.lblPage1 = New System.Windows.Forms.Label
        Me.lblPage0 = New System.Windows.Forms.Label
        Me.chkPage = New System.Windows.Forms.CheckBox
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblMargin3 = New System.Windows.Forms.Label
        Me.lblMargin2 = New System.Windows.Forms.Label
        Me.lblMargin1 = New System.Windows.Forms.Label
        Me.lblMargin0 = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboLineSpace = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFont1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboFont0 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboFontName = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuName = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuPreview = New System.Windows.Forms.MenuItem
        Me.mnuPdf = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuEnd = New System.Windows.Forms.MenuItem
        Me.mnuRecent0 = New System.Windows.Forms.MenuItem
        Me.mnuRecent1 = New System.Windows.Forms.MenuItem
        Me.mnuRecent2 = New System.Windows.Forms.MenuItem
        Me.mnuRecent3 = New System.Windows.Forms.MenuItem
        Me.mnuRecent4 = New System.Windows.Forms.MenuItem
        Me.mnuRecent5 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuOption = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.btnClose = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnPdf = New System.Windows.Forms.Button
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.btnHelp = New System.Windows.Forms.Button
        Me.Img16 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.picArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrint.Location = New System.Drawing.Point(164, 332)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(88, 24)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "印刷"
        '
        'btnPreview
        '
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreview.Location = New System.Drawing.Point(260, 332)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(88, 24)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "印刷プレビュー"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(628, 316)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LinkClear)
        Me.TabPage1.Controls.Add(Me.LinkEdit)
        Me.TabPage1.Controls.Add(Me.LinkDown)
        Me.TabPage1.Controls.Add(Me.LinkUp)
        Me.TabPage1.Controls.Add(Me.LinkDelete)
        Me.TabPage1.Controls.Add(Me.LinkAdd)
        Me.TabPage1.Controls.Add(Me.LinkUpper)
        Me.TabPage1.Controls.Add(Me.LinkBrowse)
        Me.TabPage1.Controls.Add(Me.picArrow)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ListView2)
        Me.TabPage1.Controls.Add(Me.LabelFolderName)
        Me.TabPage1.Controls.Add(Me.LabelCurFolder)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(620, 291)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "印刷リスト"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LinkClear
        '
        Me.LinkClear.AutoSize = True
        Me.LinkClear.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkClear.Location = New System.Drawing.Point(556, 252)
        Me.LinkClear.Name = "LinkClear"
        Me.LinkClear.Size = New System.Drawing.Size(41, 12)
        Me.LinkClear.TabIndex = 33
        Me.LinkClear.TabStop = True
        Me.LinkClear.Text = "全削除"
        '
        'LinkEdit
        '
        Me.LinkEdit.AutoSize = True
        Me.LinkEdit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkEdit.Location = New System.Drawing.Point(484, 252)
        Me.LinkEdit.Name = "LinkEdit"
        Me.LinkEdit.Size = New System.Drawing.Size(63, 12)
        Me.LinkEdit.TabIndex = 32
        Me.LinkEdit.TabStop = True
        Me.LinkEdit.Text = "表題の編集"
        '
        'LinkDown
        '
        Me.LinkDown.AutoSize = True
        Me.LinkDown.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkDown.Location = New System.Drawing.Point(424, 252)
        Me.LinkDown.Name = "LinkDown"
        Me.LinkDown.Size = New System.Drawing.Size(50, 12)
        Me.LinkDown.TabIndex = 31
        Me.LinkDown.TabStop = True
        Me.LinkDown.Text = "下に移動"
        '
        'LinkUp
        '
        Me.LinkUp.AutoSize = True
        Me.LinkUp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUp.Location = New System.Drawing.Point(364, 252)
        Me.LinkUp.Name = "LinkUp"
        Me.LinkUp.Size = New System.Drawing.Size(50, 12)
        Me.LinkUp.TabIndex = 30
        Me.LinkUp.TabStop = True
        Me.LinkUp.Text = "上に移動"
        '
        'LinkDelete
        '
        Me.LinkDelete.AutoSize = True
        Me.LinkDelete.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkDelete.Location = New System.Drawing.Point(284, 252)
        Me.LinkDelete.Name = "LinkDelete"
        Me.LinkDelete.Size = New System.Drawing.Size(71, 12)
        Me.LinkDelete.TabIndex = 29
        Me.LinkDelete.TabStop = True
        Me.LinkDelete.Text = "リストから削除"
        '
        'LinkAdd
        '
        Me.LinkAdd.AutoSize = True
        Me.LinkAdd.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkAdd.Location = New System.Drawing.Point(244, 88)
        Me.LinkAdd.Name = "LinkAdd"
        Me.LinkAdd.Size = New System.Drawing.Size(29, 12)
        Me.LinkAdd.TabIndex = 28
        Me.LinkAdd.TabStop = True
        Me.LinkAdd.Text = "追加"
        '
        'LinkUpper
        '
        Me.LinkUpper.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkUpper.ImageIndex = 1
        Me.LinkUpper.ImageList = Me.ImageList1
        Me.LinkUpper.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUpper.Location = New System.Drawing.Point(128, 244)
        Me.LinkUpper.Name = "LinkUpper"
        Me.LinkUpper.Size = New System.Drawing.Size(108, 28)
        Me.LinkUpper.TabIndex = 27
        Me.LinkUpper.TabStop = True
        Me.LinkUpper.Text = "一つ上のフォルダ"
        Me.LinkUpper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageList1.Images.SetKeyName(0, "NewFolder2.bmp")
        Me.ImageList1.Images.SetKeyName(1, "FolderUpper1.bmp")
        Me.ImageList1.Images.SetKeyName(2, "Next5.bmp")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'LinkBrowse
        '
        Me.LinkBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkBrowse.ImageIndex = 0
        Me.LinkBrowse.ImageList = Me.ImageList1
        Me.LinkBrowse.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkBrowse.Location = New System.Drawing.Point(20, 244)
        Me.LinkBrowse.Name = "LinkBrowse"
        Me.LinkBrowse.Size = New System.Drawing.Size(MAX_PRINT_DATA, 28)
        Me.LinkBrowse.TabIndex = 26
        Me.LinkBrowse.TabStop = True
        Me.LinkBrowse.Text = "フォルダの変更"
        Me.LinkBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picArrow
        '
        Me.picArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picArrow.Location = New System.Drawing.Point(248, 56)
        Me.picArrow.Name = "picArrow"
        Me.picArrow.Size = New System.Drawing.Size(20, 20)
        Me.picArrow.TabIndex = 25
        Me.picArrow.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(284, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "印刷リスト"
        '
        'ListView2
        '
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.LabelEdit = True
        Me.ListView2.Location = New System.Drawing.Point(280, 28)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(328, 208)
        Me.ListView2.TabIndex = 7
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'LabelFolderName
        '
        Me.LabelFolderName.Location = New System.Drawing.Point(104, 8)
        Me.LabelFolderName.Name = "LabelFolderName"
        Me.LabelFolderName.Size = New System.Drawing.Size(132, 16)
        Me.LabelFolderName.TabIndex = 1
        Me.LabelFolderName.Text = "指定なし"
        '
        'LabelCurFolder
        '
        Me.LabelCurFolder.AutoSize = True
        Me.LabelCurFolder.Location = New System.Drawing.Point(16, 8)
        Me.LabelCurFolder.Name = "LabelCurFolder"
        Me.LabelCurFolder.Size = New System.Drawing.Size(84, 12)
        Me.LabelCurFolder.TabIndex = 0
        Me.LabelCurFolder.Text = "現在のフォルダ ："
        '
        'ListView1
        '
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(12, 28)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(224, 208)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkMomentCurve)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.LinkSetStyle)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(616, 291)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "印刷書式"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkMomentCurve
        '
        Me.chkMomentCurve.AutoSize = True
        Me.chkMomentCurve.Location = New System.Drawing.Point(22, 268)
        Me.chkMomentCurve.Name = "chkMomentCurve"
        Me.chkMomentCurve.Size = New System.Drawing.Size(334, 16)
        Me.chkMomentCurve.TabIndex = 42
        Me.chkMomentCurve.Text = "RCチャート「連続梁の一連計算」の印刷に曲げ応力線を出力する"
        Me.chkMomentCurve.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkDetail3)
        Me.GroupBox6.Controls.Add(Me.chkDetail2)
        Me.GroupBox6.Controls.Add(Me.chkDetail1)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 216)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(600, 44)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "詳細出力"
        '
        'chkDetail3
        '
        Me.chkDetail3.AutoSize = True
        Me.chkDetail3.Location = New System.Drawing.Point(340, 18)
        Me.chkDetail3.Name = "chkDetail3"
        Me.chkDetail3.Size = New System.Drawing.Size(199, 16)
        Me.chkDetail3.TabIndex = 2
        Me.chkDetail3.Text = "「鉄筋径ごとの使用材料」を出力する"
        Me.chkDetail3.UseVisualStyleBackColor = True
        '
        'chkDetail2
        '
        Me.chkDetail2.AutoSize = True
        Me.chkDetail2.Location = New System.Drawing.Point(178, 18)
        Me.chkDetail2.Name = "chkDetail2"
        Me.chkDetail2.Size = New System.Drawing.Size(146, 16)
        Me.chkDetail2.TabIndex = 1
        Me.chkDetail2.Text = "「記号の説明」を出力する"
        Me.chkDetail2.UseVisualStyleBackColor = True
        '
        'chkDetail1
        '
        Me.chkDetail1.AutoSize = True
        Me.chkDetail1.Location = New System.Drawing.Point(14, 18)
        Me.chkDetail1.Name = "chkDetail1"
        Me.chkDetail1.Size = New System.Drawing.Size(146, 16)
        Me.chkDetail1.TabIndex = 0
        Me.chkDetail1.Text = "「計算の概要」を出力する"
        Me.chkDetail1.UseVisualStyleBackColor = True
        '
        'LinkSetStyle
        '
        Me.LinkSetStyle.AutoSize = True
        Me.LinkSetStyle.Location = New System.Drawing.Point(448, 268)
        Me.LinkSetStyle.Name = "LinkSetStyle"
        Me.LinkSetStyle.Size = New System.Drawing.Size(150, 12)
        Me.LinkSetStyle.TabIndex = 5
        Me.LinkSetStyle.TabStop = True
        Me.LinkSetStyle.Text = "これらを起動時の初期値とする"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtFooter)
        Me.GroupBox4.Controls.Add(Me.txtHeader)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(240, 136)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(368, 72)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ヘッダー・フッター"
        '
        'txtFooter
        '
        Me.txtFooter.Location = New System.Drawing.Point(104, 44)
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.Size = New System.Drawing.Size(252, 19)
        Me.txtFooter.TabIndex = 3
        '
        'txtHeader
        '
        Me.txtHeader.Location = New System.Drawing.Point(104, 20)
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.Size = New System.Drawing.Size(252, 19)
        Me.txtHeader.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "フッターの文字列"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "ヘッダーの文字列"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.chkCapStyle)
        Me.GroupBox5.Controls.Add(Me.cboLineWidth)
        Me.GroupBox5.Location = New System.Drawing.Point(436, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(172, 120)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "修飾"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "罫線の太さ"
        '
        'chkCapStyle
        '
        Me.chkCapStyle.Location = New System.Drawing.Point(12, 68)
        Me.chkCapStyle.Name = "chkCapStyle"
        Me.chkCapStyle.Size = New System.Drawing.Size(152, 16)
        Me.chkCapStyle.TabIndex = 2
        Me.chkCapStyle.Text = "表題はゴシック文字で印刷"
        '
        'cboLineWidth
        '
        Me.cboLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineWidth.Items.AddRange(New Object() {"極細", "0.15 mm", "0.3 mm"})
        Me.cboLineWidth.Location = New System.Drawing.Point(12, 40)
        Me.cboLineWidth.Name = "cboLineWidth"
        Me.cboLineWidth.Size = New System.Drawing.Size(108, 20)
        Me.cboLineWidth.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboPagePos)
        Me.GroupBox3.Controls.Add(Me.lblPage1)
        Me.GroupBox3.Controls.Add(Me.lblPage0)
        Me.GroupBox3.Controls.Add(Me.chkPage)
        Me.GroupBox3.Controls.Add(Me.txtDati5)
        Me.GroupBox3.Location = New System.Drawing.Point(240, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(188, 120)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ページ番号"
        '
        'cboPagePos
        '
        Me.cboPagePos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPagePos.Items.AddRange(New Object() {"用紙の右端・上部", "用紙の右端・下部", "用紙の中央・上部", "用紙の中央・下部"})
        Me.cboPagePos.Location = New System.Drawing.Point(16, 92)
        Me.cboPagePos.Name = "cboPagePos"
        Me.cboPagePos.Size = New System.Drawing.Size(152, 20)
        Me.cboPagePos.TabIndex = 4
        '
        'lblPage1
        '
        Me.lblPage1.AutoSize = True
        Me.lblPage1.Location = New System.Drawing.Point(16, 72)
        Me.lblPage1.Name = "lblPage1"
        Me.lblPage1.Size = New System.Drawing.Size(117, 12)
        Me.lblPage1.TabIndex = 3
        Me.lblPage1.Text = "ページ番号の出力位置"
        '
        'lblPage0
        '
        Me.lblPage0.AutoSize = True
        Me.lblPage0.Location = New System.Drawing.Point(16, 44)
        Me.lblPage0.Name = "lblPage0"
        Me.lblPage0.Size = New System.Drawing.Size(95, 12)
        Me.lblPage0.TabIndex = 1
        Me.lblPage0.Text = "ページ番号初期値"
        '
        'chkPage
        '
        Me.chkPage.Location = New System.Drawing.Point(12, 20)
        Me.chkPage.Name = "chkPage"
        Me.chkPage.Size = New System.Drawing.Size(140, 16)
        Me.chkPage.TabIndex = 0
        Me.chkPage.Text = "ページ番号を出力する"
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(120, 40)
        Me.txtDati5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(60, 20)
        Me.txtDati5.TabIndex = 2
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.lblMargin3)
        Me.GroupBox2.Controls.Add(Me.lblMargin2)
        Me.GroupBox2.Controls.Add(Me.lblMargin1)
        Me.GroupBox2.Controls.Add(Me.lblMargin0)
        Me.GroupBox2.Controls.Add(Me.txtDati0)
        Me.GroupBox2.Controls.Add(Me.txtDati1)
        Me.GroupBox2.Controls.Add(Me.txtDati2)
        Me.GroupBox2.Controls.Add(Me.txtDati3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(224, 72)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "用紙の余白"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(88, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 7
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
        Me.Label7.Location = New System.Drawing.Point(192, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "mm"
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(192, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 16)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "mm"
        '
        'lblMargin3
        '
        Me.lblMargin3.AutoSize = True
        Me.lblMargin3.Location = New System.Drawing.Point(116, 48)
        Me.lblMargin3.Name = "lblMargin3"
        Me.lblMargin3.Size = New System.Drawing.Size(17, 12)
        Me.lblMargin3.TabIndex = 8
        Me.lblMargin3.Text = "下"
        '
        'lblMargin2
        '
        Me.lblMargin2.AutoSize = True
        Me.lblMargin2.Location = New System.Drawing.Point(12, 48)
        Me.lblMargin2.Name = "lblMargin2"
        Me.lblMargin2.Size = New System.Drawing.Size(17, 12)
        Me.lblMargin2.TabIndex = 5
        Me.lblMargin2.Text = "上"
        '
        'lblMargin1
        '
        Me.lblMargin1.AutoSize = True
        Me.lblMargin1.Location = New System.Drawing.Point(116, 24)
        Me.lblMargin1.Name = "lblMargin1"
        Me.lblMargin1.Size = New System.Drawing.Size(17, 12)
        Me.lblMargin1.TabIndex = 3
        Me.lblMargin1.Text = "右"
        '
        'lblMargin0
        '
        Me.lblMargin0.AutoSize = True
        Me.lblMargin0.Location = New System.Drawing.Point(12, 24)
        Me.lblMargin0.Name = "lblMargin0"
        Me.lblMargin0.Size = New System.Drawing.Size(17, 12)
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
        Me.txtDati1.Location = New System.Drawing.Point(140, 20)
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
        Me.txtDati2.TabIndex = 6
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(140, 44)
        Me.txtDati3.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(52, 20)
        Me.txtDati3.TabIndex = 9
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "文字・行間"
        '
        'cboLineSpace
        '
        Me.cboLineSpace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineSpace.Items.AddRange(New Object() {"1行", "1.25行", "1.5行"})
        Me.cboLineSpace.Location = New System.Drawing.Point(56, 92)
        Me.cboLineSpace.Name = "cboLineSpace"
        Me.cboLineSpace.Size = New System.Drawing.Size(116, 20)
        Me.cboLineSpace.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "行間"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(176, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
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
        Me.Label3.Size = New System.Drawing.Size(102, 12)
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
        Me.Label2.Size = New System.Drawing.Size(102, 12)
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "書体"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.MenuItem3, Me.MenuItem2})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.MenuItem4, Me.mnuPrint, Me.mnuPreview, Me.mnuPdf, Me.MenuItem1, Me.mnuEnd, Me.mnuRecent0, Me.mnuRecent1, Me.mnuRecent2, Me.mnuRecent3, Me.mnuRecent4, Me.mnuRecent5})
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
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "-"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 5
        Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrint.Text = "印刷(&P)..."
        '
        'mnuPreview
        '
        Me.mnuPreview.Index = 6
        Me.mnuPreview.Text = "印刷プレビュー(&V)..."
        '
        'mnuPdf
        '
        Me.mnuPdf.Index = 7
        Me.mnuPdf.Text = "PDF文書の作成(&M)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 8
        Me.MenuItem1.Text = "-"
        '
        'mnuEnd
        '
        Me.mnuEnd.Index = 9
        Me.mnuEnd.Text = "終了(X)"
        '
        'mnuRecent0
        '
        Me.mnuRecent0.Index = 10
        Me.mnuRecent0.Text = "-"
        '
        'mnuRecent1
        '
        Me.mnuRecent1.Index = 11
        Me.mnuRecent1.Text = ""
        '
        'mnuRecent2
        '
        Me.mnuRecent2.Index = 12
        Me.mnuRecent2.Text = ""
        '
        'mnuRecent3
        '
        Me.mnuRecent3.Index = 13
        Me.mnuRecent3.Text = ""
        '
        'mnuRecent4
        '
        Me.mnuRecent4.Index = 14
        Me.mnuRecent4.Text = ""
        '
        'mnuRecent5
        '
        Me.mnuRecent5.Index = 15
        Me.mnuRecent5.Text = ""
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOption})
        Me.MenuItem3.Text = "ツール(&T)"
        '
        'mnuOption
        '
        Me.mnuOption.Index = 0
        Me.mnuOption.Text = "設定(&O)..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp, Me.MenuItem5, Me.mnuAbout})
        Me.MenuItem2.Text = "ヘルプ(H)"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 0
        Me.mnuHelp.Text = "目次(&C)..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 2
        Me.mnuAbout.Text = "バージョン情報(&A)..."
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(548, 332)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "閉じる"
        '
        'btnPdf
        '
        Me.btnPdf.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPdf.Location = New System.Drawing.Point(356, 332)
        Me.btnPdf.Name = "btnPdf"
        Me.btnPdf.Size = New System.Drawing.Size(88, 24)
        Me.btnPdf.TabIndex = 2
        Me.btnPdf.Text = "PDF 出力"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(452, 332)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(88, 24)
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "ヘルプ"
        '
        'Img16
        '
        Me.Img16.ImageStream = CType(resources.GetObject("Img16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Img16.TransparentColor = System.Drawing.Color.White
        Me.Img16.Images.SetKeyName(0, "RC7W01_16.bmp")
        Me.Img16.Images.SetKeyName(1, "RC7W02_16.bmp")
        Me.Img16.Images.SetKeyName(2, "RC7W03_16.bmp")
        Me.Img16.Images.SetKeyName(3, "RC7W04_16.bmp")
        Me.Img16.Images.SetKeyName(4, "RC7W05_16.bmp")
        Me.Img16.Images.SetKeyName(5, "RC7W06_16.bmp")
        Me.Img16.Images.SetKeyName(6, "RC7W07_16.bmp")
        Me.Img16.Images.SetKeyName(7, "RC7W08_16.bmp")
        Me.Img16.Images.SetKeyName(8, "RC7W09_16.bmp")
        Me.Img16.Images.SetKeyName(9, "RC7W10_16.bmp")
        Me.Img16.Images.SetKeyName(10, "RC7W11_16.bmp")
        Me.Img16.Images.SetKeyName(11, "RC7W12_16.bmp")
        Me.Img16.Images.SetKeyName(12, "RC7W13_16.bmp")
        Me.Img16.Images.SetKeyName(13, "RC7W14_16.bmp")
        Me.Img16.Images.SetKeyName(14, "RC7W15_16.bmp")
        Me.Img16.Images.SetKeyName(15, "RC7W17_16.bmp")
        Me.Img16.Images.SetKeyName(16, "RC7W18_16.bmp")
        Me.Img16.Images.SetKeyName(17, "RC7W19_16.bmp")
        Me.Img16.Images.SetKeyName(18, "RC7W20_16.bmp")
        Me.Img16.Images.SetKeyName(19, "RC7W21_16.bmp")
        Me.Img16.Images.SetKeyName(20, "RC7W22_16.bmp")
        Me.Img16.Images.SetKeyName(21, "RC7W23_16.bmp")
        Me.Img16.Images.SetKeyName(22, "RC7W24_16.bmp")
        Me.Img16.Images.SetKeyName(23, "SC7W01_16.bmp")
        Me.Img16.Images.SetKeyName(24, "SC7W02_16.bmp")
        Me.Img16.Images.SetKeyName(25, "SC7W03_16.bmp")
        Me.Img16.Images.SetKeyName(26, "SC7W04_16.bmp")
        Me.Img16.Images.SetKeyName(27, "SC7W05_16.bmp")
        Me.Img16.Images.SetKeyName(28, "SC7W06_16.bmp")
        Me.Img16.Images.SetKeyName(29, "SC7W07_16.bmp")
        Me.Img16.Images.SetKeyName(30, "SC7W08_16.bmp")
        Me.Img16.Images.SetKeyName(31, "SC7W13_16.bmp")
        Me.Img16.Images.SetKeyName(32, "SC7W15_16.bmp")
        Me.Img16.Images.SetKeyName(33, "SC7W09_16.bmp")
        Me.Img16.Images.SetKeyName(34, "SC7W10_16.bmp")
        Me.Img16.Images.SetKeyName(35, "SC7W11_16.bmp")
        Me.Img16.Images.SetKeyName(36, "SC7W12_16.bmp")
        Me.Img16.Images.SetKeyName(37, "SC7W16_16.bmp")
        Me.Img16.Images.SetKeyName(38, "SC7W14_16.bmp")
        Me.Img16.Images.SetKeyName(39, "SC7W19_16.bmp")
        Me.Img16.Images.SetKeyName(40, "SC7W17_16.bmp")
        Me.Img16.Images.SetKeyName(41, "SC7W18_16.bmp")
        Me.Img16.Images.SetKeyName(42, "RCP01_16..bmp")
        Me.Img16.Images.SetKeyName(43, "RCP02_16.bmp")
        Me.Img16.Images.SetKeyName(44, "RCP03_16.bmp")
        Me.Img16.Images.SetKeyName(45, "RCP04_16.bmp")
        Me.Img16.Images.SetKeyName(46, "RCP05_16.bmp")
        Me.Img16.Images.SetKeyName(47, "RCP06_16.bmp")
        Me.Img16.Images.SetKeyName(48, "RCP07_16.bmp")
        Me.Img16.Images.SetKeyName(49, "RCP08_16.bmp")
        Me.Img16.Images.SetKeyName(50, "RCP09_16.bmp")
        Me.Img16.Images.SetKeyName(51, "RCP10_16.bmp")
        Me.Img16.Images.SetKeyName(52, "RCP11_16.bmp")
        Me.Img16.Images.SetKeyName(53, "RCP12_16.bmp")
        Me.Img16.Images.SetKeyName(54, "Folder2.bmp")
        Me.Img16.Images.SetKeyName(55, "Folder_Zip.bmp")
        '
        'Mainform
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(650, 367)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnPdf)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Mainform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "チャート・プリント 4.0"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.picArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region


End Class
