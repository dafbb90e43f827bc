Imports System.Drawing.Printing
Imports C1.C1Zip

Partial Public Class frmSWall
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' VB requires the base constructor call first; the field initializers further down,
        ' including frmUpdate and the arrays, run right after it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer.
        If disposing Then
            ' components stays Nothing when the designer added no component that needs a
            ' container.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always called, so the base form releases its window handle whether disposal comes from
        ' Dispose or from the finalizer.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Created as soon as this form is built, right after MyBase.New and before InitializeComponent
    ''' runs, so each frmSWall holds its own frmSWall0 for its whole life, whether or not it is ever
    ''' shown.
    ''' </summary>
    Dim frmUpdate As New frmSWall0
    ''' <summary>
    ''' VB array bounds are upper indices, not lengths: this holds 40 values, indices 0 to 39. The
    ''' same rule applies to every array below.
    ''' </summary>
    Dim datf(39) As Single
    ''' <summary>
    ''' 30 entries, 0 to 29.
    ''' </summary>
    Dim dati(29) As Integer
    ''' <summary>
    ''' 30 results, 0 to 29, the same size as dati.
    ''' </summary>
    Dim resf(29) As Single
    ''' <summary>
    ''' 11 entries, 0 to 10.
    ''' </summary>
    Dim kei_mat(10) As Integer
    ''' <summary>
    ''' 24 slots, 0 to 23; any index that never gets a label assigned stays Nothing.
    ''' </summary>
    Dim lblResf(23) As Label
    ''' <summary>
    ''' 18 text boxes, 0 to 17, the same size as txtDatf2.
    ''' </summary>
    Dim txtDatf(17) As TextBox
    Dim txtDatf2(17) As TextBox
    ''' <summary>
    ''' 7 controls, 0 to 6.
    ''' </summary>
    Dim txtDati(6) As NumericUpDown
    ''' <summary>
    ''' 6 combo boxes, 0 to 5.
    ''' </summary>
    Dim cboBar2(5) As ComboBox

End Class
