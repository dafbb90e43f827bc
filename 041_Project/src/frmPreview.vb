''' <summary>
''' Print preview shared by every program: the caller sets PrintPreviewControl1.Document, shows the
''' dialog and prints when it returns OK (印刷); 閉じる returns Cancel.
''' </summary>
Public Class frmPreview
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control the caller fills by setting its Document before showing this dialog; the buttons
    ''' and zoom list below only move and scale that control's view.
    ''' </summary>
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnBefore As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents cboZoom As System.Windows.Forms.ComboBox

    Public Sub New()
        MyBase.New()
        ' DialogResult OK closes the dialog with OK without any click handler, so the printing
        ' itself is left to the caller.
        btnPrint = New Button With {.Text = "印刷", .DialogResult = DialogResult.OK, .Location = New Point(4, 4), .Size = New Size(68, 24)}
        btnClose = New Button With {.Text = "閉じる", .DialogResult = DialogResult.Cancel, .Location = New Point(76, 4), .Size = New Size(68, 24)}
        btnBefore = New Button With {.Text = "前頁", .Location = New Point(160, 4), .Size = New Size(52, 24)}
        btnNext = New Button With {.Text = "次頁", .Location = New Point(216, 4), .Size = New Size(52, 24)}
        cboZoom = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(284, 6), .Size = New Size(80, 20)}
        ' Index 0 (全体) means fit to window; every other item starts with its percentage, which the
        ' zoom handler reads as a number.
        cboZoom.Items.AddRange(New Object() {"全体", "50%", "75%", "100%", "150%"})
        PrintPreviewControl1 = New PrintPreviewControl With {.Location = New Point(0, 32), .Size = New Size(600, 728), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .UseAntiAlias = True}
        Controls.AddRange(New Control() {btnPrint, btnClose, btnBefore, btnNext, cboZoom, PrintPreviewControl1})
        AcceptButton = btnPrint
        CancelButton = btnClose
        ClientSize = New Size(600, 760)
        Text = "印刷プレビュー"
        StartPosition = FormStartPosition.CenterScreen
        ' This raises SelectedIndexChanged, so the handler runs here and sets AutoZoom. It must
        ' stay after PrintPreviewControl1 is created, or the handler would touch an unset field.
        cboZoom.SelectedIndex = 0
    End Sub

    Private Sub btnBefore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBefore.Click
        ' Keeps StartPage from dropping below the first page, 0.
        If PrintPreviewControl1.StartPage > 0 Then PrintPreviewControl1.StartPage -= 1
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        ' This handler sets no upper limit on StartPage.
        PrintPreviewControl1.StartPage += 1
    End Sub

    Private Sub cboZoom_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboZoom.SelectedIndexChanged
        If cboZoom.SelectedIndex = 0 Then
            PrintPreviewControl1.AutoZoom = True
        Else
            ' Val reads only the leading digits, so "75%" gives 75 and a zoom of 0.75. Setting
            ' Zoom also turns AutoZoom off.
            PrintPreviewControl1.Zoom = CDbl(Val(cboZoom.Text)) / 100.0#
        End If
    End Sub
End Class
