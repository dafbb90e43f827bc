Public Class frmWall2

    Public Sub New()
        MyBase.New()

        '    この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ' One row per cell (縦筋上部, 縦筋中央, 縦筋下部, 横筋端部, 横筋中央). Each row lists every size
    ' kei(k) with every pitch at_n(p), item k·11 + p, and its check ratio svf1(r)/atf(k, p), the
    ' ratio wall_150 gives.
    Dim cboBar(4) As ComboBox
    Dim lblArea(4) As Label

    Private Sub frmWall2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboBar(0) = ComboBox1 : cboBar(1) = ComboBox2 : cboBar(2) = ComboBox3 : cboBar(3) = ComboBox4 : cboBar(4) = ComboBox5
        lblArea(0) = lblArea0 : lblArea(1) = lblArea1 : lblArea(2) = lblArea2 : lblArea(3) = lblArea3 : lblArea(4) = lblArea4
        Dim r, k, p As Integer
        Dim s As String
        For r = 0 To 4
            lblArea(r).Text = Format(svf1(r), "0.00")
            For k = 0 To 8
                For p = 0 To 10
                    s = kei(k).Trim() & " " & at_n(p).Trim() & "  " & Format(svf1(r) / atf(k, p), "0.00")
                    cboBar(r).Items.Add(s)
                Next
            Next
            ' The bar in use is shown when it is one of the listed sizes and pitches.
            If svi1(3 * r) = 1 And svi1(3 * r + 1) >= 0 And svi1(3 * r + 1) <= 8 _
               And svi1(3 * r + 2) >= 0 And svi1(3 * r + 2) <= 10 Then
                cboBar(r).SelectedIndex = 11 * svi1(3 * r + 1) + svi1(3 * r + 2)
            End If
        Next

        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim r, k, p As Integer
        For r = 0 To 4
            ' A row left without a choice keeps its bar and ratio.
            If cboBar(r).SelectedIndex >= 0 Then
                k = cboBar(r).SelectedIndex \ 11
                p = cboBar(r).SelectedIndex Mod 11
                svi1(3 * r) = 1
                svi1(3 * r + 1) = k
                svi1(3 * r + 2) = p
                svf3(r) = svf1(r) / atf(k, p)
            End If
        Next
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
