Partial Public Class frmYuko0
    Inherits System.Windows.Forms.Form

#Region " EVENTS "

    ''' <summary>
    ''' Also runs when Checked is set in code; sender is ignored.
    ''' </summary>
    Private Sub chkQd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkQd.CheckedChanged
        Call set_ctr()
    End Sub

#End Region

End Class
