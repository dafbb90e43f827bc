' Sets up the form: the constructor sizes each data array and control-array slot before
' InitializeComponent runs, and Dispose frees the designer's component container before the base
' form cleans up.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmCol0
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        ' Visual Basic array bounds are upper indices, so Single(37) holds 38 elements (0 to 37)
        ' and Single(1, 7) is 2 by 8.
        datf1 = New Single(37) {}
        datf2 = New Single(1, 7) {}
        dati1 = New Integer(11) {}
        dati2 = New Integer(5) {}
        opt = New Integer(15) {}
        resf = New Single(1, 35) {}
        ud = New Integer(1) {}
        kei_mat = New Integer(10) {}
        ' These control arrays start with every slot Nothing until a control is assigned to it.
        lblResf = New System.Windows.Forms.Label(27) {}
        txtDatf = New System.Windows.Forms.TextBox(17) {}
        txtDati = New System.Windows.Forms.NumericUpDown(5) {}
        txtDatf2 = New System.Windows.Forms.TextBox(1, 3) {}
        txtDatf3 = New System.Windows.Forms.TextBox(5) {}
        txtQs = New System.Windows.Forms.TextBox(7) {}
        cboOpt = New System.Windows.Forms.ComboBox(5) {}
        cboShape = New System.Windows.Forms.ComboBox(1) {}
        cboMem = New System.Windows.Forms.ComboBox(1) {}
        shape = New Integer(1) {}

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The components container can be Nothing, so it is checked before disposal.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region
End Class
