Partial Public Class frmSetu0
    Inherits System.Windows.Forms.Form

    Private datf1(4) As Single
    Private datf2(1, 7) As Single
    Private resf(26) As Single
    Private keisu(7) As Single
    Private dati(20) As Integer
    Private opt(8) As Integer
    Private lblResf(16) As System.Windows.Forms.Label
    Private txtDatf1(3) As System.Windows.Forms.TextBox
    Private txtDatf2(1, 3) As System.Windows.Forms.TextBox
    Private txtSvf1(8) As System.Windows.Forms.TextBox
    Private txtDati(9) As System.Windows.Forms.NumericUpDown
    Private cboShape(1) As System.Windows.Forms.ComboBox
    Private cboMem(1) As System.Windows.Forms.ComboBox
    Private shape(1) As Integer
    Private bolt(1) As Integer

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。

    Public Sub New()
        MyBase.New()

        'Windows フォーム デザイナ サポートに必要
        InitializeComponent()

    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
End Class
