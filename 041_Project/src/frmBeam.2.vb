Imports Microsoft.VisualBasic
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class frmBeam : Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MyBase.New must come first. VB then runs the field initializers in the Declare region,
    ''' including frmUpdate and the arrays, before InitializeComponent, so they cannot rely on
    ''' designer controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer. Managed components are then left
        ' alone.
        If disposing Then
            ' components stays Nothing when the designer added no container-owned components.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class must dispose in both cases, so this call sits outside the If.
        MyBase.Dispose(disposing)
    End Sub

#Region "Declare"
	''' <summary>
	''' A frmBeam0 is constructed with every frmBeam, whether or not it is ever shown.
	''' </summary>
	Dim frmUpdate As New frmBeam0()

	' Dimension and values of variables
	Dim datf(37) As Single
	''' <summary>
	''' VB array bounds are upper indices, not counts: datf(37) holds 38 values (0 to 37), dati 27,
	''' opt 10, resf 68, ud 3 and kei_mat 11.
	''' </summary>
	Dim dati(26) As Integer
	Dim opt(9) As Integer
	Dim resf(67) As Single
	Dim ud(2) As Integer
	Dim kei_mat(10) As Integer
	''' <summary>
	''' Every element starts as Nothing and must be assigned a control before use. lblResf has 32
	''' slots (0 to 31), and txtDatf and txtDati 18 each, more than the txtDatf0-5 and txtDati1-6
	''' fields declared above.
	''' </summary>
	Dim lblResf(31) As Label
	Dim txtDatf(17) As TextBox
	Dim txtDati(17) As NumericUpDown
#End Region

End Class
