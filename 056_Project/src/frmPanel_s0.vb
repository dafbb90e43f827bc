' Holds the state and controls of a Windows Forms window. The state is fixed-size Single and
' Integer arrays, two title strings, and arrays of labels and text boxes. The controls are the
' designer-held menus, two toolbars with buttons, file, print and image components, and tab pages
' with input and result fields. The constructor runs InitializeComponent before any other setup.
' Dispose releases the components container only when disposing is True, then always hands off to
' the base Form. The imports let members use the C1 zip and PDF types, printing and OleDb types
' unqualified.
Imports C1.C1Zip
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.Data.OleDb


Partial Public Class frmPanel_s0
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' A VB array bound is the last index, so datf1 and resf hold 10 elements (0 to 9) and datf2
    ''' holds 20; the single As clause makes all three Single, each element starting at 0.
    ''' </summary>
    Dim datf1(9), datf2(19), resf(9) As Single
    ''' <summary>
    ''' With the same bound rule, dati has 10 Integer slots while opt and resi have 6 each (0 to 5).
    ''' </summary>
    Dim dati(9), opt(5), resi(5) As Integer
    Dim title As String
    ''' <summary>
    ''' Eight slots, 0 to 7, matching the eight fields lblResf0 through lblResf7; each element is
    ''' Nothing until a Label is stored in it.
    ''' </summary>
    Dim lblResf(7) As Label
    ''' <summary>
    ''' txtDatf1 has 4 slots (0 to 3) and txtDatf2 has 20 (0 to 19), all Nothing until assigned.
    ''' </summary>
    Dim txtDatf1(3), txtDatf2(19) As TextBox
    ''' <summary>
    ''' WithEvents lets methods bind to these fields' events with Handles clauses, and assigning a
    ''' new object to the field moves those bindings to it.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Separate from title; both strings start as Nothing, not an empty string.
    ''' </summary>
    Private cur_title As String
#Region " Windows Form Designer generated code "

    Public Sub New()
        ' MyBase.New must come first so the Form base is built before InitializeComponent touches
        ' inherited members.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; on the finalizer path managed
        ' objects may already be gone, so they are left alone.
        If disposing Then
            ' The container can be Nothing, and skipping it avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the base Form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' MainMenu and MenuItem are the older menu classes; each MenuItem raises its own Click event.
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
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolBar raises one ButtonClick event for all its buttons, passing the pressed
    ''' ToolBarButton in the event arguments, so handlers tell buttons apart by comparing against
    ''' these fields.
    ''' </summary>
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
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page until the handler sets HasMorePages to False,
    ''' and PrintDialog edits the printer settings it is given.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Button raises Click, which a Handles clause on this WithEvents field can receive.
    ''' </summary>
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupCol2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The Checked value of a CheckBox toggles on each click and raises CheckedChanged.
    ''' </summary>
    Friend WithEvents chkUp As System.Windows.Forms.CheckBox
    Friend WithEvents LabelS25 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared one by one rather than through the txtDatf2 array, so these controls can be named
    ''' separately in designer code.
    ''' </summary>
    Friend WithEvents txtDatf219 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf218 As System.Windows.Forms.TextBox
    Friend WithEvents chkSameCol As System.Windows.Forms.CheckBox
    Friend WithEvents LabelS24 As System.Windows.Forms.Label
    Friend WithEvents LabelS23 As System.Windows.Forms.Label
    Friend WithEvents LabelS22 As System.Windows.Forms.Label
    Friend WithEvents LabelS21 As System.Windows.Forms.Label
    Friend WithEvents LabelNL2 As System.Windows.Forms.Label
    Friend WithEvents LabelCol2 As System.Windows.Forms.Label
    Friend WithEvents LabelX23 As System.Windows.Forms.Label
    Friend WithEvents LabelX22 As System.Windows.Forms.Label
    Friend WithEvents LabelX21 As System.Windows.Forms.Label
    Friend WithEvents txtDatf217 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf216 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf215 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The last designer field; new controls added in the designer get declarations in this region.
    ''' </summary>
    Friend WithEvents LabelKN21 As System.Windows.Forms.Label
#End Region

End Class
