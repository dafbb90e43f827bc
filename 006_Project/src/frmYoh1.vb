''' <summary>
''' Dialog with twelve combo boxes in four groups of three, whose selections are loaded from and
''' saved back to svi1. Load collects the boxes into cboBar, fills them, restores the indexes and
''' places the dialog offset from cur_left/cur_top. OK copies the indexes back.
''' </summary>
Public Class frmYoh1

    Public Sub New()
        MyBase.New()

        '    この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '    InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '
    Const MAX_CBO As Integer = 11
    Dim cboBar(11) As ComboBox
    Private Sub frmYoh1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        cboBar(0) = ComboBox1
        cboBar(1) = ComboBox2
        cboBar(2) = ComboBox3
        cboBar(3) = ComboBox4
        cboBar(4) = ComboBox5
        cboBar(5) = ComboBox6
        cboBar(6) = ComboBox7
        cboBar(7) = ComboBox8
        cboBar(8) = ComboBox9
        cboBar(9) = ComboBox10
        cboBar(10) = ComboBox11
        cboBar(11) = ComboBox12
        Dim i As Integer, j As Integer
        For i = 0 To 3
            For j = 0 To 8
                ' In each group the first box (0, 3, 6, 9) gets nine kei items and the next two
                ' get eleven at_n items. For example, i=2 fills box 6 from kei and boxes 7 and 8
                ' from at_n.
                cboBar(3 * i).Items.Add(kei(j))
            Next
            For j = 1 To 2
                For k As Integer = 0 To 10
                    cboBar(3 * i + j).Items.Add(at_n(k))
                Next
            Next
        Next
        For i = 0 To MAX_CBO
            ' Each svi1 value must be -1 or below that box's item count, or setting SelectedIndex
            ' throws.
            cboBar(i).SelectedIndex = svi1(i)
        Next

        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '
        For i As Integer = 0 To MAX_CBO
            ' A box with no selection stores -1.
            svi1(i) = cboBar(i).SelectedIndex
        Next
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
