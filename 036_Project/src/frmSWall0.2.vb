' Partial form whose shown part builds the form's controls in the constructor, releases its
' components on disposal, and declares fixed-size value arrays and control arrays.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports C1.C1Zip

Partial Public Class frmSWall0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose( _
    ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs in both cases, after the form's own components.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。


#End Region

#Region "変数の定義"
    ''' <summary>
    ''' VB array bounds are upper indices, so datf holds 40 elements, indices 0 to 39.
    ''' </summary>
    Dim datf(39) As Single
    Dim dati(29) As Integer
    Dim resf(29) As Single
    Dim kei_mat(10) As Integer      '形桁用

    ''' <summary>
    ''' The control arrays hold Nothing in every slot until they are assigned.
    ''' </summary>
    Dim lblResf(23) As Label

    Dim txtDatf(17) As TextBox
    Dim txtDatf2(17) As TextBox
    Dim txtDati(6) As NumericUpDown

    Dim cboBar2(5) As ComboBox

#End Region

End Class
