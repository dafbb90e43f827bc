' Partial form class that holds the designer constructor and disposal, plus form-level arrays of
' numeric data and control references used elsewhere in the class.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing

Imports C1.C1Pdf
Imports C1.C1Pdf.Text
Partial Public Class frmCol
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is accessed.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化後の処理を追加

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on explicit disposal, not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
#End Region

#Region "フォームレベル変数定義"
    Dim frmUpdate As New frmCol0

    ''' <summary>
    ''' Visual Basic array bounds are inclusive upper limits, so datf1(37) holds 38 elements and
    ''' resf(1, 35) is 2 by 36.
    ''' </summary>
    Dim datf1(37) As Single '//Input data datf1(n)
    Dim datf2(1, 7) As Single '//材種データ datf2(kubun,cod)
    Dim dati1(11) As Integer '//計測データ dati1(n)
    Dim dati2(5) As Integer '//Input master dati2(n)
    Dim opt(15) As Integer '//Input master opt(n)
    Dim resf(1, 35) As Single '//結果データ resf(chk,n+m)
    Dim ud(1) As Integer
    Dim kei_mat(10) As Integer
    '---材種情報設定用---
    Dim lblResf(27) As Label
    ''' <summary>
    ''' Every element of these control arrays is Nothing until it is assigned.
    ''' </summary>
    Dim txtDatf(17) As TextBox
    Dim txtDati(5) As NumericUpDown
    Dim txtDatf2(1, 3) As TextBox
    Dim txtDatf3(5) As TextBox
    Dim txtQs(7) As TextBox
    Dim cboOpt(5) As ComboBox
    Dim cboShape(1) As ComboBox
    Dim cboMem(1) As ComboBox
    Dim shape(1) As Integer
#End Region
End Class
