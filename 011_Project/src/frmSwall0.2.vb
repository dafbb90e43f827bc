Option Strict Off
Option Explicit On
Imports C1.C1Pdf
Partial Public Class frmSwall0
	Inherits System.Windows.Forms.Form
    Public Sub New()
        MyBase.New()

        ' The arrays hold the R08 record (see Swall), the labels and the opening-bar combos.
        datf = New Single(29) {}
        ' A VB bound is the last index, so Single(29) above holds 30 elements and this holds 55,
        ' indexed 0 to 54.
        dati = New Integer(54) {}
        resf = New Single(69) {}
        kei_mat = New Integer(10) {}
        ' Every Label and ComboBox slot stays Nothing until assigned.
        lblResf = New System.Windows.Forms.Label(26) {}
        cboBar2 = New System.Windows.Forms.ComboBox(4) {}

        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on every call, while components are released only when disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
