Public Class frmShapeW

    Private Const MAX_DATF = 9
    Private txtDatf(MAX_DATF) As System.Windows.Forms.TextBox

    ''' <summary>
    ''' H, B, t1, t2 (mm), A (cm²), Ix, Iy (cm⁴), Zx, Zy (cm³), i (cm): the order of a shp_get row.
    ''' The largest value of each that frmUserShape's btnOK_Click packs into a Short: H and B whole,
    ''' t1 and t2 ×10, A and i ×100, Ix to Zy whole from 100 up.
    ''' </summary>
    Private ReadOnly lim_datf() As Single = {32767, 32767, 3276.7, 3276.7, 327.67, 32767, 32767, 32767, 32767, 327.67}

    Private Sub frmShapeW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim idx As Integer

        txtDatf = New System.Windows.Forms.TextBox() {txtDatf0, txtDatf1, txtDatf2, txtDatf3, txtDatf4, _
            txtDatf5, txtDatf6, txtDatf7, txtDatf8, txtDatf9}

        For idx = 0 To MAX_DATF
            txtDatf(idx).Text = float_to_str(temp(idx))
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim idx As Integer

        For idx = 0 To MAX_DATF
            ' As in frmShapeH, a rejected entry leaves the earlier fields of temp updated.
            temp(idx) = str_to_float(txtDatf(idx).Text)
            If temp(idx) < 0.01F Then
                err_200("値を省略することは出来ません")
                Exit Sub
            End If
            If temp(idx) > lim_datf(idx) Then
                err_200("値が大きすぎます")
                Exit Sub
            End If
        Next

        job_flg = 1
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

End Class
