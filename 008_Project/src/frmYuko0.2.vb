Partial Public Class frmYuko0
    Inherits System.Windows.Forms.Form
    '****************************************************
    'メンバ変数
    '****************************************************
    Dim datf(19) As Single '整理番号 
    ''' <summary>
    ''' In VB the number in a declaration is the highest index, not the count, so this holds 25
    ''' entries (0 to 24).
    ''' </summary>
    Dim dati(24) As Integer '選択用
    ''' <summary>
    ''' Holds 30 results (indices 0 to 29), more slots than the ten result labels lblResf0 to
    ''' lblResf9.
    ''' </summary>
    Dim resf(29) As Double '計算結果
    ''' <summary>
    ''' Holds 11 entries, indices 0 to 10. Reading index 11 or above throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Dim kei_mat(10) As Integer  '経過期間テーブル
    'ラベル
    Dim lblResf(9) As System.Windows.Forms.Label
    '****************************************************
    'テキストボックス
    '****************************************************
    Dim txtDatf(10) As System.Windows.Forms.TextBox

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Controls only exist once InitializeComponent has run, so any setup that touches them must go
    ''' after that call, not before it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Windows フォーム デザイナでの作動に必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加
    End Sub

    'フォームが dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
    Overloads Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the finalizer calls this, and other managed objects may already
        ' be gone then. So the components are released only on an explicit Dispose.
        If disposing Then
            ' components stays Nothing when the form has no designer components that need
            ' disposing, so it has to be checked first.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so the form's own window handle
        ' is always released.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して修正してください。  
    'コード エディタを使って修正しないでください。
#End Region

End Class
