''' <summary>
''' On load, shows the current data file name and job caption, then lists one title per record,
''' `counter` entries in all, with "（無題）" for empty titles. Titles come from the binary work file,
''' except when RC_S is 0 and job_id is 17, where get_title is used and each record's temp file is
''' deleted.
''' </summary>
Public Class frmShowTitle

    Private Sub frmSort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim sFile As String
        Dim sTitle As String
        LabelCurFile.Text = System.IO.Path.GetFileNameWithoutExtension(strDataFile)
        LabelCurJob.Text = pr_caption

        ' When RC_S is 0 and job_id is 6 or 7, the list stays empty.
        If RC_S = 0 And (job_id = 6 Or job_id = 7) Then
        ElseIf Not RC_S = 0 Or Not job_id = 17 Then

            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
            For i = 1 To counter
                ' Record i starts at byte (i - 1) * datsize + 1; with datsize 100, record 3 starts
                ' at byte 201.
                title_fil(sTitle, 1, (i - 1) * datsize + 1)
                If sTitle = "" Then sTitle = "（無題）"
                lstTitle.Items.Add(sTitle)
            Next
            FileClose(1)

        Else

            For i = 1 To counter
                sTitle = get_title(i)
                If sTitle = "" Then sTitle = "（無題）"
                lstTitle.Items.Add(sTitle)
                ' The temp file is removed after its title has been read.
                sFile = get_temp_name(i)
                If System.IO.File.Exists(sFile) Then
                    System.IO.File.Delete(sFile)
                End If
            Next

        End If
    End Sub

    Private Sub LinkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkClose.LinkClicked
        Me.Close()
    End Sub
End Class
