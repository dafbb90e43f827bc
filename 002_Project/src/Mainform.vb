' Holds the designer-side declarations of the Mainform window: its constructor and disposal, three
' pairs of parallel lookup tables of titles and file codes for the RC, SC and RP groups (each
' sized by a MAX_ constant), the state for the print list and recent files, a set of integer
' print-layout settings, tag names for an XML settings file, and the WithEvents controls the form
' designer creates. The constructor must finish InitializeComponent before any control field is
' touched, because those fields hold Nothing until then. The tables are matched only by index, so
' entry n of a TITLE_ array belongs with entry n of the EXT_ array of the same group. Index 0 of
' every table is an empty placeholder, so real entries start at 1.
Imports Microsoft.Win32
Imports System
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms.Clipboard
Imports System.Runtime.InteropServices
Imports C1.C1Pdf
Imports C1.C1Zip

Partial Public Class Mainform
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナ で生成されたコード "

    ''' <summary>
    ''' Calls the base Form constructor first and then InitializeComponent, where designer-generated
    ''' code assigns the control fields; before that call every Friend WithEvents field is Nothing
    ''' and no Handles clause is attached to a live control.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Standard Form disposal override; it runs once for an explicit Dispose (disposing True) and
    ''' may run again from finalization (disposing False).
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed children are released only on an explicit Dispose, because during finalization
        ' other managed objects may already have been finalized and must not be touched.
        If disposing Then
            ' The components container can be Nothing when the designer added nothing that needs
            ' it, so the check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whatever the flag is, so the Form's own window handle and resources
        ' are released in both paths.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Count of real RC entries: TITLE_RC and EXT_RC each hold MAX_RC + 1 = 24 items because of the
    ''' empty slot 0, so valid indexes run 1 to 23.
    ''' </summary>
    Private Const MAX_RC As Integer = 23
    ''' <summary>
    ''' Count of real SC entries: TITLE_SC and EXT_SC each hold 20 items, valid indexes 1 to 19.
    ''' </summary>
    Private Const MAX_SC As Integer = 19
    ''' <summary>
    ''' Count of real RP entries: TITLE_RP and EXT_RP each hold 13 items, valid indexes 1 to 12.
    ''' </summary>
    Private Const MAX_RP As Integer = 12
    ''' <summary>
    ''' Highest row index of strPrintData; VB declares arrays by upper bound, so strPrintData(100,
    ''' 1) gives rows 0 to 100, matching this value.
    ''' </summary>
    Private Const MAX_PRINT_DATA As Integer = 100
    Private Const FOLDER_IMAGE_INDEX As Integer = 54
    Private Const ZIP_IMAGE_INDEX As Integer = 55
    ''' <summary>
    ''' Display titles for the RC group in the same order as EXT_RC; inserting or removing an entry
    ''' here without the same change there shifts every later pairing.
    ''' </summary>
    Private TITLE_RC() As String = New String() _
       {"", _
        "スラブの設計", _
        "梁の設計(RC)", _
        "柱の設計(RC)", _
        "場所打ち杭の設計", _
        "PHC杭の設計", _
        "杭の許容支持力", _
        "杭の地震時応力", _
        "耐震壁の設計(RC)", _
        "地下外壁の設計", _
        "独立基礎の設計", _
        "連続基礎の設計", _
        "杭基礎の設計", _
        "階段の設計", _
        "擁壁の設計", _
        "荷重項の計算", _
        "連続梁の一連計算", _
        "柱梁接合部の設計(RC)", _
        "梁筋の付着の検定", _
        "梁の変形能力", _
        "柱の変形能力", _
        "耐震壁の変形能力", _
        "壁付き梁の設計", _
        "壁付き柱の設計"}
    ''' <summary>
    ''' Display titles for the SC group, paired by position with EXT_SC, which is not in ascending
    ''' code order.
    ''' </summary>
    Private TITLE_SC() As String = New String() _
        {"", _
         "小梁の設計(S)", _
         "間柱の設計(S)", _
         "耐風梁の設計", _
         "胴縁の設計", _
         "大梁の設計(S)", _
         "合成梁の設計", _
         "柱の設計(S)", _
         "露出柱脚の設計", _
         "根巻き柱脚の設計", _
         "埋込み柱脚の設計", _
         "デッキ床の設計", _
         "保有耐力横補剛", _
         "保有耐力仕口部", _
         "保有耐力継手部", _
         "プレース接合部の設計", _
         "柱梁耐力比", _
         "柱梁接合部(S)", _
         "梁の構造区分", _
         "柱の構造区分"}
    ''' <summary>
    ''' Display titles for the RP group, paired by position with EXT_RP.
    ''' </summary>
    Private TITLE_RP() As String = New String() _
        {"", _
         "梁の設計(SRC)", _
         "柱の設計(SRC)", _
         "非埋込み柱脚の設計", _
         "埋込み柱脚の設計(SRC)", _
         "柱梁接合部の設計(SRC)", _
         "耐震壁の設計(SRC)", _
         "床の振動", _
         "梁の振動", _
         "床のひび割れ", _
         "梁のひび割れ", _
         "有孔梁の設計(RC)", _
         "有孔梁の設計(SRC)"}

    ''' <summary>
    ''' The codes are not a contiguous run, so a code must be read from this array by position
    ''' rather than built as "R" plus the index; for example index 15 holds R15 but index 16 holds
    ''' R17.
    ''' </summary>
    Private EXT_RC() As String = New String() _
     {"", _
      "R01", _
      "R02", _
      "R03", _
      "R04", _
      "R05", _
      "R06", _
      "R07", _
      "R08", _
      "R09", _
      "R10", _
      "R11", _
      "R12", _
      "R13", _
      "R14", _
      "R15", _
      "R17", _
      "R18", _
      "R19", _
      "R20", _
      "R21", _
      "R22", _
      "R23", _
      "R24"}

    ''' <summary>
    ''' Order here is not ascending, so position is the only link to the titles: index 9 holds S13
    ''' and index 11 holds S09.
    ''' </summary>
    Private EXT_SC() As String = New String() _
    {"", _
     "S01", _
     "S02", _
     "S03", _
     "S04", _
     "S05", _
     "S06", _
     "S07", _
     "S08", _
     "S13", _
     "S15", _
     "S09", _
     "S10", _
     "S11", _
     "S12", _
     "S16", _
     "S14", _
     "S19", _
     "S17", _
     "S18"}

    ''' <summary>
    ''' Here index n happens to hold "P" plus the two-digit n for 1 to 12, but lookups still go by
    ''' position like the other groups.
    ''' </summary>
    Private EXT_RP() As String = New String() _
    {"", _
     "P01", _
     "P02", _
     "P03", _
     "P04", _
     "P05", _
     "P06", _
     "P07", _
     "P08", _
     "P09", _
     "P10", _
     "P11", _
     "P12"}

    Private strApp As String
    Private strHelp As String
    Private strCurDir As String
    ''' <summary>
    ''' A 101-by-2 string table (rows 0 to 100, columns 0 and 1); every cell starts as Nothing
    ''' rather than an empty string until assigned.
    ''' </summary>
    Private strPrintData(100, 1) As String
    Private nPrintData As Integer
    Private nCurData As Integer
    ''' <summary>
    ''' Six slots, indexes 0 to 5, the same count as the menu items mnuRecent0 to mnuRecent5.
    ''' </summary>
    Private strRecentFiles(5) As String
    Private nModified As Integer
    Private nDefaultDir As Integer
    Private strDefaultDir As String
    Private strMyDocuments As String

    ''' <summary>
    ''' Print-layout settings are all Integers that start at 0 until assigned; they hold whole
    ''' numbers only, so assigning a Double to one rounds it.
    ''' </summary>
    Private pr_fname As Integer
    Private pr_fsize1 As Integer
    Private pr_fsize2 As Integer
    Private top_margin As Integer
    Private left_margin As Integer
    Private right_margin As Integer
    Private bottom_margin As Integer
    Private section_style As Integer
    Private section_space As Integer
    Private centering As Integer
    Private page_pos As Integer
    Private line_space As Integer
    Private page_print As Integer
    Private caption_style As Integer
    Private line_width As Integer
    Private line_opt1 As Integer

    Private Const PATH_CHAR As String = "\"
    Private Const APP_NAME As String = "チャート・プリント4.0"

    ''' <summary>
    ''' Value names kept as constants so that reading and writing refer to the same spelling.
    ''' </summary>
    Private Const VAL_USE_DEFAULT As String = "UseDefault"
    Private Const VAL_DEFAULT_DIR As String = "DefaultDir"

    ''' <summary>
    ''' Tag names for the XML settings file; changing one of these strings means content written
    ''' under the old name is no longer matched by lookups that use the new one.
    ''' </summary>
    Private Const XML_ROOT As String = "ChartPrint"
    Private Const XML_FILES As String = "Files"
    Private Const XML_PATH As String = "Path"
    Private Const XML_TITLE As String = "Title"
    Private Const XML_PRINTER As String = "Printer"
    Private Const XML_FONT_NAME As String = "FontName"
    Private Const XML_FONT_SIZE1 As String = "FontSize1"
    Private Const XML_FONT_SIZE2 As String = "FontSize2"
    Private Const XML_LEFT_MARGIN As String = "LeftMargin"
    Private Const XML_RIGHT_MARGIN As String = "RightMargin"
    Private Const XML_TOP_MARGIN As String = "TopMargin"
    Private Const XML_BOTTOM_MARGIN As String = "BottomMargin"
    Private Const XML_PAGE_PRINT As String = "PagePrint"
    Private Const XML_PAGE_POS As String = "PagePos"
    Private Const XML_CAPTION_STYLE As String = "CaptionStyle"
    Private Const XML_LINE_SPACE As String = "LineSpace"
    Private Const XML_LINE_WIDTH As String = "LineWidth"
    Private Const XML_PAGE_NUM As String = "PageNum"
    Private Const XML_HEADER As String = "Header"
    Private Const XML_FOOTER As String = "Footer"
    Private Const XML_DETAIL1 As String = "Detail1"
    Private Const XML_DETAIL2 As String = "Detail2"
    Private Const XML_DETAIL3 As String = "Detail3"

    'Required by the Windows Form Designer.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields let Handles clauses in this class bind event handlers; assigning a
    ''' new instance to such a field detaches handlers from the old object and attaches them to the
    ''' new one.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents LabelFolderName As System.Windows.Forms.Label
    Friend WithEvents LabelCurFolder As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents picArrow As System.Windows.Forms.PictureBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLineSpace As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFont1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboFont0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboFontName As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblMargin3 As System.Windows.Forms.Label
    Friend WithEvents lblMargin2 As System.Windows.Forms.Label
    Friend WithEvents lblMargin1 As System.Windows.Forms.Label
    Friend WithEvents lblMargin0 As System.Windows.Forms.Label
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPagePos As System.Windows.Forms.ComboBox
    Friend WithEvents lblPage1 As System.Windows.Forms.Label
    Friend WithEvents lblPage0 As System.Windows.Forms.Label
    Friend WithEvents chkPage As System.Windows.Forms.CheckBox
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents chkCapStyle As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtHeader As System.Windows.Forms.TextBox
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Friend WithEvents LinkSetStyle As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Six recent-file menu items, one per slot of strRecentFiles.
    ''' </summary>
    Friend WithEvents mnuRecent0 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRecent1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRecent2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRecent3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRecent4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRecent5 As System.Windows.Forms.MenuItem
    Friend WithEvents btnPdf As System.Windows.Forms.Button
    Friend WithEvents mnuPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOption As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Img16 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDetail2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetail1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetail3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMomentCurve As System.Windows.Forms.CheckBox
    Friend WithEvents LinkBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkUpper As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkUp As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkDown As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkClear As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkEdit As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to this object's events; it stays
    ''' Nothing until some code assigns it.
    ''' </summary>
    Private m_Zip As C1ZipFile

#End Region

End Class
