Partial Public Class frmYuko
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 20 values, 0 to 19. The same rule sizes
    ''' every array below.
    ''' </summary>
    Dim datf(19) As Single
    Dim dati(24) As Integer
    ''' <summary>
    ''' Holds 30 results, indices 0 to 29. They are kept as Double, while the input values in datf
    ''' are Single.
    ''' </summary>
    Dim resf(29) As Double
    ''' <summary>
    ''' Holds 11 values, indices 0 to 10.
    ''' </summary>
    Dim kei_mat(10) As Integer
    ''' <summary>
    ''' Created by a field initializer, so each instance of this form gets one frmYuko0. It is built
    ''' after MyBase.New and before InitializeComponent runs.
    ''' </summary>
    Dim frmUpdate As New frmYuko0
    ''' <summary>
    ''' Holds 10 labels, indices 0 to 9. Every element is Nothing until it is assigned, so filling
    ''' it must happen before any indexed use.
    ''' </summary>
    Dim lblResf(9) As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds 11 text boxes, indices 0 to 10, all Nothing until assigned.
    ''' </summary>
    Dim txtDatf(10) As System.Windows.Forms.TextBox

#Region " Windows フォーム デザイナでサポートされるコード "

    ''' <summary>
    ''' The order here is fixed: base construction first, then field initializers such as frmUpdate,
    ''' then InitializeComponent. Only code placed after that call can use the designer controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化の後に InitializeComponent() 呼び出しを追加してください。

    End Sub

    'Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False when reached from the finalizer, where other managed objects must not
        ' be touched. So the container is disposed only on an explicit Dispose.
        If disposing Then
            ' Components stays Nothing when the designer created no container-owned components, so
            ' it must be checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base form always releases its own handle and resources.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更することができます。  
    'コード エディタを使って変更しないでください。
#End Region


End Class
