' Declares the state and designer-managed controls of a Windows Forms window: numeric input and
' result arrays, integer option arrays, slots for grouping labels and combo boxes into arrays, and
' the menus, toolbars, panels, text boxes and labels of the form. The constructor runs the base
' form constructor, then the field initializers, then InitializeComponent, so every field below
' exists before any control is built. Dispose frees the designer's component container before
' handing off to the base form. The Zip namespace is imported so its types can be used without
' qualification in this class.
Imports C1.C1Zip
Partial Public Class frmKai
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Created by field initialization, so a single instance exists per frmKai from construction
	''' onward and is reused rather than rebuilt on each use.
	''' </summary>
	Dim frmUpdate As New frmKai0
	''' <summary>
	''' VB array bounds are inclusive upper indexes, so this holds 16 Single values, indexes 0
	''' through 15.
	''' </summary>
	Dim datf(15) As Single
	''' <summary>
	''' Two-dimensional, 5 rows by 8 columns (indexes 0..4 and 0..7), 40 Single values in all.
	''' </summary>
	Dim resf(4, 7) As Single
	''' <summary>
	''' Three integers, indexes 0 through 2.
	''' </summary>
	Dim dati(2) As Integer
	Dim opt1(4) As Integer
	''' <summary>
	''' 24 entries, indexes 0 through 23, the same length as bar_pla, so an index valid in one is
	''' valid in the other.
	''' </summary>
	Dim opt2(23) As Integer
	Dim bar_pla(23) As Integer
	''' <summary>
	''' 11 entries, indexes 0 through 10.
	''' </summary>
	Dim kei_mat(10) As Integer
	Dim title As String
	Dim pic_flag As Integer
	''' <summary>
	''' 26 slots (0..25) while the designer declares 24 labels, lblResf0 to lblResf23. Any slot not
	''' assigned stays Nothing, so code looping over the whole array must skip empty entries.
	''' </summary>
	Dim lblResf(25) As Label
	''' <summary>
	''' Eight slots each (0..7) for cboBarKei and cboBarPitch. They start as Nothing and hold no
	''' combo box until one is assigned to them.
	''' </summary>
	Dim cboBarKei(7) As ComboBox
	Dim cboBarPitch(7) As ComboBox

#Region " Windows フォーム デザイナで生成されたコード "

	''' <summary>
	''' MyBase.New runs first, then the field initializers above, including the frmUpdate creation,
	''' and only then InitializeComponent.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'このメソッドは、Windows フォーム デザイナで必要です。
		InitializeComponent()

	End Sub

	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Only on an explicit Dispose call is the component container released. When the finalizer
		' runs, disposing is False and only the base cleanup happens.
		If disposing Then
			' Guards against a container that was never created, which would otherwise throw a
			' NullReferenceException.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Called on both paths so the base form always releases its own handle and resources.
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Declared out of numeric order here, but these are separate named fields, so their order has
	''' no effect at runtime.
	''' </summary>
	Friend WithEvents lblResf1 As System.Windows.Forms.Label
	Friend WithEvents lblResf0 As System.Windows.Forms.Label
	Friend WithEvents lblResf3 As System.Windows.Forms.Label
	Friend WithEvents lblResf2 As System.Windows.Forms.Label
	Friend WithEvents lblResf4 As System.Windows.Forms.Label
	Friend WithEvents lblResf5 As System.Windows.Forms.Label
	Friend WithEvents lblResf6 As System.Windows.Forms.Label
	Friend WithEvents lblResf7 As System.Windows.Forms.Label
	Friend WithEvents lblResf8 As System.Windows.Forms.Label
	Friend WithEvents lblResf9 As System.Windows.Forms.Label
	Friend WithEvents lblResf10 As System.Windows.Forms.Label
	Friend WithEvents lblResf11 As System.Windows.Forms.Label
	Friend WithEvents lblResf12 As System.Windows.Forms.Label
	Friend WithEvents lblResf13 As System.Windows.Forms.Label
	Friend WithEvents lblResf14 As System.Windows.Forms.Label
	Friend WithEvents lblResf15 As System.Windows.Forms.Label
	Friend WithEvents lblResf16 As System.Windows.Forms.Label
	Friend WithEvents lblResf17 As System.Windows.Forms.Label
	Friend WithEvents lblResf18 As System.Windows.Forms.Label
	Friend WithEvents lblResf19 As System.Windows.Forms.Label
	Friend WithEvents lblResf20 As System.Windows.Forms.Label
	Friend WithEvents lblResf21 As System.Windows.Forms.Label
	Friend WithEvents lblResf22 As System.Windows.Forms.Label
	Friend WithEvents lblResf23 As System.Windows.Forms.Label
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
	Friend WithEvents mnuName As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPrnset As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
	Friend WithEvents mnuDataPrint As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPreview As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
	Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCopy1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCopy2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
	Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
	Friend WithEvents mnuBar As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
	Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
	Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
	Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents txtTitle As System.Windows.Forms.TextBox
	''' <summary>
	''' Only eight input boxes exist, txtDatf0 through txtDatf7, against the 16 entries in datf.
	''' </summary>
	Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
	Friend WithEvents lblDatf5 As System.Windows.Forms.Label
	Friend WithEvents lblDatf4 As System.Windows.Forms.Label
	Friend WithEvents lblDatf3 As System.Windows.Forms.Label
	Friend WithEvents lblDatf2 As System.Windows.Forms.Label
	Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
	Friend WithEvents lblDatf1 As System.Windows.Forms.Label
	Friend WithEvents lblDatf0 As System.Windows.Forms.Label
	Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
	Friend WithEvents cboFc As System.Windows.Forms.ComboBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents lblData As System.Windows.Forms.Label
	Friend WithEvents lblCount As System.Windows.Forms.Label
	Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Declared WithEvents like the rest, so Handles clauses can attach to these controls without
    ''' explicit AddHandler calls.
    ''' </summary>
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Sits beside mnuOpen and mnuSave as a separate item with its own events.
    ''' </summary>
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
#End Region

End Class
