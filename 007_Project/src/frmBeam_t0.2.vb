' Declares the form's constructor and disposal, plus fixed-size private arrays of single and
' integer values and of per-index controls used by the rest of the class.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports C1.C1Zip
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frmBeam_t0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        ' The base form must be constructed before InitializeComponent creates and attaches the
        ' controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "構造体"

    ''' <summary>
    ''' Array bounds give the upper index, so datf1(2) has three elements and datf2(3, 4) has four
    ''' by five, twenty in all.
    ''' </summary>
    Private datf1(2) As Single
    Private datf2(3, 4) As Single
    Private datf3(7) As Single
    Private resf(31) As Single

    Private dati1(3) As Integer
    Private dati2(3) As Integer
    Private dati3(11) As Integer
    Private opt(4) As Integer

#End Region

#Region "コントロール変数"

    Private lblResf(14) As Label

    '初期化データ用
    Private txtDatf3(3) As TextBox          '初期化データ文字ボックス
    ''' <summary>
    ''' Shares datf2's four by five shape.
    ''' </summary>
    Private txtDatf2(3, 4) As TextBox       '初期化データ文字ボックス
    Private lblInp1(3, 4) As Label          '入力ラベル
    Private lblInp2(3, 4) As Label          '入力ラベル2

    '境界条件
    Private chkDati2(3) As CheckBox         '境界条件チェックボックス
    Private cboCmqNum(3) As ComboBox        '応力ナンバー選択コンボボックス
    Private picCmq(3) As PictureBox      '図面ピクチャーボックス

    '部材表示選択ラジオ
    Private radCmqPic(3, 1) As RadioButton  '図面ラジオボタン(1:部材荷重 2:応力度)
    Private LinkRedraw(3) As LinkLabel      '図面再表示リンク


    Private pic_cmq_index(3) As Integer '図面インデックス

    Private pic_flag(3) As Integer      '図面描画状態 0:ラジオボタン未選択 1:ラジオボタン選択済み

    'その他変数
    Private wk_cmq(5) As Single         'メモリー変数用配列
#End Region

End Class
