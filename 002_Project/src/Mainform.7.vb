' Keeps the main window's print list: files picked in ListView1 go into the 1-based strPrintData
' table, where slot 0 holds the full path and slot 1 the title, and each slot shows as a row of
' ListView2, row i standing for slot i + 1, with nPrintData counting the slots in use. WriteData
' saves the list and the print settings to an XML file and ReadData loads them back. GetPrintStyle
' and ShowPrintStyle move those settings between the form-level variables and the controls.
' Printing, preview, PDF and saving all call GetPrintTitle and then GetPrintStyle first, so titles
' edited in place and the current control values reach the variables. nModified counts changes
' since the last load or save, and QuerySave guards New, Open, the recent-file items and closing.
Imports C1.C1Zip
Imports System.IO
Imports Microsoft.Win32

Partial Public Class Mainform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the archive that holds strDataFile to FilTmp, opens the copy as a ZIP and extracts
    ''' the entry named like the data file, then points strDataFile at the extracted file; every
    ''' failure reports through err_200 and returns False.
    ''' </summary>
    Private Function ExtractZip() As Boolean
        ' Each Exit Function below returns the function's default value, False, so only the full
        ' run reaches True.
        Dim blnSuccess = False

        ' A data path picked inside an archive has the archive itself as its parent, as in
        ' "C:\d\a.ZIP\x", so the parent is checked as a file and not as a folder.
        Dim strDir = Path.GetDirectoryName(strDataFile)
        If Not File.Exists(strDir) Then
            err_200("ファイル " & Path.GetFileName(strDir) & " が見つかりません", 1)
            Exit Function
        End If

        ' QueryZip can refuse the archive before anything is copied or opened.
        If Not QueryZip(strDir) Then Exit Function

        ' Work is done on a copy so the user's archive is never opened by C1ZipFile; an older copy
        ' is removed first.
        If File.Exists(FilTmp) Then File.Delete(FilTmp)
        FileCopy(strDir, FilTmp)

        '一時ディレクトリのファイルを ZIP として開く
        m_Zip = New C1ZipFile
        Try
            m_Zip.Open(FilTmp)

        Catch
            ' The temporary copy is deleted on each failure path, as at the end, so none is left
            ' behind.
            err_200("無効な ZIP ファイルです", 0)
            File.Delete(FilTmp)
            Exit Function
        End Try

        'ZIPの中にデータがあるか調べる
        Dim strDataTitle = Path.GetFileName(strDataFile)
        ' The entry must sit at the archive's top level under exactly the data file's name;
        ' IndexOf gives -1 otherwise.
        Dim nIndex = m_Zip.Entries.IndexOf(strDataTitle)
        If nIndex < 0 Then
            err_200("指定されたデータが書庫ファイル内にありません", 0)
            File.Delete(FilTmp)
            Exit Function
        End If

        ' From here strDataFile names a file in FilTmp's folder instead of the entry inside the
        ' archive; an older file of that name is removed first so it cannot be read in place of
        ' the new one.
        strDataFile = Path.GetDirectoryName(FilTmp) & "\" & strDataTitle
        If File.Exists(strDataFile) = True Then File.Delete(strDataFile)

        Try
            m_Zip.Entries.Extract(strDataTitle)
        Catch
            err_200("データの抽出に失敗しました", 0)
            File.Delete(FilTmp)
            Exit Function
        End Try

        File.Delete(FilTmp)

        blnSuccess = True

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Finds which extension table holds the extension of strPath: nContents is 0, 1 or 2 for the
    ''' EXT_RC, EXT_SC or EXT_RP table and nIndex is the 1-based position in it, or nContents -1 and
    ''' nIndex 0 when nothing matches.
    ''' </summary>
    Private Sub PathToContents(ByVal strPath As String, _
                               ByRef nContents As Integer, _
                               ByRef nIndex As Integer)
        ' Set before any test so a path with no matching extension leaves -1 and 0.
        nContents = -1 : nIndex = 0

        Dim strExt = Path.GetExtension(strPath)
        ' Only the last three characters count, upper-cased, and their first letter picks the
        ' table; for ".abc" strExt is "ABC", strKind "A", and no table is searched, so nContents
        ' stays -1.
        strExt = Microsoft.VisualBasic.Right(strExt, 3).ToUpper()
        Dim strKind = Microsoft.VisualBasic.Left(strExt, 1).ToUpper()
        Dim i As Integer

        If strKind = "R" Then
            For i = 1 To MAX_RC
                If strExt = EXT_RC(i) Then nContents = 0 : nIndex = i : Exit For
            Next
        ElseIf strKind = "S" Then
            For i = 1 To MAX_SC
                If strExt = EXT_SC(i) Then nContents = 1 : nIndex = i : Exit For
            Next
        ElseIf strKind = "P" Then
            For i = 1 To MAX_RP
                If strExt = EXT_RP(i) Then nContents = 2 : nIndex = i : Exit For
            Next
        End If

    End Sub

    ''' <summary>
    ''' Turns a title into its extension by searching TITLE_RC, then TITLE_SC, then TITLE_RP, each
    ''' parallel to the matching EXT table; the first match wins and an unknown title gives "".
    ''' </summary>
    Private Function TitleToExt(ByVal strTitle As String) As String
        Dim strExt = ""
        Dim i As Integer

        For i = 1 To MAX_RC
            If strTitle = TITLE_RC(i) Then strExt = EXT_RC(i) : Exit For
        Next
        If strExt = "" Then
            For i = 1 To MAX_SC
                If strTitle = TITLE_SC(i) Then strExt = EXT_SC(i) : Exit For
            Next
        End If
        If strExt = "" Then
            For i = 1 To MAX_RP
                If strTitle = TITLE_RP(i) Then strExt = EXT_RP(i) : Exit For
            Next
        End If

        Return (strExt)

    End Function

    ''' <summary>
    ''' Appends each selected ListView1 item, except folders, to the end of strPrintData and
    ''' ListView2, then clears the selection.
    ''' </summary>
    Private Sub List1To2()
        ' List1 から List2 にデータを転送

        Dim nIndex As Integer

        'リスト１から選択された項目数を得る
        Dim nSelectedCount = ListView1.SelectedItems.Count

        '選択されていれば List2 に書き込む
        If nSelectedCount = 0 Then err_200("データを選択してください", 1) : Return

        ' Each new slot takes the trimmed item text as its title and strCurDir, the item's second
        ' column and the extension found from the title as its path; with strCurDir "C:\d", column
        ' "abc" and extension "R01" the path is "C:\d\abc.R01".
        For nIndex = 0 To nSelectedCount - 1
            Dim li = New ListViewItem
            li = ListView1.SelectedItems(nIndex)
            If li.ImageIndex <> FOLDER_IMAGE_INDEX Then
                ' nPrintData is raised before the slot is filled, so slots stay 1-based and
                ' AddPrintData gets the new count as its index.
                nPrintData += 1
                strPrintData(nPrintData, 1) = Trim(li.Text)
                Dim strTempPath = strCurDir & "\" & Trim(li.SubItems(1).Text)
                strPrintData(nPrintData, 0) = strTempPath & "." & Me.TitleToExt(strPrintData(nPrintData, 1))
                AddPrintData(nPrintData)
            End If
        Next

        'リスト1の選択全解除
        Dim nCount = ListView1.Items.Count
        ' Selection and focus are cleared so the same items are not added again by the next click.
        For nIndex = 0 To nCount - 1
            ListView1.Items(nIndex).Selected = False
            ListView1.Items(nIndex).Focused = False
        Next nIndex

    End Sub

    ''' <summary>
    ''' Builds the ListView2 row for slot nIndex: the title as text, an image chosen from the path's
    ''' extension, then the file name without extension and the shortened folder as sub-items.
    ''' </summary>
    Private Sub AddPrintData(ByVal nIndex As Integer)
        Dim strPath As String
        Dim nContents, nData As Integer
        Dim nImageIndex As Integer
        Dim strText As String

        strPath = strPrintData(nIndex, 0)

        ' Rows must be added in slot order, since the caller relies on row i matching slot i + 1.
        PathToContents(strPath, nContents, nData)

        'リストビューに表示する
        If nContents = -1 Then
            ' An extension that matches no table still gets its row, without an image, so that
            ' row i stays slot i + 1.
            nImageIndex = -1
        ElseIf nContents = 0 Then
            ' Images are laid out table after table: the first table starts at 0, the second after
            ' MAX_RC images, the third at 42; nData 3 in the third table gives image 44.
            nImageIndex = nData - 1
        ElseIf nContents = 1 Then
            nImageIndex = MAX_RC + nData - 1
        Else
            nImageIndex = 42 + nData - 1
        End If

        ' The row is added before its sub-items are filled, so it is already in the list when they
        ' are set.
        Dim li As New ListViewItem(strPrintData(nIndex, 1), nImageIndex)

        ListView2.Items.Add(li)

        strText = Path.GetFileNameWithoutExtension(strPath)
        li.SubItems.Add(strText)
        strText = Path.GetDirectoryName(strPath)
        strText = GetShortPath(strText)
        li.SubItems.Add(strText)

    End Sub

    ''' <summary>
    ''' Shortens a path under strMyDocuments by keeping only that folder's first three characters;
    ''' with strMyDocuments "D:\Docs", "D:\Docs\a" becomes "D:\...\a". Other paths come back
    ''' unchanged. strMyDocuments needs at least three characters for Substring.
    ''' </summary>
    Private Function GetShortPath(ByVal strLongPath As String) As String
        'マイドキュメント以下のパスは短く表現する
        If strLongPath.IndexOf(strMyDocuments) = -1 Then Return (strLongPath)
        Dim strShort = strMyDocuments.Substring(0, 3) & "..."
        Return (strLongPath.Replace(strMyDocuments, strShort))
    End Function

    ''' <summary>
    ''' Copies every ListView2 row text back into the title of slot row + 1, taking in titles edited
    ''' in place; paths are left alone.
    ''' </summary>
    Private Sub GetPrintTitle()
        Dim i As Integer

        'List2 の内容を 配列へ格納
        For i = 0 To ListView2.Items.Count - 1
            strPrintData(i + 1, 1) = ListView2.Items(i).Text
        Next
    End Sub

    ''' <summary>
    ''' Writes the print list and settings as XML through file number 2: a declaration, the root, a
    ''' files block with one path element per slot carrying its title, then a printer block, each
    ''' tag closed in reverse order before the file is closed.
    ''' </summary>
    Private Sub WriteData(ByVal strPath As String)
        'Output open
        FileOpen(2, strPath, OpenMode.Output)
        'Document declare
        PutDeclare()

        'root start
        PutTagOpen(XML_ROOT, "", -1)

        '------ files ------
        'tag open
        PutTagOpen(XML_FILES, "", 0)


        '------ path ------
        Dim Node_path As String
        ' A slot whose path contains "&" is reported and left out, so the file can hold fewer
        ' paths than nPrintData.
        Dim i As Integer
        For i = 1 To nPrintData

            If strPrintData(i, 0).IndexOf("&") <> -1 Then
                err_200("ファイルまたはフォルダの名前に「&」 は使えません", 0)
            Else
                'title
                Node_path = MakeStrProp(XML_TITLE, strPrintData(i, 1))
                'title - path
                PutElement(XML_PATH, Node_path, strPrintData(i, 0), 1, 0)
            End If

        Next i

        'close files
        PutTagClose(XML_FILES, 0)

        '---- printer -------
        'open printer
        PutTagOpen(XML_PRINTER, "", 0)

        'font-name
        PutElement(XML_FONT_NAME, "", pr_fname, 1, 0)
        'font-size
        PutElement(XML_FONT_SIZE1, "", pr_fsize1, 1, 0)
        ' Centering, section_style and section_space are not written; ReadData resets them to
        ' their defaults on load.
        PutElement(XML_FONT_SIZE2, "", pr_fsize2, 1, 0)
        'margin
        PutElement(XML_LEFT_MARGIN, "", left_margin, 1, 0)
        PutElement(XML_RIGHT_MARGIN, "", right_margin, 1, 0)
        PutElement(XML_TOP_MARGIN, "", top_margin, 1, 0)
        PutElement(XML_BOTTOM_MARGIN, "", bottom_margin, 1, 0)
        'page print
        PutElement(XML_PAGE_PRINT, "", page_print, 1, 0)
        'page position
        PutElement(XML_PAGE_POS, "", page_pos, 1, 0)
        'line-space
        PutElement(XML_LINE_SPACE, "", line_space, 1, 0)
        'line width
        PutElement(XML_LINE_WIDTH, "", line_width, 1, 0)
        'page num
        PutElement(XML_PAGE_NUM, "", pr_page_num, 1, 0)
        'detail
        PutElement(XML_DETAIL1, "", pr_detail1, 1, 0)
        PutElement(XML_DETAIL2, "", pr_detail2, 1, 0)
        PutElement(XML_DETAIL3, "", pr_detail3, 1, 0)
        'header
        If strHeader <> "" Then PutElement(XML_HEADER, "", strHeader, 1, 0)
        'footer
        If strFooter <> "" Then PutElement(XML_FOOTER, "", strFooter, 1, 0)

        'close printer
        PutTagClose(XML_PRINTER, 0)

        'close root
        PutTagClose(XML_ROOT, -1)

        'Output close
        FileClose(2)

    End Sub

    ''' <summary>
    ''' Loads a list file written by WriteData into strPrintData from slot 1 and into the print
    ''' settings, returning the number of path elements read, or 0 when reading fails.
    ''' </summary>
    Private Function ReadData(ByVal strPath As String) As Integer
        Dim nNumber As Integer = 0

        ' Defaults are set first so any element missing from the file keeps its default; header
        ' and footer are reset to "" because WriteData leaves them out when empty.
        pr_fname = 0 : pr_fsize1 = 1 : pr_fsize2 = 1 : left_margin = 15 : right_margin = 15
        top_margin = 15 : bottom_margin = 15 : centering = 0 : section_style = 0
        section_space = 10 : page_print = 1 : page_pos = 0 : line_space = 1
        caption_style = 1 : line_width = 1 : pr_page_num = 1 : strHeader = "" : strFooter = ""

        Dim tReader As New System.Xml.XmlTextReader(strPath)
        ' With no resolver the reader fetches no external entities or DTDs named in the file.
        tReader.XmlResolver = Nothing

        Dim curPath As String

        Try
            ' curPath keeps the name of the last element opened, and each text node is stored by
            ' that name.
            Do While tReader.Read
                If tReader.NodeType = Xml.XmlNodeType.Element Then
                    curPath = tReader.Name
                    If curPath = XML_PATH Then
                        ' Each path element opens a new slot and takes its title from the
                        ' XML_TITLE attribute; the path text that follows goes into slot 0 of the
                        ' same slot.
                        nNumber += 1
                        strPrintData(nNumber, 1) = GetStrAttr(tReader, XML_TITLE)
                    End If
                ElseIf tReader.NodeType = Xml.XmlNodeType.Text Then
                    Dim setValue As String = tReader.Value

                    Select Case curPath

                        Case XML_PATH : strPrintData(nNumber, 0) = setValue

                        '---- variables ----- -
                        ' ====== Font ======
                        Case XML_FONT_NAME : pr_fname = str_to_int(setValue, 0)
                        Case XML_FONT_SIZE1 : pr_fsize1 = str_to_int(setValue, 0)
                        Case XML_FONT_SIZE2 : pr_fsize2 = str_to_int(setValue, 0)
                            ' ----------------
                            ' ====== Margin ======
                        Case XML_LEFT_MARGIN : left_margin = str_to_int(setValue, 0)
                        Case XML_RIGHT_MARGIN : right_margin = str_to_int(setValue, 0)
                        Case XML_TOP_MARGIN : top_margin = str_to_int(setValue, 0)
                        Case XML_BOTTOM_MARGIN : bottom_margin = str_to_int(setValue, 0)
                            ' ----------------
                            'page-print
                        Case XML_PAGE_PRINT : page_print = str_to_int(setValue, 0)
                            'page-pos
                        Case XML_PAGE_POS : page_pos = str_to_int(setValue, 0)
                            'line-space
                        Case XML_LINE_SPACE : line_space = str_to_int(setValue, 0)
                            'caption-style
                        Case XML_CAPTION_STYLE : caption_style = str_to_int(setValue, 0)
                            'line-width
                        Case XML_LINE_WIDTH : line_width = str_to_int(setValue, 0)
                            'page-num
                        Case XML_PAGE_NUM : pr_page_num = str_to_int(setValue, 0)
                            'detail
                        Case XML_DETAIL1 : pr_detail1 = str_to_int(setValue, 0)
                        Case XML_DETAIL2 : pr_detail2 = str_to_int(setValue, 0)
                        Case XML_DETAIL3 : pr_detail3 = str_to_int(setValue, 0)
                            'header
                        Case XML_HEADER : strHeader = setValue
                            'footer
                        Case XML_FOOTER : strFooter = setValue

                    End Select
                End If
            Loop
        Catch
            err_200("ファイルの読み込み中にエラーが発生しました", 0)
            ' Settings read before the error stay in place; only the count is reset, so the caller
            ' shows an empty list.
            nNumber = 0
        End Try

        tReader.Close()

        Return (nNumber)

    End Function

    ''' <summary>
    ''' Puts the print settings into the controls, the reverse of GetPrintStyle; indexes go to
    ''' SelectedIndex, so each value must be within its combo box.
    ''' </summary>
    Private Sub ShowPrintStyle()
        Me.cboFontName.SelectedIndex = pr_fname
        Me.cboFont0.SelectedIndex = pr_fsize1
        Me.cboFont1.SelectedIndex = pr_fsize2
        Me.cboLineSpace.SelectedIndex = line_space
        Me.txtDati0.Value = left_margin
        Me.txtDati1.Value = right_margin
        Me.txtDati2.Value = top_margin
        Me.txtDati3.Value = bottom_margin
        Me.txtDati5.Value = pr_page_num
        Me.chkPage.Checked = int_to_bool(page_print)
        Me.cboPagePos.SelectedIndex = page_pos
        Me.chkCapStyle.Checked = int_to_bool(caption_style)
        Me.cboLineWidth.SelectedIndex = line_width
        Me.txtHeader.Text = strHeader
        Me.txtFooter.Text = strFooter
        Me.chkDetail1.Checked = int_to_bool(pr_detail1)
        Me.chkDetail2.Checked = int_to_bool(pr_detail2)
        Me.chkDetail3.Checked = int_to_bool(pr_detail3)
        ' The moment-curve box is inverted: prn_moment_curve 0 shows it checked.
        Me.chkMomentCurve.Checked = Not int_to_bool(prn_moment_curve)
    End Sub

    ''' <summary>
    ''' Reads the print settings from the controls into the variables that WriteData, printing and
    ''' pr_put_style use, and copies page position, page print and caption style into their pr_
    ''' counterparts.
    ''' </summary>
    Private Sub GetPrintStyle()
        pr_fname = Me.cboFontName.SelectedIndex
        pr_fsize1 = Me.cboFont0.SelectedIndex
        pr_fsize2 = Me.cboFont1.SelectedIndex
        line_space = Me.cboLineSpace.SelectedIndex
        left_margin = Me.txtDati0.Value
        right_margin = Me.txtDati1.Value
        top_margin = Me.txtDati2.Value
        bottom_margin = Me.txtDati3.Value
        page_print = bool_to_int(Me.chkPage.Checked)
        page_pos = Me.cboPagePos.SelectedIndex
        caption_style = bool_to_int(Me.chkCapStyle.Checked)
        pr_page_num = Me.txtDati5.Value
        line_width = Me.cboLineWidth.SelectedIndex
        pr_page_pos = page_pos
        pr_page_print = page_print
        pr_caption_style = caption_style
        strHeader = Trim(Me.txtHeader.Text)
        strFooter = Trim(Me.txtFooter.Text)

        ' A header or footer holding '<' or '>' is reported and cleared, so WriteData never writes
        ' those characters into an element.
        If strHeader.IndexOf("<") <> -1 Or strHeader.IndexOf(">") <> -1 Then
            err_200("ヘッダーの文字列に '<' '>' を含めることはできません", 1)
            strHeader = ""
        End If
        If strFooter.IndexOf("<") <> -1 Or strFooter.IndexOf(">") <> -1 Then
            err_200("フッターの文字列に '<' '>' を含めることはできません", 1)
            strFooter = ""
        End If

        pr_detail1 = bool_to_int(Me.chkDetail1.Checked)
        pr_detail2 = bool_to_int(Me.chkDetail2.Checked)
        pr_detail3 = bool_to_int(Me.chkDetail3.Checked)
        ' Stored inverted, matching ShowPrintStyle: a checked box gives prn_moment_curve 0.
        prn_moment_curve = bool_to_int(Not Me.chkMomentCurve.Checked)
    End Sub

    ''' <summary>
    ''' Rebuilds the recent-file menu from File1 to File5 under the current user's RecentFiles key,
    ''' keeping only files that still exist, packed into strRecentFiles from slot 1.
    ''' </summary>
    Private Sub SetRecentFiles()
        mnuRecent0.Visible = False : mnuRecent1.Visible = False : mnuRecent2.Visible = False
        mnuRecent3.Visible = False : mnuRecent4.Visible = False : mnuRecent5.Visible = False

        Dim nCount = 0
        Dim nIndex As Integer

        For nIndex = 0 To 5
            strRecentFiles(nIndex) = ""
        Next nIndex

        Dim strFromReg As String

        Try
            ' If the key is absent, key is Nothing, GetValue throws and the sub leaves with every
            ' item hidden.
            Dim key = Registry.CurrentUser.OpenSubKey("Software\Structure\ChartPrint\RecentFiles", True)
            For nIndex = 1 To 5
                strFromReg = key.GetValue("File" & nIndex, "")
                ' Reading stops at the first empty value; a listed file that no longer exists is
                ' skipped, so with File1 and File3 present and File2 gone they fill slots 1 and 2.
                If strFromReg = "" Then Exit Try
                If File.Exists(strFromReg) Then nCount += 1 : strRecentFiles(nCount) = strFromReg
            Next nIndex
        Catch
            Exit Sub
        End Try

        ' mnuRecent0 is shown once at least one file survives; items 1 to 5 appear only for filled
        ' slots.
        If nCount = 0 Then Exit Sub

        mnuRecent0.Visible = True
        If strRecentFiles(1) <> "" Then mnuRecent1.Visible = True : mnuRecent1.Text = Path.GetFileName(strRecentFiles(1))
        If strRecentFiles(2) <> "" Then mnuRecent2.Visible = True : mnuRecent2.Text = Path.GetFileName(strRecentFiles(2))
        If strRecentFiles(3) <> "" Then mnuRecent3.Visible = True : mnuRecent3.Text = Path.GetFileName(strRecentFiles(3))
        If strRecentFiles(4) <> "" Then mnuRecent4.Visible = True : mnuRecent4.Text = Path.GetFileName(strRecentFiles(4))
        If strRecentFiles(5) <> "" Then mnuRecent5.Visible = True : mnuRecent5.Text = Path.GetFileName(strRecentFiles(5))
    End Sub

    ''' <summary>
    ''' Opens the file in strRecentFiles(nTarget), nTarget 1 to 5 as given by the menu item, in the
    ''' same steps as mnuOpen_Click but without the dialog and without put_recent_file.
    ''' </summary>
    Private Sub OpenRecentFile(ByVal nTarget As Integer, ByVal sender As Object, ByVal e As System.EventArgs)
        'ファイル・オープン処理
        Dim nIndex As Integer
        Dim nNumber As Integer
        Dim nQuery As Integer

        ' Yes saves before loading, No drops the changes, Cancel leaves everything as it is.
        If nModified > 0 Then
            nQuery = QuerySave()
            If nQuery = 1 Then
                mnuSave_Click(sender, e)
            ElseIf nQuery = -1 Then
                Exit Sub
            End If
        End If

        ' The list is rebuilt from the count ReadData returns, so a failed read leaves an empty
        ' list under the new file name.
        nNumber = ReadData(strRecentFiles(nTarget))

        strCurFilePath = strRecentFiles(nTarget)
        strCurFileName = Path.GetFileNameWithoutExtension(strCurFilePath)
        Me.Text = "チャート・プリント4.0 - " & strCurFileName

        nPrintData = nNumber

        Me.ListView2.Items.Clear()

        For nIndex = 1 To nPrintData
            AddPrintData(nIndex)
        Next
        ShowPrintStyle()
        nModified = 0
    End Sub

    ''' <summary>
    ''' Maps the Yes, No and Cancel answers to 1, 0 and -1.
    ''' </summary>
    Private Function QuerySave() As Integer
        Dim nResult As Integer
        nResult = MsgBox("データが変更されています。保存しますか？", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "確認")
        If nResult = MsgBoxResult.Yes Then
            Return (1)
        ElseIf nResult = MsgBoxResult.No Then
            Return (0)
        Else
            Return (-1)
        End If
    End Function

    ''' <summary>
    ''' True only when exactly one ListView2 row is selected; otherwise reports which case failed.
    ''' </summary>
    Private Function QuerySelect() As Boolean
        If ListView2.SelectedItems.Count = 0 Then
            err_200("データを選択してください", 1) : Return (False)
        ElseIf ListView2.SelectedItems.Count > 1 Then
            err_200("データを一つだけ選択してください", 1) : Return (False)
        Else
            Return (True)
        End If
    End Function

    ''' <summary>
    ''' Reads whether a default folder is in use and, if so, the folder; a folder that no longer
    ''' exists is turned into "".
    ''' </summary>
    Private Sub GetDefaultDir()
        strDefaultDir = ""

        Try
            Dim key = Registry.CurrentUser.OpenSubKey("Software\Structure\ChartPrint\Startup", True)
            nDefaultDir = key.GetValue(VAL_USE_DEFAULT, 0)
            If nDefaultDir > 0 Then
                strDefaultDir = key.GetValue(VAL_DEFAULT_DIR, "")
                If Not Directory.Exists(strDefaultDir) Then strDefaultDir = ""
            End If
            key.Close()

        Catch
            nDefaultDir = 0
            ' When the Startup key cannot be read it is created, so later reads find it, and
            ' nDefaultDir falls back to 0.
            Dim key = Registry.CurrentUser.CreateSubKey("Software\Structure\ChartPrint\Startup")
            key.Close()
            Exit Sub
        End Try

    End Sub
    Private Sub picArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picArrow.Click, LinkAdd.LinkClicked
        '矢印ボタン
        List1To2()
        nModified += 1
    End Sub

    ''' <summary>
    ''' Print, preview and PDF share this order: refuse an empty list, take in titles and control
    ''' settings, then output.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click, mnuPrint.Click
        If nPrintData = 0 Then err_200("印刷リストにデータが一つもありません", 0) : Exit Sub
        GetPrintTitle()
        GetPrintStyle()
        PrintAll()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click, mnuPreview.Click
        If nPrintData = 0 Then err_200("印刷リストにデータが一つもありません", 0) : Exit Sub
        GetPrintTitle()
        GetPrintStyle()
        PreviewAll()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts an empty, untitled list after the usual save prompt; the print settings and controls
    ''' are kept.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If nModified > 0 Then
            Dim nQuery As Integer = QuerySave()
            If nQuery = 1 Then
                mnuSave_Click(sender, e)
            ElseIf nQuery = -1 Then
                Exit Sub
            End If
        End If

        strCurFilePath = ""
        strCurFileName = "無題"
        Me.Text = "チャート・プリント4.0 - " & strCurFileName
        ListView2.Items.Clear()
        nPrintData = 0
        nModified = 0
    End Sub

    ''' <summary>
    ''' Save As: nothing changes when the dialog is cancelled; after writing, the chosen file
    ''' becomes the current file and is added to the recent files.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click
        '名前をつけて保存
        If nPrintData = 0 Then err_200("印刷リストにデータが一つもありません", 0) : Exit Sub

        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        GetPrintTitle()
        GetPrintStyle()
        WriteData(SaveFileDialog1.FileName)

        strCurFilePath = SaveFileDialog1.FileName
        strCurFileName = Path.GetFileNameWithoutExtension(strCurFilePath)
        Me.Text = "チャート・プリント4.0 - " & strCurFileName

        put_recent_file()

        nModified = 0
    End Sub

    ''' <summary>
    ''' Loads a list file chosen in the dialog after the save prompt, rebuilds ListView2 row by row
    ''' from slot 1, shows its settings and adds it to the recent files.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        'ファイル・オープン処理
        Dim nIndex As Integer
        Dim nNumber As Integer
        Dim nQuery As Integer

        If nModified > 0 Then
            nQuery = QuerySave()
            If nQuery = 1 Then
                mnuSave_Click(sender, e)
            ElseIf nQuery = -1 Then
                Exit Sub
            End If
        End If

        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        nNumber = ReadData(OpenFileDialog1.FileName)

        strCurFilePath = OpenFileDialog1.FileName
        strCurFileName = Path.GetFileNameWithoutExtension(strCurFilePath)
        Me.Text = "チャート・プリント4.0 - " & strCurFileName

        nPrintData = nNumber

        Me.ListView2.Items.Clear()

        For nIndex = 1 To nPrintData
            AddPrintData(nIndex)
        Next
        ShowPrintStyle()

        put_recent_file()

        nModified = 0
    End Sub

    ''' <summary>
    ''' Overwrites the current file, or goes to Save As when the list has never been saved.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        'ファイル・セーブ処理
        If nPrintData = 0 Then err_200("印刷リストにデータが一つもありません", 0) : Exit Sub

        '既に保存したことがある場合は、「上書き保存」
        If strCurFilePath = "" Then mnuName_Click(sender, e) : Exit Sub

        GetPrintTitle()
        GetPrintStyle()
        WriteData(strCurFilePath)
        nModified = 0
    End Sub

    Private Sub LinkSetStyle_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSetStyle.LinkClicked
        GetPrintStyle()
        ' Passes the current control values, read just above, to pr_put_style.
        pr_put_style(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, centering, section_style, section_space, page_print, page_pos, line_space, caption_style, line_width)
    End Sub

    ''' <summary>
    ''' Opens a folder or ZIP item in ListView1 by appending it to strCurDir; other items are
    ''' ignored.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        If ListView1.SelectedItems.Count <> 1 Then Exit Sub

        Dim lvi = New ListViewItem
        lvi = ListView1.SelectedItems(0)

        If lvi.ImageIndex = FOLDER_IMAGE_INDEX Then
            strCurDir &= "\" & Trim(lvi.Text)
            InitFileList()
        ElseIf lvi.ImageIndex = ZIP_IMAGE_INDEX Then
            ' The archive becomes part of strCurDir, so data paths taken from it have the archive
            ' as their parent, as ExtractZip expects.
            strCurDir &= "\" & lvi.SubItems(1).Text & ".ZIP"
            InitFileList()
        End If

    End Sub

    Private Sub mnuRecent1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent1.Click
        OpenRecentFile(1, sender, e)
    End Sub

    Private Sub mnuRecent2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent2.Click
        OpenRecentFile(2, sender, e)
    End Sub

    Private Sub mnuRecent3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent3.Click
        OpenRecentFile(3, sender, e)
    End Sub

    Private Sub mnuRecent4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent4.Click
        OpenRecentFile(4, sender, e)
    End Sub

    Private Sub mnuRecent5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecent5.Click
        OpenRecentFile(5, sender, e)
    End Sub

    Private Sub btnPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdf.Click, mnuPdf.Click
        If nPrintData = 0 Then err_200("印刷リストにデータが一つもありません", 0) : Exit Sub
        If SaveFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        PdfFileName = SaveFileDialog2.FileName
        GetPrintTitle()
        GetPrintStyle()
        PrintPDF()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click, mnuHelp.Click
        If strHelp <> "" Then Help.ShowHelp(Me, strHelp)
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim frm As New frmAbout
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub mnuOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOption.Click
        Dim frm As New frmOption
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then GetDefaultDir()
        frm.Dispose()
    End Sub

    Private Sub LinkBrowse_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBrowse.LinkClicked
        FolderBrowserDialog1.SelectedPath = strCurDir
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        strCurDir = FolderBrowserDialog1.SelectedPath
        InitFileList()
    End Sub

    Private Sub LinkUpper_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUpper.LinkClicked
        ' the parent folder; out of a zip file, the folder holding it
        Dim k As Integer = If(strCurDir, "").LastIndexOfAny(New Char() {"\"c, "/"c})
        ' Stops when there is no separator or only a leading one; "C:\a\b.ZIP" becomes "C:\a".
        If k <= 0 Then Exit Sub
        strCurDir = strCurDir.Substring(0, k)
        InitFileList()
    End Sub

    ''' <summary>
    ''' Removes every selected ListView2 row and its slot, shifting the later slots down by one.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDelete.LinkClicked
        If ListView2.SelectedItems.Count = 0 Then err_200("データを選択してください", 1) : Exit Sub
        ' Titles are taken in first so edits survive the shift.
        GetPrintTitle()
        Dim i, j As Integer
        ' Rows are visited from the end so removing one does not move the rows still to be
        ' checked.
        For i = ListView2.Items.Count - 1 To 0 Step -1
            If ListView2.Items(i).Selected Then
                ' Row i is slot i + 1, so slots i + 1 to nPrintData - 1 take their next neighbour;
                ' with three slots, removing row 0 copies slot 2 into slot 1 and slot 3 into slot
                ' 2.
                For j = i + 1 To nPrintData - 1
                    strPrintData(j, 0) = strPrintData(j + 1, 0) : strPrintData(j, 1) = strPrintData(j + 1, 1)
                Next j
                nPrintData -= 1
                ListView2.Items.RemoveAt(i)
            End If
        Next i
        nModified += 1
    End Sub

    Private Sub LinkUp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUp.LinkClicked, LinkDown.LinkClicked
        ' moves the selected file one place up (LinkUp) or down (LinkDown) the print list
        If Not QuerySelect() Then Exit Sub
        ' i is the selected slot and k its neighbour; moving slot 1 up or slot nPrintData down
        ' gives k outside 1 to nPrintData and does nothing.
        Dim i As Integer = ListView2.SelectedIndices(0) + 1
        Dim k As Integer = If(sender Is LinkUp, i - 1, i + 1)
        If k < 1 Or k > nPrintData Then Exit Sub
        GetPrintTitle()
        Dim s0 As String = strPrintData(i, 0), s1 As String = strPrintData(i, 1)
        strPrintData(i, 0) = strPrintData(k, 0) : strPrintData(i, 1) = strPrintData(k, 1)
        strPrintData(k, 0) = s0 : strPrintData(k, 1) = s1
        ' The whole list is rebuilt from the swapped slots, and row k - 1 is selected again so
        ' another click moves the same file on.
        ListView2.Items.Clear()
        For i = 1 To nPrintData
            AddPrintData(i)
        Next i
        ListView2.Items(k - 1).Selected = True
        nModified += 1
    End Sub

    Private Sub LinkClear_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkClear.LinkClicked
        ' Only the count is reset; old slot contents are overwritten by later additions.
        ListView2.Items.Clear()
        nPrintData = 0
        nModified += 1
    End Sub

    Private Sub LinkEdit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkEdit.LinkClicked
        ' the title is edited in place; GetPrintTitle takes it into the print list
        If Not QuerySelect() Then Exit Sub
        ListView2.LabelEdit = True
        ListView2.SelectedItems(0).BeginEdit()
        ' Counted as a change as soon as editing starts.
        nModified += 1
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' the titles of the file (frmShowTitle)
        If Not QuerySelect() Then Exit Sub
        GetPrintTitle()
        ' nCurData is the 1-based slot of the selected row, and strDataFile is set before
        ' ShowTitleList runs.
        nCurData = ListView2.SelectedIndices(0) + 1
        strDataFile = strPrintData(nCurData, 0)
        ShowTitleList()
    End Sub

    ''' <summary>
    ''' Asks to save unsaved changes on close; Yes saves first, with Save As when there is no file
    ''' yet, and Cancel keeps the window open.
    ''' </summary>
    Private Sub Mainform_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If nModified = 0 Then Exit Sub
        Dim nQuery As Integer = QuerySave()
        If nQuery = 1 Then
            mnuSave_Click(sender, e)
        ElseIf nQuery = -1 Then
            e.Cancel = True
        End If
    End Sub

End Class
