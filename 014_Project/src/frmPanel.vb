Option Strict Off
Option Explicit On 
Imports C1.C1Pdf
Imports C1.C1Zip
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Partial Public Class frmPanel
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Dim at class level declares a Private field, so title can be reached only from inside
    ''' frmPanel, though from any of its partial parts, and all of the class's members share one
    ''' value per form instance.
    ''' </summary>
    Dim title As String
	''' <summary>
	''' A WithEvents field moves its Handles bindings to whatever instance it holds. Assigning a new
	''' control to one of these fields detaches the handlers from the old control and attaches them
	''' to the new one.
	''' </summary>
	Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
	''' <summary>
	''' An ImageList only stores images by index and key; it shows nothing on its own until a
	''' control that takes an ImageList points at it and picks an image by index or key.
	''' </summary>
	Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
	Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
	Friend WithEvents lblResf5 As System.Windows.Forms.Label
	Friend WithEvents lblResf4 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents lblResf3 As System.Windows.Forms.Label
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents lblResf2 As System.Windows.Forms.Label
	Friend WithEvents lblResf1 As System.Windows.Forms.Label
	Friend WithEvents lblResf0 As System.Windows.Forms.Label
	''' <summary>
	''' Controls on a TabPage that is not selected still keep their Text, Value and Checked state,
	''' so all three input pages can be read whichever tab is showing.
	''' </summary>
	Friend WithEvents TabInp As System.Windows.Forms.TabControl
	Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
	''' <summary>
	''' A ComboBox reports SelectedIndex as -1 when no item is chosen, so code that indexes a list
	''' with it has to allow for that case.
	''' </summary>
	Friend WithEvents cboQd As System.Windows.Forms.ComboBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboPanel As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The txtDatf fields are TextBoxes, so they hold free text. Under Option Strict Off, an
    ''' implicit conversion of empty or non-numeric text to Single throws InvalidCastException
    ''' rather than giving zero.
    ''' </summary>
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents lblDatf13 As System.Windows.Forms.Label
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDatf8 As System.Windows.Forms.Label
    Friend WithEvents lblDatf9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf12 As System.Windows.Forms.Label
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDati5 As System.Windows.Forms.Label
    Friend WithEvents lblDati4 As System.Windows.Forms.Label
    Friend WithEvents lblDati02 As System.Windows.Forms.Label
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf11 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A NumericUpDown Value is Decimal. Under Option Strict Off, an implicit conversion of it to
    ''' Integer rounds to the nearest even number on a tie, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Friend WithEvents txtDati4 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Setting Value below Minimum or above Maximum throws ArgumentOutOfRangeException, while the
    ''' up and down arrows stop at those limits.
    ''' </summary>
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDati6 As System.Windows.Forms.Label
    Friend WithEvents txtDati6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboBar3 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDati01 As System.Windows.Forms.Label
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBar0 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDati3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDati3 As System.Windows.Forms.Label
    Friend WithEvents lblDati2 As System.Windows.Forms.Label
    Friend WithEvents lblDati1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblDatf10 As System.Windows.Forms.Label
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDatf25 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf25 As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckBox's Checked is True only when CheckState is Checked; if ThreeState is on, an
    ''' Indeterminate box reads as Checked False.
    ''' </summary>
    Friend WithEvents chkBoth As System.Windows.Forms.CheckBox
    Friend WithEvents chkQu As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDatf24 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf24 As System.Windows.Forms.Label
    Friend WithEvents lblDatf14 As System.Windows.Forms.Label
    Friend WithEvents txtDatf14 As System.Windows.Forms.TextBox
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkGamma As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A LinkLabel tells of clicks on its link through the LinkClicked event, which a Handles
    ''' clause in this class can bind to because the field is WithEvents.
    ''' </summary>
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' In a MainMenu, a MenuItem that has child items opens a submenu when chosen; its Popup event
    ''' fires just before the submenu shows, which is where the children's Enabled or Checked state
    ''' can be set.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
#Region "Windows フォーム デザイナで生成されたコード "
    'この呼び出しは、Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使って変更できます。  
    'コード エディタを使って変更しないでください。
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' IContainer inherits IDisposable, and a Container disposes every component added to it when
	''' it is itself disposed, so components put here don't need their own Dispose calls.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' A MainMenu appears on the form only once it is assigned to the form's Menu property; the
	''' MenuItem fields below belong to it through the nesting of their MenuItems collections.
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
	''' <summary>
	''' Like the other menu fields, this one is WithEvents, so a Handles mnuDataPrint.Click clause
	''' moves to whatever MenuItem the field holds.
	''' </summary>
	Friend WithEvents mnuDataPrint As System.Windows.Forms.MenuItem
#End Region

End Class 
