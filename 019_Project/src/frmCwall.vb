Option Strict Off
Option Explicit On
Imports System.Drawing

Partial Public Class frmCwall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is Nothing until something assigns it, so any code that uses it must handle the
    ''' unassigned case.
    ''' </summary>
    Dim frmUpdate As frmCwall0
    ''' <summary>
    ''' These arrays are declared without bounds, so each one stays Nothing until ReDim sizes it.
    ''' Reading or writing an element before then throws a NullReferenceException.
    ''' </summary>
    Dim datf() As Single
    ''' <summary>
    ''' As Integer, dati keeps only whole numbers. Under Option Strict Off, assigning a Single
    ''' rounds to the nearest even integer, so 2.5 becomes 2 and 3.5 becomes 4, rather than
    ''' truncating.
    ''' </summary>
    Dim dati() As Integer
    ''' <summary>
    ''' Single holds about seven significant digits, so a large result such as 123456789 is stored
    ''' as 123456792, and formatting it can show digits that were never computed.
    ''' </summary>
    Dim resf() As Single
    ''' <summary>
    ''' With Option Strict Off, assigning a numeric string such as "12" converts it implicitly,
    ''' while an empty or non-numeric string throws InvalidCastException at the assignment.
    ''' </summary>
    Dim kei_mat() As Integer
    ''' <summary>
    ''' This is Nothing until it is assigned. The &amp; operator and VB string comparisons treat
    ''' Nothing as an empty string, but instance calls such as .Length or .Trim throw.
    ''' </summary>
    Dim title As String
    ''' <summary>
    ''' This array is unsized, like the arrays above. The separate lblResf label fields become
    ''' reachable through it only once code sizes it and stores them in it.
    ''' </summary>
    Dim lblResf() As Label

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a new instance to one of
    ''' these fields moves its handlers to the new control and detaches them from the old one.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents mnuHiBar As System.Windows.Forms.MenuItem
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents ImageListEx As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Like every WithEvents control field here, this is Nothing until it is assigned, and any
    ''' member access before then throws NullReferenceException.
    ''' </summary>
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown exposes Value as Decimal, so storing it into an Integer array rounds it.
    ''' Setting Value outside Minimum..Maximum throws ArgumentOutOfRangeException; with Maximum 100,
    ''' setting 150 throws rather than clamping.
    ''' </summary>
    Friend WithEvents txtDati14 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' SelectedIndex is -1 while no item is selected, so using it directly as an array index in
    ''' that state throws IndexOutOfRangeException.
    ''' </summary>
    Friend WithEvents cboBar22 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDati15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents lblDati1 As System.Windows.Forms.Label
    Friend WithEvents lblDati0 As System.Windows.Forms.Label
    Friend WithEvents cboBar21 As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents cboBar20 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text is always a String, and converting it to Single under Option Strict Off uses the
    ''' current culture's decimal separator. An empty box throws InvalidCastException instead of
    ''' yielding zero.
    ''' </summary>
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Checked is a Boolean, and VB converts True to Integer as -1, not 1, so storing it in an
    ''' Integer array gives -1 or 0.
    ''' </summary>
    Friend WithEvents chkDati13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents cboWBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents lblWBar2 As System.Windows.Forms.Label
    Friend WithEvents txtDati11 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the previous image, so its resources
    ''' stay held until that image is disposed or collected.
    ''' </summary>
    Friend WithEvents PicEx1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPageInp4 As System.Windows.Forms.TabPage
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblDatf12 As System.Windows.Forms.Label
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkGamma As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A LinkLabel raises LinkClicked, not only Click, when its link area is activated, so handlers
    ''' bound by name must use the matching event.
    ''' </summary>
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkDati7 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDati9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblWBar1 As System.Windows.Forms.Label
    Friend WithEvents cboWBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkDati12 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf10 As System.Windows.Forms.Label
    Friend WithEvents lblDatf9 As System.Windows.Forms.Label
    Friend WithEvents lblDatf8 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents lblDatf11 As System.Windows.Forms.Label
    Friend WithEvents chkDati6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
#Region "Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Disposing this container disposes every component added to it, such as image lists and
    ''' dialogs, so components left outside it are not released with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolBar.ButtonClick reports the pressed button in e.Button, and handlers can tell these
    ''' buttons apart only by comparing that reference to these fields.
    ''' </summary>
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when a file was chosen. FileName keeps its previous
    ''' value after Cancel, so it should be read only after an OK result.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A Panel with AutoScroll off clips child controls placed beyond its bounds rather than
    ''' scrolling to them.
    ''' </summary>
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' SelectedIndex changes, and SelectedIndexChanged fires, whenever the user switches pages,
    ''' including through keyboard navigation.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A Button raises Click both on a mouse click and when the form's AcceptButton mechanism or
    ''' keyboard activation presses it.
    ''' </summary>
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintDocument.Print raises PrintPage repeatedly for as long as a handler leaves
    ''' e.HasMorePages True, so each handler call must track which page it is drawing.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' A PrintDialog writes the user's choices into the PrinterSettings of the Document assigned to
    ''' it, so that Document must be set before ShowDialog.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' This second open dialog keeps its own FileName, Filter and InitialDirectory, independent of
    ''' OpenFileDialog1, so settings on one do not carry over to the other.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A MenuItem raises Click when chosen, and a disabled item raises nothing, so toggling Enabled
    ''' also gates its handler.
    ''' </summary>
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' When OverwritePrompt is True, the default, SaveFileDialog asks before returning an existing
    ''' file, so a handler receives OK only after that confirmation.
    ''' </summary>
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' MenuItem Text may contain an ampersand mnemonic such as "&amp;File", which shows as an
    ''' underlined letter and is not part of the displayed caption.
    ''' </summary>
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
#End Region


End Class
