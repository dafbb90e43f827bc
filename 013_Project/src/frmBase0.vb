' Declares part of a Windows Forms window: fixed-size Single and Integer arrays, a label array,
' and the menu, toolbar, dialog, tab, panel and label controls held as WithEvents fields. The
' constructor runs InitializeComponent before anything else uses those controls, and Dispose
' releases the component container before the base form. Option Strict Off allows late binding and
' implicit narrowing conversions throughout the class.
Option Strict Off
Option Explicit On 
Imports C1.C1Pdf
Imports System.Drawing.Printing

Partial Public Class frmBase0
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Visual Basic array declarations give the upper bound, so datf(14) holds 15 Singles at
	''' indices 0 through 14; any index outside that range throws IndexOutOfRangeException.
	''' </summary>
	Private datf(14) As Single
	Private dati1(1) As Integer
	Private dati2(5) As Integer
	''' <summary>
	''' resf(1, 17) is two rows of 18 Singles, 36 values in all, so the first index may only be 0 or
	''' 1.
	''' </summary>
	Private resf(1, 17) As Single
	''' <summary>
	''' resi(1, 1) is a 2 by 2 grid of four Integers, all zero until assigned.
	''' </summary>
	Private resi(1, 1) As Integer
	Private ls(1) As Integer
	''' <summary>
	''' kei_mat(10) holds 11 Integers, indices 0 through 10.
	''' </summary>
	Private kei_mat(10) As Integer

	Private title As String
	''' <summary>
	''' pic_flag is an Integer, so it starts at 0 until some code assigns it.
	''' </summary>
	Private pic_flag As Integer

	''' <summary>
	''' lblResf(39) has 40 slots, and every slot is Nothing until code stores a Label in it. The
	''' separately declared lblResf18 to lblResf26 and lblResf35 fields are not placed in this array
	''' by the declarations themselves.
	''' </summary>
	Private lblResf(39) As System.Windows.Forms.Label

	''' <summary>
	''' Declaring a control WithEvents lets Handles clauses attach to it. Assigning a new object to
	''' the field moves those handlers to the new object.
	''' </summary>
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
	Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
	''' <summary>
	''' cur_title is a String distinct from title, and both are Nothing until assigned.
	''' </summary>
	Dim cur_title As String
#Region " Windows フォーム デザイナで生成されたコード "

	''' <summary>
	''' Controls are created by InitializeComponent, so every control field is still Nothing until
	''' that call returns; code that touches them must run after it.
	''' </summary>
	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	''' <summary>
	''' disposing is True on an explicit Dispose call and False on the finalizer path, so managed
	''' components are released only in the first case.
	''' </summary>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' components can be Nothing when no container was created, and this check avoids calling
		' Dispose on Nothing.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' Calling the base last frees the form and its child controls after the container's
		' components are gone.
		MyBase.Dispose(disposing)
	End Sub

	''' <summary>
	''' Components added to this container are disposed together with it in Dispose.
	''' </summary>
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
	Friend WithEvents mnuPrnset As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
	Friend WithEvents mnuDataPrint As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPreview As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
	Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
	Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
	Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents lblData As System.Windows.Forms.Label
	Friend WithEvents lblCount As System.Windows.Forms.Label
	Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
	Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
	Friend WithEvents mnuReturn As System.Windows.Forms.MenuItem
	Friend WithEvents mnuErase As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
	Friend WithEvents mnuBefore As System.Windows.Forms.MenuItem
	Friend WithEvents mnuNext As System.Windows.Forms.MenuItem
	Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
	Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
	Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
	Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
	Friend WithEvents TabResult As System.Windows.Forms.TabControl
	Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents LabelRight1 As System.Windows.Forms.Label
	Friend WithEvents LabelLeft1 As System.Windows.Forms.Label
	Friend WithEvents LabelWarning As System.Windows.Forms.Label
	Friend WithEvents lblResf35 As System.Windows.Forms.Label
	Friend WithEvents cboBar As System.Windows.Forms.ComboBox
	''' <summary>
	''' txtDati is a NumericUpDown, so its Value is a Decimal; under Option Strict Off, assigning it
	''' to an Integer converts it implicitly and rounds any fraction.
	''' </summary>
	Friend WithEvents txtDati As System.Windows.Forms.NumericUpDown
	Friend WithEvents LabelDesign As System.Windows.Forms.Label
	Friend WithEvents LabelResult2 As System.Windows.Forms.Label
	Friend WithEvents LabelResult1 As System.Windows.Forms.Label
	Friend WithEvents PanelResult3 As System.Windows.Forms.Panel
	Friend WithEvents LabelBar2 As System.Windows.Forms.Label
	Friend WithEvents LabelTau2 As System.Windows.Forms.Label
	Friend WithEvents Labelldb2 As System.Windows.Forms.Label
	Friend WithEvents LabelQ2 As System.Windows.Forms.Label
	Friend WithEvents Labelat2 As System.Windows.Forms.Label
	Friend WithEvents LabelM2 As System.Windows.Forms.Label
	Friend WithEvents LabelSmin2 As System.Windows.Forms.Label
	Friend WithEvents LabelSmax2 As System.Windows.Forms.Label
	Friend WithEvents LabelN2 As System.Windows.Forms.Label
	Friend WithEvents PanelResult4 As System.Windows.Forms.Panel
	Friend WithEvents lblResf26 As System.Windows.Forms.Label
	Friend WithEvents lblResf18 As System.Windows.Forms.Label
	Friend WithEvents lblResf19 As System.Windows.Forms.Label
	Friend WithEvents lblResf20 As System.Windows.Forms.Label
	Friend WithEvents lblResf21 As System.Windows.Forms.Label
	Friend WithEvents lblResf22 As System.Windows.Forms.Label
	Friend WithEvents lblResf23 As System.Windows.Forms.Label
	Friend WithEvents lblResf24 As System.Windows.Forms.Label
	Friend WithEvents lblResf25 As System.Windows.Forms.Label
	Friend WithEvents PanelResult0 As System.Windows.Forms.Panel
	Friend WithEvents LabelBar1 As System.Windows.Forms.Label
	Friend WithEvents LabelTau1 As System.Windows.Forms.Label
	Friend WithEvents Labelldb1 As System.Windows.Forms.Label
#End Region

End Class
