' Holds the form's fixed-size numeric buffers and control arrays, builds its designer controls
' when constructed, and releases designer components when disposed.
Option Strict Off
Option Explicit On

Imports System

Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Security.Permissions

Imports C1.C1Pdf
Imports C1.C1Zip

Partial Public Class frmBase_s
	Inherits System.Windows.Forms.Form

	Dim frmUpdate As New frmBase_s0
    ''' <summary>
    ''' Upper bounds are inclusive, so datf(12) has 13 elements, indexed 0 to 12.
    ''' </summary>
    Dim datf(12) As Single
    Dim dati(18) As Integer
    Dim resf(29) As Single
    Dim addi(5) As Integer
    Dim datf2(4) As Single
    Dim resf2(29) As Single


	Dim lblResf(20) As System.Windows.Forms.Label
	Dim lblResf_2(16) As System.Windows.Forms.Label
	Dim txtAddi(5) As System.Windows.Forms.TextBox

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on explicit disposal and only when components is not Nothing.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
