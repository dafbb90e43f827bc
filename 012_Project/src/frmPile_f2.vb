''' <summary>
''' L / d 低減値の登録: the 登録値 table that get_val reads when radOpt41 is chosen, 70 Int16 at
''' byte 4769 of RC7USR.TBL, row 9 − kk for L/d = 9 … 5, column (d/10 − 70)\10 for d = 700 … 2000
''' mm. OK writes the 70 values back in the same order; Cancel writes nothing.
''' </summary>
Public Class frmPile_f2
    Const MAX_ROW = 4
    Const MAX_COL = 13
    ''' <summary>
    ''' SEEK_LD is a 1-based byte position. Only the first value is read or written there, and the
    ''' other 69 follow it in sequence.
    ''' </summary>
    Const SEEK_LD = 4769

    Friend txtData(MAX_ROW, MAX_COL) As TextBox

    Private Sub frmPile_f2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim row, col As Integer
        Dim w_int16 As Int16

        ' Column headings run 700 + 100·col, from 700 to 2000 for col 0 to 13.
        For col = 0 To MAX_COL
            AddLabel(CStr(700 + 100 * col), 56 + 48 * col, 32)
        Next
        ' The file is opened read-only for the whole grid and closed once all 70 values are
        ' placed.
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read)
        For row = 0 To MAX_ROW
            AddLabel("L/d=" & (9 - row), 8, 56 + 22 * row)
            For col = 0 To MAX_COL
                If row = 0 And col = 0 Then
                    FileGet(1, w_int16, SEEK_LD)
                Else
                    FileGet(1, w_int16)
                End If
                txtData(row, col) = New TextBox With {.Location = New Point(56 + 48 * col, 52 + 22 * row),
                    .Size = New Size(44, 20), .TextAlign = HorizontalAlignment.Right, .Text = CStr(w_int16)}
                Controls.Add(txtData(row, col))
            Next
        Next
        FileClose(1)

        ' The dialog opens 30 pixels right of and below the stored cur_left and cur_top.
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub AddLabel(ByVal s As String, ByVal x As Integer, ByVal y As Integer)
        Controls.Add(New Label With {.Text = s, .Location = New Point(x, y), .AutoSize = True})
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim row, col As Integer
        Dim w_int16 As Int16

        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)
        For row = 0 To MAX_ROW
            For col = 0 To MAX_COL
                ' CShort rounds half to even, so 12.5 is stored as 12. A value outside -32768 to
                ' 32767 throws OverflowException.
                w_int16 = CShort(str_to_float(txtData(row, col).Text))
                If row = 0 And col = 0 Then
                    FilePut(1, w_int16, SEEK_LD)
                Else
                    FilePut(1, w_int16)
                End If
            Next
        Next
        FileClose(1)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
