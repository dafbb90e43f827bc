''' <summary>
''' デッキプレートの登録: up to ten plates of ten values each (H, B, b, b1, t, A, y, I, Ze1, Ze2,
''' per 1 m width), kept in SC7USR.TBL from byte 1701 (get_deck_list reads them back). OK writes the
''' whole block, the plates packed from the first record and the rest zero; Cancel writes nothing.
''' </summary>
Public Class frmDeck2

    Private Const MAX_DATF = 9
    Private txtDatf(MAX_DATF) As System.Windows.Forms.TextBox
    Private plate(MAX_DECK_NUM, MAX_DATF) As Single
    Private num As Integer

    Private Sub frmDeck2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer

        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
        txtDatf = New System.Windows.Forms.TextBox() {txtDatf0, txtDatf1, txtDatf2, txtDatf3, txtDatf4, _
            txtDatf5, txtDatf6, txtDatf7, txtDatf8, txtDatf9}

        num = deck_count
        For i = 0 To num - 1
            For j = 0 To MAX_DATF
                plate(i, j) = deck_size(i, j)
            Next
            lstDeck.Items.Add(get_plate_str(i))
        Next
        LinkUpdate.Enabled = False
    End Sub

    Private Function get_plate_str(ByVal i As Integer) As String
        ' H x B x b1 x b x t, the columns of lvDeckList
        Return float_to_str(plate(i, 0), 0) & " x " & float_to_str(plate(i, 1), 0) & " x " & float_to_str(plate(i, 3), 0) _
            & " x " & float_to_str(plate(i, 2), 0) & " x " & float_to_str(plate(i, 4), 0)
    End Function

    ''' <summary>Reads the ten boxes into plate row i; a plate needs every value (a record with a
    ''' value below 0.001 is an unused one).</summary>
    Private Function get_plate(ByVal i As Integer) As Boolean
        Dim j As Integer
        Dim v(MAX_DATF) As Single

        For j = 0 To MAX_DATF
            v(j) = str_to_float(txtDatf(j).Text)
            If v(j) < 0.001 Then
                Call err_200("値を省略することは出来ません", 0)
                Return False
            End If
        Next
        For j = 0 To MAX_DATF
            plate(i, j) = v(j)
        Next
        Return True
    End Function

    Private Sub LinkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAdd.LinkClicked
        If num > MAX_DECK_NUM Then
            Call err_200("これ以上登録出来ません", 0)
            Exit Sub
        End If
        If get_plate(num) Then
            num = num + 1
            lstDeck.Items.Add(get_plate_str(num - 1))
        End If
    End Sub

    Private Sub LinkUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUpdate.LinkClicked
        Dim i As Integer = lstDeck.SelectedIndex
        If i < 0 Then Exit Sub
        If get_plate(i) Then
            lstDeck.Items(i) = get_plate_str(i)
        End If
    End Sub

    Private Sub lstDeck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDeck.SelectedIndexChanged
        Dim i As Integer = lstDeck.SelectedIndex
        Dim j As Integer
        If i < 0 Then Exit Sub
        For j = 0 To MAX_DATF
            txtDatf(j).Text = float_to_str(plate(i, j), 0)
        Next
        LinkUpdate.Enabled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i, j As Integer
        Dim v As Single

        FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
        For i = 0 To MAX_DECK_NUM
            For j = 0 To MAX_DATF
                If i < num Then v = plate(i, j) Else v = 0
                If i = 0 And j = 0 Then
                    FilePut(1, v, 1701)
                Else
                    FilePut(1, v)
                End If
            Next
        Next
        FileClose(1)

        Call get_deck_list()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
