' Declares the fields of a partial Windows Forms form class: two private values, two image lists,
' a tool tip, labels and text boxes, a main menu with its items, and two toolbars with their
' buttons inside panels. Each control field is Friend WithEvents, so any method of this class that
' names one in a Handles clause receives its events, and assigning a new control to the field
' moves those handlers to it. No control is created here, so each field stays Nothing until an
' instance is assigned, and using it earlier throws a NullReferenceException. Option Strict Off
' lets code in this file use late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Printing
Imports C1.C1Pdf
Partial Public Class frmBase_s
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Starts as Nothing; VB string comparison treats Nothing like an empty string, but calling a
	''' member on it throws.
	''' </summary>
	Private title As String
	Private pic_flag As Integer
	''' <summary>
	''' An ImageList holds images by index; a ToolBar shows them only after the list is assigned to
	''' its ImageList property and each button's ImageIndex points into it.
	''' </summary>
	Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
	Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList

	Friend WithEvents LabelCase1 As System.Windows.Forms.Label
	Friend WithEvents Label58 As System.Windows.Forms.Label
	Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox

	Friend WithEvents LabelCase2 As System.Windows.Forms.Label
	Friend WithEvents LabelNE2 As System.Windows.Forms.Label
	Friend WithEvents LabelQS2 As System.Windows.Forms.Label
	Friend WithEvents LabelMS2 As System.Windows.Forms.Label


	''' <summary>
	''' These are separate fields, not a control array, so code must reach each label by its own
	''' name; the numeric suffix, not the declaration order, tells them apart.
	''' </summary>
	Friend WithEvents lblResf2_2 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_1 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_0 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_4 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_3 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_8 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_7 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_6 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_5 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_10 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_9 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_12 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_11 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_13 As System.Windows.Forms.Label
	Friend WithEvents LabelInfo As System.Windows.Forms.Label
	Friend WithEvents lblResf2_16 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_15 As System.Windows.Forms.Label
	Friend WithEvents lblResf2_14 As System.Windows.Forms.Label
    ''' <summary>
    ''' MenuItem1 has no event handling of its own here; with mnuOpenZip and mnuSaveZip it is
    ''' declared outside the region like the other added fields.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

#Region " Windows フォーム デザイナーで生成されたコード "

	''' <summary>
	''' Holds components that need disposing together with the form; it stays Nothing unless a
	''' container is assigned.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' One ToolTip serves the whole form, and SetToolTip attaches a text to each control.
	''' </summary>
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents lblResf1 As System.Windows.Forms.Label
	Friend WithEvents lblResf0 As System.Windows.Forms.Label
	Friend WithEvents lblResf3 As System.Windows.Forms.Label
	Friend WithEvents lblResf2 As System.Windows.Forms.Label
	Friend WithEvents lblResf4 As System.Windows.Forms.Label
	Friend WithEvents lblResf5 As System.Windows.Forms.Label
	Friend WithEvents lblResf6 As System.Windows.Forms.Label
	Friend WithEvents lblResf7 As System.Windows.Forms.Label
	Friend WithEvents lblResf8 As System.Windows.Forms.Label
	''' <summary>
	''' A MainMenu shows only after it is assigned to the form's Menu property; its MenuItem entries
	''' raise Click on their own.
	''' </summary>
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
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
	''' <summary>
	''' A ToolBar raises a single ButtonClick event for all its buttons, so a handler compares
	''' e.Button with fields such as btnOpen to choose the action.
	''' </summary>
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
	Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
	Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
	Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents txtTitle As System.Windows.Forms.TextBox
	Friend WithEvents lblData As System.Windows.Forms.Label
	Friend WithEvents lblCount As System.Windows.Forms.Label
	''' <summary>
	''' ToolBarButton has no Click event, so declaring these fields WithEvents alone does not
	''' deliver their clicks; they arrive through the owning ToolBar.
	''' </summary>
	Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton

#End Region
End Class
