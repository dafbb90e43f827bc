' Holds, for derived forms, protected arrays for a base state and for results whose first index is
' 0 or 1, plus the result labels.
Option Strict On
Option Explicit On 
Imports System.Drawing.Printing


Partial Public Class frmBase0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        '      この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'フォームは、コンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose; the base call runs either way.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

#End Region

#Region " 共通データ "

    '** 基準状態 **
    Protected datf(21) As Single       '実数値
    ''' <summary>
    ''' Visual Basic array bounds are upper indices, so dati1(1) holds two elements and dati2(12)
    ''' thirteen.
    ''' </summary>
    Protected dati1(1) As Integer      'データ型１
    Protected dati2(12) As Integer     'データ型２

    '** 計算結果 **
    Protected resf(1, 21) As Single        '実数値結果（第1要素・・・左右対称）
    Protected resi(1, 1) As Integer        'データ型１結果（第1要素・・・左右対称）
    Protected ls(1) As Integer            'パラメータ数（第1要素・・・左右対称）
    Protected kei_mat(10) As Integer
    Protected lblResf(35) As Label        '結果表示用Label()

#End Region

End Class
