' Declares the fields of a Windows Forms form: arrays for numeric input and result values, two
' scalar fields, and the controls laid out across the input tabs, the result tab and several
' result panels. The class is Partial, so these declarations merge with any other Partial
' declarations of frmBase at compile time, and every part shares these fields. The arrays are
' declared without bounds, so each one stays Nothing until it is sized with ReDim or assigned, and
' code that reads them must do that first. Controls declared WithEvents can have their events
' bound through Handles clauses.
Imports Microsoft.Win32

Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dim at class level makes this field Private. It starts as Nothing and holds no instance
    ''' until a frmBase0 is assigned to it.
    ''' </summary>
    Dim frmUpdate As frmBase0
    ''' <summary>
    ''' These Single and Integer arrays have no bounds yet, so indexing one before ReDim throws
    ''' NullReferenceException. ReDim without Preserve discards whatever the array held before.
    ''' </summary>
    Dim datf() As Single, dati1() As Integer, dati2() As Integer
    ''' <summary>
    ''' The comma in the parentheses makes each of these arrays rank 2, so a ReDim fixes both bounds
    ''' together. ReDim Preserve can change only the last dimension.
    ''' </summary>
    Dim resf(,) As Single, resi(,) As Integer
    ''' <summary>
    ''' These arrays also have no bounds, so the same rule applies: each is Nothing until it is
    ''' sized or assigned.
    ''' </summary>
    Dim ls() As Integer, kei_mat() As Integer
    ''' <summary>
    ''' title starts as Nothing, and pic_flag starts at 0 because that is the default for an Integer
    ''' field.
    ''' </summary>
    Dim title As String, pic_flag As Integer
    ''' <summary>
    ''' This array of Label references is separate from the individually named lblResf fields below.
    ''' Declaring it creates no labels, so its elements stay Nothing until they are filled.
    ''' </summary>
    Dim lblResf() As System.Windows.Forms.Label

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend exposes these controls to other code in the same assembly. WithEvents lets methods
    ''' declared with Handles on a field receive its events, and assigning a new object to such a
    ''' field moves those handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' The same dialog instances are reused, so settings such as FileName carry over from one
    ''' ShowDialog call to the next.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' TabResult and TabInp are separate tab controls, so selecting a result page does not change
    ''' which input page is selected.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents lblDatf8 As System.Windows.Forms.Label
    Friend WithEvents lblDatf9 As System.Windows.Forms.Label
    Friend WithEvents lblDatf10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents picShape As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive, so when these two share
    ''' one, checking either clears the other.
    ''' </summary>
    Friend WithEvents radPic0 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblDatf15 As System.Windows.Forms.Label
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf11 As System.Windows.Forms.Label
    Friend WithEvents lblDatf16 As System.Windows.Forms.Label
    Friend WithEvents txtDatf16 As System.Windows.Forms.TextBox
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' SelectedIndex is -1 when no item is selected, so code that reads these combo boxes must
    ''' handle that case.
    ''' </summary>
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboGamma As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' The PanelResult panels group the result labels. Setting a panel's Visible to False hides
    ''' every control inside it.
    ''' </summary>
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents PanelResult0 As System.Windows.Forms.Panel
    Friend WithEvents LabelBar1 As System.Windows.Forms.Label
    Friend WithEvents LabelQPA1 As System.Windows.Forms.Label
    Friend WithEvents LabelQPD1 As System.Windows.Forms.Label
    Friend WithEvents LabelTau1 As System.Windows.Forms.Label
    Friend WithEvents LabelQ1 As System.Windows.Forms.Label
    Friend WithEvents Labelat1 As System.Windows.Forms.Label
    Friend WithEvents LabelM1 As System.Windows.Forms.Label
    Friend WithEvents LabelSmin1 As System.Windows.Forms.Label
    Friend WithEvents LabelSmax1 As System.Windows.Forms.Label
    Friend WithEvents Labele1 As System.Windows.Forms.Label
    Friend WithEvents LabelN1 As System.Windows.Forms.Label
    Friend WithEvents LabelN As System.Windows.Forms.Label
    Friend WithEvents PanelResult3 As System.Windows.Forms.Panel
    Friend WithEvents LabelBar2 As System.Windows.Forms.Label
    Friend WithEvents LabelQPA2 As System.Windows.Forms.Label
    Friend WithEvents LabelQPD2 As System.Windows.Forms.Label
    Friend WithEvents LabelTau2 As System.Windows.Forms.Label
    Friend WithEvents LabelQ2 As System.Windows.Forms.Label
    Friend WithEvents Labelat2 As System.Windows.Forms.Label
    Friend WithEvents LabelM2 As System.Windows.Forms.Label
    Friend WithEvents LabelSmin2 As System.Windows.Forms.Label
    Friend WithEvents LabelSmax2 As System.Windows.Forms.Label
    Friend WithEvents Labele2 As System.Windows.Forms.Label
    Friend WithEvents LabelN2 As System.Windows.Forms.Label
    Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents PanelResult4 As System.Windows.Forms.Panel
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf28 As System.Windows.Forms.Label
    Friend WithEvents lblResf29 As System.Windows.Forms.Label
    Friend WithEvents lblResf30 As System.Windows.Forms.Label
    Friend WithEvents lblResf31 As System.Windows.Forms.Label
    Friend WithEvents lblResf32 As System.Windows.Forms.Label
    Friend WithEvents lblResf33 As System.Windows.Forms.Label
    Friend WithEvents lblResf34 As System.Windows.Forms.Label
    Friend WithEvents lblResf35 As System.Windows.Forms.Label
    Friend WithEvents lblResf36 As System.Windows.Forms.Label
    Friend WithEvents lblResf37 As System.Windows.Forms.Label
    Friend WithEvents lblResf38 As System.Windows.Forms.Label
    Friend WithEvents lblResf39 As System.Windows.Forms.Label
    Friend WithEvents PanelResult5 As System.Windows.Forms.Panel
    Friend WithEvents lblResf40 As System.Windows.Forms.Label
    Friend WithEvents lblResf41 As System.Windows.Forms.Label
    Friend WithEvents lblResf42 As System.Windows.Forms.Label
    Friend WithEvents lblResf43 As System.Windows.Forms.Label
    Friend WithEvents lblResf44 As System.Windows.Forms.Label
    Friend WithEvents lblResf45 As System.Windows.Forms.Label
    Friend WithEvents lblResf46 As System.Windows.Forms.Label
    Friend WithEvents lblResf47 As System.Windows.Forms.Label
    Friend WithEvents lblResf48 As System.Windows.Forms.Label
    Friend WithEvents lblResf49 As System.Windows.Forms.Label
    Friend WithEvents lblResf50 As System.Windows.Forms.Label
    Friend WithEvents lblResf51 As System.Windows.Forms.Label
    Friend WithEvents lblResf52 As System.Windows.Forms.Label
    ''' <summary>
    ''' Images are read from an ImageList by index or key, and an index out of range throws.
    ''' </summary>
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A PictureBox shows whatever Image is assigned to it and stays blank while Image is Nothing.
    ''' </summary>
    Friend WithEvents picDirX1 As System.Windows.Forms.PictureBox
    Friend WithEvents picDirY1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelResult1 As System.Windows.Forms.Label
    Friend WithEvents LabelResult2 As System.Windows.Forms.Label
End Class
