Option Strict Off
Option Explicit On
Partial Public Class frmCmq00
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Nothing until assigned. VB's = operator treats Nothing as equal to "", but calling a
    ''' String method on it throws NullReferenceException. cur_title behaves the same way.
    ''' </summary>
    Dim title As String
    ''' <summary>
    ''' Handles clauses in other parts of this partial class bind to WithEvents fields by name.
    ''' Renaming a field breaks those clauses at compile time. Assigning a different control to
    ''' the field moves the handlers to the new control.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' ImgTool21 keeps its own images and ImageSize, apart from ImgTool1. A ToolBarButton's
    ''' ImageIndex points into the ImageList assigned to its ToolBar, so inserting or removing an
    ''' image in that list changes which picture every later-indexed button shows.
    ''' </summary>
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' The five label and LinkLabel pairs numbered 0 to 4 are separate fields, not an array. Code
    ''' that treats them as a set must name each one or look them up by Name.
    ''' </summary>
    Friend WithEvents lblName0 As System.Windows.Forms.Label
    Friend WithEvents LinkName0 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName1 As System.Windows.Forms.Label
    Friend WithEvents LinkName1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName2 As System.Windows.Forms.Label
    Friend WithEvents LinkName2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName3 As System.Windows.Forms.Label
    Friend WithEvents LinkName3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName4 As System.Windows.Forms.Label
    Friend WithEvents LinkName4 As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Dim cur_title As String
    ''' <summary>
    ''' This stays Nothing until assigned. Components added to the container are disposed together
    ''' when the container itself is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A ToolTip is a component, not a control. Text is attached to each control through
    ''' SetToolTip, so one instance can serve the whole form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A MainMenu appears on the form only while it is assigned to the form's Menu property. Items
    ''' nest through each MenuItem's MenuItems collection.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' A MenuItem that has subitems raises Popup just before its list opens. That is the point
    ''' where subitems can be enabled or disabled to match the current state.
    ''' </summary>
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
    ''' Each ToolBar raises its own ButtonClick, so ToolBar1 and ToolBar2 need separate handlers or
    ''' one handler listing both.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolBarButton raises no click event of its own. A press arrives as ButtonClick on the
    ''' owning ToolBar with the button in e.Button, so code tells buttons apart by comparing
    ''' e.Button against these fields.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' SelectedIndex is -1 when no item is selected. Reading SelectedItem in that state gives
    ''' Nothing.
    ''' </summary>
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
    ''' <summary>
    ''' Changing SelectedIndex or SelectedTab switches the visible page. Controls on pages that have
    ''' never been shown may not have their handles created yet.
    ''' </summary>
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents LinkCmqShow As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' With AutoCheck on, checking one RadioButton clears only its siblings under the same parent
    ''' container.
    ''' </summary>
    Friend WithEvents radDati10 As System.Windows.Forms.RadioButton
    Friend WithEvents radDati11 As System.Windows.Forms.RadioButton
    Friend WithEvents lblInp10_0 As System.Windows.Forms.Label
    Friend WithEvents picCmq0 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Text is a String and is "" for an empty box. Under Option Strict Off, assigning it straight
    ''' to a numeric variable converts implicitly and throws InvalidCastException for text such as
    ''' "" or "abc".
    ''' </summary>
    Friend WithEvents txtDatf0_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_4 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The group-4 fields mirror the group-3 fields one for one. A Handles clause naming a control
    ''' of one group does not cover its counterpart in the other.
    ''' </summary>
    Friend WithEvents PanelCmq4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Clicking the link text raises LinkClicked, which carries the clicked Link in its event args.
    ''' </summary>
    Friend WithEvents LinkRedraw4 As System.Windows.Forms.LinkLabel
    Friend WithEvents radPic4_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic4_0 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' CheckedChanged fires when Checked is set from code as well as when the user clicks, so a
    ''' handler can run during initialization.
    ''' </summary>
    Friend WithEvents chkDati24 As System.Windows.Forms.CheckBox
    Friend WithEvents cboCmqNum4 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Declaration order of these labels has no effect on layout. Tab and z-order follow the order
    ''' in which controls are added to their parent.
    ''' </summary>
    Friend WithEvents lblInp24_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp24_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp24_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp24_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp24_0 As System.Windows.Forms.Label
    Friend WithEvents lblInp14_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp14_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp14_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp14_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp14_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' An Image assigned to a PictureBox is redrawn on every repaint, whereas drawing done through
    ''' CreateGraphics is lost as soon as the box repaints.
    ''' </summary>
    Friend WithEvents picCmq4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDatf4_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4_4 As System.Windows.Forms.TextBox
    Friend WithEvents PanelCmq3 As System.Windows.Forms.Panel
    Friend WithEvents LinkRedraw3 As System.Windows.Forms.LinkLabel
    Friend WithEvents radPic3_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic3_0 As System.Windows.Forms.RadioButton
    Friend WithEvents chkDati23 As System.Windows.Forms.CheckBox
    Friend WithEvents cboCmqNum3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInp23_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp23_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp23_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp23_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp23_0 As System.Windows.Forms.Label
    Friend WithEvents lblInp13_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp13_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp13_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp13_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp13_0 As System.Windows.Forms.Label
    Friend WithEvents picCmq3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDatf3_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3_4 As System.Windows.Forms.TextBox
    Friend WithEvents ImageListCmq As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Print raises PrintPage again and again while the handler leaves e.HasMorePages True. Any
    ''' position carried from one page to the next must live in fields, not in locals of the
    ''' handler.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Once its Document property is set, PrintDialog edits that PrintDocument's PrinterSettings
    ''' directly.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This is a separate instance from OpenFileDialog1, so a Filter or FileName set on one is
    ''' not seen by the other between ShowDialog calls.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This is a separate instance from SaveFileDialog1, so each keeps its own Filter and
    ''' FileName between ShowDialog calls.
    ''' </summary>
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A MenuItem with Enabled or Visible set to False raises no Click.
    ''' </summary>
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
End Class
