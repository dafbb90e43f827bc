' Holds the form's constructor, its disposal, and form-level arrays of values and controls that
' its other partial parts share.
Option Strict Off
Option Explicit On
Partial Public Class frmBeam
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization; the base
        ' call always runs.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
#Region "Dimetion Vairable"
    Dim frmUpdate As New frmBeam0
    ''' <summary>
    ''' Array bounds are inclusive, so datf1(41) holds 42 values, indices 0 to 41.
    ''' </summary>
    Dim datf1(41) As Single
    Dim datf2(2, 7) As Single

    Dim dati1(17) As Integer
    Dim dati2(8) As Integer
    Dim opt(19) As Integer
    Dim resf(4, 28) As Single
    Dim ud(4) As Integer
    Dim kei_mat(10) As Integer
    Dim lblResf(64) As System.Windows.Forms.Label
    Dim txtDatf(19) As System.Windows.Forms.TextBox
    Dim txtDati(17) As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' txtDatf2(2, 3) is a 3 by 4 grid of 12 text boxes.
    ''' </summary>
    Dim txtDatf2(2, 3) As System.Windows.Forms.TextBox
    Dim cboShape(2) As System.Windows.Forms.ComboBox
    Dim cboMem(2) As System.Windows.Forms.ComboBox
    Dim shape(2) As Integer
#End Region
End Class
