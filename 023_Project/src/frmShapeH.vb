' Edits five shared temp values: loading shows temp(0) to temp(4) in text boxes, and OK parses
' them back, stops at the first of the first four below 0.01, or else sets job_flg to 1 and closes
' with OK.
Imports UserShapeMod

Public Class frmShapeH

#Region " Windows フォーム デザイナで生成されたコード "

    Private Const MAX_DATF = 4
    ''' <summary>
    ''' The bound MAX_DATF gives indices 0 to 4, one per text box.
    ''' </summary>
    Private txtDatf(MAX_DATF) As System.Windows.Forms.TextBox

    Private Sub frmShapeH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim idx As Integer

        txtDatf(0) = txtDatf0
        txtDatf(1) = txtDatf1
        txtDatf(2) = txtDatf2
        txtDatf(3) = txtDatf3
        txtDatf(4) = txtDatf4

        For idx = 0 To MAX_DATF
            txtDatf(idx).Text = float_to_str(temp(idx))
        Next

        PictureBox1.Image = ImageList1.Images(0)


    End Sub

#End Region

#Region " ユーザコントロール処理 "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim idx As Integer

        For idx = 0 To MAX_DATF
            temp(idx) = str_to_float(txtDatf(idx).Text)
            ' Only index 4 may be zero or blank; when the check fails, entries before it are
            ' already written to temp.
            If ((temp(idx) < 0.01F) And (idx < 4)) Then
                err_200("「r」以外の値を省略することは出来ません")
                Exit Sub
            End If
        Next

        job_flg = 1
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

#End Region

End Class
