Option Strict Off
Option Explicit On 
Partial Public Class frmBeam_n
	Inherits System.Windows.Forms.Form
	'UPGRADE_NOTE: datf1 ‚Í•ÏŠ·‚³‚ê‚Ü‚¹‚ñ‚Å‚µ‚½ : ‚Ü‚½‚Í 1 ‚Â–Ú‚Ì‹ó‚Å‚È‚¢ 0 ‚Ìˆø”‚Ì“®“IƒTƒCƒY ”z—ñ (datf1(0)) ‚ªŽõ–½‚ª²‚³‚ê‚Ü‚µ‚½B
	Private title As String               '–â‘è–¼
#Region "Windows Form ƒfƒUƒCƒi‚Å¶¬‚³‚ê‚½ƒR[ƒh "
    ''' <summary>
    ''' WithEvents fields rebind their Handles clauses whenever the field is reassigned, so
    ''' replacing a control instance keeps its handlers attached.
    ''' </summary>
    Friend WithEvents ImgTool1 As ImageList
    ''' <summary>
    ''' ImageList used by a ToolBar supplies button pictures by index through each ToolBarButton's
    ''' ImageIndex, so reordering its images changes which picture each button shows.
    ''' </summary>
    Friend WithEvents ImgTool2 As ImageList
    ''' <summary>
    ''' CheckedChanged fires whenever Checked changes, including when code sets it, so any handler
    ''' also runs while values are being loaded into the form.
    ''' </summary>
    Friend WithEvents chkScallop As CheckBox
    Friend WithEvents MenuItem2 As MenuItem
    Friend WithEvents mnuOpenZip As MenuItem
    Friend WithEvents mnuSaveZip As MenuItem
    Friend WithEvents mnuSaveMat As MenuItem
#End Region

    ''' <summary>
    ''' One ToolTip component serves many controls; each control's text is registered on it with
    ''' SetToolTip rather than stored on the control.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    ''' <summary>
    ''' The menu appears only once it is assigned to the form's Menu property; the MenuItem fields
    ''' are its entries, nested through each item's MenuItems collection.
    ''' </summary>
    Friend WithEvents MainMenu1 As MainMenu
	''' <summary>
	''' Nothing unless designer code creates it. Components added to it are disposed together with
	''' it.
	''' </summary>
	Private components As System.ComponentModel.IContainer
    Friend WithEvents mnuFile As MenuItem
    Friend WithEvents mnuNew As MenuItem
    Friend WithEvents mnuOpen As MenuItem
    Friend WithEvents mnuName As MenuItem
    Friend WithEvents mnuSave As MenuItem
    Friend WithEvents MenuItem6 As MenuItem
    Friend WithEvents MenuItem8 As MenuItem
    Friend WithEvents mnuPrnset As MenuItem
    Friend WithEvents mnuPrint As MenuItem
    Friend WithEvents mnuDataPrint As MenuItem
    Friend WithEvents mnuPreview As MenuItem
    Friend WithEvents MenuItem13 As MenuItem
    Friend WithEvents mnuEnd As MenuItem
    Friend WithEvents mnuEdit As MenuItem
    Friend WithEvents mnuCopy1 As MenuItem
    Friend WithEvents mnuCopy2 As MenuItem
    Friend WithEvents mnuSort As MenuItem
    Friend WithEvents mnuDelete As MenuItem
    Friend WithEvents MenuItem7 As MenuItem
    Friend WithEvents mnuUpdate As MenuItem
    Friend WithEvents mnuRun As MenuItem
    Friend WithEvents mnuCalc As MenuItem
    Friend WithEvents mnuWrite As MenuItem
    Friend WithEvents mnuHelp As MenuItem
    Friend WithEvents mnuContents As MenuItem
    Friend WithEvents mnuSearch As MenuItem
    ''' <summary>
    ''' A ToolBar raises a single ButtonClick event for all its buttons, with the pressed button
    ''' passed in e.Button.
    ''' </summary>
    Friend WithEvents ToolBar1 As ToolBar
    Friend WithEvents PanelTool1 As Panel
    Friend WithEvents ToolBar2 As ToolBar
    Friend WithEvents PanelTool2 As Panel
    Friend WithEvents PanelTool3 As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblData As Label
    Friend WithEvents lblCount As Label
    ''' <summary>
    ''' ToolBarButton raises no events of its own, so handlers tell buttons apart by comparing
    ''' e.Button from ToolBar.ButtonClick against these fields.
    ''' </summary>
    Friend WithEvents btnOpen As ToolBarButton
    Friend WithEvents btnSave As ToolBarButton
    Friend WithEvents btnPrint As ToolBarButton
    Friend WithEvents btnPreview As ToolBarButton
    Friend WithEvents btnCopy As ToolBarButton
    Friend WithEvents btnWrite As ToolBarButton
    Friend WithEvents btnUpdate As ToolBarButton
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a choice, and only then does
    ''' FileName hold a selected path.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    ''' <summary>
    ''' SelectedIndexChanged on a TabControl fires on both user and programmatic tab changes.
    ''' </summary>
    Friend WithEvents TabResult As TabControl
    Friend WithEvents TabInp As TabControl
    Friend WithEvents TabPageResult As TabPage
    Friend WithEvents TabPageInp1 As TabPage
	Friend WithEvents btnCalc As Button
    ''' <summary>
    ''' Text is always a String; under Option Strict Off, assigning it to a numeric variable
    ''' converts implicitly and throws InvalidCastException when the text is not a number, including
    ''' empty text.
    ''' </summary>
    Friend WithEvents txtDatf10 As TextBox
    Friend WithEvents txtDatf11 As TextBox
    Friend WithEvents LabelL As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    ''' <summary>
    ''' SelectedIndex is -1 while no entry is selected, so code reading SelectedItem must allow for
    ''' Nothing.
    ''' </summary>
    Friend WithEvents cboBolt As ComboBox
	Friend WithEvents TabPageInp2 As TabPage
    Friend WithEvents mnuTool As MenuItem
    Friend WithEvents mnuJIS As MenuItem
    Friend WithEvents txtDatf13 As TextBox
    Friend WithEvents txtDatf12 As TextBox
    Friend WithEvents txtDatf14 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents txtDatf23 As TextBox
    Friend WithEvents txtDatf22 As TextBox
    Friend WithEvents txtDatf21 As TextBox
    Friend WithEvents txtDatf20 As TextBox
    ''' <summary>
    ''' Labels give the user no way to edit, so results written here can only be changed by code.
    ''' </summary>
    Friend WithEvents lblResf4 As Label
    Friend WithEvents lblResf2 As Label
    Friend WithEvents lblResf1 As Label
    Friend WithEvents lblResf0 As Label
    Friend WithEvents LabelPos4 As Label
    Friend WithEvents LabelPos5 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents PanelResult2 As Panel
    Friend WithEvents Label29 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents lblResf26 As Label
    Friend WithEvents lblResf27 As Label
    ''' <summary>
    ''' Same naming ambiguity as txtDatf211: the digits after txtDatf do not separate into
    ''' fixed-width indices.
    ''' </summary>
    Friend WithEvents txtDatf112 As TextBox
    Friend WithEvents txtDatf111 As TextBox
    Friend WithEvents txtDatf110 As TextBox
    Friend WithEvents txtDatf15 As TextBox
    Friend WithEvents txtDatf16 As TextBox
    Friend WithEvents txtDatf17 As TextBox
    Friend WithEvents txtDatf18 As TextBox
    Friend WithEvents txtDatf19 As TextBox
    ''' <summary>
    ''' SelectedIndexChanged also fires when code sets SelectedIndex or refills Items, so handlers
    ''' for these two combos can run while the other is still being populated.
    ''' </summary>
    Friend WithEvents cboInpShape As ComboBox
    Friend WithEvents cboInpSize As ComboBox
    Friend WithEvents LabelBoltHole As Label
    Friend WithEvents LabelBolt As Label
    Friend WithEvents LabelBoltNum As Label
    Friend WithEvents LabelSvf12 As Label
    Friend WithEvents LabelSvf13 As Label
    Friend WithEvents LabelSteelMat1 As Label
    Friend WithEvents LabelSteelMat0 As Label
    Friend WithEvents LabelComment As Label
    Friend WithEvents LabelSvf16 As Label
    Friend WithEvents LabelQL As Label
    Friend WithEvents TabPageInp3 As TabPage
    ''' <summary>
    ''' Print raises PrintPage once per page and keeps calling it while the handler leaves
    ''' e.HasMorePages set to True.
    ''' </summary>
    Friend WithEvents PrintDocument1 As Drawing.Printing.PrintDocument
    ''' <summary>
    ''' When its Document is set, the printer chosen in this dialog is written into that document's
    ''' PrinterSettings.
    ''' </summary>
    Friend WithEvents PrintDialog1 As PrintDialog
    ''' <summary>
    ''' Each dialog instance keeps its own Filter and last FileName between uses, so separate
    ''' instances keep separate file types and folders apart.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As OpenFileDialog
    Friend WithEvents mnuExpXml As MenuItem
    Friend WithEvents mnuImpXml As MenuItem
    Friend WithEvents mnuImpText As MenuItem
    Friend WithEvents MenuItem1 As MenuItem
    Friend WithEvents OpenFileDialog3 As OpenFileDialog
    ''' <summary>
    ''' OverwritePrompt is True by default, so choosing an existing file asks for confirmation
    ''' before OK is returned.
    ''' </summary>
    Friend WithEvents SaveFileDialog2 As SaveFileDialog
    Friend WithEvents mnuNameOld As MenuItem
    Friend WithEvents mnuPdf As MenuItem
    Friend WithEvents mnuByText As MenuItem
    Friend WithEvents mnuByXml As MenuItem
End Class
