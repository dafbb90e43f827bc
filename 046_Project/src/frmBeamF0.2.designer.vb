Option Strict Off
Option Explicit On
Partial Class frmBeamF0
#Region "Windows Form Designer generated code "
    Inherits System.Windows.Forms.Form
    Public Sub New()
        MyBase.New()
        datf = New Single(14) {}
        dati = New Integer(24) {}
        resf = New Single(59) {}
        resi = New Integer(19) {}
        kei_mat = New Integer(10) {}
        lblResf = New System.Windows.Forms.Label(23) {}
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
#End Region
End Class
