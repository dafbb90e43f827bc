<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHogo1
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txtSvf10 As System.Windows.Forms.TextBox
	Friend WithEvents txtSvf12 As System.Windows.Forms.TextBox
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents txtSvf11 As System.Windows.Forms.TextBox
	Friend WithEvents txtSvf13 As System.Windows.Forms.TextBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label31 = New System.Windows.Forms.Label()
		Me.Label29 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.txtSvf10 = New System.Windows.Forms.TextBox()
		Me.txtSvf12 = New System.Windows.Forms.TextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.txtSvf11 = New System.Windows.Forms.TextBox()
		Me.txtSvf13 = New System.Windows.Forms.TextBox()
		Me.SuspendLayout()
		'
		'btnOK
		'
		Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnOK.Location = New System.Drawing.Point(88, 160)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(68, 24)
		Me.btnOK.TabIndex = 14
		Me.btnOK.Text = "OK"
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnCancel.Location = New System.Drawing.Point(164, 160)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(68, 24)
		Me.btnCancel.TabIndex = 15
		Me.btnCancel.Text = "中止"
		'
		'Label17
		'
		Me.Label17.Location = New System.Drawing.Point(32, 132)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(48, 16)
		Me.Label17.TabIndex = 12
		Me.Label17.Text = "490N級"
		'
		'Label16
		'
		Me.Label16.Location = New System.Drawing.Point(32, 108)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(48, 12)
		Me.Label16.TabIndex = 10
		Me.Label16.Text = "400N級"
		'
		'Label15
		'
		Me.Label15.Location = New System.Drawing.Point(12, 84)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(292, 16)
		Me.Label15.TabIndex = 9
		Me.Label15.Text = "横補剛を「主として端部に配置」する場合の応力割増し率"
		'
		'Label31
		'
		Me.Label31.Location = New System.Drawing.Point(32, 60)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(44, 16)
		Me.Label31.TabIndex = 5
		Me.Label31.Text = "490N級"
		'
		'Label29
		'
		Me.Label29.Location = New System.Drawing.Point(32, 36)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(44, 16)
		Me.Label29.TabIndex = 1
		Me.Label29.Text = "400N級"
		'
		'Label23
		'
		Me.Label23.Location = New System.Drawing.Point(12, 12)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(208, 16)
		Me.Label23.TabIndex = 0
		Me.Label23.Text = "横補剛を「均等配置」する場合の計算式"
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(184, 60)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(40, 16)
		Me.Label12.TabIndex = 8
		Me.Label12.Text = "+ 20n"
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(184, 36)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(40, 16)
		Me.Label5.TabIndex = 4
		Me.Label5.Text = "+ 20n"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(84, 60)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(40, 16)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "λy ≦"
		'
		'txtSvf10
		'
		Me.txtSvf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtSvf10.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtSvf10.Location = New System.Drawing.Point(84, 104)
		Me.txtSvf10.Name = "txtSvf10"
		Me.txtSvf10.Size = New System.Drawing.Size(48, 20)
		Me.txtSvf10.TabIndex = 11
		Me.txtSvf10.Text = "Svf10"
		Me.txtSvf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtSvf12
		'
		Me.txtSvf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtSvf12.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtSvf12.Location = New System.Drawing.Point(132, 32)
		Me.txtSvf12.Name = "txtSvf12"
		Me.txtSvf12.Size = New System.Drawing.Size(48, 20)
		Me.txtSvf12.TabIndex = 3
		Me.txtSvf12.Text = "Svf12"
		Me.txtSvf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label18
		'
		Me.Label18.Location = New System.Drawing.Point(84, 36)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(40, 12)
		Me.Label18.TabIndex = 2
		Me.Label18.Text = "λy ≦"
		'
		'txtSvf11
		'
		Me.txtSvf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtSvf11.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtSvf11.Location = New System.Drawing.Point(84, 128)
		Me.txtSvf11.Name = "txtSvf11"
		Me.txtSvf11.Size = New System.Drawing.Size(48, 20)
		Me.txtSvf11.TabIndex = 13
		Me.txtSvf11.Text = "Svf11"
		Me.txtSvf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtSvf13
		'
		Me.txtSvf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtSvf13.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtSvf13.Location = New System.Drawing.Point(132, 56)
		Me.txtSvf13.Name = "txtSvf13"
		Me.txtSvf13.Size = New System.Drawing.Size(48, 20)
		Me.txtSvf13.TabIndex = 7
		Me.txtSvf13.Text = "Svf13"
		Me.txtSvf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'frmHogo1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(314, 196)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label31)
		Me.Controls.Add(Me.Label29)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.txtSvf10)
		Me.Controls.Add(Me.txtSvf12)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.txtSvf11)
		Me.Controls.Add(Me.txtSvf13)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmHogo1"
		Me.ShowInTaskbar = False
		Me.Text = "初期値の設定"
		Me.ResumeLayout(False)

	End Sub

End Class
