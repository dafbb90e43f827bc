''' <summary>
''' 径ごとに鉄筋材料を指定する: one row per bar size bar_d_c(0..10), each a grade of bar_m_c (three or four).
''' The caller copies kei_mat into svi1 and reads svi1 back when this returns OK; OK also keeps
''' the choice as the default of new cases (put_kei_mat). svi1, bar_d_c and bar_m_c are the
''' linking program's own.
''' </summary>
Public Class frmMat1
    Inherits System.Windows.Forms.Form

    Private cboMat(10) As ComboBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Dim i As Integer
        For i = 0 To 10
            Controls.Add(New Label With {.Text = bar_d_c(i), .Location = New Point(16, 14 + 26 * i), .Size = New Size(60, 20)})
            cboMat(i) = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(80, 12 + 26 * i), .Size = New Size(100, 20)}
            cboMat(i).Items.AddRange(bar_m_c.Where(Function(m) m <> "").ToArray())
            Controls.Add(cboMat(i))
        Next i
        btnOk = New Button With {.Text = "OK", .Location = New Point(16, 306), .Size = New Size(68, 24)}
        btnCancel = New Button With {.Text = "中止", .DialogResult = DialogResult.Cancel, .Location = New Point(112, 306), .Size = New Size(68, 24)}
        Controls.AddRange(New Control() {btnOk, btnCancel})
        AcceptButton = btnOk
        CancelButton = btnCancel
        ClientSize = New Size(200, 340)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Text = "鉄筋材料"
    End Sub

    Private Sub frmMat1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim i As Integer
        For i = 0 To 10
            cboMat(i).SelectedIndex = svi1(i)
        Next i
        '位置の指定
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Dim i As Integer
        For i = 0 To 10
            svi1(i) = cboMat(i).SelectedIndex
        Next i
        put_kei_mat(svi1)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
