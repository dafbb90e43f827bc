''' <summary>
''' Lets the user tick records in a checked list and deletes them, keeping the rest in their
''' original order. Load fills the list with numbered titles, either read from the binary work file
''' FilWrk, where each record takes datsize bytes, or fetched through get_title. On OK, the kept
''' records are compacted: in the file case they are copied into FilTmp, which then replaces FilWrk,
''' and otherwise the per-record files are renamed. List index i-1 stays tied to record i
''' throughout, and afterwards counter holds the number of kept records.
''' </summary>
Public Class frmDelete

    Private Sub frmDelete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Left = cur_left + 30
        Me.Top = cur_top + 30

        Dim i As Integer
        Dim d_ttl As String

        If RC_S <> 0 Or job_id <> 17 Then        'Ｓd RC6  2005/05/24

            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read) 'Ｓd RC6  2005/05/24

            For i = 1 To counter
                ' Record i begins at byte (i-1)*datsize+1; with datsize 100, record 3 starts at
                ' byte 201.
                Call title_fil(d_ttl, 1, (i - 1) * datsize + 1)
                If d_ttl = "" Then d_ttl = "（無題）"
                d_ttl = i & ". " & d_ttl
                lstTitle.Items.Add(d_ttl)
            Next

            FileClose(1) 'Ｓd RC6  2005/05/24

        Else            'Ｓd RC6  2005/05/24
            For i = 1 To counter
                d_ttl = get_title(i)
                If d_ttl = "" Then d_ttl = "（無題）"
                d_ttl = i & ". " & d_ttl
                lstTitle.Items.Add(d_ttl)
            Next
        End If          'Ｅd RC6  2005/05/24

    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim buffer As Byte
        Dim cur_nam As String
        Dim mov_nam As String

        Dim i As Integer
        Dim sCnt As Integer
        Dim dCnt As Integer
        Dim k As Integer

        dCnt = 0
        For i = 0 To counter - 1
            If lstTitle.GetItemChecked(i) = True Then dCnt = dCnt + 1
        Next i

        If dCnt = 0 Then Call err_200(" 削除するデータを選択して下さい ", 0) : Exit Sub
        ' At least one record must always remain.
        If dCnt = counter Then Call err_200(" 全データを削除することは出来ません ", 0) : Exit Sub

        ' A return of 0 cancels the delete before anything is touched.
        If inf_200(dCnt & "個のデータを削除してもよろしいですか") = 0 Then Exit Sub

        sCnt = 0

        If RC_S <> 0 Or job_id <> 17 Then

            'Ｓd RC6  2005/05/24

            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
            FileOpen(2, FilTmp, OpenMode.Binary, OpenAccess.Write)

            For i = 1 To counter
                If lstTitle.GetItemChecked(i - 1) = False Then
                    sCnt = sCnt + 1
                    For k = 1 To datsize
                        If k = 1 Then
                            ' Only the first byte seeks; later reads continue from the current
                            ' file position, so the whole datsize-byte record is copied in order.
                            FileGet(1, buffer, (i - 1) * datsize + 1)
                        Else
                            FileGet(1, buffer)
                        End If
                        FilePut(2, buffer)
                    Next
                End If
            Next

            FileClose(1)
            FileClose(2)

            Kill(FilWrk)
            FileCopy(FilTmp, FilWrk)
            Kill(FilTmp)

            'Ｅd RC6  2005/05/24

        Else            'Ｓd RC6  2005/05/24
            ' Suffixing every name first frees the target names, so renaming kept record 3 to slot
            ' 2 cannot clash with the existing file for record 2.
            For i = 1 To counter
                cur_nam = get_temp_name(i)
                mov_nam = cur_nam & "_"
                Rename(cur_nam, mov_nam)
            Next

            For i = 1 To counter
                If lstTitle.GetItemChecked(i - 1) = False Then
                    sCnt = sCnt + 1
                    cur_nam = get_temp_name(i) & "_"
                    mov_nam = get_temp_name(sCnt)
                    Rename(cur_nam, mov_nam)
                End If
            Next
        End If          'Ｅd RC6  2005/05/24

        If mode = 0 Then
            current = 0
        End If

        ' The kept count becomes the new record total.
        counter = sCnt
        job_flg = counter

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

End Class
