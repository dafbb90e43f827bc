''' <summary>
''' Edits user-defined allowable stresses for six rebar and four concrete boxes. Load shows the
''' shared values, or blanks them when neither flag is set. OK validates every box, copies the
''' values to Project, marks them defined, calls put_user_mat and closes with OK.
''' </summary>
Public Class frmMat2
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load maps the designer boxes into these arrays so loops can index them.
    ''' </summary>
    Private txtBar(5) As TextBox
    Private txtCon(3) As TextBox

    Private Sub frmMat2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        txtBar(0) = txtBar0
        txtBar(1) = txtBar1
        txtBar(2) = txtBar2
        txtBar(3) = txtBar3
        txtBar(4) = txtBar4
        txtBar(5) = txtBar5

        txtCon(0) = txtCon0
        txtCon(1) = txtCon1
        txtCon(2) = txtCon2
        txtCon(3) = txtCon3


        If user_mat_def = 0 And user_mat = 0 Then
            For i = 0 To 5
                txtBar(i).Text = ""
            Next i
            For i = 0 To 3
                txtCon(i).Text = ""
            Next i
            chkUse.Checked = False
        Else
            For i = 0 To 5
                txtBar(i).Text = CStr(user_bar(i))
            Next i
            For i = 0 To 3
                txtCon(i).Text = float_to_str(user_con(i), 0)
            Next i
            chkUse.Checked = int_to_bool(user_mat)
        End If

        '位置の指定
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30

    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim i As Integer
        ' These local arrays shadow the shared ones, so Project stays unchanged until every box
        ' passes.
        Dim user_bar(5) As Integer
        Dim user_con(3) As Single

        For i = 0 To 5
            user_bar(i) = str_to_int(txtBar(i).Text, 0)
            ' A converted rebar value of 0 rejects the entry.
            If user_bar(i) = 0 Then err_200("鉄筋の許容応力度の値が誤っています", 0) : Exit Sub
        Next i
        For i = 0 To 3
            user_con(i) = str_to_float(txtCon(i).Text)
            ' Concrete values below 0.01 are rejected the same way.
            If user_con(i) < 0.01 Then err_200("コンクリートの許容応力度の値が誤っています", 0) : Exit Sub
        Next i

        Project.user_mat = bool_to_int(chkUse.Checked)
        ' With this flag set, the next Load shows these values even when the box is unchecked.
        Project.user_mat_def = 1
        For i = 0 To 5
            Project.user_bar(i) = user_bar(i)
        Next i
        For i = 0 To 3
            Project.user_con(i) = user_con(i)
        Next i

        put_user_mat()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
