' Partial form that holds fixed-size Single and Integer arrays for input and result values, and
' arrays of labels, text boxes and numeric up-downs for showing them.
Option Explicit On 

Imports C1.C1Zip
Imports System.Drawing.Printing

Partial Public Class frmCol
    Inherits System.Windows.Forms.Form

    '親タスクから値をもらうための変数・定数
    Private Const MAXKEI As Integer = 10
    Dim frmUpdate As New frmCol0

    '入出力値変数
    Dim datf(47), resf(41) As Single
    ''' <summary>
    ''' The numbers are upper bounds, so kei_mat has MAXKEI + 1 = 11 slots, indexed 0 to 10.
    ''' </summary>
    Dim dati(21), ud(2), kei_mat(MAXKEI) As Integer

    'データ出力用
    Dim lblResf(25) As Label
    Dim txtDatf(19) As TextBox
    Dim txtQs(11) As TextBox
    Dim txtDati(5) As NumericUpDown

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                ' This is reached only on explicit disposal and when a components container
                ' exists, and the base form is still disposed in every case.
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
