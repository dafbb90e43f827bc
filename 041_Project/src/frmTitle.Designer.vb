Partial Public Class frmTitle
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Friend WithEvents lstTitle As System.Windows.Forms.ListBox
	Friend WithEvents lblInfo As System.Windows.Forms.Label
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lstTitle = New System.Windows.Forms.ListBox
		Me.lblInfo = New System.Windows.Forms.Label
		Me.btnOK = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lstTitle
		'
		Me.lstTitle.ItemHeight = 12
		Me.lstTitle.Location = New System.Drawing.Point(16, 32)
		Me.lstTitle.Name = "lstTitle"
		Me.lstTitle.Size = New System.Drawing.Size(252, 184)
		Me.lstTitle.TabIndex = 3
		'
		'lblInfo
		'
		Me.lblInfo.AutoSize = True
		Me.lblInfo.Location = New System.Drawing.Point(16, 12)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.Size = New System.Drawing.Size(161, 15)
		Me.lblInfo.TabIndex = 2
		Me.lblInfo.Text = "表示するデータを選択して下さい"
		'
		'btnOK
		'
		Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnOK.Location = New System.Drawing.Point(120, 228)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(68, 24)
		Me.btnOK.TabIndex = 0
		Me.btnOK.Text = "OK"
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnCancel.Location = New System.Drawing.Point(200, 228)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(68, 24)
		Me.btnCancel.TabIndex = 1
		Me.btnCancel.Text = "中止"
		'
		'frmTitle
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(286, 266)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.lblInfo)
		Me.Controls.Add(Me.lstTitle)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTitle"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "任意のデータを表示"
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
