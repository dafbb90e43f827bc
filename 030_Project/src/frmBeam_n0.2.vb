' Holds the form's constructor, its disposal and the arrays for its input data, options, results
' and controls; the constructor runs InitializeComponent, and Dispose releases components before
' the base form.
Option Strict Off
Option Explicit On

Partial Public Class frmBeam_n0
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは 1 つの Windows フォームで必要です。
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components is checked for Nothing before its Dispose is called.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

    '***********************************************
    '　入力変数の定義(A〜Z)
    '***********************************************
    Dim datf1(22) As Single 'データバンク(1)(実数)
    ''' <summary>
    ''' Upper bounds are inclusive, so this is 3 by 8 elements.
    ''' </summary>
    Dim datf2(2, 7) As Single 'データバンク(2)(実数)
    Dim resf(62) As Single '計算結果(実数)

    Dim dati(12) As Integer 'データバンク(1)(整数)
    Dim opt(7) As Integer 'オプション(整数)
    Dim resi(5) As Integer '計算結果(整数)
    Dim lblResf(27) As Label
    Dim txtDatf1(12) As TextBox
    ''' <summary>
    ''' This is 3 by 4 elements, half the columns of datf2.
    ''' </summary>
    Dim txtDatf2(2, 3) As TextBox
    Dim cboShape(2) As ComboBox
    Dim cboMem(2) As ComboBox
    ''' <summary>
    ''' Like cboShape and cboMem, this holds three elements, indexed 0 to 2.
    ''' </summary>
    Dim shape(2) As Integer

End Class
