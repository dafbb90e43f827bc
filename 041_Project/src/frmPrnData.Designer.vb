<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrnData
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lstTitle As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents LinkAllOn As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkAllOff As System.Windows.Forms.LinkLabel
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstTitle = New System.Windows.Forms.CheckedListBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.LinkAllOn = New System.Windows.Forms.LinkLabel
        Me.LinkAllOff = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lstTitle
        '
        Me.lstTitle.Location = New System.Drawing.Point(16, 32)
        Me.lstTitle.Name = "lstTitle"
        Me.lstTitle.Size = New System.Drawing.Size(256, 186)
        Me.lstTitle.TabIndex = 4
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(20, 12)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(235, 15)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "タイトル一覧 （チェックされたデータを印刷します）"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(204, 300)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "中止"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 276)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "注） この設定は印刷終了時に破棄されます。"
        '
        'btnPrint
        '
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrint.Location = New System.Drawing.Point(52, 300)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(68, 24)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "印刷"
        '
        'btnPreview
        '
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreview.Location = New System.Drawing.Point(128, 300)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(68, 24)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "プレビュー"
        '
        'LinkAllOn
        '
        Me.LinkAllOn.Location = New System.Drawing.Point(20, 228)
        Me.LinkAllOn.Name = "LinkAllOn"
        Me.LinkAllOn.Size = New System.Drawing.Size(144, 12)
        Me.LinkAllOn.TabIndex = 6
        Me.LinkAllOn.TabStop = True
        Me.LinkAllOn.Text = "すべてのデータをチェックする"
        '
        'LinkAllOff
        '
        Me.LinkAllOff.Location = New System.Drawing.Point(20, 248)
        Me.LinkAllOff.Name = "LinkAllOff"
        Me.LinkAllOff.Size = New System.Drawing.Size(168, 16)
        Me.LinkAllOff.TabIndex = 7
        Me.LinkAllOff.TabStop = True
        Me.LinkAllOff.Text = "すべてのデータのチェックを外す"
        '
        'frmPrnData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 336)
        Me.Controls.Add(Me.LinkAllOff)
        Me.Controls.Add(Me.LinkAllOn)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lstTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrnData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "データを選択して印刷"
        Me.ResumeLayout(False)

    End Sub

End Class
