''' <summary>
''' Modeless overview of the load types of modCmq (荷重形一覧), shared by 032, 007, 010, 024 and 045.
''' Each type 1..MAX_CMQ_TYPE is drawn by c_shape_r with sample values; a click picks it into
''' cmq_sel (0-based), which the caller's load pictures then take. Load sets cmq_load, so callers show
''' the one instance again; closing only hides it. cmq_style sets 3 (0) or 4 (1) pictures a row and is
''' kept by the caller's put_win_pos.
''' </summary>
Public Class frmCmqShow
    Inherits System.Windows.Forms.Form

    Private Const CELL_W As Integer = 100
    Private Const CELL_H As Integer = 90
    Private Const TOP_H As Integer = 28
    ' sample value per input kind of dis_inp1: L, A, B, C, D, w, P1, P2, w0, n
    Private ReadOnly sample() As Single = {6, 1, 2, 1, 2, 10, 10, 10, 10, 3}

    Friend WithEvents radStyle0 As System.Windows.Forms.RadioButton
    Friend WithEvents radStyle1 As System.Windows.Forms.RadioButton
    Private lblSel As System.Windows.Forms.Label
    Private picCmq(MAX_CMQ_TYPE - 1) As System.Windows.Forms.PictureBox

    Public Sub New()
        MyBase.New()
        radStyle0 = New RadioButton With {.Text = "3列", .Location = New Point(8, 4), .Size = New Size(52, 20)}
        radStyle1 = New RadioButton With {.Text = "4列", .Location = New Point(64, 4), .Size = New Size(52, 20)}
        lblSel = New Label With {.Location = New Point(124, 8), .Size = New Size(176, 16)}
        Controls.AddRange(New Control() {radStyle0, radStyle1, lblSel})
        For i As Integer = 0 To MAX_CMQ_TYPE - 1
            picCmq(i) = New PictureBox With {.Tag = i, .Size = New Size(CELL_W - 4, CELL_H - 4), .BackColor = Color.White, .BorderStyle = BorderStyle.FixedSingle}
            AddHandler picCmq(i).Paint, AddressOf picCmq_Paint
            AddHandler picCmq(i).Click, AddressOf picCmq_Click
            Controls.Add(picCmq(i))
        Next
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        TopMost = True
        StartPosition = FormStartPosition.Manual
        Text = "荷重形一覧"
    End Sub

    Private Sub frmCmqShow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cmq_load = 1
        Dim frm As Form = Form.ActiveForm
        If frm IsNot Nothing Then
            Me.Left = frm.Left + frm.Width
            Me.Top = frm.Top
        End If
        If cmq_style = 0 Then radStyle0.Checked = True Else radStyle1.Checked = True
        set_layout()
        show_sel()
    End Sub

    Private Sub frmCmqShow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The one instance stays for the next LinkCmqShow; the pick ends with the window.
        e.Cancel = True
        Me.Visible = False
        cmq_sel = -1
        show_sel()
    End Sub

    Private Sub radStyle_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radStyle0.CheckedChanged, radStyle1.CheckedChanged
        If radStyle1.Checked Then cmq_style = 1 Else cmq_style = 0
        set_layout()
    End Sub

    Private Sub set_layout()
        Dim nCol As Integer = If(cmq_style = 1, 4, 3)
        For i As Integer = 0 To MAX_CMQ_TYPE - 1
            picCmq(i).Location = New Point(2 + (i Mod nCol) * CELL_W, TOP_H + (i \ nCol) * CELL_H)
        Next
        ClientSize = New Size(nCol * CELL_W + 2, TOP_H + ((MAX_CMQ_TYPE + nCol - 1) \ nCol) * CELL_H)
    End Sub

    Private Sub show_sel()
        For i As Integer = 0 To MAX_CMQ_TYPE - 1
            picCmq(i).BackColor = If(i = cmq_sel, Color.LightYellow, Color.White)
        Next
        lblSel.Text = If(cmq_sel >= 0, "選択：" & cmq_name(cmq_sel + 1), "荷重形をクリックして選択")
    End Sub

    Private Sub picCmq_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim n As Integer = CInt(sender.Tag) + 1
        Dim parf(5) As Single
        parf(0) = sample(0)
        For k As Integer = 1 To load_def(n, 0)
            parf(k) = sample(load_def(n, k))
        Next
        e.Graphics.DrawString(n & ". " & cmq_name(n), Me.Font, Brushes.Black, 2, 2)
        c_shape_r(e.Graphics, n, parf)
    End Sub

    Private Sub picCmq_Click(ByVal sender As Object, ByVal e As EventArgs)
        cmq_sel = CInt(sender.Tag)
        show_sel()
    End Sub
End Class
