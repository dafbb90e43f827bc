' Declares the state of a Windows Forms window. It holds unsized arrays of Single and Integer
' input values and a two-dimensional Single result array, arrays that hold labels, text boxes,
' numeric up-downs and combo boxes, and the menu, toolbar, file-dialog, printing and result-tab
' controls declared WithEvents for event binding. The imports bring in the ComponentOne zip and
' PDF libraries, printing and drawing types, and unqualified Math functions.
Imports C1.C1Zip
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing
Imports C1.C1Pdf

Partial Public Class frmCol0
    Inherits System.Windows.Forms.Form

#Region "Win Form Designer"

    ''' <summary>
    ''' Each array field here is declared without bounds, so it is Nothing until code sizes it with
    ''' ReDim or assigns an array, and indexing it before then throws a NullReferenceException.
    ''' </summary>
    Private datf1() As Single
    ''' <summary>
    ''' This is two-dimensional, as are resf and txtDatf2, so ReDim Preserve on it can change only
    ''' the last dimension.
    ''' </summary>
    Private datf2(,) As Single
    Private dati1() As Integer
    Private dati2() As Integer
    Private opt() As Integer
    Private resf(,) As Single
    Private ud() As Integer
    Private kei_mat() As Integer
    Private title As String
    ''' <summary>
    ''' These arrays hold references to controls, not copies, so reading an element's Text or Value
    ''' reads the live control on the form.
    ''' </summary>
    Private lblResf() As System.Windows.Forms.Label
    Private txtDatf() As System.Windows.Forms.TextBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so storing it in an Integer array needs a conversion, and
    ''' CInt rounds halves to the nearest even number.
    ''' </summary>
    Private txtDati() As System.Windows.Forms.NumericUpDown
    Private txtDatf2(,) As System.Windows.Forms.TextBox
    Private txtDatf3() As System.Windows.Forms.TextBox
    Private txtQs() As System.Windows.Forms.TextBox
    Private cboOpt() As System.Windows.Forms.ComboBox
    Private cboShape() As System.Windows.Forms.ComboBox
    Private cboMem() As System.Windows.Forms.ComboBox
    Private shape() As Integer
    ''' <summary>
    ''' With Friend WithEvents, methods can bind through a Handles clause, and assigning a different
    ''' control to such a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Private cur_title As String

    ''' <summary>
    ''' Disposing this container disposes every component that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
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
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ToolBarButton has no Click event of its own, so a press on btnOpen, btnSave or a similar
    ''' button arrives through the owning ToolBar's ButtonClick event, with the button passed in the
    ''' event arguments.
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
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Output is drawn in this document's PrintPage event, where setting HasMorePages to True
    ''' requests another page, and PrintDialog1 edits the settings of whichever document is assigned
    ''' to its Document property.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents LinkShowGraph As System.Windows.Forms.LinkLabel
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents LabelrNt As System.Windows.Forms.Label
    Friend WithEvents LabelrNc As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LabelMy As System.Windows.Forms.Label
    Friend WithEvents LabelsM0 As System.Windows.Forms.Label
    Friend WithEvents LabelPw As System.Windows.Forms.Label
    Friend WithEvents LabelQSR_S As System.Windows.Forms.Label
    ''' <summary>
    ''' These result labels are separate fields from the lblResf array and become elements of it
    ''' only if code stores them there.
    ''' </summary>
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
#End Region

End Class
