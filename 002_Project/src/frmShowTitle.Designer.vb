<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowTitle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lstTitle As System.Windows.Forms.ListBox
    Friend WithEvents LinkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelCurFile As System.Windows.Forms.Label
    Friend WithEvents LabelCurJob As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstTitle = New System.Windows.Forms.ListBox
        Me.LinkClose = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelCurFile = New System.Windows.Forms.Label
        Me.LabelCurJob = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lstTitle
        '
        Me.lstTitle.ItemHeight = 12
        Me.lstTitle.Location = New System.Drawing.Point(12, 52)
        Me.lstTitle.Name = "lstTitle"
        Me.lstTitle.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstTitle.Size = New System.Drawing.Size(256, 208)
        Me.lstTitle.TabIndex = 5
        '
        'LinkClose
        '
        Me.LinkClose.Location = New System.Drawing.Point(220, 272)
        Me.LinkClose.Name = "LinkClose"
        Me.LinkClose.Size = New System.Drawing.Size(44, 16)
        Me.LinkClose.TabIndex = 0
        Me.LinkClose.TabStop = True
        Me.LinkClose.Text = "閉じる"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ファイル名 ："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "処理内容 ："
        '
        'LabelCurFile
        '
        Me.LabelCurFile.Location = New System.Drawing.Point(80, 8)
        Me.LabelCurFile.Name = "LabelCurFile"
        Me.LabelCurFile.Size = New System.Drawing.Size(188, 16)
        Me.LabelCurFile.TabIndex = 2
        Me.LabelCurFile.Text = "-"
        '
        'LabelCurJob
        '
        Me.LabelCurJob.Location = New System.Drawing.Point(80, 28)
        Me.LabelCurJob.Name = "LabelCurJob"
        Me.LabelCurJob.Size = New System.Drawing.Size(188, 16)
        Me.LabelCurJob.TabIndex = 4
        Me.LabelCurJob.Text = "-"
        '
        'frmShowTitle
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(282, 296)
        Me.Controls.Add(Me.LabelCurJob)
        Me.Controls.Add(Me.LabelCurFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkClose)
        Me.Controls.Add(Me.lstTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowTitle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "タイトルの一覧"
        Me.ResumeLayout(False)

    End Sub

End Class
