' Declares the state of the frmCol_s form: thirteen WithEvents result labels, a reference to a
' frmCol_s0 form, groups of integer code constants, private arrays that share names and element
' types with the record arrays frmCol_s0 sizes and fills, and the menus, toolbars, tabs and input
' controls the form lays out. No method is declared here, so every field is reached from the other
' partial parts of frmCol_s. The arrays are declared without a size and stay Nothing until code
' assigns them, so indexing any of them before that throws.
Partial Public Class frmCol_s
#Region "Windowsフォーム作成のコードを使用しています。"
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Thirteen separate Label fields share one declaration. Because they are WithEvents, a Handles
    ''' clause naming one binds to whichever Label is assigned to it later. They are distinct from
    ''' the lblResf array below until they are copied into it.
    ''' </summary>
    Friend WithEvents lblResf0, lblResf1, lblResf2, lblResf3, lblResf4, lblResf5, lblResf6, lblResf7, lblResf8, lblResf9, lblResf10, lblResf11, lblResf12 As System.Windows.Forms.Label

    ''' <summary>
    ''' Holds an instance of frmCol_s0, a different form class whose partial parts read and write
    ''' the same kind of record arrays; it is Nothing until assigned.
    ''' </summary>
    Private frmUpdate As frmCol_s0

    ' 処理コード (the literals of the twin handlers in frmCol_s0.4.vb / .5.vb)
    Private Const ACT_NOP As Integer = 0, ACT_STR As Integer = 1, MD_DATA As Integer = 0
    ''' <summary>
    ''' The WK_ codes run 0 to 4 with no gaps. ACT_NOP, MD_DATA, WK_LABEL, WK_CMQ0, CANTI_NOR,
    ''' ERR_GUIDE, PR_SOME_OFF, MODE_NOR and WDW_HIDE are all 0, so a value is meaningful only
    ''' against the constants of its own group.
    ''' </summary>
    Private Const WK_LABEL As Integer = 0, WK_SHAPE As Integer = 1, WK_SUPPORT As Integer = 2, WK_STRESS As Integer = 3, WK_JIJU As Integer = 4
    ''' <summary>
    ''' Values 0 to 2 cover the same index range as the three-element cboCmqNum, picCmq and chkDati2
    ''' arrays that frmCol_s0 loops over.
    ''' </summary>
    Private Const WK_CMQ0 As Integer = 0, WK_CMQ1 As Integer = 1, WK_CMQ2 As Integer = 2
    ''' <summary>
    ''' frmCol_s0 tests its canti only as zero or greater than zero. Zero lists load names 1 to 16;
    ''' anything greater lists names 17 to 20 and adds 16 to the selected index, so 0 and 1 pick
    ''' those two branches.
    ''' </summary>
    Private Const CANTI_NOR As Integer = 0, CANTI_CANTI As Integer = 1
    ''' <summary>
    ''' The codes 9 to 11 and ERR_SELECTED at 12 form one consecutive run, while ERR_CLOSE and
    ''' ERR_GUIDE reuse 1 and 0, and ERR_TRIAL at 99 lies outside every other range here.
    ''' </summary>
    Private Const INF_CLOSE As Integer = 9, INF_NEW As Integer = 10, INF_CMQ_DEL As Integer = 11
    Private Const ERR_SELECTED As Integer = 12, ERR_GUIDE As Integer = 0, ERR_TRIAL As Integer = 99, ERR_CLOSE As Integer = 1
    Private Const JOB_ALL As Integer = -1, PR_SOME_ON As Integer = 1, PR_SOME_OFF As Integer = 0
    Private Const MODE_NOR As Integer = 0, MODE_COM As Integer = 1, USER_SHAPE_PRI As Integer = 2, WDW_HIDE As Integer = 0

    '　大梁用計算メイン入力データ   
    Private datf1() As Single
    ''' <summary>
    ''' In frmCol_s0 the same-named array is 3 by 5: three load slots, each with five numbers read
    ''' from one row of txtDatf2.
    ''' </summary>
    Private datf2(,) As Single
    ''' <summary>
    ''' frmCol_s0 sizes its datf3 to eight values. Typed section dimensions go to elements 0 to 3;
    ''' show_section reads 0 to 3 for shape 14 and 4 to 7 for the other table shapes.
    ''' </summary>
    Private datf3() As Single
    '　大梁用計算結果
    Private resf() As Single
    '　大梁用計算その他メイン入力データ  ' C1, C2, C解析モデル選択用,支点条件選択用,荷重条件選択用
    Private dati1() As Integer
    ''' <summary>
    ''' In frmCol_s0 each element holds bool_to_int of its slot's chkDati2 box, and 0 for an empty
    ''' slot.
    ''' </summary>
    Private dati2() As Integer '  面外, 面内方向断面検定, 応力度計算, 許容応力度荷重時検定, ねじり検定
    ''' <summary>
    ''' frmCol_s0 sizes dati3 to twelve elements and uses them by position: 0 is the section shape,
    ''' 1 decides whether show_section writes a section text, 2 is the txtDati30 value, 4 is the
    ''' inverted chkZakutsu state, 7 and 8 are the cboLoad and cboSupport indices, 10 is the
    ''' chkStress state and 11 is the cboM0 index.
    ''' </summary>
    Private dati3() As Integer
    '　大梁用計算その他メイン入力データ  ' C2, C解析モデル選択用,支点条件選択用,荷重条件選択用,面内方向断面検定, 応力度計算,許容応力度荷重時検定 ,ねじり検定 ' 20120712
    Private opt() As Integer

    '　その他
    Private title As String


    ''' <summary>
    ''' lblResf0 through lblResf12 are declared, 13 labels in all. This array needs an upper bound
    ''' of at least 12 to hold each label at its suffix.
    ''' </summary>
    Private lblResf() As Label
    ''' <summary>
    ''' frmCol_s0 fills its txtDatf3 with four boxes for typed dimensions, as many as txtDatf30 to
    ''' txtDatf33 below.
    ''' </summary>
    Private txtDatf3() As TextBox
    ''' <summary>
    ''' In frmCol_s0 this is a 3 by 5 grid with one row per load slot, the same shape as the
    ''' txtDatf0_0 to txtDatf2_4 boxes declared below.
    ''' </summary>
    Private txtDatf2(,) As TextBox

    ''' <summary>
    ''' Both label grids are 3 by 5 in frmCol_s0, and a box in txtDatf2 stays enabled there only
    ''' when its matching lblInp1 label has text.
    ''' </summary>
    Private lblInp1(,) As Label       '応力計算用ラベル
    Private lblInp2(,) As Label       '端距離計算用ラベル

    Private chkDati2() As CheckBox        ''応力度計算用チェック   '20120517
    ''' <summary>
    ''' The selected index, not the text, drives frmCol_s0: index 0 means an empty slot, and the
    ''' other indices map to load codes through cmq_list.
    ''' </summary>
    Private cboCmqNum() As ComboBox
    ''' <summary>
    ''' In frmCol_s0, pic_clear goes through the array while show_cmq_pic refreshes picCmq0 to
    ''' picCmq2 by name. Both must refer to the same controls, or clearing and redrawing will hit
    ''' different boxes.
    ''' </summary>
    Private picCmq() As PictureBox

    '   形状選択用タブ作成    '   20120810
    Private radCmqPic(,) As RadioButton

    ''' <summary>
    ''' A slot's link is shown only while column 1 of that slot's radCmqPic pair is selected.
    ''' </summary>
    Private LinkRedraw() As LinkLabel

    ''' <summary>
    ''' In frmCol_s0 this records, for each slot, the combo index last loaded by show_dat; init_cmq
    ''' resets every entry to 0.
    ''' </summary>
    Private pic_cmq_index() As Integer  '  choose Pict, bitmap
    Private pic_flag() As Integer
    '----------------------------------------------------------
    '   荷重, 応力設定に関する変数
    '   各荷重－＞解析モデル:C1(j)-C2(k)-C3(m)
    '   階数：ｓ, スパン数：ｉ, 応力検定位置数：ｊ
    '   解析モデル——————    ——荷重形状で一意に決まる
    '----------------------------------------------------------


    '   各応力スパンによって
    '            －－－－－－－－－－          
    Private wk_cmq() As Single

    '   計算方法を示す

    Private canti As Integer ' 20120202   応力計算ファイル名被せ
    '==========================================================================================
    '   算定表のLINK用2012/08/14
    '====================================================================================================
    Private shape As Integer    '   断面形状
#End Region

    'VB.NET 2010 対応  (→ Partial Public Class frmCol_s)
    '  :<URL:http://www.atmarkit.co.jp/fdotnet/dotnettips/694vb2005win/vb2005win.html>)
    Private components As System.ComponentModel.IContainer

    '  20120706　構造計算書をデフォルトに変更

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
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' In frmCol_s0, ToolBar2 buttons 1 and 2 are enabled or disabled by their position in the
    ''' collection to match the first and last record, so their order matters there.
    ''' </summary>
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    ''' <summary>
    ''' frmCol_s0 reads its txtDatf10 and txtDatf11 into datf1(0) and datf1(1). Its txtDatf10 also
    ''' supplies the length that get_pic_stat needs before it reports a drawable picture.
    ''' </summary>
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents cboM0 As System.Windows.Forms.ComboBox
    Friend WithEvents PanelCmq0 As System.Windows.Forms.Panel
    Friend WithEvents picCmq0 As System.Windows.Forms.PictureBox
    Friend WithEvents cboCmqNum0 As System.Windows.Forms.ComboBox
    Friend WithEvents chkDati20 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDatf0_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblInp10_0 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_0 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_4 As System.Windows.Forms.Label
    Friend WithEvents PanelCmq1 As System.Windows.Forms.Panel
    Friend WithEvents chkDati21 As System.Windows.Forms.CheckBox
    Friend WithEvents cboCmqNum1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInp21_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp21_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp21_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp21_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp21_0 As System.Windows.Forms.Label
    Friend WithEvents lblInp11_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp11_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp11_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp11_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp11_0 As System.Windows.Forms.Label
    Friend WithEvents picCmq1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDatf1_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf1_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf1_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf1_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf1_4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Two radio buttons per slot, suffixes _0 and _1, in the same two-column layout as radCmqPic.
    ''' Selecting column 0 makes frmCol_s0's get_pic_stat return 0 without reading any values.
    ''' </summary>
    Friend WithEvents radPic0_0 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic0_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ImageListCmq As System.Windows.Forms.ImageList
    Friend WithEvents LinkRedraw0 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkRedraw1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkCmqShow As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelL As System.Windows.Forms.Label
    Friend WithEvents LabelLb As System.Windows.Forms.Label
    Friend WithEvents PanelCmq2 As System.Windows.Forms.Panel
    Friend WithEvents LinkRedraw2 As System.Windows.Forms.LinkLabel
    Friend WithEvents radPic2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic2_0 As System.Windows.Forms.RadioButton
    Friend WithEvents chkDati22 As System.Windows.Forms.CheckBox
    Friend WithEvents cboCmqNum2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInp22_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp22_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp22_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp22_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp22_0 As System.Windows.Forms.Label
    Friend WithEvents lblInp12_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp12_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp12_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp12_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp12_0 As System.Windows.Forms.Label
    Friend WithEvents picCmq2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDatf2_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2_4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboSupport As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboLoad As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' In frmCol_s0 this box enables the M and Q boxes, and when it is clear, M and Q are stored as
    ''' 0.
    ''' </summary>
    Friend WithEvents chkStress As System.Windows.Forms.CheckBox
    Friend WithEvents LabelQ As System.Windows.Forms.Label
    Friend WithEvents LabelN As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' In frmCol_s0, indices 3, 7, 11, 12 and 13 take typed dimensions, 8 to 11 enable the two
    ''' built-up fields, and 14 keeps its dimensions at the start of datf3.
    ''' </summary>
    Friend WithEvents cboShape As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboBolt As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' In frmCol_s0, index 13 enables only the first two of the four dimension boxes, while the
    ''' other typed shapes enable all four.
    ''' </summary>
    Friend WithEvents txtDatf30 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf31 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf32 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf33 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' For shapes chosen from the member table, frmCol_s0 builds this text from datf3. For typed
    ''' shapes it shows which dimensions to enter, and LinkMembShow is disabled.
    ''' </summary>
    Friend WithEvents lblSection As System.Windows.Forms.Label
    Friend WithEvents LinkMembShow As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelStress As System.Windows.Forms.Label
    Friend WithEvents LabelTheta As System.Windows.Forms.Label
    Friend WithEvents LabelM As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabCmqPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabCmqPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp4 As System.Windows.Forms.TabPage
End Class
