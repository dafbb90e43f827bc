''' <summary>
''' Edits the name (説明) of one load; shared by 032, 024 and 045 through their load_name: the caller
''' sets strName, calls SetName, shows the dialog and reads strName back after OK. The name is stored
''' in a 21-byte Shift_JIS field (name_fil).
''' </summary>
Public Class frmName
    Inherits System.Windows.Forms.Form

    Public strName As String

    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Dim lblInfo As New Label With {.Text = "荷重の説明を入力して下さい", .AutoSize = True, .Location = New Point(16, 12)}
        txtName = New TextBox With {.MaxLength = 20, .Location = New Point(16, 32), .Size = New Size(252, 19)}
        btnOK = New Button With {.Text = "OK", .Location = New Point(120, 64), .Size = New Size(68, 24)}
        btnCancel = New Button With {.Text = "中止", .DialogResult = DialogResult.Cancel, .Location = New Point(200, 64), .Size = New Size(68, 24)}
        Controls.AddRange(New Control() {lblInfo, txtName, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
        ClientSize = New Size(286, 100)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Text = "説明"
    End Sub

    Public Sub SetName()
        txtName.Text = strName
    End Sub

    Private Sub frmName_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        strName = Trim(txtName.Text)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
