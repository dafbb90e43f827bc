' Declares a form holding numeric arrays and arrays of labels, text boxes and combo boxes; the
' constructor builds the designer layout and Dispose releases its components.
Option Strict Off
Option Explicit On 
Partial Public Class frmHogo0
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Visual Basic array bounds are upper indexes, so datf1(15) holds 16 values and datf2(1, 7)
	''' holds 2 by 8.
	''' </summary>
	Dim datf1(15) As Single
	Dim datf2(1, 7) As Single
	Dim resf(55) As Single
	Dim keisu(3) As Single
    Dim dati(14) As Integer
    Dim resi(11) As Integer
    Dim title As String
	Dim lblResf(3) As System.Windows.Forms.Label
	Dim txtDatf1(15) As System.Windows.Forms.TextBox
	Dim txtDatf2(1, 3) As System.Windows.Forms.TextBox
	Dim txtSvf1(3) As System.Windows.Forms.TextBox
	Dim cboShape(1) As System.Windows.Forms.ComboBox
	Dim cboMem(1) As System.Windows.Forms.ComboBox
	Dim shape(1) As Integer
    Dim cur_title As String
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	
#Region " Windows フォーム デザイナで生成されたコード"

	Public Sub New()
		MyBase.New()
		
		'Windows フォーム デザイナ用のサポートコール
		InitializeComponent()
		
	End Sub
	
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are disposed only when disposing is True; the base Dispose runs either way.
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	'Windows フォーム デザイナで必要です。

#End Region

End Class
