' Holds the controls and shared state of an input-and-result window built on Windows Forms: menus,
' two toolbars, tab pages of text boxes and combo boxes for input, numbered labels for results,
' and dialogs for opening, saving and printing. Numeric state lives in fixed-size arrays that the
' rest of the class reads and writes: input values in datf, results in resf, and integer tables in
' bar_pla, opt and kei_mat. Arrays of labels and combo boxes are sized to match the numbered
' controls so an entry can be reached by index. Construction runs the designer setup, and disposal
' releases the component container before the base form. Option Strict Off permits late binding
' and implicit narrowing, so assigning a Single to an Integer compiles without CInt.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.Math
Imports C1.C1Pdf
Partial Public Class frmSlab0
	Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        ' The base Form constructor has to run before any control is created or added, because the
        ' controls are parented to the form's control collection.
        MyBase.New()

        'Windows フォーム デザイナでは、この呼び出しが必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when Dispose() is called explicitly and False when the finalizer calls
        ' it, and managed objects are released only in the True case, since during finalization
        ' they may already have been collected.
        If disposing Then
            ' components stays Nothing when no component was ever placed in the container, so the
            ' check prevents a NullReferenceException.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases so the form's window handle and child controls are
        ' still released even when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields are Nothing until assigned, and assigning an instance wires any
    ''' Handles-clause handlers in this class to it. Assigning a different instance later moves
    ''' those handlers to the new one and detaches them from the old.
    ''' </summary>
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
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' MainMenu, MenuItem and ToolBar are the older Windows Forms menu and toolbar classes, and
    ''' MenuItem objects are not controls, so they do not appear in the form's Controls collection.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboChuo As System.Windows.Forms.ComboBox
    Friend WithEvents cboTanbu As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboLoad As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboBound As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboGamma As System.Windows.Forms.ComboBox
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton is not a control and raises no Click event of its own, so a press reaches code
    ''' only through the owning toolbar's ButtonClick event, which reports which button was pressed.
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
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' TabResult is independent of TabControl1, so selecting a page in one has no effect on the
    ''' page shown in the other.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents LinkBar1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkBar2 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PanelBar As System.Windows.Forms.Panel
    Friend WithEvents LinkBarClose As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkBarOK As System.Windows.Forms.LinkLabel
    Friend WithEvents cboBarPitch3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarPitch0 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBarKei0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page and keeps asking for pages while HasMorePages
    ''' is set True. PrintDialog edits the PrinterSettings of whichever document is assigned to its
    ''' Document property.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A second dialog instance keeps its own Filter, InitialDirectory and FileName, separate from
    ''' OpenFileDialog1.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SaveFileDialog2 likewise keeps its own settings apart from SaveFileDialog1.
    ''' </summary>
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
#End Region

#Region " 変数宣言 "
    '-------------------------------------------------------------------------------
    ' 変数宣言
    '
    '   datf        辺長
    '   resf        計算結果
    '   kei_mat     鉄筋種類   0:SD295 1:SD345  2:SD390
    '
    '-------------------------------------------------------------------------------
    Dim datf(11) As Single
    ''' <summary>
    ''' In VB the number in parentheses is the upper index, not the length, so datf(11) gives 12
    ''' Singles (0 to 11) and resf gives 21 (0 to 20). All elements start at 0.0, and as fields they
    ''' keep their values between calculations until overwritten.
    ''' </summary>
    Dim resf(20) As Single
    ''' <summary>
    ''' 24 Integers, indices 0 to 23, all starting at 0.
    ''' </summary>
    Private bar_pla(23) As Integer
    ''' <summary>
    ''' 16 Integers, indices 0 to 15, all starting at 0.
    ''' </summary>
    Private opt(15) As Integer
    ''' <summary>
    ''' 11 Integers, indices 0 to 10, all starting at 0.
    ''' </summary>
    Private kei_mat(10) As Integer
    ''' <summary>
    ''' A single Integer that starts at 0 until code assigns it.
    ''' </summary>
    Private bound As Integer
    Dim title As String
    ''' <summary>
    ''' 28 slots (0 to 27), the same count as the fields lblResf0 through lblResf27. The array only
    ''' holds references, and every slot is Nothing until code stores a label in it. Reading a
    ''' property through an unfilled slot raises NullReferenceException. resf has only 21 elements,
    ''' so indexes 21 to 27 here have no resf value at the same index.
    ''' </summary>
    Dim lblResf(27) As System.Windows.Forms.Label
    ''' <summary>
    ''' 4 slots (0 to 3), matching cboBarKei0 through cboBarKei3. Each slot is Nothing until filled.
    ''' </summary>
    Dim cboBarKei(3) As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' 4 slots (0 to 3), matching cboBarPitch0 through cboBarPitch3. Each slot is Nothing until
    ''' filled, as with cboBarKei.
    ''' </summary>
    Dim cboBarPitch(3) As System.Windows.Forms.ComboBox

#End Region

    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' A toolbar shows a button's picture by looking up the button's ImageIndex in the ImageList
    ''' assigned to that toolbar. Each image list therefore has to contain at least as many images
    ''' as the highest index any of its buttons uses.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A String field separate from title. Both are Nothing until assigned, so code must not assume
    ''' either holds a value before it is set.
    ''' </summary>
    Dim cur_title As String
End Class
