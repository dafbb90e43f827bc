' Declares the form's public numeric arrays, label slots and a frmBwall0 instance created with the
' form, and disposes designer components along with the form.
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports C1.C1Zip

Partial Public Class frmBwall
    Inherits System.Windows.Forms.Form

    Public frmUpdate As New frmBwall0
    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so datf holds 20 values, dati 25, resf 60,
    ''' kei_mat 11 and lblResf 22.
    ''' </summary>
    Public datf(19) As Single
    Public dati(24) As Integer
    Public resf(59) As Single
    Public kei_mat(10) As Integer
    Public lblResf(21) As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
