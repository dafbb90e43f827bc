' Part of a Windows Forms form that exposes public Single and Integer arrays and arrays of label
' and text box references, builds its designer controls on construction, and releases designer
' components when disposed.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Partial Public Class frmCol_n0
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Each bound is the highest index, so datf1 holds 26 elements, datf2 8 and resf 58.
	''' </summary>
	Public datf1(25), datf2(7), resf(57) As Single
	Public dati(12), opt(4), resi(1) As Integer
    Public lblResf(22) As System.Windows.Forms.Label
	Public txtDatf1(18) As System.Windows.Forms.TextBox
	Public txtDatf2(3) As System.Windows.Forms.TextBox
	
	
#Region "Windows フォーム デザイナで生成されたコード "
	
	''' <summary>
	''' The base Form must be constructed before InitializeComponent creates the designer controls.
	''' </summary>
	Public Sub New()
		MyBase.New()
		
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are released only on an explicit dispose, not during finalization.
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
