Option Strict Off
Option Explicit On 

Imports C1.C1Zip
Imports C1.C1Pdf
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.Win32

Partial Public Class frmCol
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

#End Region


#Region "変数"
    ''' <summary>
    ''' Nothing until assigned. Concatenating Nothing with &amp; yields the other operand unchanged,
    ''' but calling title.Length or title.Trim on Nothing throws.
    ''' </summary>
    Dim title As String                                         'タイトル
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to whatever instance is currently stored in the field.
    ''' Assigning a different control moves the handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls that draw from an ImageList refer to its images by ImageIndex, so inserting,
    ''' removing or reordering images in either list changes the picture shown by every control that
    ''' uses an index into it.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' WithEvents fields declared here are handled by Handles clauses in any part of the partial
    ''' class frmCol, because all parts compile into one class. A field may therefore be declared in
    ''' one part and wired or initialized in another.
    ''' </summary>
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

#End Region

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' The designer adds non-control components such as ToolTip1 and the image lists to this
    ''' container, so they are disposed with it rather than through the Controls collection.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' One ToolTip component serves many controls. Each control's text is stored through
    ''' SetToolTip(control, text) and read back with GetToolTip, not held on the control itself, so
    ''' a control never passed to SetToolTip shows no tip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The numeric suffixes on the lblResf labels are what tell them apart. Declaration order has
    ''' no effect on layout or z-order, which follow the order controls are added to their parent's
    ''' Controls collection.
    ''' </summary>
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MainMenu is shown only while it is assigned to the form's Menu property. Its MenuItem
    ''' children raise Click when chosen, and an item with children also raises Popup just before
    ''' its submenu opens, which suits enabling or checking sub-items.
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
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ToolBar raises a single ButtonClick event for all of its buttons, and ToolBarButton itself
    ''' has no Click event. A handler tells buttons apart by comparing e.Button with fields such as
    ''' btnOpen or btnSave, which is why each button is kept in a field.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton.Pushed only stays down for buttons whose Style is ToggleButton. A plain push
    ''' button returns to its normal state after the click, so state kept across clicks must be
    ''' stored elsewhere.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file, and Cancel otherwise.
    ''' FileName keeps its previous value between calls on the same instance, so code should read it
    ''' only after an OK result.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A TabPage cannot be hidden through Visible or Hide. It has to be removed from TabPages and
    ''' inserted again to show it. SelectedIndex is -1 while the control holds no pages.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents LabelPos1 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Removing TabPageInp4 from its TabControl leaves the field and its child controls alive, so
    ''' values typed into its controls remain readable while it is off screen.
    ''' </summary>
    Friend WithEvents TabPageInp4 As System.Windows.Forms.TabPage
    Friend WithEvents LabelTanki As System.Windows.Forms.Label
    Friend WithEvents LabelPos2 As System.Windows.Forms.Label
    Friend WithEvents LabelPw As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents LabelMy As System.Windows.Forms.Label
    Friend WithEvents LabelMSR1 As System.Windows.Forms.Label
    Friend WithEvents LabelMLR As System.Windows.Forms.Label
    Friend WithEvents LabelKentei As System.Windows.Forms.Label
    Friend WithEvents LabelQS As System.Windows.Forms.Label
    Friend WithEvents LabelMS As System.Windows.Forms.Label
    Friend WithEvents LabelMSR2 As System.Windows.Forms.Label
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PrintDocument raises PrintPage once per page until e.HasMorePages is left False. Any
    ''' per-page counters must be reset before each Print or preview run, or the next run starts
    ''' part-way through.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Printer and page choices made in this dialog reach PrintDocument1 only if the dialog's
    ''' Document property refers to it, or if its PrinterSettings are copied across before printing.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no item is chosen. With DropDownStyle
    ''' set to DropDown the user can type free text, so Text may match no item at all.
    ''' </summary>
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Setting Value outside Minimum and Maximum throws ArgumentOutOfRangeException. Data loaded
    ''' from a file into this control needs to fit the configured range.
    ''' </summary>
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Value is a Decimal. CInt and implicit Integer conversion round half to even, so 2.5 becomes
    ''' 2 and 3.5 becomes 4, and fractional steps are not simply truncated.
    ''' </summary>
    Friend WithEvents txtDati3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' The link is acted on through the LinkClicked event, which reports the clicked Link in
    ''' e.Link. LinkVisited only changes the colour and does not happen by itself.
    ''' </summary>
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text is never Nothing and returns an empty string when blank. Under Option Strict Off an
    ''' implicit conversion to Double throws InvalidCastException for "" or "abc". Val stops at the
    ''' first non-numeric character instead, so Val("12a") is 12 and Val("") is 0.
    ''' </summary>
    Friend WithEvents txtKaburi As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' With AutoCheck, radio buttons clear each other only when they share the same parent control.
    ''' CheckedChanged fires on both the button being cleared and the one being set, so one switch
    ''' produces two events.
    ''' </summary>
    Friend WithEvents optFace1 As System.Windows.Forms.RadioButton
    Friend WithEvents optFace0 As System.Windows.Forms.RadioButton
    Friend WithEvents cboMem1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMM1 As System.Windows.Forms.Label
    Friend WithEvents LabelX13 As System.Windows.Forms.Label
    Friend WithEvents LabelX12 As System.Windows.Forms.Label
    Friend WithEvents LabelX11 As System.Windows.Forms.Label
    ''' <summary>
    ''' These text boxes are told apart only by their numeric suffix. Their contents are strings
    ''' until converted, which brings the same empty-text and non-numeric conversion cases as the
    ''' other text boxes.
    ''' </summary>
    Friend WithEvents txtDatf27 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf26 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf25 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf24 As System.Windows.Forms.TextBox
    Friend WithEvents LabelSize1 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndexChanged fires when code assigns SelectedIndex or SelectedItem as well as when
    ''' the user picks an item. Filling the combo while loading a file can therefore trigger its
    ''' handler before the other controls hold their loaded values.
    ''' </summary>
    Friend WithEvents cboShape1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelShape1 As System.Windows.Forms.Label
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
    Friend WithEvents LabelShape0 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Assigning Text on a DropDownList-style combo selects a matching item only if one exists.
    ''' Otherwise the selection is left unchanged, so loaded names not in Items are silently not
    ''' selected.
    ''' </summary>
    Friend WithEvents cboSteelMat0 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSvf12 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged is raised when code sets Checked as well as on a user click. It is not raised
    ''' when the value set equals the current one, so setting True twice gives one event.
    ''' </summary>
    Friend WithEvents chkWeb As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Leaving txtQs0 blank gives an empty Text string. Any code converting it needs to treat that
    ''' case, because the empty string does not convert to a number under implicit conversion.
    ''' </summary>
    Friend WithEvents txtQs0 As System.Windows.Forms.TextBox
    Friend WithEvents LabelQSR_S As System.Windows.Forms.Label
    Friend WithEvents LabelQLR_S As System.Windows.Forms.Label
    Friend WithEvents LabelQSR_RC As System.Windows.Forms.Label
    Friend WithEvents LabelsM0 As System.Windows.Forms.Label
    ''' <summary>
    ''' For a two-state check box, Checked is True exactly when CheckState is Checked. Only with
    ''' ThreeState enabled can CheckState be Indeterminate while Checked still reads True.
    ''' </summary>
    Friend WithEvents chkCon As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Text boxes with higher suffixes are declared here in descending order. As with the other
    ''' numbered fields, only the names carry the numbering, and nothing enforces that the numbers
    ''' are contiguous.
    ''' </summary>
    Friend WithEvents txtDatf114 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf113 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf112 As System.Windows.Forms.TextBox
#End Region
End Class
