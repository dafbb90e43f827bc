Partial Public Class frmBase_n
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created as a field initializer, so a new frmBase_n0 is built with every frmBase_n. VB runs
    ''' field initializers after MyBase.New and before InitializeComponent, so it exists before any
    ''' control on this form.
    ''' </summary>
    Dim frmUpdate As New frmBase_n0
    ''' <summary>
    ''' Bounds are upper indices (Dn, Sn, Rn of Base_n), the sizes base_n_170 writes a record from.
    ''' </summary>
    Dim datf(Dn) As Single, resf(Rn) As Single 'フォーム変数
    Dim dati(Sn) As Integer '整数変数
    Dim title As String
    ''' <summary>
    ''' lblResf has eight slots, the same count as lblResf0 to lblResf7; each is Nothing until Load
    ''' assigns it.
    ''' </summary>
    Dim lblResf(7) As Label '配列変数
#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' The base constructor and the field initializers must run before InitializeComponent, which
    ''' creates and lays out every designer control declared below.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期設定を InitializeComponent() 呼び出しの後に追加します。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer. Other managed objects may already be
        ' finalized then, so components is only touched on the explicit Dispose path.
        If disposing Then
            ' components stays Nothing if the designer registered no non-visual components, so it
            ' is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call must run on both paths. The base form disposes the controls in its
        ' Controls collection and releases the window handle.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

#End Region
End Class
