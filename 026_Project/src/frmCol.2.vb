' Declares the form's shared work arrays and the control arrays bound at load, so loops can reach
' text boxes, labels and combos by index. get_val fills the work arrays from the controls, the Col
' routines receive them whole, and show_dat and show_res paint them back. The constructor runs
' InitializeComponent, and Dispose releases the designer components before the base form.
Partial Public Class frmCol
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。

    Private frmUpdate As New frmCol0
    Dim datf1(37) As Single
    Dim datf2(1, 7) As Single
    Dim dati1(11) As Integer
    Dim dati2(5) As Integer
    Dim opt(15) As Integer

    ''' <summary>
    ''' Two rows of 36 results, indexed (0 to 1, 0 to 35).
    ''' </summary>
    Dim resf(1, 35) As Single
    Dim ud(1) As Integer

    Dim kei_mat(10) As Integer '項目
    Private lblResf(27) As Label
    Private txtDatf(17) As TextBox
    Private txtDatf2(1, 3) As TextBox
    Private txtDatf3(5) As TextBox
    Private txtSvf(3) As TextBox
    Private cboShape(1) As ComboBox
    Private cboMem(1) As ComboBox
    Private shape(1) As Integer

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
