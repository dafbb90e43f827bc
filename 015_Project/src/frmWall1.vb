Public Class frmWall1

    Public Sub New()
        MyBase.New()

        '    この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    '
    Const MAX_CBO As Integer = 14
    Dim cboBar(14) As ComboBox
    Private Sub frmWall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, j As Integer
        ' Each of the five cells (縦筋上部 … 横筋中央) uses three boxes: 3*i gets kei(0..8), 3*i+1
        ' and 3*i+2 (the smallest and the largest pitch) get at_n(0..10).
        For i = 0 To MAX_CBO
            cboBar(i) = CType(Me.Controls("ComboBox" & (i + 1)), ComboBox)
        Next
        For i = 0 To 4
            For j = 0 To 8
                cboBar(3 * i).Items.Add(kei(j))
            Next
            For j = 1 To 2
                For k As Integer = 0 To 10
                    cboBar(3 * i + j).Items.Add(at_n(k))
                Next
            Next
        Next
        For i = 0 To MAX_CBO
            cboBar(i).SelectedIndex = svi1(i)
        Next

        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '
        For i As Integer = 0 To MAX_CBO
            ' Only OK writes back to svi1; Cancel leaves it unchanged.
            svi1(i) = cboBar(i).SelectedIndex
        Next
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
