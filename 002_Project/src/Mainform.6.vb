' Prints and exports to PDF the calculation data files, and fills the file list from a folder or a
' ZIP archive. The file extension picks which report class renders the current file.
' PrintDocument1_PrintPage calls PrintDataFile once per page, and shared counters (pr_data_count,
' pr_page_count, nCurData) carry progress between pages. PrintDataFile also moves on to the next
' queued file in strPrintData when the current one is finished. InitFileList hands off to
' InitZipFileList when strCurDir is an archive. Both list items in type-group order with image
' indexes that follow that order.
Imports System.IO
Imports C1.C1Zip

Partial Public Class Mainform
    Inherits System.Windows.Forms.Form

    ' 印刷用データファイル

    '' 印刷ページ設定値

    '=========================================================================
    '   機能  : データファイルを印字する
    ' 
    '   返値  : 0:印字しない
    '           1:印字する
    '=========================================================================
    Private Function PrintDataFile(ByVal g As Graphics) As Integer
        ' Stays at its default 0 when the extension matches no case, and the code below treats 0
        ' as this file being finished.
        Dim ret As Integer
        Dim ext As String

        ' The extension is upper-cased, so ".r01" and ".R01" pick the same report class; a path
        ' with no extension gives an empty string, which matches no case.
        ext = Path.GetExtension(strDataFile).ToUpper
        Select Case ext
            Case ".R01"
                ' Each case builds a new report object and draws the next page onto g; its return
                ' value follows the header's meaning of 0 for nothing printed and 1 for printed.
                Dim pr As New PSlab
                ret = pr.slab_180(g)
            Case ".R02"
                Dim pr As New PBeam
                ret = pr.beam_180(g)
            Case ".R03"
                Dim pr As New PCol
                ret = pr.col_180(g)
            Case ".R04"
                Dim pr As New PPile
                ret = pr.pile_180(g)
            Case ".R05"
                Dim pr As New PPhc
                ret = pr.phc_180(g)
            Case ".R06"
                Dim pr As New PPile_f
                ret = pr.pile_f_180(g)
            Case ".R07"
                Dim pr As New PPile_q
                ret = pr.pile_q_180(g)
            Case ".R08"
                Dim pr As New PSwall
                ret = pr.swall_180(g)
            Case ".R09"
                Dim pr As New PWall
                ret = pr.wall_180(g)
            Case ".R10"
                Dim pr As New PBase_a
                ret = pr.base_a_180(g)
            Case ".R11"
                Dim pr As New PBase_b
                ret = pr.base_b_180(g)
            Case ".R12"
                Dim pr As New PBase_c
                ret = pr.base_c_180(g)
            Case ".R13"
                Dim pr As New PKai
                ret = pr.kai_180(g)
            Case ".R14"
                Dim pr As New PYoh
                ret = pr.yoh_180(g)
            Case ".R15"
                Dim pr As New PCmq0
                ret = pr.cmq0_180(g)
            Case ".R17"
                Dim pr As New PBeam_r
                ret = pr.beam_r_1800(g)
                ' Only this type calls delete_file, and only after beam_r_1800 reports 0, so the
                ' call comes after its final page and not between pages.
                If ret = 0 Then pr.delete_file()
            Case ".R18"
                Dim pr As New PPanel
                ret = pr.panel_180(g)
            Case ".R19"
                Dim pr As New PBeamF
                ret = pr.beam_180(g)
            Case ".R20"
                Dim pr As New PBeamGen
                ret = pr.beam_180(g)
            Case ".R21"
                Dim pr As New PColGen
                ret = pr.col_180(g)
            Case ".R22"
                Dim pr As New PSwallGen
                ret = pr.swall_180(g)
            Case ".R23"
                Dim pr As New PBwall
                ret = pr.bwall_180(g)
            Case ".R24"
                Dim pr As New PCwall
                ret = pr.cwall_180(g)
            Case ".S01"
                Dim pr As New PBeam_s
                ret = pr.beam_s_180(g)
            Case ".S02"
                Dim pr As New PCol_s
                ret = pr.col_s_180(g)
            Case ".S03"
                Dim pr As New PBeam_t
                ret = pr.beam_t_180(g)
            Case ".S04"
                Dim pr As New PDoh
                ret = pr.doh_180(g)
            Case ".S05"
                Dim pr As New PBeam_n
                ret = pr.beam_n_180(g)
            Case ".S06"
                Dim pr As New PBeam_g
                ret = pr.beam_g_180(g)
            Case ".S07"
                Dim pr As New PCol_n
                ret = pr.col_n_180(g)
            Case ".S08"
                Dim pr As New PBase_s
                ret = pr.base_s_180(g)
            Case ".S09"
                Dim pr As New PDeck
                ret = pr.deck_180(g)
            Case ".S10"
                Dim pr As New PHogo
                ret = pr.hogo_180(g)
            Case ".S11"
                Dim pr As New PSig
                ret = pr.sig_180(g)
            Case ".S12"
                Dim pr As New PSetu
                ret = pr.setu_180(g)
            Case ".S13"
                Dim pr As New PBase_n
                ret = pr.base_n_180(g)
            Case ".S14"
                Dim pr As New PPanel_s
                ret = pr.panel_s_180(g)
            Case ".S15"
                Dim pr As New PBase_u
                ret = pr.base_u_180(g)
            Case ".S16"
                Dim pr As New PBrace
                ret = pr.brace_180(g)
            Case ".S17"
                Dim pr As New PBeam_nGen
                ret = pr.beam_n_180(g)
            Case ".S18"
                Dim pr As New PCol_nGen
                ret = pr.col_n_180(g)
            Case ".S19"
                Dim pr As New PPanel_sGen
                ret = pr.panel_s_180(g)
            Case ".P01"
                Dim pr As New PBeamSR
                ret = pr.beam_180(g)
            Case ".P02"
                Dim pr As New PColSR
                ret = pr.col_180(g)
            Case ".P03"
                Dim pr As New PColBaseA
                ret = pr.col_180(g)
            Case ".P04"
                Dim pr As New PColBaseB
                ret = pr.col_180(g)
            Case ".P05"
                Dim pr As New PPanelSR
                ret = pr.panel_180(g)
            Case ".P06"
                Dim pr As New PWallSR
                ret = pr.swall_180(g)
            Case ".P07"
                Dim pr As New PSlabEx
                ret = pr.slab_180(g)
            Case ".P08"
                Dim pr As New PBeamEx
                ret = pr.beam_180(g)
            Case ".P09"
                Dim pr As New PSlabCr
                ret = pr.slab_180(g)
            Case ".P10"
                Dim pr As New PBeamCr
                ret = pr.beam_180(g)
            Case ".P11"
                Dim pr As New PYukoRC
                ret = pr.beam_180(g)
            Case ".P12"
                Dim pr As New PYukoSRC
                ret = pr.beam_180(g)
        End Select

        '' 全てのデータがなくなっていたら他のタイプのデータを印刷する
        If ret = 0 And pr_stat = 0 And nCurData < nPrintData Then
            ' Runs only when the current file is done, pr_stat is 0 and more queued entries
            ' remain; for example nCurData 1 of nPrintData 3 becomes 2 and loads strPrintData(2,
            ' 0).
            nCurData = nCurData + 1
            strDataFile = strPrintData(nCurData, 0)
            ' A successful load returns 1 so the job continues, with pr_page_count at 0; PrintPage
            ' then raises it to 1, so the next page runs pr_init again for the new file.
            If ReadDataFile() > 0 Then
                pr_page_count = 0
                ret = 1
            Else
                ' The next file could not be read, so both counters are cleared and ret 0 ends the
                ' whole print job rather than skipping to a later entry.
                pr_page_count = 0
                pr_data_count = 0
                ret = 0
            End If
        End If

        ' PrintPage stores this result in pr_data_count; 0 ends the job and any other value asks
        ' for another page.
        Return ret
    End Function

    '=========================================================================
    '   機能  : データファイルを PDF 書き出しする
    ' 
    '   返値  : なし
    '=========================================================================
    Private Sub PdfDataFile()
        ' Uses the same extension-to-class mapping as PrintDataFile but has no result; an
        ' unmatched extension writes nothing.
        Dim ext As String

        ext = Path.GetExtension(strDataFile).ToUpper
        Select Case ext
            Case ".R01"
                Dim pr As New PSlab
                pr.slab_pdf()
            Case ".R02"
                Dim pr As New PBeam
                pr.beam_pdf()
            Case ".R03"
                Dim pr As New PCol
                pr.col_pdf()
            Case ".R04"
                Dim pr As New PPile
                pr.pile_pdf()
            Case ".R05"
                Dim pr As New PPhc
                pr.phc_pdf()
            Case ".R06"
                Dim pr As New PPile_f
                pr.pile_f_pdf()
            Case ".R07"
                Dim pr As New PPile_q
                pr.pile_q_pdf()
            Case ".R08"
                Dim pr As New PSwall
                pr.swall_pdf()
            Case ".R09"
                Dim pr As New PWall
                pr.wall_pdf()
            Case ".R10"
                Dim pr As New PBase_a
                pr.base_a_pdf()
            Case ".R11"
                Dim pr As New PBase_b
                pr.base_b_pdf()
            Case ".R12"
                Dim pr As New PBase_c
                pr.base_c_pdf()
            Case ".R13"
                Dim pr As New PKai
                pr.kai_pdf()
            Case ".R14"
                Dim pr As New PYoh
                pr.yoh_pdf()
            Case ".R15"
                Dim pr As New PCmq0
                pr.cmq0_pdf()
            Case ".R17"
                Dim pr As New PBeam_r
                pr.beam_r_pdf()
                ' Unlike printing, delete_file here runs right after the PDF export whatever its
                ' outcome, since beam_r_pdf returns nothing to test.
                pr.delete_file()
            Case ".R18"
                Dim pr As New PPanel
                pr.panel_pdf()
            Case ".R19"
                Dim pr As New PBeamF
                pr.beam_pdf()
            Case ".R20"
                Dim pr As New PBeamGen
                pr.beam_pdf()
            Case ".R21"
                Dim pr As New PColGen
                pr.col_pdf()
            Case ".R22"
                Dim pr As New PSwallGen
                pr.swall_pdf()
            Case ".R23"
                Dim pr As New PBwall
                pr.bwall_pdf()
            Case ".R24"
                Dim pr As New PCwall
                pr.cwall_pdf()
            Case ".S01"
                Dim pr As New PBeam_s
                pr.beam_s_pdf()
            Case ".S02"
                Dim pr As New PCol_s
                pr.col_s_pdf()
            Case ".S03"
                Dim pr As New PBeam_t
                pr.beam_t_pdf()
            Case ".S04"
                Dim pr As New PDoh
                pr.doh_pdf()
            Case ".S05"
                Dim pr As New PBeam_n
                pr.beam_n_pdf()
            Case ".S06"
                Dim pr As New PBeam_g
                pr.beam_g_pdf()
            Case ".S07"
                Dim pr As New PCol_n
                pr.col_n_pdf()
            Case ".S08"
                Dim pr As New PBase_s
                pr.base_s_pdf()
            Case ".S09"
                Dim pr As New PDeck
                pr.deck_pdf()
            Case ".S10"
                Dim pr As New PHogo
                pr.hogo_pdf()
            Case ".S11"
                Dim pr As New PSig
                pr.sig_pdf()
            Case ".S12"
                Dim pr As New PSetu
                pr.setu_pdf()
            Case ".S13"
                Dim pr As New PBase_n
                pr.base_n_pdf()
            Case ".S14"
                Dim pr As New PPanel_s
                pr.panel_s_pdf()
            Case ".S15"
                Dim pr As New PBase_u
                pr.base_u_pdf()
            Case ".S16"
                Dim pr As New PBrace()
                pr.brace_pdf()
            Case ".S17"
                Dim pr As New PBeam_nGen
                pr.beam_n_pdf()
            Case ".S18"
                Dim pr As New PCol_nGen
                pr.col_n_pdf()
            Case ".S19"
                Dim pr As New PPanel_sGen
                pr.panel_s_pdf()
            Case ".P01"
                Dim pr As New PBeamSR
                pr.beam_pdf()
            Case ".P02"
                Dim pr As New PColSR
                pr.col_pdf()
            Case ".P03"
                Dim pr As New PColBaseA
                pr.col_pdf()
            Case ".P04"
                Dim pr As New PColBaseB
                pr.col_pdf()
            Case ".P05"
                Dim pr As New PPanelSR
                pr.panel_pdf()
            Case ".P06"
                Dim pr As New PWallSR
                pr.swall_pdf()
            Case ".P07"
                Dim pr As New PSlabEx
                pr.slab_pdf()
            Case ".P08"
                Dim pr As New PBeamEx
                pr.beam_pdf()
            Case ".P09"
                Dim pr As New PSlabCr
                pr.slab_pdf()
            Case ".P10"
                Dim pr As New PBeamCr
                pr.beam_pdf()
            Case ".P11"
                Dim pr As New PYukoRC
                pr.beam_pdf()
            Case ".P12"
                Dim pr As New PYukoSRC
                pr.beam_pdf()
        End Select

    End Sub

    '=========================================================================
    '   機能  : 印刷処理
    ' 
    '   返値  : 
    '=========================================================================
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '' 印刷データがあるか調べる
        If pr_data_count = 0 Then
            ' With no data pending the handler leaves at once; HasMorePages keeps its default
            ' False, so the print job ends.
            Exit Sub
        End If

        '' 1ページ目なら初期化する
        If pr_page_count = 1 Then
            ' Layout runs only on the first page of a file, from the real page size in
            ' e.PageBounds and the stored print settings; the page-count reset in PrintDataFile
            ' makes it run again for each later file.
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, centering, section_style, section_space, page_print, page_pos, line_space, caption_style, line_width, line_opt1)
            ' A zero in pr_xn or pr_yn after pr_init stops the job and clears both counters, so
            ' nothing is drawn with an unusable layout.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        '' データ印刷
        pr_data_count = PrintDataFile(e.Graphics)

        '' データが終わりになったらここで抜ける
        If pr_data_count = 0 Then
            ' PrintDataFile found no more data in this file or the queue, so the page counter is
            ' reset for the next job and no further page is requested.
            pr_page_count = 0
            e.HasMorePages = False
            Exit Sub
        End If

        ' Counters advance only after a page is drawn. pr_page_count counts pages within the
        ' current file, while pr_global_page and max_page keep counting across queued files.
        pr_page_count += 1
        pr_global_page += 1
        max_page += 1
        e.HasMorePages = True

    End Sub

    '=========================================================================
    '   機能  : フォルダ内のファイルリストを作る
    ' 
    '   返値  : 
    '=========================================================================
    Private Sub InitFileList()
        ' 書庫なら書庫内のファイルリストを作る
        If QueryZip(strCurDir) Then
            ' When strCurDir names an archive it is browsed like a folder, and the folder scan
            ' below is skipped.
            InitZipFileList()
            Exit Sub
        End If

        ' ラベルにフォルダ名を表示
        LabelFolderName.Text = Path.GetFileName(strCurDir)

        ' ツールチップでフルパスを表示
        ToolTip1.SetToolTip(LabelFolderName, strCurDir)

        ' ファイルリストクリア
        ListView1.Items.Clear()

        ' 各拡張子のファイルを探す (鉄筋コンクリート)
        Dim i As Integer
        ' Items come in group order (reinforced concrete, steel, then road bridge specification),
        ' each group in type order, not in name order. Image indexes are zero-based and follow the
        ' same order: RC type i uses i-1.
        For i = 1 To MAX_RC
            Dim s As String
            ' Only the extension pattern picks the type, and Windows file name matching ignores
            ' case, so ".r01" files are listed too.
            Dim files As String() = IO.Directory.GetFiles(strCurDir, "*." + EXT_RC(i))
            Dim f As String
            For Each f In files
                '' リストビューに対象ファイルを追加
                s = " " + TITLE_RC(i)
                ' The first column shows the type title with a leading space; the second column
                ' holds the file name without folder or extension.
                Dim lv_item1 As New ListViewItem(s, i - 1)
                ListView1.Items.Add(lv_item1)
                lv_item1.SubItems.Add(IO.Path.GetFileNameWithoutExtension(f))
            Next
        Next

        ' 各拡張子のファイルを探す (鉄骨構造)
        For i = 1 To MAX_SC
            Dim s As String
            Dim files As String() = IO.Directory.GetFiles(strCurDir, "*." + EXT_SC(i))
            Dim f As String
            For Each f In files
                '' リストビューに対象ファイルを追加
                s = " " + TITLE_SC(i)
                ' Steel icons follow all RC icons. For example, if MAX_RC were 20, steel type 1
                ' would use image index 20.
                Dim lv_item1 As New ListViewItem(s, MAX_RC + i - 1)
                ListView1.Items.Add(lv_item1)
                lv_item1.SubItems.Add(IO.Path.GetFileNameWithoutExtension(f))
            Next
        Next

        ' 各拡張子のファイルを探す (道路橋示方書)
        For i = 1 To MAX_RP
            Dim s As String
            Dim files As String() = IO.Directory.GetFiles(strCurDir, "*." + EXT_RP(i))
            Dim f As String
            For Each f In files
                '' リストビューに対象ファイルを追加
                s = " " + TITLE_RP(i)
                ' Road bridge icons follow both earlier groups, at MAX_RC + MAX_SC + i - 1.
                Dim lv_item1 As New ListViewItem(s, MAX_RC + MAX_SC + i - 1)
                ListView1.Items.Add(lv_item1)
                lv_item1.SubItems.Add(IO.Path.GetFileNameWithoutExtension(f))
            Next
        Next

        ' ZIPファイルを探す
        Dim files3 As String() = IO.Directory.GetFiles(strCurDir, "*.ZIP")
        Dim file3 As String
        ' Archives are listed after all data files, with ZIP_IMAGE_INDEX and their name without
        ' extension, so they can be opened like folders.
        For Each file3 In files3
            Dim lv_item2 As New ListViewItem(" 書庫ファイル", ZIP_IMAGE_INDEX)
            ListView1.Items.Add(lv_item2)
            lv_item2.SubItems.Add(IO.Path.GetFileNameWithoutExtension(file3))
        Next

        ' 子フォルダを探す
        Dim dirs As String() = IO.Directory.GetDirectories(strCurDir)
        Dim d As String
        ' Subfolders get the folder icon and a name in the first column only, with no second
        ' column, unlike data files and archives.
        For Each d In dirs
            Dim lv_item3 As New ListViewItem(" " + Path.GetFileName(d), FOLDER_IMAGE_INDEX)
            ListView1.Items.Add(lv_item3)
        Next
    End Sub

    '=========================================================================
    '   機能  : 書庫内のファイルリストを作る
    ' 
    '   返値  : 
    '=========================================================================
    Private Sub InitZipFileList()
        ' ラベルにフォルダ名を表示
        LabelFolderName.Text = Path.GetFileName(strCurDir)

        ' ツールチップでフルパスを表示
        ToolTip1.SetToolTip(LabelFolderName, strCurDir)

        ' ファイルリストクリア
        ListView1.Items.Clear()

        ' ZIPオブジェクトを作成する
        m_Zip = New C1.C1Zip.C1ZipFile()

        ' ZIPファイルを開く
        Try
            ' m_Zip is replaced with a new C1ZipFile on each call. If Open fails, an error message
            ' is shown and the method returns with the list already cleared and the label already
            ' set, so an empty list remains.
            m_Zip.Open(strCurDir)
        Catch
            err_200("無効な ZIP ファイルです", 0)
            Return
        End Try

        ' 各拡張子のファイルを探す (鉄筋コンクリート)
        Dim i As Integer
        Dim ext As String
        ' All archive entries are scanned once per type, so the list is grouped by type in the
        ' same order and with the same image indexes as the folder listing, not in archive order.
        For i = 1 To MAX_RC
            Dim s As String
            ext = "." + EXT_RC(i)
            Dim entry As C1ZipEntry
            For Each entry In m_Zip.Entries
                ' Only the entry's extension is upper-cased, so a match needs EXT_RC values in
                ' upper case. Entries in archive subfolders appear by bare file name because the
                ' path is dropped.
                If Path.GetExtension(entry.FileName).ToUpper = ext Then
                    '' リストビューに対象ファイルを追加
                    s = " " + TITLE_RC(i)
                    Dim lv_item1 As New ListViewItem(s, i - 1)
                    ListView1.Items.Add(lv_item1)
                    lv_item1.SubItems.Add(IO.Path.GetFileNameWithoutExtension(entry.FileName))
                End If
            Next
        Next

        ' 各拡張子のファイルを探す (鉄骨構造)
        For i = 1 To MAX_SC
            Dim s As String
            ext = "." + EXT_SC(i)
            Dim entry As C1ZipEntry
            For Each entry In m_Zip.Entries
                ' The steel group uses the same matching and the same image index offset as the
                ' folder scan.
                If Path.GetExtension(entry.FileName).ToUpper = ext Then
                    '' リストビューに対象ファイルを追加
                    s = " " + TITLE_SC(i)
                    Dim lv_item1 As New ListViewItem(s, MAX_RC + i - 1)
                    ListView1.Items.Add(lv_item1)
                    lv_item1.SubItems.Add(IO.Path.GetFileNameWithoutExtension(entry.FileName))
                End If
            Next
        Next

        ' 各拡張子のファイルを探す (道路橋示方書)
        For i = 1 To MAX_RP
            Dim s As String
            ext = "." + EXT_RP(i)
            Dim entry As C1ZipEntry
            For Each entry In m_Zip.Entries
                ' The road bridge group ends the archive listing; unlike folder mode, nested
                ' archives and subfolders are not listed as separate items.
                If Path.GetExtension(entry.FileName).ToUpper = ext Then
                    '' リストビューに対象ファイルを追加
                    s = " " + TITLE_RP(i)
                    Dim lv_item1 As New ListViewItem(s, MAX_RC + MAX_SC + i - 1)
                    ListView1.Items.Add(lv_item1)
                    lv_item1.SubItems.Add(IO.Path.GetFileNameWithoutExtension(entry.FileName))
                End If
            Next
        Next

    End Sub

End Class
