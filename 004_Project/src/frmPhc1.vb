''' <summary>
''' Edits a 12-row table in which each row holds four numbers and one letter choice from A to F. On
''' load, the form fills its controls from the shared arrays Phc.svf1 and Phc.svi1. On OK, it copies
''' the edited values back into those arrays. It then writes them in binary to the file named by
''' rc_usr, starting at byte position 4909, and closes the dialog with an OK result.
''' </summary>
Public Class frmPhc1

    Inherits System.Windows.Forms.Form

    Const MAX_ROW = 11
    Const MAX_COL = 3

    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so MAX_ROW = 11 and MAX_COL = 3 give 12 combo boxes
    ''' and a 12 x 4 grid of 48 text boxes.
    ''' </summary>
    Dim cboPile(MAX_ROW) As ComboBox
    Dim txtData(MAX_ROW, MAX_COL) As TextBox

    Private Sub frmPhc1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim row As Integer, col As Integer

        cboPile(0) = ComboBox1
        cboPile(1) = ComboBox2
        cboPile(2) = ComboBox3
        cboPile(3) = ComboBox4
        cboPile(4) = ComboBox5
        cboPile(5) = ComboBox6
        cboPile(6) = ComboBox7
        cboPile(7) = ComboBox8
        cboPile(8) = ComboBox9
        cboPile(9) = ComboBox10
        cboPile(10) = ComboBox11
        cboPile(MAX_ROW) = ComboBox12
        ' Six items are added, so SelectedIndex values 0 to 5 stand for A to F; a stored Phc.svi1
        ' value outside -1 to 5 makes the assignment below throw.
        For row = 0 To MAX_ROW
            cboPile(row).Items.Add("A")
            cboPile(row).Items.Add("B")
            cboPile(row).Items.Add("C")
            cboPile(row).Items.Add("D")
            cboPile(row).Items.Add("E")
            cboPile(row).Items.Add("F")
        Next

        txtData(0, 0) = TextBox1
        txtData(0, 1) = TextBox2
        txtData(0, 2) = TextBox3
        txtData(0, 3) = TextBox4
        txtData(1, 0) = TextBox5
        txtData(1, 1) = TextBox6
        txtData(1, 2) = TextBox7
        txtData(1, 3) = TextBox8
        txtData(2, 0) = TextBox9
        txtData(2, 1) = TextBox10
        txtData(2, 2) = TextBox11
        txtData(2, 3) = TextBox12
        txtData(3, 0) = TextBox13
        txtData(3, 1) = TextBox14
        txtData(3, 2) = TextBox15
        txtData(3, 3) = TextBox16
        txtData(4, 0) = TextBox17
        txtData(4, 1) = TextBox18
        txtData(4, 2) = TextBox19
        txtData(4, 3) = TextBox20
        txtData(5, 0) = TextBox21
        txtData(5, 1) = TextBox22
        txtData(5, 2) = TextBox23
        txtData(5, 3) = TextBox24
        txtData(6, 0) = TextBox25
        txtData(6, 1) = TextBox26
        txtData(6, 2) = TextBox27
        txtData(6, 3) = TextBox28
        txtData(7, 0) = TextBox29
        txtData(7, 1) = TextBox30
        txtData(7, 2) = TextBox31
        txtData(7, 3) = TextBox32
        txtData(8, 0) = TextBox33
        txtData(8, 1) = TextBox34
        txtData(8, 2) = TextBox35
        txtData(8, 3) = TextBox36
        txtData(9, 0) = TextBox37
        txtData(9, 1) = TextBox38
        txtData(9, 2) = TextBox39
        txtData(9, 3) = TextBox40
        txtData(10, 0) = TextBox41
        txtData(10, 1) = TextBox42
        txtData(10, 2) = TextBox43
        txtData(10, 3) = TextBox44
        txtData(MAX_ROW, 0) = TextBox45
        txtData(MAX_ROW, 1) = TextBox46
        txtData(MAX_ROW, 2) = TextBox47
        txtData(MAX_ROW, 3) = TextBox48

        For row = 0 To MAX_ROW
            For col = 0 To MAX_COL
                txtData(row, col).Multiline = False
                txtData(row, col).Text = float_to_str(Phc.svf1(row, col), 0)
            Next
            cboPile(row).SelectedIndex = Phc.svi1(row)
        Next

        ' Places the dialog 30 pixels right of and below the stored cur_left and cur_top position.
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim row As Integer, col As Integer
        For row = 0 To MAX_ROW
            For col = 0 To MAX_COL
                Phc.svf1(row, col) = str_to_float(txtData(row, col).Text)
            Next
            ' An empty selection stores -1 here.
            Phc.svi1(row) = cboPile(row).SelectedIndex
        Next

        ' File number 1 is opened for binary writing, and each FilePut below must run before
        ' FileClose releases it.
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write, , -1)
        For row = 0 To MAX_ROW
            ' Only the first value of row 0 is given an explicit position (4909, one-based). Every
            ' later FilePut passes -1, so it continues from the current position. Each row is
            ' therefore laid out as four numbers followed by a Short, one row after another.
            If row = 0 Then
                FilePut(1, Phc.svf1(row, 0), 4909)
            Else
                FilePut(1, Phc.svf1(row, 0), -1)
            End If
            FilePut(1, Phc.svf1(row, 1), -1)
            FilePut(1, Phc.svf1(row, 2), -1)
            FilePut(1, Phc.svf1(row, 3), -1)
            ' CShort narrows the index to a two-byte Short; -1 to 5 fit.
            Dim tmpI As Short = CShort(Phc.svi1(row))
            FilePut(1, tmpI, -1)
        Next
        FileClose(1)

        ' Setting DialogResult closes a modally shown form and returns OK to its caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
