Partial Class frmUserShape
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstShape As System.Windows.Forms.ListBox
    Friend WithEvents cboShape As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents LinkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserShape))
        Me.lstShape = New System.Windows.Forms.ListBox
        Me.cboShape = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSum = New System.Windows.Forms.Label
        Me.lblMax = New System.Windows.Forms.Label
        Me.LinkAdd = New System.Windows.Forms.LinkLabel
        Me.LinkUpdate = New System.Windows.Forms.LinkLabel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstShape
        '
        Me.lstShape.ItemHeight = 12
        Me.lstShape.Location = New System.Drawing.Point(12, 40)
        Me.lstShape.Name = "lstShape"
        Me.lstShape.Size = New System.Drawing.Size(220, 196)
        Me.lstShape.TabIndex = 1
        '
        'cboShape
        '
        Me.cboShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShape.Items.AddRange(New Object() {"H形鋼", "溝形鋼", "リップ溝形鋼", "L形鋼"})
        Me.cboShape.Location = New System.Drawing.Point(12, 12)
        Me.cboShape.Name = "cboShape"
        Me.cboShape.Size = New System.Drawing.Size(220, 20)
        Me.cboShape.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 244)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "現在の登録データ数 ："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "登録可能なデータ数 ："
        '
        'lblSum
        '
        Me.lblSum.Location = New System.Drawing.Point(140, 244)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.Size = New System.Drawing.Size(40, 16)
        Me.lblSum.TabIndex = 3
        Me.lblSum.Text = "0"
        '
        'lblMax
        '
        Me.lblMax.Location = New System.Drawing.Point(140, 264)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(40, 16)
        Me.lblMax.TabIndex = 5
        Me.lblMax.Text = "0"
        '
        'LinkAdd
        '
        Me.LinkAdd.Location = New System.Drawing.Point(16, 288)
        Me.LinkAdd.Name = "LinkAdd"
        Me.LinkAdd.Size = New System.Drawing.Size(76, 16)
        Me.LinkAdd.TabIndex = 6
        Me.LinkAdd.TabStop = True
        Me.LinkAdd.Text = "データの追加"
        '
        'LinkUpdate
        '
        Me.LinkUpdate.Location = New System.Drawing.Point(96, 288)
        Me.LinkUpdate.Name = "LinkUpdate"
        Me.LinkUpdate.Size = New System.Drawing.Size(76, 16)
        Me.LinkUpdate.TabIndex = 7
        Me.LinkUpdate.TabStop = True
        Me.LinkUpdate.Text = "データの修正"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(88, 316)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 24)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "決定"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(164, 316)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "中止"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(16, 316)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(64, 24)
        Me.btnHelp.TabIndex = 10
        Me.btnHelp.Text = "ヘルプ"
        '
        'frmUserShape
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(244, 352)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LinkUpdate)
        Me.Controls.Add(Me.LinkAdd)
        Me.Controls.Add(Me.lblMax)
        Me.Controls.Add(Me.lblSum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboShape)
        Me.Controls.Add(Me.lstShape)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUserShape"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "形鋼の追加登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
