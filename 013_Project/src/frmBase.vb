' Declares the program's main window as a Form, holding input arrays, result arrays and the
' control fields that the rest of the partial class works with. On construction the field
' initializers run first, creating one frmBase0 instance; InitializeComponent then builds the
' declared menus, toolbars, tabs, text boxes and labels. The numeric arrays carry values between
' the input boxes, the calculation and the result labels, so their bounds fix how many values each
' stage can hold. Dispose releases the components container before handing over to the base form.
Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Created as a field initializer, so each frmBase gets its own frmBase0 right after MyBase.New
    ''' returns and before InitializeComponent runs, and the field keeps it for the life of this
    ''' form.
    ''' </summary>
    Private frmUpdate As New frmBase0() 'ボトムアップデータ設定フォームの読み込み

    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so an upper bound of 14 gives 15 slots, indexes 0
    ''' through 14, each starting at 0.
    ''' </summary>
    Private datf(14) As Single '入力パラメータの浮動小数点型変数
    Private dati1(1) As Integer '入力パラメータの整数型変数(1012杭長用)
    Private dati2(5) As Integer '入力パラメータの整数型変数(1013杭配置用)
    ''' <summary>
    ''' Two rows by 18 columns, indexes 0..1 and 0..17, so 36 values in all; an index outside either
    ''' range throws IndexOutOfRangeException.
    ''' </summary>
    Private resf(1, 17) As Single '計算結果の浮動小数点型変数
    Private resi(1, 1) As Integer '入力パラメータの整数型変数
    Private ls(1) As Integer
    ''' <summary>
    ''' An upper bound of 10 gives 11 entries, all 0 until written.
    ''' </summary>
    Private kei_mat(10) As Integer

    ''' <summary>
    ''' Holds 40 Label references, indexes 0 to 39; every slot is Nothing until a label is stored in
    ''' it, so any code reading a slot needs it assigned first or it gets a NullReferenceException.
    ''' </summary>
    Private lblResf(39) As Label 'ラベル配列
    Private title As String '章タイトル

    ''' <summary>
    ''' At class level Dim means Private, and the value starts at 0.
    ''' </summary>
    Dim pic_flag As Integer
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList 'ツールバーボタンのイメージリスト

    Public Sub New()

        ' Runs before InitializeComponent so the base Form is fully constructed before any
        ' controls are added to it.
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, that is, when called
        ' through Dispose rather than from finalization.
        If disposing Then
            ' Guarded so that a container still left as Nothing does not raise an exception.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Reached on both paths, so the base Form always releases its own resources, and does so
        ' after this class's components.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events; assigning a different object
    ''' to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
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
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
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
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolBarButton raises no Click event of its own; presses arrive through the owning
    ''' ToolBar's ButtonClick event, where e.Button identifies the button.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Kept as fields, so properties such as FileName persist between ShowDialog calls on the same
    ''' instance.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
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
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem

#End Region

 
End Class
