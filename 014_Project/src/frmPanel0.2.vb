' A Windows form whose constructor builds its controls and whose Dispose frees the designer's
' component container before the base form; it also holds several fixed-size arrays.
Partial Public Class frmPanel0
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so datf(29) holds 30 elements (indexes 0 to
    ''' 29), and the other arrays follow the same rule.
    ''' </summary>
    Dim datf(29) As Single
    Dim dati(19) As Integer
    Dim resf(21) As Single
    Dim kei_mat(10) As Integer
    Dim lblResf(5) As Label
End Class
