' The steel programs' dialog, beside S6Mod: 035's own (SRC) build compiles it empty.
#If STEEL Then
''' <summary>
''' ツール→オプション of the steel programs (load_jis: New, ShowDialog, Dispose). OK sets the two
''' choices S6Mod reads: new_jis, the H-shape table of shp_get (1 the JIS H rows of shp_new, 0 the
''' older rows; a saved file keeps it in its flag byte), and new_fb, the allowable bending stress
''' formula of stl_fb (1 the 2005 steel design standard's λb form, 0 the earlier (lb/i), (lb·h/Af)
''' form). 新規作成 sets both back to 1.
''' </summary>
Public Class frmMatJis
    Inherits System.Windows.Forms.Form

    Friend WithEvents radJis1 As System.Windows.Forms.RadioButton
    Friend WithEvents radJis0 As System.Windows.Forms.RadioButton
    Friend WithEvents radFb1 As System.Windows.Forms.RadioButton
    Friend WithEvents radFb0 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Dim grpJis As New GroupBox With {.Text = "H形鋼の寸法", .Location = New Point(12, 8), .Size = New Size(296, 72)}
        radJis1 = New RadioButton With {.Text = "JIS G 3192 (新JIS)", .Location = New Point(12, 20), .Size = New Size(270, 20), .Checked = (new_jis = 1)}
        radJis0 = New RadioButton With {.Text = "旧JIS", .Location = New Point(12, 44), .Size = New Size(270, 20), .Checked = (new_jis <> 1)}
        grpJis.Controls.AddRange(New Control() {radJis1, radJis0})
        Dim grpFb As New GroupBox With {.Text = "許容曲げ応力度", .Location = New Point(12, 88), .Size = New Size(296, 72)}
        radFb1 = New RadioButton With {.Text = "鋼構造設計規準 2005 (λb による式)", .Location = New Point(12, 20), .Size = New Size(270, 20), .Checked = (new_fb = 1)}
        radFb0 = New RadioButton With {.Text = "旧規準 (lb/i, lb·h/Af による式)", .Location = New Point(12, 44), .Size = New Size(270, 20), .Checked = (new_fb <> 1)}
        grpFb.Controls.AddRange(New Control() {radFb1, radFb0})
        btnOk = New Button With {.Text = "OK", .Location = New Point(140, 172), .Size = New Size(80, 24)}
        btnCancel = New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Location = New Point(228, 172), .Size = New Size(80, 24)}
        Controls.AddRange(New Control() {grpJis, grpFb, btnOk, btnCancel})
        AcceptButton = btnOk
        CancelButton = btnCancel
        ClientSize = New Size(320, 206)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Location = New Point(cur_left + 30, cur_top + 30)
        Text = "オプション"
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Dim jis As Integer = If(radJis1.Checked, 1, 0)
        new_fb = If(radFb1.Checked, 1, 0)
        ' The H list names come from the table chosen by new_jis.
        If jis <> new_jis Then
            new_jis = jis
            set_h_list()
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class
#End If
