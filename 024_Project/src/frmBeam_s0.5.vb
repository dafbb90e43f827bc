' Handles the section-name links and the steel-shape controls of the beam form. The three name
' links share one handler, which reads the clicked link's Tag as an index into lblName and calls
' load_name with that label's text. The checkbox and the two combos each call set_ctr(5), gated by
' frm_act, to refresh the form.
Option Strict Off
Option Explicit On 
Partial Public Class frmBeam_s0
    Inherits System.Windows.Forms.Form

    Private Sub LinkName0_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkName0.LinkClicked, LinkName1.LinkClicked, LinkName2.LinkClicked

        Dim ix As Integer, str_tmp As String
        Dim ret As Integer

        ' The Tag picks which lblName entry the link edits; the label is rewritten with str_tmp
        ' only when load_name returns a positive value, otherwise it keeps its text.
        ix = sender.tag
        str_tmp = lblName(ix).Text
        ret = load_name(str_tmp)
        If ret > 0 Then
            lblName(ix).Text = str_tmp
        End If

    End Sub

    '鉄骨施工有無
    Private Sub chkHogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHogo1.CheckedChanged

        If frm_act = 0 Then set_ctr(5)

    End Sub


    '鉄骨形状選択
    Private Sub cboHogo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHogo1.SelectedIndexChanged

        Dim index As Integer

        index = cboHogo1.SelectedIndex

        ' Returns early while frm_act is 1 or when the same shape is chosen again, so the member
        ' list is rebuilt only on a real change.
        If frm_act = 1 Or index = shape_hogo Then
            Exit Sub
        End If

        ' The new shape is stored before set_memb_list and set_ctr run.
        shape_hogo = index

        set_memb_list()

        set_ctr(5)

    End Sub
    Private Sub cboHogo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHogo4.SelectedIndexChanged

        set_ctr(5)

    End Sub
End Class
