Partial Public Class frmCol_s
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        frmUpdate = New frmCol_s0()
        datf1 = New Single(Dn) {}
        datf2 = New Single(2, 4) {}
        datf3 = New Single(7) {}
        resf = New Single(Rn) {}
        dati1 = New Integer(2) {}
        dati2 = New Integer(2) {}
        dati3 = New Integer(11) {}
        opt = New Integer(4) {}
        lblResf = New System.Windows.Forms.Label(MAX_RESF) {}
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

    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveMat As System.Windows.Forms.MenuItem
    Friend WithEvents LinkCmqShow2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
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
