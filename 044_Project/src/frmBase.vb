' Declares the fields of the frmBase window, a Windows Forms form: two private working values,
' then the menus, toolbars, tab pages, input boxes, result labels, file dialogs and print
' components it shows. Each control is a Friend WithEvents field, so code anywhere in the same
' assembly can read it, and methods of this class can attach to its events through Handles clauses
' on these names. A field only declares a reference; it stays Nothing until an instance is
' assigned, so any access before then raises NullReferenceException. Option Explicit On requires
' every variable to be declared before use.
Option Explicit On 

Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A class-level Dim is Private, so it is visible anywhere inside frmBase but not outside it.
    ''' It holds Nothing until it is first assigned.
    ''' </summary>
    Dim title As String
    ''' <summary>
    ''' Also Private. An Integer field starts at 0, so any test on it before its first assignment
    ''' sees 0.
    ''' </summary>
    Dim pic_flag As Integer

    ''' <summary>
    ''' Friend makes the control reachable from any code in the assembly. WithEvents lets frmBase
    ''' methods bind with Handles; assigning a new instance to the field unhooks those handlers from
    ''' the old object and hooks them to the new one.
    ''' </summary>
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList holds images addressed by index or key. A control draws from it only after that
    ''' control's ImageList property is set to this list.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFuchaku As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' MenuItem belongs to the classic MainMenu model: Click fires when the item is chosen, and an
    ''' item whose Text is a single hyphen draws as a separator instead.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
#Region " Windows フォーム デザイナで生成されたコード "

    'この呼び出しは、Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' One ToolTip component serves many controls; the text for each control is attached with
    ''' SetToolTip, not through a property on the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The lblResf labels are numbered 0 through 35, 36 in all with no gaps, but are declared in no
    ''' numeric order, so neighbouring numbers can sit far apart in this list.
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
    ''' <summary>
    ''' A MainMenu appears on the form only once it is assigned to the form's Menu property.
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
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBar reports clicks through its ButtonClick event, and
    ''' ToolBarButtonClickEventArgs.Button names the button that was pressed.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The txtDatf boxes are numbered 0 through 18 with none missing, though out of order. A
    ''' TextBox exposes its content only as a String in Text, so numeric use needs a conversion that
    ''' fails on empty or non-numeric text unless guarded.
    ''' </summary>
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The lblDatf labels also run 0 through 18, so their numbers match the txtDatf numbers one for
    ''' one.
    ''' </summary>
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton has no Click event of its own, so these fields can only be recognised by
    ''' comparing them with e.Button in the owning ToolBar's ButtonClick handler.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms, and FileName is meaningful
    ''' only in that case. Two open and two save dialogs are declared, and each keeps its own Filter
    ''' and last FileName.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A TabControl shows one TabPage at a time, and SelectedIndex tells which. Controls on hidden
    ''' pages still exist and keep their values.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Unlike the toolbar buttons, a Button raises its own Click event and can be bound directly
    ''' with Handles btnCalc.Click.
    ''' </summary>
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents lblDatf8 As System.Windows.Forms.Label
    Friend WithEvents lblDatf9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox shows whatever Image is assigned to it; assigning a new Image does not dispose
    ''' the previous one.
    ''' </summary>
    Friend WithEvents picShape As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' RadioButtons with AutoCheck clear each other only when they share a parent container.
    ''' CheckedChanged fires on both the button turned off and the one turned on, so a shared
    ''' handler runs twice per switch.
    ''' </summary>
    Friend WithEvents radPic0 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblDatf15 As System.Windows.Forms.Label
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf11 As System.Windows.Forms.Label
    Friend WithEvents lblDatf16 As System.Windows.Forms.Label
    Friend WithEvents txtDatf16 As System.Windows.Forms.TextBox
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A LinkLabel raises LinkClicked when its link area is pressed, in addition to the ordinary
    ''' Click.
    ''' </summary>
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing when nothing is selected. In
    ''' DropDown style, Text can also hold typed text that is not in the list.
    ''' </summary>
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboGamma As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents PanelResult0 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Labels ending in 1 and in 2 form two parallel sets built on the same stems. LabelFa1 and
    ''' LabelFa2 further down join them.
    ''' </summary>
    Friend WithEvents LabelBar1 As System.Windows.Forms.Label
    Friend WithEvents LabelTau1 As System.Windows.Forms.Label
    Friend WithEvents LabelTauA1 As System.Windows.Forms.Label
    Friend WithEvents LabelQ1 As System.Windows.Forms.Label
    Friend WithEvents Labelat1 As System.Windows.Forms.Label
    Friend WithEvents LabelM1 As System.Windows.Forms.Label
    Friend WithEvents LabelSmin1 As System.Windows.Forms.Label
    Friend WithEvents LabelSmax1 As System.Windows.Forms.Label
    Friend WithEvents LabelN1 As System.Windows.Forms.Label
    Friend WithEvents LabelN As System.Windows.Forms.Label
    Friend WithEvents PanelResult3 As System.Windows.Forms.Panel
    Friend WithEvents LabelBar2 As System.Windows.Forms.Label
    Friend WithEvents LabelTau2 As System.Windows.Forms.Label
    Friend WithEvents LabelTauA2 As System.Windows.Forms.Label
    Friend WithEvents LabelQ2 As System.Windows.Forms.Label
    Friend WithEvents Labelat2 As System.Windows.Forms.Label
    Friend WithEvents LabelM2 As System.Windows.Forms.Label
    Friend WithEvents LabelSmin2 As System.Windows.Forms.Label
    Friend WithEvents LabelSmax2 As System.Windows.Forms.Label
    Friend WithEvents LabelN2 As System.Windows.Forms.Label
    ''' <summary>
    ''' PanelResult0 through PanelResult5 are six panels. Setting a Panel's Visible hides or shows
    ''' all of its child controls together.
    ''' </summary>
    Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
    Friend WithEvents PanelResult4 As System.Windows.Forms.Panel
    Friend WithEvents PanelResult5 As System.Windows.Forms.Panel
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents picDirX1 As System.Windows.Forms.PictureBox
    Friend WithEvents picDirY1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelResult1 As System.Windows.Forms.Label
    Friend WithEvents LabelResult2 As System.Windows.Forms.Label
    Friend WithEvents LabelDesign As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckBox gives a Boolean through Checked. When ThreeState is on, CheckState can be
    ''' Indeterminate while Checked still reads True.
    ''' </summary>
    Friend WithEvents chkXY As System.Windows.Forms.CheckBox
    Friend WithEvents chkWeight1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf12 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblDatf14 As System.Windows.Forms.Label
    Friend WithEvents lblDatf13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDatf14 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboXY As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkHook As System.Windows.Forms.CheckBox
    Friend WithEvents chkHenshin As System.Windows.Forms.CheckBox
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBar0 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Despite the txt prefix, txtDati0 and txtDati1 are NumericUpDown controls: their number comes
    ''' from Value as a Decimal, and setting Value outside Minimum to Maximum throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelWarning As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDatf17 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf18 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf17 As System.Windows.Forms.Label
    Friend WithEvents lblDatf18 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboPile As System.Windows.Forms.ComboBox
    Friend WithEvents lblDatf10 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents chkWeight2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf28 As System.Windows.Forms.Label
    Friend WithEvents lblResf29 As System.Windows.Forms.Label
    Friend WithEvents lblResf30 As System.Windows.Forms.Label
    Friend WithEvents lblResf31 As System.Windows.Forms.Label
    Friend WithEvents ImageListPile As System.Windows.Forms.ImageList
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page and keeps calling it while the handler sets
    ''' HasMorePages to True. Any page counter kept across calls has to be reset before each Print,
    ''' or a second job starts where the first one stopped.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' A PrintDialog edits the PrinterSettings of the PrintDocument assigned to its Document
    ''' property.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog

    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents LabelFa1 As System.Windows.Forms.Label
    Friend WithEvents LabelFa2 As System.Windows.Forms.Label
    Friend WithEvents lblResf32 As System.Windows.Forms.Label
    Friend WithEvents lblResf33 As System.Windows.Forms.Label
    Friend WithEvents lblResf34 As System.Windows.Forms.Label
    Friend WithEvents lblResf35 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Unlike the other fields, this one names MenuItem without its namespace, so it compiles only
    ''' where an import brings a MenuItem type into scope.
    ''' </summary>
    Friend WithEvents mnuPdf As MenuItem
#End Region

End Class
