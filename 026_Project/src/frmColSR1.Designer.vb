<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColSR1
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.picGraph = New System.Windows.Forms.PictureBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.radDir1 = New System.Windows.Forms.RadioButton
		Me.radDir0 = New System.Windows.Forms.RadioButton
		Me.LinkDraw = New System.Windows.Forms.LinkLabel
		Me.btnClose = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.LinkCopy = New System.Windows.Forms.LinkLabel
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'picGraph
		'
		Me.picGraph.BackColor = System.Drawing.Color.White
		Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picGraph.Location = New System.Drawing.Point(12, 28)
		Me.picGraph.Name = "picGraph"
		Me.picGraph.Size = New System.Drawing.Size(252, 252)
		Me.picGraph.TabIndex = 0
		Me.picGraph.TabStop = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.radDir1)
		Me.GroupBox1.Controls.Add(Me.radDir0)
		Me.GroupBox1.Location = New System.Drawing.Point(12, 288)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(96, 64)
		Me.GroupBox1.TabIndex = 1
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "表示する方向"
		'
		'radDir1
		'
		Me.radDir1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radDir1.Location = New System.Drawing.Point(12, 40)
		Me.radDir1.Name = "radDir1"
		Me.radDir1.Size = New System.Drawing.Size(60, 16)
		Me.radDir1.TabIndex = 1
		Me.radDir1.Text = "Y方向"
		'
		'radDir0
		'
		Me.radDir0.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radDir0.Location = New System.Drawing.Point(12, 20)
		Me.radDir0.Name = "radDir0"
		Me.radDir0.Size = New System.Drawing.Size(56, 16)
		Me.radDir0.TabIndex = 0
		Me.radDir0.Text = "X方向"
		'
		'LinkDraw
		'
		Me.LinkDraw.Location = New System.Drawing.Point(120, 292)
		Me.LinkDraw.Name = "LinkDraw"
		Me.LinkDraw.Size = New System.Drawing.Size(48, 16)
		Me.LinkDraw.TabIndex = 3
		Me.LinkDraw.TabStop = True
		Me.LinkDraw.Text = "再表示"
		'
		'btnClose
		'
		Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnClose.Location = New System.Drawing.Point(192, 336)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(72, 24)
		Me.btnClose.TabIndex = 0
		Me.btnClose.Text = "閉じる"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(20, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(72, 16)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "短期の耐力"
		'
		'LinkCopy
		'
		Me.LinkCopy.Location = New System.Drawing.Point(120, 312)
		Me.LinkCopy.Name = "LinkCopy"
		Me.LinkCopy.Size = New System.Drawing.Size(144, 16)
		Me.LinkCopy.TabIndex = 5
		Me.LinkCopy.TabStop = True
		Me.LinkCopy.Text = "クリップボードにコピーする"
		'
		'frmColSR1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(278, 372)
		Me.Controls.Add(Me.LinkCopy)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.LinkDraw)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.picGraph)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmColSR1"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "耐力線の表示"
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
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
#End Region
	Friend WithEvents picGraph As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents radDir0 As System.Windows.Forms.RadioButton
	Friend WithEvents radDir1 As System.Windows.Forms.RadioButton
	Friend WithEvents LinkDraw As System.Windows.Forms.LinkLabel
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents LinkCopy As System.Windows.Forms.LinkLabel
End Class
