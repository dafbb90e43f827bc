' Changing either the chkQd or chkSame check box reruns the same set_ctr routine on this form.
Imports Project.ClsFLEX

Partial Public Class frmYuko0
    Inherits System.Windows.Forms.Form

#Region " EVENTS "

    Private Sub chkQd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkQd.CheckedChanged
        Call set_ctr()
    End Sub
    ''' <summary>
    ''' Uses set_ctr like chkQd's handler, so both boxes share one update path.
    ''' </summary>
    Private Sub chkSame_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSame.CheckedChanged
        Call set_ctr()
    End Sub

#End Region

End Class
