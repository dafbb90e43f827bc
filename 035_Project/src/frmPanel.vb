' Declares the state and controls of a Windows Forms window: single and integer arrays for numeric
' data and options, a title string, fixed-size arrays of labels, text boxes and combo boxes, and
' the designer's WithEvents controls, menus and dialogs. The constructor runs the base Form setup
' and then InitializeComponent. Dispose releases the designer's component container before handing
' off to the base form. Option Strict Off permits late binding and implicit narrowing conversions
' anywhere in this class.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Drawing.Printing
Imports C1.C1Zip

Partial Public Class frmPanel
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナーで生成されたコード "

    ''' <summary>
    ''' The initializer runs each time a frmPanel is constructed, before the constructor body, so
    ''' every instance creates its own frmPanel0 object.
    ''' </summary>
    Private frmUpdate As New frmPanel0

    ''' <summary>
    ''' VB array bounds are inclusive upper limits, so this holds 24 values at indices 0 to 23.
    ''' </summary>
    Private datf1(23) As Single
    ''' <summary>
    ''' Two rows by eight columns, 16 values in all, indexed (0..1, 0..7).
    ''' </summary>
    Private datf2(1, 7) As Single
    ''' <summary>
    ''' Six integers, indices 0 to 5, the same size as dati2.
    ''' </summary>
    Private dati1(5) As Integer
    Private dati2(5) As Integer
    ''' <summary>
    ''' Twelve integer slots, indices 0 to 11.
    ''' </summary>
    Private opt(11) As Integer
    ''' <summary>
    ''' Ten single values, indices 0 to 9.
    ''' </summary>
    Private resf(9) As Single
    ''' <summary>
    ''' Eleven integers, indices 0 to 10.
    ''' </summary>
    Private kei_mat(10) As Integer
    Private title As String

    ''' <summary>
    ''' Four slots, indices 0 to 3, the same count as the fields lblResf0 through lblResf3.
    ''' </summary>
    Private lblResf(3) As System.Windows.Forms.Label
    ''' <summary>
    ''' Thirteen text box slots, indices 0 to 12; each slot stays Nothing until a control is stored
    ''' in it.
    ''' </summary>
    Private txtDatf(12) As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Two rows by four columns, giving eight text box slots.
    ''' </summary>
    Private txtDatf2(1, 3) As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Two slots each here and in cboMem, matching the two-element shape array.
    ''' </summary>
    Private cboShape(1) As System.Windows.Forms.ComboBox
    Private cboMem(1) As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Two integers at indices 0 and 1.
    ''' </summary>
    Private shape(1) As Integer

#End Region

#Region "Windows フォーム デザイナーで生成されたコード "
	Public Sub New()
		' The base Form must be constructed before InitializeComponent creates and attaches child
		' controls.
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Components are released only on an explicit Dispose call, when Disposing is True; on the
		' finalizer path other managed objects may already be gone.
		If Disposing Then
			' The container is Nothing when no designer components were created, so it is checked
			' before use.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Called on both paths so the base form always frees its own resources.
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' WithEvents lets handler methods attach to these controls through Handles clauses.
	''' </summary>
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents lblResf1 As System.Windows.Forms.Label
	Friend WithEvents lblResf0 As System.Windows.Forms.Label
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
	Friend WithEvents mnuName As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
	Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf14 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf16 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf17 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf18 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf19 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents LabelBG As System.Windows.Forms.Label
	Friend WithEvents LabelBC As System.Windows.Forms.Label
	Friend WithEvents LabelDC As System.Windows.Forms.Label
	Friend WithEvents LabelDG As System.Windows.Forms.Label
	Friend WithEvents LabelME As System.Windows.Forms.Label
	Friend WithEvents LabelDtG As System.Windows.Forms.Label
	Friend WithEvents txtHoop As System.Windows.Forms.NumericUpDown
	Friend WithEvents LabelDtC As System.Windows.Forms.Label
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents cboMem0 As System.Windows.Forms.ComboBox
	Friend WithEvents LabelMM0 As System.Windows.Forms.Label
	Friend WithEvents LabelX03 As System.Windows.Forms.Label
	Friend WithEvents LabelX02 As System.Windows.Forms.Label
	Friend WithEvents LabelX01 As System.Windows.Forms.Label
	Friend WithEvents txtDatf23 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf22 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf21 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf20 As System.Windows.Forms.TextBox
	Friend WithEvents LabelSize0 As System.Windows.Forms.Label
	Friend WithEvents cboShape0 As System.Windows.Forms.ComboBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents chkOpt1 As System.Windows.Forms.CheckBox
	Friend WithEvents chkOpt2 As System.Windows.Forms.CheckBox
	Friend WithEvents chkOpt0 As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents LabelML As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents chkSbeam As System.Windows.Forms.CheckBox
	''' <summary>
	''' A second pair of file dialogs, alongside the menu items for XML import and export.
	''' </summary>
	Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
	Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
	Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents txtDatf112 As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents RadPanel0 As System.Windows.Forms.RadioButton
	Friend WithEvents RadPanel1 As System.Windows.Forms.RadioButton
	Friend WithEvents chkMu As System.Windows.Forms.CheckBox
	Friend WithEvents LabelMm As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents txtDatf115 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf116 As System.Windows.Forms.TextBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
#End Region

End Class
