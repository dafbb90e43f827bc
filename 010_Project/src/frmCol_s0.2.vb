' Builds frmCol_s0 through the designer's InitializeComponent, disposes its components container,
' and allocates the fixed-size arrays that hold one record's input, its results and the per-slot
' control references.
Partial Public Class frmCol_s0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " ■変数宣言"

    '------------------------------------------------------------------------------
    '   処理名  : 定数、変数等の宣言
    '   説明    :
    '   戻り値  :
    '   備考    :
    '------------------------------------------------------------------------------

    '入力データのポインタ
    Protected datf1() As Single = New Single(Dn) {} '入力データ（浮動小数点型） 
    ''' <summary>
    ''' Three load slots by five values. get_val zeroes every slot before reading, so an empty slot
    ''' is written as zeros.
    ''' </summary>
    Protected datf2(,) As Single = New Single(2, 4) {} '入力データ（浮動小数点型） 
    ''' <summary>
    ''' Eight values: typed dimensions sit at 0 to 3, and table dimensions are read from 4 to 7.
    ''' </summary>
    Protected datf3() As Single = New Single(7) {} '入力データ（浮動小数点型） 
    Protected resf() As Single = New Single(Rn) {} '結果データ（浮動小数点型） 
    Protected dati1() As Integer = New Integer(2) {} '入力データ（整数型） 
    Protected dati2() As Integer = New Integer(2) {} '入力データ（整数型） 
    ''' <summary>
    ''' Twelve elements; the highest index used by get_val and show_dat is 11.
    ''' </summary>
    Protected dati3() As Integer = New Integer(11) {} '入力データ（整数型） 
    '条件チェック用
    Dim opt() As Integer = New Integer(4) {}

    '** Visual basic専用 **
    Protected lblResf() As Label = New Label(MAX_RESF) {} '応力度算定
    '---入力タブ---
    ' TextBox
    Protected txtDatf3() As TextBox = New TextBox(3) {} 'セットバック
    Protected txtDatf2(,) As TextBox = New TextBox(2, 4) {} 'オイラー座屈長さ
    Protected lblInp1(,) As Label = New Label(2, 4) {} '断面の検定位置(a)
    Protected lblInp2(,) As Label = New Label(2, 4) {} '断面の検定位置(b)
    Protected chkDati2() As CheckBox = New CheckBox(2) {} '許容応力度
    Protected cboCmqNum() As ComboBox = New ComboBox(2) {} 'CMQ番号 
    'PictureBox
    Protected picCmq() As PictureBox = New PictureBox(2) {} '静定時CMQ図
    Protected radCmqPic(,) As RadioButton = New RadioButton(2, 1) {} '荷重図のON・OFF番号
    '***LinkLabel***
    Protected LinkRedraw() As LinkLabel = New LinkLabel(2) {} '"再描画"

    '***その他***
    Protected pic_cmq_index() As Integer = New Integer(2) {}    '画面表示中のCMQ番号を格納
    Protected pic_flag() As Integer = New Integer(2) {}   'p=0:表示しない　p<>0:表示する
    ''' <summary>
    ''' get_pic_stat puts the length from txtDatf10 in element 0 and the slot's five values in
    ''' elements 1 to 5.
    ''' </summary>
    Protected wk_cmq() As Single = New Single(5) {}        'CMQの数字を格納（上段:2～1,下段:4～3）
    '---------------------------------------

#End Region

End Class
