' Declares the state of a Windows Forms window: fixed-size integer, single and string arrays for
' input data, plus arrays that hold references to labels, text boxes, check boxes and other
' controls. The constructor runs the designer's InitializeComponent. Dispose releases the
' designer's component container and then hands off to the base form.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------------
    '   Input variable
    '----------------------------------------------------------------------------------------------------
    Private dat_i0(19) As Integer
    ''' <summary>
    ''' VB bounds are inclusive upper indexes, so (9, 26) gives 10 rows of 27 entries, 270 in all,
    ''' and every array declared here follows that rule.
    ''' </summary>
    Private dat_i1(9, 26) As Integer
    Private dat_i2(9, 4) As Integer

    Private dat_f0(5) As Single
    Private dat_f1(9, 34) As Single
    Private dat_f2(9, 4, 4) As Single
    Private dat_f3(9, 3) As Single
    Private dat_c1(9) As String

    '----------------------------------------------------------------------------------------------------
    '   Data find coding
    '----------------------------------------------------------------------------------------------------
    Private axis() As String = New String(10) {}

    Private dat_add(1) As Single
    Private dat_phi(9) As Single
    Private dat_name(9, 4) As String

    ''' <summary>
    ''' These control arrays are only declared, so each slot stays Nothing until a control is stored
    ''' in it, and code that reads them must assign first.
    ''' </summary>
    Private txtDatf2(4, 4) As System.Windows.Forms.TextBox
    Private lblInp1(4, 4) As System.Windows.Forms.Label
    Private lblInp2(4, 4) As System.Windows.Forms.Label

    'Data screen handling
    Private lblName(4) As System.Windows.Forms.Label
    Private lnkName(4) As System.Windows.Forms.LinkLabel

    Private chkDati2(4) As System.Windows.Forms.CheckBox
    Private cboCmqNum(4) As System.Windows.Forms.ComboBox
    Private picCmq(4) As System.Windows.Forms.PictureBox
    Private radCmqPic(4, 1) As System.Windows.Forms.RadioButton
    Private LinkRedraw(4) As System.Windows.Forms.LinkLabel

    'Data screen drawing part
    Private pic_cmq_index(4) As Integer
    Private pic_flag(4) As Integer

    'Calculation variables
    Private wk_cmq(5) As Single

    'Data input screen handling
    Private txtAxis(10) As System.Windows.Forms.TextBox
    Private radPos1(9) As System.Windows.Forms.RadioButton
    Private radPos2(9) As System.Windows.Forms.RadioButton
    Private lblAxis1(10) As System.Windows.Forms.Label
    Private lblAxis2(10) As System.Windows.Forms.Label
    Private lblResf(15) As System.Windows.Forms.Label
    Private txtDati(17) As System.Windows.Forms.NumericUpDown
    '=============================================

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed in both cases so that its own resources are freed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

End Class
