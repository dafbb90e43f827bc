
' Holds the field declarations and lifetime code of a Windows Forms window: the designer-declared
' menus, toolbars, tab pages, combo boxes, text boxes, result labels and print and file dialogs,
' plus private arrays for inputs and results. The constructor runs the base Form constructor and
' then InitializeComponent, and Dispose releases the components container before handing off to
' the base class. The Single and Integer arrays and the control arrays are class-level and
' private, so every partial part of frmBase_u shares the same instances. The control arrays start
' out holding Nothing in every slot and are filled by code, not by these declarations.
Partial Public Class frmBase_u
    Inherits System.Windows.Forms.Form
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList

#Region " Windows Form デザイナで生成されたコード "

    ''' <summary>
    ''' InitializeComponent must run before any other code touches a WithEvents control, because
    ''' until it runs each of those fields is still Nothing. Code that works with the controls
    ''' belongs after the call, as the designer comment says.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A true disposing means Dispose was called explicitly, so the managed components can be
        ' released. A false value comes from finalization, where only the base cleanup runs,
        ' because other managed objects may already have been finalized.
        If disposing Then
            ' The check avoids a NullReferenceException when the components container was never
            ' assigned.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is true or false, so the Form always gets to
        ' release its own window and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' These fields use the MainMenu and MenuItem classes rather than MenuStrip. WithEvents lets
    ''' any partial part attach a Click handler with a Handles clause on the field name.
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
#End Region

    ''' <summary>
    ''' Dim at class level means Private, so these arrays can be reached from every partial part of
    ''' frmBase_u but not from outside it. VB array bounds are upper indices, so this holds 20
    ''' values, indices 0 to 19. The arrays below likewise hold one more element than the number
    ''' shown.
    ''' </summary>
    Dim datf1(19) As Single ' constant
    ''' <summary>
    ''' dati1 and dati2 are Integer arrays, kept apart from the Single arrays datf1 and datf2.
    ''' Integer and floating-point inputs therefore live in separate arrays with their own indices.
    ''' </summary>
    Dim dati1(11) As Integer
    Dim datf2(7) As Single ' 変数
    Dim dati2(5) As Integer
    ''' <summary>
    ''' resf has more slots than lblResf, so result index and label index cannot match one to one
    ''' across the whole array.
    ''' </summary>
    Dim resf(20) As Single 'Result

    ''' <summary>
    ''' Its slots match in count the designer labels lblResf0 to lblResf8. They stay Nothing until
    ''' code stores the labels in them, so indexing before that fails.
    ''' </summary>
    Dim lblResf(8) As System.Windows.Forms.Label
    ''' <summary>
    ''' Its slot count equals the number of designer fields named txtDatf1x, which are txtDatf10 to
    ''' txtDatf19 plus txtDatf110. Like lblResf, it is empty until code fills it.
    ''' </summary>
    Dim txtDatf(10) As System.Windows.Forms.TextBox 'Data Input
    ''' <summary>
    ''' It matches the four designer boxes txtDatf20 to txtDatf23 in count. It is a separate array
    ''' from txtDatf, so its index 0 is not txtDatf's index 0.
    ''' </summary>
    Dim txtDatf2(3) As System.Windows.Forms.TextBox
    ''' <summary>
    ''' As Integer and String fields, these start as 0 and Nothing until code assigns them.
    ''' </summary>
    Dim shape As Integer
    Dim title As String
    ''' <summary>
    ''' Declarations from here on sit outside the designer region but are still Friend WithEvents.
    ''' That makes them reachable from the whole assembly, unlike the private Dim arrays, and usable
    ''' in Handles clauses.
    ''' </summary>
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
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
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuCopy1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJIS As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSection As System.Windows.Forms.Label
    Friend WithEvents cboMem As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMM0 As System.Windows.Forms.Label
    Friend WithEvents LabelX03 As System.Windows.Forms.Label
    Friend WithEvents LabelX02 As System.Windows.Forms.Label
    Friend WithEvents LabelX01 As System.Windows.Forms.Label
    Friend WithEvents txtDatf23 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf22 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf21 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf20 As System.Windows.Forms.TextBox
    Friend WithEvents LabelSize As System.Windows.Forms.Label
    Friend WithEvents cboShape As System.Windows.Forms.ComboBox
    Friend WithEvents LabelShape As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboPos As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDatf110 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDatf16 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboBar As System.Windows.Forms.ComboBox
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDati4 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabelQS As System.Windows.Forms.Label
    Friend WithEvents LabelMS As System.Windows.Forms.Label
    Friend WithEvents LabelNE As System.Windows.Forms.Label
    Friend WithEvents LabelNL As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf14 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtDati0 and txtDati1 are NumericUpDown controls, while txtDati2 to txtDati4 are TextBoxes.
    ''' A TextBox array cannot hold all five, and the NumericUpDown ones expose their number as a
    ''' Decimal through Value.
    ''' </summary>
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents picEx As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDatf17 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf18 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf19 As System.Windows.Forms.TextBox
    Friend WithEvents txtDati2 As System.Windows.Forms.TextBox
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents cboBarMat As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LabelFc As System.Windows.Forms.Label
    Friend WithEvents txtFc As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboSteelMat As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSteelMat As System.Windows.Forms.Label
    Friend WithEvents txtDati3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page, and WithEvents lets a handler in this class
    ''' draw each page. PrintDialog lets the user choose the printer settings that a print run uses.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A second open and save dialog pair keeps its own Filter and FileName. Settings made on
    ''' OpenFileDialog1 and SaveFileDialog1 therefore do not carry over to these.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The type name has no namespace, so it resolves only through an import of
    ''' System.Windows.Forms at file or project level. It is the same MenuItem type as the other
    ''' menu fields.
    ''' </summary>
    Friend WithEvents mnuPdf As MenuItem
End Class
