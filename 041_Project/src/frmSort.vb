' Lets the user reorder the records of the working data by moving their titles up and down a list,
' then rewrites the data in the new order. Each list item starts with its record's original
' number, which btnOK_Click parses back to build the mapping from new position to old record. Two
' storages are handled: fixed-size records of datsize bytes in FilWrk, or, when RC_S is 0 and
' job_id is 17, one file per record named by get_temp_name. The result is reported through
' job_flg: 0 when nothing moved, otherwise counter.
Option Strict On
Option Explicit On

Public Class frmSort

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmSort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nRecCurrent As Integer
        Dim strTmp As String

        ' Placed 30 pixels right of and below Project.cur_left and Project.cur_top.
        Me.Left = Project.cur_left + 30
        Me.Top = Project.cur_top + 30
        ' Records are datsize bytes each, so record n's title is read from byte (n - 1) * datsize
        ' + 1; with datsize 512, record 3 starts at byte 1025.
        If Not (RC_S = 0) Or Not (job_id = 17) Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
            For nRecCurrent = 1 To counter
                Call title_fil(strTmp, 1, (nRecCurrent - 1) * datsize + 1)
                If strTmp = "" Then strTmp = "（無題）"
                ' The "n. " prefix holds the original record number and must stay at the start of
                ' the text, since btnOK_Click reads the new order back from it.
                strTmp = CStr(nRecCurrent) + ". " + strTmp
                lstTitle.Items.Add(strTmp)
            Next nRecCurrent
            FileClose(1)
        Else
            For nRecCurrent = 1 To counter
                strTmp = get_title(nRecCurrent)
                If strTmp = "" Then strTmp = "（無題）"
                strTmp = CStr(nRecCurrent) + ". " + strTmp
                lstTitle.Items.Add(strTmp)
            Next nRecCurrent
        End If
        ' Both move buttons stay off until a title is selected.
        btnUp.Enabled = False
        btnDown.Enabled = False
    End Sub

    Private Sub lstTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTitle.SelectedIndexChanged
        ' The first item cannot move up and the last cannot move down.
        If lstTitle.SelectedIndex = 0 Then
            btnUp.Enabled = False
            btnDown.Enabled = True
        ElseIf lstTitle.SelectedIndex = counter - 1 Then
            btnUp.Enabled = True
            btnDown.Enabled = False
        Else
            btnUp.Enabled = True
            btnDown.Enabled = True
        End If
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim nCurrent As Integer
        Dim strTmp As String

        nCurrent = lstTitle.SelectedIndex
        If nCurrent > 0 Then
            strTmp = CStr(lstTitle.Items.Item(nCurrent - 1))
            lstTitle.Items.Item(nCurrent - 1) = lstTitle.Items.Item(nCurrent)
            lstTitle.Items.Item(nCurrent) = strTmp
            ' Moving the selection raises SelectedIndexChanged, which refreshes the buttons.
            lstTitle.SelectedIndex = nCurrent - 1
        End If

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim nCurrent As Integer
        Dim strTmp As String

        nCurrent = lstTitle.SelectedIndex
        If nCurrent < counter - 1 Then
            strTmp = CStr(lstTitle.Items.Item(nCurrent + 1))
            lstTitle.Items.Item(nCurrent + 1) = lstTitle.Items.Item(nCurrent)
            lstTitle.Items.Item(nCurrent) = strTmp
            lstTitle.SelectedIndex = nCurrent + 1
        End If

    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim k As Integer
        Dim nCurrent As Integer
        Dim strFrom As String
        Dim strDest As String
        Dim b As Byte
        Dim nArray() As Integer
        Dim nChange As Integer

        ' Indexes 1 to counter are used, with nArray(new position) = original record number; index
        ' 0 stays unused.
        ReDim nArray(counter + 1)
        nChange = 0
        For nCurrent = 0 To counter - 1
            ' The number is the text before the first ".", so "3. Title.v2" gives 3 even when the
            ' title itself contains dots.
            i = InStr(CStr(lstTitle.Items.Item(nCurrent)), ".")
            nArray(nCurrent + 1) = CInt(Val(Strings.Left(CStr(lstTitle.Items.Item(nCurrent)), i - 1)))
            If nArray(nCurrent + 1) <> nCurrent + 1 Then nChange = nChange + 1
        Next nCurrent
        ' When no record moved, nothing is rewritten and job_flg is 0.
        If nChange = 0 Then
            job_flg = 0
            Me.Close()
            Exit Sub
        End If

        If Not (RC_S = 0) Or Not (job_id = 17) Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
            FileOpen(2, FilTmp, OpenMode.Binary, OpenAccess.Write)
            For nCurrent = 1 To counter
                For k = 1 To datsize
                    If k = 1 Then
                        ' Seeks to the start of the source record only for its first byte; the
                        ' remaining datsize - 1 bytes are read sequentially after it.
                        FileGet(1, b, CLng((nArray(nCurrent) - 1) * datsize + 1))
                    Else
                        FileGet(1, b)
                    End If
                    FilePut(2, b)
                Next k
            Next nCurrent
            FileClose(1)
            FileClose(2)
            ' FilWrk is replaced by the reordered copy, and FilTmp is then removed.
            System.IO.File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            System.IO.File.Delete(FilTmp)
        Else
            ' Every file is first renamed to its name plus "_" so the second pass can give each
            ' position its new file without overwriting a record not yet moved; swapping records 1
            ' and 2 renames 2_ to 1 and 1_ to 2.
            For nCurrent = 1 To counter
                strFrom = get_temp_name(nCurrent)
                strDest = strFrom + "_"
                If System.IO.File.Exists(strDest) Then System.IO.File.Delete(strDest)
                Rename(strFrom, strDest)
            Next nCurrent
            For nCurrent = 1 To counter
                strFrom = get_temp_name(nArray(nCurrent))
                strFrom = strFrom + "_"
                strDest = get_temp_name(nCurrent)
                If System.IO.File.Exists(strDest) Then System.IO.File.Delete(strDest)
                Rename(strFrom, strDest)
            Next nCurrent
        End If
        Erase nArray
        ' カレントデータをリセット
        If mode = 0 Then
            current = 0
        End If
        ' A nonzero job_flg signals that records were reordered; setting DialogResult closes the
        ' form when it is shown modally.
        job_flg = counter
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
