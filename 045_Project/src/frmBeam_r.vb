Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms.ComponentModel
Imports System.Windows.Forms.Design

Imports C1.C1Zip
Imports C1.C1Pdf

Partial Public Class frmBeam_r
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        '呼叫 Windows Form 設計工具所需的
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer has no component that needs a container,
            ' so it is checked before Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項

    ''' <summary>
    ''' Created with this form: VB runs field initializers right after MyBase.New, so this form's
    ''' constructor runs before InitializeComponent here.
    ''' </summary>
    Dim frmUpdate As New frmBeam_r0()           '更新計算
    ''' <summary>
    ''' VB bounds are inclusive: (19) gives 20 slots, indices 0 to 19.
    ''' </summary>
    Dim dat_i0(19) As Integer                   'モード定数設定 ←frmS1
    ''' <summary>
    ''' The first index 0 to 9 gives 10 stages, the same count as dat_c1, dat_phi and the first
    ''' index of dat_f1, dat_f2, dat_f3 and dat_name; each stage has 27 integers.
    ''' </summary>
    Dim dat_i1(9, 26) As Integer                'ステージ設定
    Dim dat_i2(9, 4) As Integer                 '入力設定
    Dim dat_f0(5) As Single                     '基本設定
    Dim dat_f1(9, 34) As Single                 '配置設定
    ''' <summary>
    ''' 10 stages by a 5 x 5 grid, the same shape as the txtDatf2 text box grid.
    ''' </summary>
    Dim dat_f2(9, 4, 4) As Single               '材料設定
    Dim dat_f3(9, 3) As Single                  'データ log
    Dim dat_c1(9) As String                     'ステージ名称
    ''' <summary>
    ''' 11 axis names, one per txtAxis, lblAxis1 and lblAxis2 slot.
    ''' </summary>
    Dim axis(10) As String                      '軸名
    ''' <summary>
    ''' Two slots: index 0 holds add_x, index 1 holds add_y.
    ''' </summary>
    Dim dat_add(1) As Single                    'add_x , add_y
    Dim dat_phi(9) As Single                    '材軸の角度
    Dim dat_name(9, 4) As String                '名称

    ''グローバル変数の集中
    Dim txtDatf2(4, 4) As TextBox               '2次元 textbox
    ''' <summary>
    ''' Every control array below starts with all elements Nothing; a control must be assigned
    ''' before it is used.
    ''' </summary>
    Dim lblInp1(4, 4) As Label                  '2次元 label 計算
    Dim lblInp2(4, 4) As Label                  '2次元 label モデル
    Dim lblName(4) As Label
    Dim lnkName(4) As LinkLabel
    Dim chkDati2(4) As CheckBox
    Dim cboCmqNum(4) As ComboBox
    Dim picCmq(4) As PictureBox
    ''' <summary>
    ''' Two radio buttons for each of the 5 picture slots.
    ''' </summary>
    Dim radCmqPic(4, 1) As RadioButton
    Dim LinkRedraw(4) As LinkLabel
    ''' <summary>
    ''' One entry per picCmq slot, 0 to 4.
    ''' </summary>
    Dim pic_cmq_index(4) As Integer
    Dim pic_flag(4) As Integer

    '''''断面力データを保管するワークエリア
    Dim wk_cmq(5) As Single

    ''' <summary>
    ''' 11 boxes, matching the 11 axis names.
    ''' </summary>
    Dim txtAxis(10) As TextBox
    Dim radPos1(9) As RadioButton
    Dim radPos2(9) As RadioButton
    Dim lblAxis1(10) As Label
    Dim lblAxis2(10) As Label
    Dim lblResf(15) As Label

    ''' <summary>
    ''' 18 spinners, indices 0 to 17.
    ''' </summary>
    Dim txtDati(17) As NumericUpDown
End Class
