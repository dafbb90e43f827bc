' Part of a form: builds its designer controls, releases the component container on disposal, and
' declares fixed-size arrays for analysis results, display data and label and combo box
' collections.
Option Strict Off
Option Explicit On
Partial Public Class frmYoh0
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

	Public Sub New()
		MyBase.New()

		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are released only on explicit disposal, but the base call always runs.
		If disposing AndAlso Not components Is Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
#End Region

#Region "解析用変数"
    ''' <summary>
    ''' The bound is inclusive, so datf(30) holds 31 values, indexes 0 to 30.
    ''' </summary>
    Dim datf(30) As Single          '表示データ

    Dim res1(37) As Single          '/* 解析結果 */
    ''' <summary>
    ''' Holds 6 by 4 elements.
    ''' </summary>
    Dim res2(5, 3) As Single
    Dim res3(37) As Single          '任意点
    Dim res4(5, 3) As Single

    Dim opt(18) As Integer

    Dim bar_pla(11) As Integer      '第３項目の計算に用いる配列
    Dim kei_mat(10) As Integer      '第４項目の計算に用いる配列

    'ラベルコレクション
    Dim lblResf(30) As Label
    'コンボボックスコレクション
    Dim cboBarKei(3) As ComboBox
    Dim cboBarPitch(3) As ComboBox


#End Region

End Class
