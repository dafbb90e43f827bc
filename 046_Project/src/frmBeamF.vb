' Holds the form's constructor and disposal, plus per-instance state: a frmBeamF0 instance created
' with each form and fixed-size Single, Integer and Label arrays.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmBeamF
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Dim frmUpdate As New frmBeamF0
    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so datf(14) holds 15 elements, 0 through 14,
    ''' and the other arrays likewise.
    ''' </summary>
    Dim datf(14) As Single
    Dim dati(24) As Integer
    Dim resf(59) As Single
    Dim resi(19) As Integer
    Dim kei_mat(10) As Integer
    Dim lblResf(23) As Label
End Class
