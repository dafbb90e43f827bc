' Declares the controls of a Windows Forms window: a main menu and two toolbars for file, print,
' edit, run and help commands, input and result tab pages, group boxes holding text boxes, a combo
' box and a check box, plus open and save dialogs. Every control is a Friend WithEvents field, so
' any handler in the class can bind to it with a Handles clause and other code in the assembly can
' read its values. The VB alias lets code call Microsoft.VisualBasic helpers as VB.Left or VB.Mid
' without clashing with the form's own members, such as its Left property.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmBeam_g
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Private string field declared alongside the controls; nothing in this file reads or writes
    ''' it.
    ''' </summary>
    Private title As String
#Region " Windows フォーム デザイナで生成されたコード "
    ''' <summary>
    ''' When a toolbar uses one of these image lists, each button's ImageIndex is a position in that
    ''' list, so reordering its images changes which picture each button shows.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Being WithEvents, this check box can raise CheckedChanged to a handler declared with a
    ''' Handles clause.
    ''' </summary>
    Friend WithEvents chkScallop As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
#End Region

    ''' <summary>
    ''' Designer container for non-visual components; disposing it also disposes every component
    ''' added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' MainMenu is the older menu model: it shows MenuItem objects, and each item raises its own
	''' Click event.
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
	''' A ToolBarButton has no Click event of its own; button clicks reach code through the owning
	''' ToolBar's ButtonClick event, whose argument names the clicked button. A handler can
	''' therefore compare that argument against btnOpen, btnSave and the other button fields.
	''' </summary>
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
	Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
	Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
	Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents txtTitle As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lblData As System.Windows.Forms.Label
	Friend WithEvents lblCount As System.Windows.Forms.Label
	Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
	''' <summary>
	''' These dialogs return a DialogResult from ShowDialog, and the chosen path is in FileName only
	''' when the result is OK.
	''' </summary>
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' Inputs and results sit on two separate tab controls, so switching pages on one leaves the
	''' other's selected page unchanged.
	''' </summary>
	Friend WithEvents TabResult As System.Windows.Forms.TabControl
	Friend WithEvents TabInp As System.Windows.Forms.TabControl
	Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
	Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
	Friend WithEvents btnCalc As System.Windows.Forms.Button
	''' <summary>
	''' Each text box value is a string; any code that calculates with it must first convert it to a
	''' number and handle text that cannot be converted.
	''' </summary>
	Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
	Friend WithEvents LabelL As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
	Friend WithEvents mnuJIS As System.Windows.Forms.MenuItem
	Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents txtDatf23 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf22 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf21 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf20 As System.Windows.Forms.TextBox
	''' <summary>
	''' A combo box exposes its choice through SelectedIndex, which is -1 when nothing is selected.
	''' </summary>
	Friend WithEvents cboShape0 As System.Windows.Forms.ComboBox
	Friend WithEvents LabelLj2 As System.Windows.Forms.Label
	Friend WithEvents LabelLj1 As System.Windows.Forms.Label
	Friend WithEvents LabelML As System.Windows.Forms.Label
	Friend WithEvents LabelME As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
