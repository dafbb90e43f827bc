'=====================================================================
'       連続梁の断面計算  Ver.T 2014/03/07  3/7 -------
' プロジェクトの２つ目のファイル
'   「断面計算」部分
'=====================================================================
Imports C1.C1Pdf
Partial Public Class frmBeam_t
    Inherits System.Windows.Forms.Form


#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' The base constructor runs before InitializeComponent builds the designer controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only when disposing is True; the base Dispose runs either way.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

#End Region

    ''' <summary>
    ''' The field initializer creates one frmBeam_t0 for each instance of this form.
    ''' </summary>
    Dim frmUpdate As New frmBeam_t0

    ' 数値入力 --
    Dim datf1(2) As Single
    ''' <summary>
    ''' Upper bounds are inclusive, so this is a 4 by 5 grid, the same shape as txtDatf2, lblInp1
    ''' and lblInp2.
    ''' </summary>
    Dim datf2(3, 4) As Single
    Dim datf3(7) As Single


    ' 計算結果 --
    '   計算用 単位まちがえちゃいました
    Dim resf(31) As Single

    Dim dati1(3) As Integer
    Dim dati2(3) As Integer
    Dim dati3(11) As Integer
    Dim opt(4) As Integer

    Dim lblResf(14) As Label
    Dim txtDatf3(3) As TextBox
    Dim txtDatf2(3, 4) As TextBox  '  計算する時はすべて ｋN と ｃｍ に統一する

    '' 100207 lbl
    Dim lblInp1(3, 4) As Label      ' 許容応力度
    Dim lblInp2(3, 4) As Label      ' 1 つの値

    '' 100221
    Dim chkDati2(3) As CheckBox   ' 上下端が両方引張
    ''' <summary>
    ''' These arrays hold four entries, indices 0 to 3; radCmqPic pairs two radio buttons with each.
    ''' </summary>
    Dim cboCmqNum(3) As ComboBox
    Dim picCmq(3) As PictureBox
    Dim radCmqPic(3, 1) As RadioButton
    Dim LinkRedraw(3) As LinkLabel
    Dim pic_cmq_index(3) As Integer   '100222
    Dim pic_flag(3) As Integer   '100222
    Dim wk_cmq(5) As Single

End Class
