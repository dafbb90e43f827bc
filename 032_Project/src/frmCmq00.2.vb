' Declares part of a form class that holds parallel arrays of numbers and per-slot controls, most
' with five slots indexed 0 to 4, along with its constructor and disposal code. The control arrays
' hold Nothing until their elements are assigned.
Imports C1.C1Pdf
Imports C1.C1Zip
Imports Project.BaseClass
Imports Project.ClsMath
Imports System.Windows.Forms
Partial Public Class frmCmq00
    '==========================================================
    '　構造化要素計算
    '　複素応答解析追加
    '==========================================================
    Inherits System.Windows.Forms.Form

    Dim datf1(1) As Single
    ''' <summary>
    ''' VB array bounds are upper indices, so this is a 5 by 5 grid with the same shape as txtDatf2,
    ''' lblInp1 and lblInp2.
    ''' </summary>
    Dim datf2(4, 4) As Single
    Dim resf(4) As Single
    Dim dati1(7) As Integer
    Dim dati2(4) As Integer
    Dim dat_name(4) As String
    Dim lblName(4) As System.Windows.Forms.Label
    Dim lblResf(4) As System.Windows.Forms.Label
    Dim txtDatf2(4, 4) As System.Windows.Forms.TextBox
    Dim lblInp1(4, 4) As System.Windows.Forms.Label
    Dim lblInp2(4, 4) As System.Windows.Forms.Label
    Dim chkDati2(4) As System.Windows.Forms.CheckBox
    Dim cboCmqNum(4) As System.Windows.Forms.ComboBox
    Dim picCmq(4) As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Five rows of two radio buttons each.
    ''' </summary>
    Dim radCmqPic(4, 1) As System.Windows.Forms.RadioButton
    Dim LinkRedraw(4) As System.Windows.Forms.LinkLabel
    Dim pic_cmq_index(4) As Integer
    Dim pic_flag(4) As Integer
    ''' <summary>
    ''' Six elements, indices 0 to 5, one more than the per-slot arrays.
    ''' </summary>
    Dim wk_cmq(5) As Single

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() の呼び出しの後で初期化を追加します。
    End Sub

#Region " Windows フォーム デザイナで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is true or false.
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
