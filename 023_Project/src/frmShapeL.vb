Public Class frmShapeL

    Private Const MAX_DATF = 9
    Private txtDatf(MAX_DATF) As System.Windows.Forms.TextBox

    ''' <summary>
    ''' A, B, t (mm), an unused value 3 (no box: 0), area (cm²), Ix, Iy (cm⁴), Zx, Zy (cm³), i (cm):
    ''' the order of a shp_get row. The largest value of each that frmUserShape's btnOK_Click packs
    ''' into a Short: A, B and t whole, area and i ×100 from 10 up, Ix to Zy whole from 1000 or 100 up.
    ''' </summary>
    Private ReadOnly lim_datf() As Single = {32767, 32767, 32767, 0, 327.67, 32767, 32767, 32767, 32767, 327.67}

    Private Sub frmShapeL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim idx As Integer

        txtDatf = New System.Windows.Forms.TextBox() {txtDatf0, txtDatf1, txtDatf2, Nothing, txtDatf4, _
            txtDatf5, txtDatf6, txtDatf7, txtDatf8, txtDatf9}

        For idx = 0 To MAX_DATF
            If idx <> 3 Then
                txtDatf(idx).Text = float_to_str(temp(idx))
            End If
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim idx As Integer

        temp(3) = 0
        For idx = 0 To MAX_DATF
            If idx <> 3 Then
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
            End If
        Next

        job_flg = 1
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

End Class
