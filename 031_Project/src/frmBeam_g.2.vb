' Declares form-level Single and Integer arrays, plus arrays of Label, TextBox and ComboBox
' references, and supplies the constructor and Dispose override for this form.
Option Strict Off
Option Explicit On 
Imports C1.C1Zip
Imports C1.C1Pdf

Partial Public Class frmBeam_g
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As a field initializer, this runs right after MyBase.New and before InitializeComponent.
    ''' </summary>
    Dim frmUpdate As New frmBeam_g0
    ''' <summary>
    ''' VB bounds are upper indices, so datf1 has 18 elements (0 to 17) and datf2 is 3 by 8.
    ''' </summary>
    Dim datf1(17) As Single
    Dim datf2(2, 7) As Single
    Dim resf(54) As Single
    Dim dati(17) As Integer
    Dim opt(6) As Integer
    ''' <summary>
    ''' Each element starts as Nothing until a control is assigned.
    ''' </summary>
    Dim lblResf(26) As System.Windows.Forms.Label
    Dim txtDatf1(12) As System.Windows.Forms.TextBox
    Dim txtDatf2(2, 3) As System.Windows.Forms.TextBox
    Dim cboShape(2) As System.Windows.Forms.ComboBox
    Dim cboMem(2) As System.Windows.Forms.ComboBox
    Dim shape(2) As Integer

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
