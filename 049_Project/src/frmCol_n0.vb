' Declares the fields of a Windows Forms window: file, edit, run, tool and help menu items, two
' toolbars with image lists and buttons, open and save file dialogs, a title combo box and a
' result tab whose panel holds many labels. Only declarations appear here, with no logic. Because
' the controls are WithEvents fields, any handler in the class that names one in a Handles clause
' is attached again whenever that field is reassigned. Option Strict Off lets this file use
' implicit narrowing conversions and late binding. Option Explicit On still requires every
' variable to be declared.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports C1.C1Zip
Imports System.Drawing.Printing

Partial Public Class frmCol_n0
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Starts as Nothing until assigned.
	''' </summary>
	Dim title As String
	
	''' <summary>
	''' Starts at 0 until assigned.
	''' </summary>
	Dim shape As Integer
    ''' <summary>
    ''' A ToolBar draws each button's icon by index from the ImageList it is bound to.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSaveMat As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Kept apart from title and also Nothing at start; VB's = operator treats Nothing as equal to
    ''' an empty string, so the two compare equal before either is set.
    ''' </summary>
    Dim cur_title As String
	
	
#Region "Windows フォーム デザイナによって生成されたコード "
	
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' One ToolTip component serves every control; each control's text is registered on the
	''' component rather than stored on the control.
	''' </summary>
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' The legacy menu bar; the mnu fields below form a tree only through each parent's MenuItems
	''' collection, not through their order here.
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
	Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
	Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
	''' <summary>
	''' A ToolBar raises a single ButtonClick event for all its buttons, so handlers must compare
	''' e.Button against btnOpen, btnSave and the others to tell them apart.
	''' </summary>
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
	''' <summary>
	''' Shares the window with lblTitle; selection changes raise SelectedIndexChanged, including
	''' when the index is set from code.
	''' </summary>
	Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
	''' <summary>
	''' ShowDialog returns a DialogResult, and FileName can be relied on only when that result is
	''' OK.
	''' </summary>
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
	Friend WithEvents mnuReturn As System.Windows.Forms.MenuItem
	Friend WithEvents mnuErase As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
	Friend WithEvents mnuBefore As System.Windows.Forms.MenuItem
	Friend WithEvents mnuNext As System.Windows.Forms.MenuItem
	Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
	''' <summary>
	''' A second toolbar with its own ButtonClick event, separate from ToolBar1, so btnAdd,
	''' btnBefore and btnNext are handled there.
	''' </summary>
	Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
	Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
	Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
	Friend WithEvents mnuJIS As System.Windows.Forms.MenuItem
	''' <summary>
	''' TabResult holds TabPageResult, which contains PanelResult1 and the result labels.
	''' </summary>
	Friend WithEvents TabResult As System.Windows.Forms.TabControl
	Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
	Friend WithEvents LinkShowGraph As System.Windows.Forms.LinkLabel
	Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
	Friend WithEvents LabelRQL As System.Windows.Forms.Label
	Friend WithEvents LabelRMN As System.Windows.Forms.Label
	Friend WithEvents Label52 As System.Windows.Forms.Label
	Friend WithEvents LabelLfb As System.Windows.Forms.Label
	Friend WithEvents LabelLfc As System.Windows.Forms.Label
	Friend WithEvents LabelRQS As System.Windows.Forms.Label
	Friend WithEvents LabelHaba As System.Windows.Forms.Label
	Friend WithEvents LabelHoso As System.Windows.Forms.Label
	''' <summary>
	''' The lblResf labels are declared out of numeric order; declaration order sets neither their
	''' position nor their tab order.
	''' </summary>
	Friend WithEvents lblResf22 As System.Windows.Forms.Label
	Friend WithEvents lblResf21 As System.Windows.Forms.Label
	Friend WithEvents lblResf18 As System.Windows.Forms.Label
	Friend WithEvents lblResf20 As System.Windows.Forms.Label
	Friend WithEvents lblResf16 As System.Windows.Forms.Label
	Friend WithEvents lblResf19 As System.Windows.Forms.Label
	Friend WithEvents lblResf17 As System.Windows.Forms.Label
	Friend WithEvents lblResf15 As System.Windows.Forms.Label
	Friend WithEvents lblResf14 As System.Windows.Forms.Label
	Friend WithEvents lblResf13 As System.Windows.Forms.Label
	Friend WithEvents lblResf10 As System.Windows.Forms.Label
	Friend WithEvents lblResf12 As System.Windows.Forms.Label
	Friend WithEvents lblResf6 As System.Windows.Forms.Label
	Friend WithEvents lblResf8 As System.Windows.Forms.Label
	Friend WithEvents lblResf11 As System.Windows.Forms.Label
	Friend WithEvents lblResf9 As System.Windows.Forms.Label
	Friend WithEvents lblResf7 As System.Windows.Forms.Label
	Friend WithEvents lblResf5 As System.Windows.Forms.Label
#End Region 
End Class
