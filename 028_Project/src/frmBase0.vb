' Holds the state of a Windows Forms window for RC beam input: one-dimensional Single and Integer
' arrays for entered data, two-dimensional arrays for computed results, a Label array for showing
' results, title strings and a drawing flag, followed by designer-declared controls. Every field
' here is only declared, so each array is Nothing until it is sized with ReDim or assigned. Each
' control is likewise Nothing until an instance is created and assigned. The controls are declared
' WithEvents, so handlers bound with Handles clauses follow whatever instance is assigned.
Partial Public Class frmBase0

    Inherits System.Windows.Forms.Form

#Region "リソース０用変数宣言"
    '2018/08/20 限界状態設計法に対応
    '適用範囲に「v1.02  限界状態設計法に対応」を追加
    'RC梁入力

    Dim datf() As Single    'データ格納用　RC梁入力
    ''' <summary>
    ''' Class-level Dim makes these fields Private; the two Integer arrays are separate stores that
    ''' sit alongside datf for whole-number input.
    ''' </summary>
    Dim dati1() As Integer  'データ格納用　RC梁入力
    Dim dati2() As Integer  'データ格納用　RC梁入力

    '計算結果格納用
    Dim resf(,) As Single   '計算結果
    ''' <summary>
    ''' Results are two-dimensional, so each element takes two indices; resf and resi are
    ''' independent arrays with their own bounds.
    ''' </summary>
    Dim resi(,) As Integer  '計算結果
    Dim ls() As Integer     'データセットラスト

    '相当鉄筋計算用の変数
    'リソースの数だけ用意する
    Dim kei_mat() As Integer     '計画書用(印刷用)

    ''' <summary>
    ''' Holds references to Label controls rather than text, so setting an element's Text changes
    ''' what the form shows.
    ''' </summary>
    Dim lblResf() As Label      '計算結果

    Dim title As String         'RC梁
    ''' <summary>
    ''' Read as bit flags, a value of 3 means both the first and second bits are set, and each bit
    ''' can be tested with pic_flag And 1 or pic_flag And 2.
    ''' </summary>
    Dim pic_flag As Integer     '図形の描画用フラグ（なし=0,1ビット目=1,2ビット目=2)
#End Region

    Dim cur_title As String    'ActiveControlのタイトルバーに表示するタイトル

#Region "デザイナ用 Windows フォーム デザイナ用変数"

    ''' <summary>
    ''' Designer container for components that need disposing; it stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls; assigning a new instance moves the
    ''' handlers to it and detaches them from the old one.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblDatf8 As System.Windows.Forms.Label
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf9 As System.Windows.Forms.Label
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf15 As System.Windows.Forms.Label
    Friend WithEvents txtDatf16 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf16 As System.Windows.Forms.Label
    Friend WithEvents lblDatf11 As System.Windows.Forms.Label
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf10 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkXY As System.Windows.Forms.CheckBox
    Friend WithEvents chkPitch As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWeight1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkWeight3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkWeight2 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents cboGamma As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintDocument raises its PrintPage event for each page once Print is called, and a
    ''' PrintDialog can be pointed at it to choose the printer.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' MenuItem belongs to the older MainMenu classes, so these items sit in a menu tree rather
    ''' than a MenuStrip.
    ''' </summary>
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents LabelTauA1 As System.Windows.Forms.Label
    Friend WithEvents LabelTauA2 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
#End Region

End Class
