' Holds a form's working arrays and designer lifecycle: construction builds the controls, and
' disposal frees the component container before base cleanup.
Option Strict Off
Option Explicit On

Partial Public Class frmCol0
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bounds are inclusive, so datf holds 48 entries, indexes 0 to 47.
    ''' </summary>
    Dim datf(47) As Single
    Dim dati(21) As Integer
    Dim resf(41) As Single
    Dim ud(2) As Integer
    Dim kei_mat(10) As Integer
    Dim lblResf(25) As Label
    Dim txtDatf(19) As TextBox
    Dim txtQs(11) As TextBox
    Dim txtDati(5) As NumericUpDown


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
