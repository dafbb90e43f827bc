Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports CalcInterface
Imports C1.C1Zip
Imports System.Xml.Serialization

Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dat_c0 and cur_title are Nothing until assigned, so member calls on them before the first
    ''' assignment throw.
    ''' </summary>
    Dim dat_c0 As String        '文字 0次元

    ''' <summary>
    ''' frm_load is an instance field rather than a Shared one, so a second open copy of frmBeam_r0
    ''' starts again at 0 and never sees the first copy's value.
    ''' </summary>
    Dim frm_load As Integer     '0
    ''' <summary>
    ''' stage, span, target_pos and target_type start at 0 when the form is constructed.
    ''' </summary>
    Dim stage As Integer
    ''' <summary>
    ''' An Integer can never be Nothing, so a "nothing chosen yet" state for span, target_pos or
    ''' target_type can only be a number, and the starting 0 cannot be told apart from a real 0.
    ''' </summary>
    Dim span As Integer         'スパン指定
    Dim target_pos As Integer   '大ターゲットの指定（今のところ通芯のみ）
    Dim target_type As Integer  '大ターゲットのタイプ

    ''' <summary>
    ''' Friend makes these fields reachable from anywhere in the assembly. Because they are
    ''' WithEvents, assigning a new object to one moves every Handles handler from the old instance
    ''' to the new one. Assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' An ImageList addresses its images by a zero-based index. Removing or reordering images in
    ''' ImgTool1, ImgTool21 or ImgStage shifts the index that every user of that list refers to.
    ''' </summary>
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents ImgStage As System.Windows.Forms.ImageList
    ''' <summary>
    ''' The order in which the lblName and LinkName pairs are declared (0, 2, 1, 4, 3) has no effect
    ''' on layout or tab order. Those come from each control's Location and TabIndex.
    ''' </summary>
    Friend WithEvents lblName0 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel reports a press on its link through LinkClicked, whose arguments carry the Link
    ''' that was hit. A handler attached only to Click still runs when the label is clicked outside
    ''' the link text.
    ''' </summary>
    Friend WithEvents LinkName0 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName2 As System.Windows.Forms.Label
    Friend WithEvents LinkName2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName1 As System.Windows.Forms.Label
    Friend WithEvents LinkName1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName4 As System.Windows.Forms.Label
    Friend WithEvents LinkName4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName3 As System.Windows.Forms.Label
    Friend WithEvents LinkName3 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' GroupBox3 is a container. Setting its Enabled to False also disables every control inside
    ''' it, whatever each child's own Enabled value is.
    ''' </summary>
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Assigning Checked in code raises CheckedChanged just as a mouse click does. Handlers on
    ''' chkSection, chkAlpha, chkMc and chkQcr therefore also run while values are being loaded into
    ''' the form.
    ''' </summary>
    Friend WithEvents chkSection As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlpha As System.Windows.Forms.CheckBox
    Friend WithEvents chkMc As System.Windows.Forms.CheckBox
    Friend WithEvents chkQcr As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtDatiSt0 and txtDatiSt1 are NumericUpDown controls too, so the same Minimum to Maximum
    ''' rule applies to any value assigned to them.
    ''' </summary>
    Friend WithEvents txtDatiSt1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown's Value is a Decimal. Storing it in an Integer needs a conversion, and CInt
    ''' rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Friend WithEvents txtDatiSt0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' With nothing selected, a ComboBox's SelectedIndex is -1, and reading Items(SelectedIndex)
    ''' then throws ArgumentOutOfRangeException. Check for -1 before indexing cboBar2 or any other
    ''' combo here.
    ''' </summary>
    Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' If a ComboBox's DropDownStyle is DropDown, the user can type text that is not in Items. Text
    ''' can then hold a value while SelectedIndex stays -1.
    ''' </summary>
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting SelectedIndex from code raises SelectedIndexChanged just as a user's pick does.
    ''' Assigning the index it already has raises nothing.
    ''' </summary>
    Friend WithEvents cboCenter As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboLoad As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents chkMomentCurve As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When a MenuItem has child items, it raises Popup just before showing them. That is the point
    ''' where the children's Enabled or Checked state can be refreshed.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

    Dim cur_title As String     '表示用タイトル

    ''' <summary>
    ''' Disposing this container disposes every component that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' One ToolTip serves all controls on the form. Each control's text is registered with
    ''' SetToolTip, and a control that was never registered shows no tip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A MainMenu appears only after it is assigned to the form's Menu property. Its items raise
    ''' Click both for mouse picks and for their Shortcut keys.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem whose Text is a single hyphen is drawn as a separator line instead of a
    ''' selectable item.
    ''' </summary>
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
    ''' ToolBarButton has no Click event of its own. Presses on btnOpen, btnSave, btnPrint,
    ''' btnPreview, btnAdd, btnBefore and btnNext arrive through ToolBar.ButtonClick, with the
    ''' pressed button in the event arguments, so they are told apart there.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    ''' <summary>
    ''' While a Panel is hidden, the Visible property of each child also reads False, even though
    ''' the child's own setting is kept and returns when the panel is shown again.
    ''' </summary>
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolBarButton with Enabled set to False raises no ButtonClick on its ToolBar. Disabling
    ''' the button is enough to block that action from the toolbar, though a matching menu item
    ''' keeps working.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each dialog instance keeps its own Filter and FileName between calls. The two open dialogs
    ''' and the two save dialogs therefore remember their last file independently.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' SaveFileDialog1 asks before replacing an existing file while OverwritePrompt is True, which
    ''' is its default. FileName is meaningful only when ShowDialog returned DialogResult.OK.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuErase As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBefore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNext As System.Windows.Forms.MenuItem
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' ToolBar1 and ToolBar2 raise separate ButtonClick events. A button press is reported only by
    ''' the toolbar that owns the button, so a handler must be attached to the right one.
    ''' </summary>
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ImageListCmq.Images(i) with i outside 0 to Images.Count - 1 throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents ImageListCmq As System.Windows.Forms.ImageList
    ''' <summary>
    ''' TabStage.SelectedIndex is -1 only when the control has no pages. Setting TabPage.Visible
    ''' does not hide a tab's header, so hiding a stage means removing its page from TabPages and
    ''' adding it back later.
    ''' </summary>
    Friend WithEvents TabStage As System.Windows.Forms.TabControl
    Friend WithEvents TabStage0 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' TabBase is its own TabControl. Its SelectedIndex and SelectedIndexChanged are independent of
    ''' TabStage's, even when one is placed inside a page of the other.
    ''' </summary>
    Friend WithEvents TabBase As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents cboCanti As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LabelPhi As System.Windows.Forms.Label
    Friend WithEvents LabelD As System.Windows.Forms.Label
    Friend WithEvents LabelB As System.Windows.Forms.Label
    Friend WithEvents LabelL As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' DataGridBase and DataGridRes are the DataGrid control, not DataGridView. Column layout goes
    ''' through TableStyles and GridColumnStyles.
    ''' </summary>
    Friend WithEvents DataGridBase As System.Windows.Forms.DataGrid
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String. CDbl throws InvalidCastException on text that is not a
    ''' number, while Val reads only the leading digits, so Val("12a") gives 12.
    ''' </summary>
    Friend WithEvents txtAxis10 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis9 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis8 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis7 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis6 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis5 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAxis1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtAxis0 through txtAxis10 are eleven separate fields, not an array. Looping over them needs
    ''' an array built by hand or a lookup by name through Controls.Find.
    ''' </summary>
    Friend WithEvents txtAxis0 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSpan As System.Windows.Forms.ComboBox
    Friend WithEvents lblCanti As System.Windows.Forms.Label
    Friend WithEvents cboStat As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TextChanged fires on every keystroke and on each assignment to Text from code. Work placed
    ''' in that handler for txtFc runs at both times.
    ''' </summary>
    Friend WithEvents txtFc As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtKaburi As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cboBarMat2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cboBarMat1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents chkCon As System.Windows.Forms.CheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Clicking a LinkLabel does not set LinkVisited. The visited colour appears only when code
    ''' sets that property.
    ''' </summary>
    Friend WithEvents LinkDefault As System.Windows.Forms.LinkLabel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTawami As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboM0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtDatf00 to txtDatf03 are four independent boxes. Nothing in their types links each box to
    ''' lblDatf00 to lblDatf03, so the pairing rests only on the matching suffix.
    ''' </summary>
    Friend WithEvents txtDatf03 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf02 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf01 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf00 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf02 As System.Windows.Forms.Label
    Friend WithEvents lblDatf01 As System.Windows.Forms.Label
    Friend WithEvents lblDatf03 As System.Windows.Forms.Label
    Friend WithEvents lblDatf00 As System.Windows.Forms.Label
    Friend WithEvents cboMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabStage1 As System.Windows.Forms.TabPage
    Friend WithEvents LinkCmqShow As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpan As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Radio buttons with AutoCheck on are mutually exclusive only among siblings of the same
    ''' parent container. Moving radPic0_0 to another container changes which buttons it turns off.
    ''' </summary>
    Friend WithEvents radPic0_0 As System.Windows.Forms.RadioButton
    Friend WithEvents chkDati20 As System.Windows.Forms.CheckBox
    Friend WithEvents cboCmqNum0 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The lblInp labels come in groups of five, _0 to _4, under the prefixes lblInp1 and lblInp2.
    ''' Declared sets exist only for indexes 0, 3 and 4.
    ''' </summary>
    Friend WithEvents lblInp20_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_0 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' Anything drawn on a PictureBox through CreateGraphics is lost at the next repaint. Only
    ''' drawing done in Paint, or placed in its Image, persists, and replacing Image does not
    ''' dispose the previous bitmap.
    ''' </summary>
    Friend WithEvents picCmq0 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' txtDatf0_0 to txtDatf0_4 match the five lblInp10_ and lblInp20_ labels by their last digit.
    ''' </summary>
    Friend WithEvents txtDatf0_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_4 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The index-4 controls mirror the index-3 controls that follow, member for member. The index-0
    ''' set has no PanelCmq, no LinkRedraw and no second radio button, so code written for indexes 3
    ''' and 4 cannot be reused for index 0 unchanged.
    ''' </summary>
    Friend WithEvents PanelCmq4 As System.Windows.Forms.Panel
    Friend WithEvents LinkRedraw4 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' When the selection moves between two linked radio buttons, CheckedChanged fires twice: once
    ''' on the button turning off and once on the one turning on. Handlers should test Checked
    ''' before acting.
    ''' </summary>
    Friend WithEvents radPic4_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic4_0 As System.Windows.Forms.RadioButton
    Friend WithEvents chkDati24 As System.Windows.Forms.CheckBox
    Friend WithEvents cboCmqNum4 As System.Windows.Forms.ComboBox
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
    Friend WithEvents picCmq4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDatf4_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4_4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' PanelCmq3 opens the suffix-3 set, which has the same members as the suffix-4 set above.
    ''' </summary>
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
    Friend WithEvents TabStage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtDatc1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatc1 As System.Windows.Forms.Label
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents LinkCalc1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkCalc0 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelDL As System.Windows.Forms.Label
    Friend WithEvents LabelDeltaL As System.Windows.Forms.Label
    Friend WithEvents LabelDelta As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents LabelMDC As System.Windows.Forms.Label
    Friend WithEvents LabelMDL As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    ''' <summary>
    ''' A DataGridTableStyle applies only when its MappingName equals the name of the bound table or
    ''' list. A mismatch leaves DataGridRes showing default columns without any error.
    ''' </summary>
    Friend WithEvents DataGridRes As System.Windows.Forms.DataGrid
    Friend WithEvents PanelPos2 As System.Windows.Forms.Panel
    Friend WithEvents LinkBeforePos2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkNextPos2 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' If AutoSize is True, a Label grows with its Text and can overlap its neighbours. If it is
    ''' False, longer text such as a wide axis value is clipped.
    ''' </summary>
    Friend WithEvents lblAxis210 As System.Windows.Forms.Label
    Friend WithEvents lblAxis29 As System.Windows.Forms.Label

End Class
