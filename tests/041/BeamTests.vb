Public Class BeamTests
    Public Sub New()
        OnUi(AddressOf RcFamily.Start)
    End Sub

    <Fact>
    Public Sub NewCaseWindowOpens()
        OnUi(Sub()
                 Using frm As New frmBeam
                     frm.Show()
                     Application.DoEvents()
                     Assert.True(frm.Visible)
                 End Using
             End Sub)
    End Sub
End Class
