Partial Public Class frmBeam_s
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        frmUpdate = New frmBeam_s0()
        datf1 = New Single(17) {}
        datf2 = New Single(2, 4) {}
        datf3 = New Single(15) {}
        resf = New Single(39) {}
        dati1 = New Integer(2) {}
        dati2 = New Integer(2) {}
        dati3 = New Integer(20) {}
        opt = New Integer(4) {}
        dat_name = New String(2) {}
        lblName = New System.Windows.Forms.Label(2) {}
        lblResf = New System.Windows.Forms.Label(20) {}
        txtDatf3 = New System.Windows.Forms.TextBox(3) {}
        txtDatf2 = New System.Windows.Forms.TextBox(2, 4) {}
        lblInp1 = New System.Windows.Forms.Label(2, 4) {}
        lblInp2 = New System.Windows.Forms.Label(2, 4) {}
        chkDati2 = New System.Windows.Forms.CheckBox(2) {}
        cboCmqNum = New System.Windows.Forms.ComboBox(2) {}
        picCmq = New System.Windows.Forms.PictureBox(2) {}
        radCmqPic = New System.Windows.Forms.RadioButton(2, 1) {}
        LinkRedraw = New System.Windows.Forms.LinkLabel(2) {}
        pic_cmq_index = New Integer(2) {}
        pic_flag = New Integer(2) {}
        wk_cmq = New Single(5) {}

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化が InitializeComponent() 呼び出しの後で行われます。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
#End Region

    Friend WithEvents lblName0 As System.Windows.Forms.Label
    Friend WithEvents LinkName0 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName1 As System.Windows.Forms.Label
    Friend WithEvents LinkName1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblName2 As System.Windows.Forms.Label
    Friend WithEvents LinkName2 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPageInp5 As System.Windows.Forms.TabPage
    Friend WithEvents chkHogo1 As System.Windows.Forms.CheckBox
    Friend WithEvents GrpHogo As System.Windows.Forms.GroupBox
    Friend WithEvents LabelHogo4 As System.Windows.Forms.Label
    Friend WithEvents LabelHogo3 As System.Windows.Forms.Label
    Friend WithEvents LabelHogo9 As System.Windows.Forms.Label
    Friend WithEvents LabelHogo8 As System.Windows.Forms.Label
    Friend WithEvents LabelHogo7 As System.Windows.Forms.Label
    Friend WithEvents LabelHogo6 As System.Windows.Forms.Label
    Friend WithEvents txtHogo4 As System.Windows.Forms.TextBox
    Friend WithEvents txtHogo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtHogo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtHogo1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelHogo5 As System.Windows.Forms.Label
    Friend WithEvents cboHogo2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboHogo1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboHogo3 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelHogo10 As System.Windows.Forms.Label
    Friend WithEvents LabelHogo11 As System.Windows.Forms.Label
    Friend WithEvents LabelHogo12 As System.Windows.Forms.Label
    Friend WithEvents txtHogo5 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents chkHogo2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents chkDouble As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtSvf15 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cboHogo4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelHogo13 As System.Windows.Forms.Label
    Friend WithEvents txtHogo6 As System.Windows.Forms.TextBox
    Friend WithEvents LabelHogo14 As System.Windows.Forms.Label
    Friend WithEvents LabelHogo15 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveMat As System.Windows.Forms.MenuItem
    Friend WithEvents LinkCmqShow2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrnset As System.Windows.Forms.MenuItem
End Class
