' Declares the form's Single, Integer and control arrays, builds the designer controls in the
' constructor, releases them on disposal, and creates a companion frmSetu0 instance.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports System.Math
Partial Public Class frmSetu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Visual Basic bounds are upper indices, so datf1(4) holds five elements (0 to 4) and datf2(1,
    ''' 7) is two by eight.
    ''' </summary>
    Dim datf1(4) As Single
    Dim datf2(1, 7) As Single
    Dim resf(26) As Single
    Dim keisu(7) As Single
    Dim dati(20) As Integer
    Dim opt(8) As Integer
    Dim lblResf(16) As System.Windows.Forms.Label
    Dim txtDatf1(3) As System.Windows.Forms.TextBox
    Dim txtDatf2(1, 3) As System.Windows.Forms.TextBox
    Dim txtSvf1(8) As System.Windows.Forms.TextBox
    Dim txtDati(9) As System.Windows.Forms.NumericUpDown
    Dim cboShape(1) As System.Windows.Forms.ComboBox

    Dim cboMem(1) As System.Windows.Forms.ComboBox

    Dim shape(1) As Integer
    Dim bolt(1) As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal; the base Dispose runs in
        ' every case.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' A new frmSetu0 is created along with each frmSetu.
    ''' </summary>
    Public frmUpdate As New frmSetu0

End Class
