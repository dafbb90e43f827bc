Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing.Imaging

Imports C1.C1Pdf

Imports System.Windows.Forms.Clipboard


Partial Public Class frmBeam0
    Inherits System.Windows.Forms.Form

    Private datf(37) As Single
    Private dati(26) As Integer
    Private opt(9) As Integer
    Private resf(67) As Single
    Private ud(2) As Integer
    Private kei_mat(10) As Integer
    Private lblResf(31) As System.Windows.Forms.Label
    Private txtDatf(17) As System.Windows.Forms.TextBox
    Private txtDati(17) As System.Windows.Forms.NumericUpDown


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region

End Class
