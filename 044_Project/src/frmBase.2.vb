' Declares the form's shared array fields and a second form instance, builds the designer controls
' on construction, and frees the component container on explicit disposal.
Option Strict On

Imports C1.C1Pdf

Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

    Friend frmUpdate As New frmBase0
    ''' <summary>
    ''' Declared sizes are upper bounds, so datf holds 22 entries (indices 0 to 21) and lblResf
    ''' holds 36.
    ''' </summary>
    Friend datf(21) As Single
    Friend dati1(1) As Integer
    Friend dati2(12) As Integer
    Friend resf(1, 21) As Single
    Friend resi(1, 1) As Integer
    Friend ls(1) As Integer
    Friend kei_mat(10) As Integer
    Friend lblResf(35) As System.Windows.Forms.Label

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not from a finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

#End Region

End Class
