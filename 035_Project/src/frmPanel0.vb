' Declares part of a Windows Forms panel form. It holds fixed-size Single and Integer arrays and
' arrays of labels, text boxes and combo boxes for each instance, along with menu, tool-tip and
' image-list controls. The constructor and Dispose override manage the designer's component
' container.
Option Strict Off
Option Explicit On

Imports Cyteren.CalcMember
Imports Cyteren.CalcPublic
Imports Cyteren.MathLib


Partial Public Class frmPanel0
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' VB array bounds are upper indices, so datf1(23) holds 24 elements and datf2(1, 7) is 2 by 8.
	''' </summary>
	Dim datf1(23) As Single
	Dim datf2(1, 7) As Single
	Dim dati1(5) As Integer
	Dim dati2(5) As Integer
	Dim opt(11) As Integer
	Dim resf(9) As Single
	Dim kei_mat(10) As Integer
	Dim lblResf(3) As Label
	Dim txtDatf(12) As TextBox
	Dim txtDatf2(1, 3) As TextBox
	Dim cboShape(1) As ComboBox
	Dim cboMem(1) As ComboBox
	Dim shape(1) As Integer
	Dim title As String
	Dim cur_title As String

    Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
	Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
#Region " Windows フォーム デザイナによって生成されたコード "

	'Windows フォーム デザイナで必要です。

	Public Sub New()
		' The base Form constructor must run before InitializeComponent builds the controls.
		MyBase.New()

		InitializeComponent()
	End Sub

	'Form はコンポーネント一覧をクリーンアップするために Dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are released only on explicit disposal (disposing True), and only if the
		' container was ever created.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' Base disposal runs on both paths, whatever disposing is.
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
	Friend WithEvents mnuName As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
#End Region
End Class
