Partial Class frmCol_n1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーロードします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents picGraph As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radDir0 As System.Windows.Forms.RadioButton
    Friend WithEvents radDir1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radLoad0 As System.Windows.Forms.RadioButton
    Friend WithEvents radLoad1 As System.Windows.Forms.RadioButton
    Friend WithEvents LinkDraw As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LinkCopy As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picGraph = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radDir1 = New System.Windows.Forms.RadioButton
        Me.radDir0 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.radLoad1 = New System.Windows.Forms.RadioButton
        Me.radLoad0 = New System.Windows.Forms.RadioButton
        Me.LinkDraw = New System.Windows.Forms.LinkLabel
        Me.btnClose = New System.Windows.Forms.Button
        Me.LinkCopy = New System.Windows.Forms.LinkLabel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'picGraph
        '
        Me.picGraph.BackColor = System.Drawing.Color.White
        Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraph.Location = New System.Drawing.Point(16, 12)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.Size = New System.Drawing.Size(212, 232)
        Me.picGraph.TabIndex = 0
        Me.picGraph.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radDir1)
        Me.GroupBox1.Controls.Add(Me.radDir0)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 256)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(100, 60)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "表示する方向"
        '
        'radDir1
        '
        Me.radDir1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDir1.Location = New System.Drawing.Point(12, 36)
        Me.radDir1.Name = "radDir1"
        Me.radDir1.Size = New System.Drawing.Size(60, 16)
        Me.radDir1.TabIndex = 1
        Me.radDir1.Text = "Y方向"
        '
        'radDir0
        '
        Me.radDir0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDir0.Location = New System.Drawing.Point(12, 16)
        Me.radDir0.Name = "radDir0"
        Me.radDir0.Size = New System.Drawing.Size(60, 16)
        Me.radDir0.TabIndex = 0
        Me.radDir0.Text = "X方向"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radLoad1)
        Me.GroupBox2.Controls.Add(Me.radLoad0)
        Me.GroupBox2.Location = New System.Drawing.Point(128, 256)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(100, 60)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "表示する荷重"
        '
        'radLoad1
        '
        Me.radLoad1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radLoad1.Location = New System.Drawing.Point(12, 36)
        Me.radLoad1.Name = "radLoad1"
        Me.radLoad1.Size = New System.Drawing.Size(56, 16)
        Me.radLoad1.TabIndex = 1
        Me.radLoad1.Text = "短期"
        '
        'radLoad0
        '
        Me.radLoad0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radLoad0.Location = New System.Drawing.Point(12, 16)
        Me.radLoad0.Name = "radLoad0"
        Me.radLoad0.Size = New System.Drawing.Size(56, 16)
        Me.radLoad0.TabIndex = 0
        Me.radLoad0.Text = "長期"
        '
        'LinkDraw
        '
        Me.LinkDraw.Location = New System.Drawing.Point(24, 328)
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
        Me.btnClose.Location = New System.Drawing.Point(152, 352)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "閉じる"
        '
        'LinkCopy
        '
        Me.LinkCopy.Location = New System.Drawing.Point(80, 328)
        Me.LinkCopy.Name = "LinkCopy"
        Me.LinkCopy.Size = New System.Drawing.Size(144, 16)
        Me.LinkCopy.TabIndex = 4
        Me.LinkCopy.TabStop = True
        Me.LinkCopy.Text = "クリップボードにコピーする"
        '
        'frmCol_n1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(242, 388)
        Me.Controls.Add(Me.LinkCopy)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.LinkDraw)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.picGraph)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCol_n1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "耐力線の表示"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
