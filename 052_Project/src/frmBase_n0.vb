Partial Public Class frmBase_n0
    Inherits System.Windows.Forms.Form


    '配列はすべてに0原点とする。

    ''' <summary>
    ''' InitializeComponent creates every control and assigns the WithEvents fields. Handlers
    ''' declared with Handles attach only at that assignment, so no control exists and no event
    ''' fires before this call. Any code that touches controls must follow it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Windows フォーム デザイナでは、この呼び出しが必要です。
        InitializeComponent()

        '初期化後、InitializeComponent() 呼び出しの後に追加します。
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the call comes from the finalizer. Managed components are
        ' released only on an explicit Dispose, because other managed objects may already be
        ' finalized by then.
        If disposing Then
            ' components stays Nothing when the designer added no component that needs disposing,
            ' and this check avoids a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths, so the base Form always releases its own resources, such as the
        ' window handle.
        MyBase.Dispose(disposing)
    End Sub
	Private datf(Dn) As Single
	Private resf(Rn) As Single
	Private dati(Sn) As Integer
	Private title As String 'タイトル
	Private lblResf(7) As Label
    Private cur_title As String

End Class
