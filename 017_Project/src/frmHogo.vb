' Declares the state of a calculation form: zero-initialized Single and Integer arrays for inputs,
' coefficients and results; arrays of control slots so labels, text boxes and combo boxes can be
' reached by index; and the designer-held menu, toolbar, tab and input controls. On construction,
' the base Form constructor runs first, then the field initializers (including a new frmHogo0
' instance), then InitializeComponent. Dispose releases the components container only on an
' explicit dispose, and always passes on to the base form.
Partial Public Class frmHogo
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Created once for each frmHogo instance during construction, before InitializeComponent runs,
    ''' so it exists even if the form is never shown.
    ''' </summary>
    Private frmUpdate As New frmHogo0 '更新プルーフ

    '「梁公式(1) EMBED Equation.3」（梁関連）SRC/SRC7W10.frm からの転記 ================


    Dim datf1(15) As Single, datf2(1, 7) As Single, resf(55) As Single         '表計算用
    ''' <summary>
    ''' Four coefficients, indices 0 to 3.
    ''' </summary>
    Dim keisu(3) As Single                                                    '表計算サブ用
    ''' <summary>
    ''' 15 integer inputs and 12 integer results, all zero until assigned.
    ''' </summary>
    Dim dati(14) As Integer, resi(11) As Integer
    ''' <summary>
    ''' Allocated with 4 empty slots; each is Nothing until a Label is assigned, so reading a member
    ''' through an unfilled slot throws NullReferenceException.
    ''' </summary>
    Dim lblResf(3) As Label
    Dim txtDatf1(15) As TextBox
    ''' <summary>
    ''' 2 by 4 slots, half the 8 columns per row of datf2, so a loop sized for datf2 cannot index
    ''' this array directly.
    ''' </summary>
    Dim txtDatf2(1, 3) As TextBox
    Dim txtSvf1(3) As TextBox

    ' 追加アイテムここから========================================================
    Dim cboShape(1) As ComboBox
    ''' <summary>
    ''' Two slots each; these arrays are separate from the designer fields cboShape0, cboMem0 and
    ''' cboMem1, and stay Nothing unless those controls are stored in them.
    ''' </summary>
    Dim cboMem(1) As ComboBox
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields; assigning a new object to a field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Two integers, the same length as cboShape, zero until set.
    ''' </summary>
    Dim shape(1) As Integer
    Dim title As String
    ' 追加アイテムここまで========================================================

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Field initializers, including frmUpdate and the array allocations, run between MyBase.New
    ''' and InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When disposing is False, as on the finalizer path, managed components are left alone and
    ''' only the base class is called.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Holds non-control components such as the tooltip and image lists, so one Dispose call
    ''' releases them all; it can be Nothing, hence the check above.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' MainMenu and MenuItem are the older Windows Forms menu classes; a menu is shown only once it
    ''' is assigned to the form's Menu property.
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
    ''' ToolBar reports clicks through its ButtonClick event, which passes the clicked ToolBarButton
    ''' in its arguments.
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
    ''' <summary>
    ''' ToolBarButton has no click event of its own, so handlers for these buttons must check the
    ''' button in the ToolBar's ButtonClick event.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ShowDialog returns a DialogResult; FileName holds a usable path only after it returns OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Each TabControl shows only its selected TabPage, but controls on the other pages still exist
    ''' and keep their values.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    ''' <summary>
    ''' These designer text boxes are distinct from the txtDatf1 and txtDatf2 arrays, whose slots
    ''' stay Nothing unless these controls are stored in them.
    ''' </summary>
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents LabelL As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJIS As System.Windows.Forms.MenuItem
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf23 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf22 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf21 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf20 As System.Windows.Forms.TextBox
    Friend WithEvents cboShape0 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelML As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboMem0 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMM0 As System.Windows.Forms.Label
    Friend WithEvents LabelX03 As System.Windows.Forms.Label
    Friend WithEvents LabelX02 As System.Windows.Forms.Label
    Friend WithEvents LabelX01 As System.Windows.Forms.Label
    Friend WithEvents LabelSize0 As System.Windows.Forms.Label
    Friend WithEvents LabelShape0 As System.Windows.Forms.Label
    Friend WithEvents cboMem1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMM1 As System.Windows.Forms.Label
    Friend WithEvents LabelX13 As System.Windows.Forms.Label
    Friend WithEvents LabelX12 As System.Windows.Forms.Label
    Friend WithEvents LabelX11 As System.Windows.Forms.Label
    Friend WithEvents txtDatf27 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf26 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf25 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf24 As System.Windows.Forms.TextBox
    Friend WithEvents LabelSize1 As System.Windows.Forms.Label
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Like the other WithEvents menu items, this raises Click only after InitializeComponent has
    ''' created it and set the field.
    ''' </summary>
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
End Class
