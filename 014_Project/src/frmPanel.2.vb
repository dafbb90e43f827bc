Option Strict Off
Option Explicit On 
Partial Public Class frmPanel
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, or every control reference is
    ''' still Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called directly, not from the finalizer, so
        ' managed components are released only then.
        If disposing Then
            ' components stays Nothing when the designer added nothing that needs it, and calling
            ' Dispose on it then would throw NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call must run whether or not disposing is True, so that the form's window
        ' handle and base resources are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region

    'Data Input/Output controls

#Region " Modular variables declaration "
    ''' <summary>
    ''' This instance is built whenever frmPanel is built, because VB runs field initializers after
    ''' MyBase.New and before InitializeComponent, so no control of this form exists yet at that
    ''' point.
    ''' </summary>
    Friend frmUpdate As New frmPanel0
    ''' <summary>
    ''' A VB array bound is the upper index, not the length, so this holds 30 values, indices 0 to
    ''' 29. Reading index 30 throws IndexOutOfRangeException.
    ''' </summary>
    Friend datf(29) As Single
    ''' <summary>
    ''' This holds 20 integers, indices 0 to 19.
    ''' </summary>
    Friend dati(19) As Integer
    ''' <summary>
    ''' This holds 22 results, indices 0 to 21.
    ''' </summary>
    Friend resf(21) As Single 'results
    ''' <summary>
    ''' This holds 11 entries, indices 0 to 10.
    ''' </summary>
    Friend kei_mat(10) As Integer 'material
    ''' <summary>
    ''' These six slots, indices 0 to 5, start as Nothing. No Label is created here, so each slot
    ''' must be assigned before it is used.
    ''' </summary>
    Friend lblResf(5) As Label

#End Region

End Class
