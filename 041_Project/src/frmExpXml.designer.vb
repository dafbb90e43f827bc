Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExpXml
#Region "Windows フォーム デザイナで生成されたコード "
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	
	'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cboCode As System.Windows.Forms.ComboBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtRoot As System.Windows.Forms.TextBox
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents BtnOK As System.Windows.Forms.Button
	Friend WithEvents BtnCancel As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents txtXslPath As System.Windows.Forms.TextBox
	Friend WithEvents txtHtmPath As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtXmlPath As System.Windows.Forms.TextBox
	Friend WithEvents BtnRefXml As System.Windows.Forms.Button
	Friend WithEvents chkHtm As System.Windows.Forms.CheckBox
	Friend WithEvents lblXsl As System.Windows.Forms.Label
	Friend WithEvents chkXsl As System.Windows.Forms.CheckBox
	Friend WithEvents BtnRefXsl As System.Windows.Forms.Button
	Friend WithEvents lblHtm As System.Windows.Forms.Label
	Friend WithEvents BtnRefHtm As System.Windows.Forms.Button
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtXmlPath = New System.Windows.Forms.TextBox()
        Me.BtnRefXml = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboCode = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRoot = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnRefHtm = New System.Windows.Forms.Button()
        Me.txtHtmPath = New System.Windows.Forms.TextBox()
        Me.lblHtm = New System.Windows.Forms.Label()
        Me.BtnRefXsl = New System.Windows.Forms.Button()
        Me.chkXsl = New System.Windows.Forms.CheckBox()
        Me.txtXslPath = New System.Windows.Forms.TextBox()
        Me.lblXsl = New System.Windows.Forms.Label()
        Me.chkHtm = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "現在のデータを以下のXMLファイルに保存します"
        '
        'txtXmlPath
        '
        Me.txtXmlPath.Location = New System.Drawing.Point(12, 40)
        Me.txtXmlPath.Name = "txtXmlPath"
        Me.txtXmlPath.Size = New System.Drawing.Size(320, 19)
        Me.txtXmlPath.TabIndex = 1
        Me.txtXmlPath.Text = "txtXmlPath"
        '
        'BtnRefXml
        '
        Me.BtnRefXml.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnRefXml.Location = New System.Drawing.Point(340, 40)
        Me.BtnRefXml.Name = "BtnRefXml"
        Me.BtnRefXml.Size = New System.Drawing.Size(52, 20)
        Me.BtnRefXml.TabIndex = 2
        Me.BtnRefXml.Text = "参照..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "文字コード"
        '
        'cboCode
        '
        Me.cboCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCode.Items.AddRange(New Object() {"Shift-JIS", "UFT-8", "UFT-16", "EUC-JP"})
        Me.cboCode.Location = New System.Drawing.Point(76, 68)
        Me.cboCode.Name = "cboCode"
        Me.cboCode.Size = New System.Drawing.Size(92, 20)
        Me.cboCode.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "ルート要素の名前"
        '
        'txtRoot
        '
        Me.txtRoot.Location = New System.Drawing.Point(112, 96)
        Me.txtRoot.Name = "txtRoot"
        Me.txtRoot.Size = New System.Drawing.Size(220, 19)
        Me.txtRoot.TabIndex = 6
        Me.txtRoot.Text = "txtRoot"
        '
        'BtnOK
        '
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnOK.Location = New System.Drawing.Point(20, 296)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(72, 24)
        Me.BtnOK.TabIndex = 7
        Me.BtnOK.Text = "OK"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "XML文書の保存"
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnCancel.Location = New System.Drawing.Point(104, 296)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancel.TabIndex = 8
        Me.BtnCancel.Text = "中止"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtRoot)
        Me.GroupBox1.Controls.Add(Me.txtXmlPath)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.BtnRefXml)
        Me.GroupBox1.Controls.Add(Me.cboCode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 124)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "XML文書の作成"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnRefHtm)
        Me.GroupBox2.Controls.Add(Me.txtHtmPath)
        Me.GroupBox2.Controls.Add(Me.lblHtm)
        Me.GroupBox2.Controls.Add(Me.BtnRefXsl)
        Me.GroupBox2.Controls.Add(Me.chkXsl)
        Me.GroupBox2.Controls.Add(Me.txtXslPath)
        Me.GroupBox2.Controls.Add(Me.lblXsl)
        Me.GroupBox2.Controls.Add(Me.chkHtm)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 144)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "HTML文書の作成"
        '
        'BtnRefHtm
        '
        Me.BtnRefHtm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnRefHtm.Location = New System.Drawing.Point(340, 116)
        Me.BtnRefHtm.Name = "BtnRefHtm"
        Me.BtnRefHtm.Size = New System.Drawing.Size(52, 20)
        Me.BtnRefHtm.TabIndex = 7
        Me.BtnRefHtm.Text = "参照..."
        '
        'txtHtmPath
        '
        Me.txtHtmPath.Location = New System.Drawing.Point(12, 116)
        Me.txtHtmPath.Name = "txtHtmPath"
        Me.txtHtmPath.Size = New System.Drawing.Size(320, 19)
        Me.txtHtmPath.TabIndex = 6
        Me.txtHtmPath.Text = "txtHtmPath"
        '
        'lblHtm
        '
        Me.lblHtm.Location = New System.Drawing.Point(12, 96)
        Me.lblHtm.Name = "lblHtm"
        Me.lblHtm.Size = New System.Drawing.Size(116, 16)
        Me.lblHtm.TabIndex = 5
        Me.lblHtm.Text = "HTML文書の指定"
        '
        'BtnRefXsl
        '
        Me.BtnRefXsl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnRefXsl.Location = New System.Drawing.Point(340, 68)
        Me.BtnRefXsl.Name = "BtnRefXsl"
        Me.BtnRefXsl.Size = New System.Drawing.Size(52, 20)
        Me.BtnRefXsl.TabIndex = 4
        Me.BtnRefXsl.Text = "参照.."
        '
        'chkXsl
        '
        Me.chkXsl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkXsl.Location = New System.Drawing.Point(132, 44)
        Me.chkXsl.Name = "chkXsl"
        Me.chkXsl.Size = New System.Drawing.Size(224, 20)
        Me.chkXsl.TabIndex = 3
        Me.chkXsl.Text = "製品に添付のサンプルファイルを使用する"
        '
        'txtXslPath
        '
        Me.txtXslPath.Location = New System.Drawing.Point(12, 68)
        Me.txtXslPath.Name = "txtXslPath"
        Me.txtXslPath.Size = New System.Drawing.Size(320, 19)
        Me.txtXslPath.TabIndex = 2
        Me.txtXslPath.Text = "txtXslPath"
        '
        'lblXsl
        '
        Me.lblXsl.Location = New System.Drawing.Point(12, 48)
        Me.lblXsl.Name = "lblXsl"
        Me.lblXsl.Size = New System.Drawing.Size(112, 16)
        Me.lblXsl.TabIndex = 1
        Me.lblXsl.Text = "スタイルシートの指定"
        '
        'chkHtm
        '
        Me.chkHtm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHtm.Location = New System.Drawing.Point(12, 20)
        Me.chkHtm.Name = "chkHtm"
        Me.chkHtm.Size = New System.Drawing.Size(324, 20)
        Me.chkHtm.TabIndex = 0
        Me.chkHtm.Text = "上記のXML文書とスタイルシートからHTML文書を作成する"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Title = "スタイルシートの指定"
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.Title = "HTML文書の保存"
        '
        'frmExpXml
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(422, 332)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExpXml"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "XML/HTML文書の作成"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	#End Region 
End Class
