' Lets the user pick a ZIP archive, lists the entries whose extension matches the current job, and
' extracts the chosen entry so that it replaces the working file FilTmp. OpenZipFile copies the
' archive to FilTmp, opens that copy with C1ZipFile, filters the entries through SetExt and
' UpdateDisplay, then shows the form. The OK button or a double-click extracts the selected entry
' beside FilTmp, deletes the archive copy and renames the extracted file to FilTmp. ExtractZipFile
' does the same without a dialog, for a path of the form archive\entry.
Option Strict On
Option Explicit On

Imports C1.C1Zip

Public Class frmReadZip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 0 when OpenZipFile starts and set to 1 only after an entry has been extracted into
    ''' FilTmp, so the caller can read the outcome once the dialog closes.
    ''' </summary>
    Public nStat As Integer
    Public strZip As String
    Public strFile As String
    Public strExt As String

    ''' <summary>
    ''' Opened on the copy in FilTmp rather than on the chosen archive, so extraction works from
    ''' that copy.
    ''' </summary>
    Private m_Zip As C1ZipFile


    ''' <summary>
    ''' 書庫ファイルを開く
    ''' </summary>
    Public Sub OpenZipFile()
        Dim strBuf As String

        nStat = 0

        OpenFileDialog1.Filter = "ZIPファイル(*.ZIP)|*.ZIP"
        OpenFileDialog1.Title = "書庫ファイルを開く"
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strZip = OpenFileDialog1.FileName
        Else
            Me.Close()
            Exit Sub
        End If

        ' The archive is opened from this copy, and FilTmp is later deleted and replaced by the
        ' extracted entry.
        FileCopy(strZip, FilTmp)

        m_Zip = New C1ZipFile

        Try
            m_Zip.Open(FilTmp)
        Catch
            Call Project.err_200("無効な ZIP ファイルです", 0)
            Me.Close()
            Exit Sub
        End Try
        ' The filter is "." plus the job extension, so RC_S = 1 and job_id = 5 give ".S05".
        SetExt()
        strBuf = "." & strExt
        If Me.UpdateDisplay(strBuf) = 0 Then
            Call Project.err_200("このファイルには該当するデータが含まれていません", 1)
            btnOk.Enabled = False
        Else
            btnOk.Enabled = True
        End If

        ' Shown modally only after the list is filled; the extract handler closes it on success.
        Me.ShowDialog()
    End Sub


    ''' <summary>
    ''' データ表示部分
    ''' </summary>
    Private Function UpdateDisplay(ByVal strBuf As String) As Integer
        Dim Zipped As C1ZipEntry
        Dim strTmp(4) As String
        Dim li As ListViewItem
        Dim chTmp As Double
        Dim nCount As Integer = 0

        ' ListViewの初期化
        With Me.ListView1
            .Items.Clear()
            For Each Zipped In m_Zip.Entries
                chTmp = 0.0
                ' The ratio is the fraction saved: 300 compressed bytes of 1000 give 0.7, which
                ' the "%" format shows as "70 %". Empty entries keep 0, which avoids dividing by
                ' zero.
                If (0 < Zipped.SizeUncompressed) Then
                    chTmp = 1 - (CDbl(Zipped.SizeCompressed) / CDbl(Zipped.SizeUncompressed))
                End If
                ' 選択された拡張子をチェック
                If strBuf = "" OrElse (IO.Path.GetExtension(Zipped.FileName).ToUpper() = strBuf) Then
                    nCount += 1
                    strTmp(0) = Zipped.FileName
                    strTmp(1) = Format(Zipped.Date, "yyyy/MM/dd")
                    strTmp(2) = Format(Zipped.SizeUncompressed, "#,##0")
                    strTmp(3) = Format(Zipped.SizeCompressed, "#,##0")
                    strTmp(4) = Format(chTmp, "00 %")
                    li = New ListViewItem(strTmp)
                    ' The entry itself rides on the row so the extract handler can read it back
                    ' from the selection.
                    li.Tag = Zipped
                    .Items.Add(li)
                End If
            Next
        End With
        ' 選択状態にする
        If 0 < nCount Then Me.ListView1.Items.Item(0).Selected = True
        Return nCount
    End Function


    ''' <summary>
    ''' ダブルクリック
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click, _
                                                                                                ListView1.DoubleClick
        Dim strFileFull As String
        Dim Zipped As C1ZipEntry

        If 0 < Me.ListView1.SelectedIndices.Count Then
            For Each li As ListViewItem In Me.ListView1.SelectedItems
                Zipped = CType(li.Tag, C1ZipEntry)
                strFile = Zipped.FileName
                ' Entry names that would land outside FilTmp's folder are refused before anything
                ' is deleted or written.
                If Not IsEntryInFolder(strFile) Then
                    Call Project.err_200("ファイルの抽出に失敗しました", 0)
                    Exit Sub
                End If
                ' The extracted file is expected beside FilTmp under the entry's own name, so any
                ' stale file with that name is removed first.
                strFileFull = IO.Path.GetDirectoryName(FilTmp) & "\" & strFile
                If IO.File.Exists(strFileFull) Then IO.File.Delete(strFileFull)
                Try
                    m_Zip.Entries.Extract(Zipped.FileName)
                Catch
                    Call Project.err_200("ファイルの抽出に失敗しました", 0)
                    Exit Sub
                End Try
                ' The archive copy is deleted and the extracted entry takes its name, so after
                ' success FilTmp holds the data file itself.
                IO.File.Delete(FilTmp)
                Rename(strFileFull, FilTmp)
                nStat = 1
                Me.Close()
            Next
        Else
            Call Project.err_200("データファイルを選択してください", 0)
        End If
    End Sub


    ''' <summary>
    ''' 単一ファイルの解凍
    ''' </summary>
    ''' <remarks>読み込み成功でTrueを返す</remarks>
    Public Function ExtractZipFile(ByVal strPath As String) As Boolean
        Dim strFileFull As String

        ' strPath is read as archive path plus entry name: for "D:\a.zip\x.R07" the archive is
        ' "D:\a.zip" and the entry is "x.R07".
        strZip = IO.Path.GetDirectoryName(strPath)
        If IO.File.Exists(strZip) = False Then Return False
        m_Zip = New C1ZipFile
        FileCopy(strZip, FilTmp)
        Try
            m_Zip.Open(FilTmp)
        Catch
            IO.File.Delete(FilTmp)
            Return False
        End Try

        strFile = IO.Path.GetFileName(strPath)
        ' Fails when the entry is absent (IndexOf gives -1) or would resolve outside FilTmp's
        ' folder, deleting the copy in either case.
        If 0 > m_Zip.Entries.IndexOf(strFile) OrElse Not IsEntryInFolder(strFile) Then
            IO.File.Delete(FilTmp)
            Return False
        End If
        strFileFull = IO.Path.GetDirectoryName(FilTmp) & "\" & strFile
        If IO.File.Exists(strFileFull) Then IO.File.Delete(strFileFull)
        m_Zip.Entries.Extract(strFile)
        IO.File.Delete(FilTmp)
        Rename(strFileFull, FilTmp)

        Return True
    End Function


    ''' <summary>
    ''' True when the entry, joined to FilTmp's folder, still resolves inside that folder. With root
    ''' "C:\tmp\", "sub\a.R07" passes, while "..\a.R07" becomes "C:\a.R07" and fails. The added
    ''' trailing separator keeps "C:\tmpX\" from matching. A bare FilTmp name uses the current
    ''' folder, and any path error yields False.
    ''' </summary>
    Private Function IsEntryInFolder(ByVal strEntry As String) As Boolean
        Try
            Dim strDir As String = IO.Path.GetDirectoryName(FilTmp)
            If String.IsNullOrEmpty(strDir) Then strDir = "."
            Dim strRoot As String = IO.Path.GetFullPath(strDir)
            If Not strRoot.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then strRoot &= IO.Path.DirectorySeparatorChar.ToString()
            Return IO.Path.GetFullPath(IO.Path.Combine(strRoot, strEntry)).StartsWith(strRoot, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Builds the job's data extension: R, S or P by RC_S (0, 1, anything else), followed by job_id
    ''' in two digits, so RC_S = 0 and job_id = 7 give "R07".
    ''' </summary>
    Private Sub SetExt()
        If (RC_S = 0) Then
            strExt = "R"
        ElseIf (RC_S = 1) Then
            strExt = "S"
        Else
            strExt = "P"
        End If
        strExt &= Format(job_id, "00")
    End Sub
End Class
