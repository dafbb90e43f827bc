' Loads one print data file into the main form and picks a reader by the file's extension.
' QueryZip is asked about the file's directory. When it returns True, ExtractZip must succeed and
' the unpacked file at strDataFile is deleted once reading ends; otherwise the file must already
' exist. Each extension sets the family flag RC_S and job_id, creates the matching handler, runs
' its setup and reads the data, and some handlers then convert, split or check what was read. On
' success the caption comes from the extension tables or from the stored print request and the
' shared counts are set to 1; every failure resets pr_page_count and pr_data_count to 0 and
' returns -1.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports C1.C1Zip
Imports System.Drawing.Printing

Partial Public Class Mainform
	Inherits System.Windows.Forms.Form

	'*****************************************************************
	'*	機能:	データファイル読み込み
	'*	返り: =0 NOT OK
	'*	     >=1 データ数
	'*****************************************************************
    Private Function ReadDataFile() As Integer
		' i is only the index for the caption table lookups at the end; data_count holds what
		' read_data returns and becomes the function's result.
		Dim i As Integer, data_count As Integer
		Dim ext As String, wS As String

        '圧縮されていたら解凍する
        Dim delFlg As Boolean = QueryZip(Path.GetDirectoryName(strDataFile))
        ' delFlg has two jobs: it chooses between extracting and checking that the file exists,
        ' and later it decides whether strDataFile is a temporary copy to delete.
        If (delFlg = True) Then
            ' If extraction fails, nothing is read and no temporary file is deleted, because the
            ' function returns before the Select.
            If (ExtractZip() = False) Then
                '解凍できないとき、過去の再描画ができない
                pr_page_count = 0
                pr_data_count = 0
                ' Failure returns -1, not 0, so a caller can tell a failed load from any count
                ' that read_data returns.
                Return -1
            End If
        Else
            ' The existence check runs only for the uncompressed path; for the compressed path,
            ' ExtractZip's True result is the only check before reading.
            If (System.IO.File.Exists(strDataFile) = False) Then
                ' err_200 shows the message with the file name only, without its directory; the
                ' second argument is 1 on every call here.
                Call err_200("ファイル " & Path.GetFileName(strDataFile) & " が見つかりません", 1)
                '見つからないとき、過去の再描画ができない
                pr_page_count = 0
                pr_data_count = 0
                Return -1
            End If
        End If

		' Starting at 0 matters because an extension that matches no Case leaves it at 0, which
		' leads to the unreadable-file error below.
		data_count = 0
		' Upper-casing lets a file named like data.r05 match the ".R05" case, because Select Case
		' compares strings by exact case here.
		ext = Path.GetExtension(strDataFile).ToUpper()

        ' line_opt1 is reset for every load and set back to 1 only by the .R10, .R11, .R12 and
        ' .R14 cases, so a value left from an earlier file cannot carry over.
        line_opt1 = 0	'追加 05/02/09
        ' Each Case follows the same order: set RC_S and job_id, create the handler, call ext_def,
        ' call get_file_name, then read_data. Follow-up steps run only after the read.
        Select Case ext
            ' For the R family, RC_S is 0 and job_id equals the two digits after the letter, so
            ' ".R01" gives job_id 1.
            Case ".R01"
                RC_S = 0
                job_id = 1
                ' A Dim inside a Case is scoped to that Case block, which is why later cases can
                ' reuse names such as wk_beam, wk_swall and wk_base for different classes.
                Dim wk_slab As New PSlab
                wk_slab.ext_def()
                get_file_name()
                ' Most cases pass 0 as the second argument; .R15, .S01 and .S08 pass 1, and those
                ' are the cases where the returned count selects a conversion.
                data_count = read_data(strDataFile, 0)

            Case ".R02"
                RC_S = 0
                job_id = 2
                Dim wk_beam As New PBeam
                wk_beam.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".R03"
                RC_S = 0
                job_id = 3
                Dim wk_col As New PCol
                wk_col.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".R04" '杭リスト
                RC_S = 0
                job_id = 4
                Dim wk_pile As New PPile
                wk_pile.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".R05"
                RC_S = 0
                job_id = 5
                Dim wk_phc As New PPhc
                wk_phc.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".R06"
                RC_S = 0
                job_id = 6
                Dim wk_pile_f As New PPile_f
                wk_pile_f.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                ' do_read runs only when read_data returned a positive count, so a failed or empty
                ' read skips it.
                If (data_count > 0) Then	' ###[07/09/18] 杭リスト 図関連チェック
                    wk_pile_f.do_read()
                End If

            Case ".R07"
                RC_S = 0
                job_id = 7
                Dim wk_pile_q As New PPile_q
                wk_pile_q.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then	' ###[07/09/18] 杭リスト 図関連チェック
                    wk_pile_q.do_read()
                End If

            Case ".R08" '連続壁リスト
                RC_S = 0
                job_id = 8
                Dim wk_swall As New PSwall
                wk_swall.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                ' For the .R08 list, only a count of exactly 3 is accepted. A count of 1 or 2 is
                ' forced to 0, which raises the cannot-read error below even though something was
                ' read.
                If (data_count <> 3) Then
                    data_count = 0
                End If

            Case ".R09"
                RC_S = 0
                job_id = 9
                Dim wk_swall As New PWall
                wk_swall.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)


            Case ".R10"	'独立フーチングリスト 05/02/09
                RC_S = 0
                job_id = 10
                Dim wk_base As New PBase_a
                wk_base.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

                ' line_opt1 is set whatever read_data returned; if the read failed, the function
                ' still returns -1 below with line_opt1 left at 1.
                line_opt1 = 1	'追加 05/02/09

            Case ".R11"	'構造基礎リスト
                RC_S = 0
                job_id = 11
                Dim wk_base As New PBase_b
                wk_base.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

                line_opt1 = 1	'追加 05/02/09

            Case ".R12"  '連続フーチングリスト 06/10/06
                RC_S = 0
                job_id = 12
                Dim wk_base As New PBase_c
                wk_base.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

                line_opt1 = 1

            Case ".R13"
                RC_S = 0
                job_id = 13
                Dim wk_pile As New PKai
                wk_pile.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".R14"
                RC_S = 0
                job_id = 14
                Dim wk_yoh As New PYoh
                wk_yoh.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then	' ###[07/09/18]
                    ' The index is built only after a positive read, as in the other cases that
                    ' run follow-up steps.
                    wk_yoh.set_pr_index()	' 小梁リスト 図関連チェック
                End If

                line_opt1 = 1	'追加 05/02/09

            Case ".R15"
                RC_S = 0
                job_id = 15
                Dim wk_cmq0 As New PCmq0
                wk_cmq0.ext_def()
                get_file_name()
                ' A return of exactly 1 triggers cmq0_convert; any other non-zero count is kept
                ' without conversion.
                data_count = read_data(strDataFile, 1)
                If (data_count = 1) Then
                    wk_cmq0.cmq0_convert()
                End If

            Case ".R17"
                RC_S = 0
                job_id = 17
                Dim wk_beam_r As New PBeam_r
                wk_beam_r.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    ' file_split runs before set_pr_index, and both run only for a positive count.
                    wk_beam_r.file_split()
                    wk_beam_r.set_pr_index()
                End If

            Case ".R18"
                RC_S = 0
                job_id = 18
                Dim wk_panel As New PPanel
                wk_panel.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".R19"
                RC_S = 0
                job_id = 19
                Dim wk_beams As New PBeamF
                wk_beams.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                ' Same rule as .R08: any count other than 3 becomes 0 and is reported as
                ' unreadable.
                If (data_count <> 3) Then
                    data_count = 0
                End If

            Case ".R20"	'大梁リスト
                RC_S = 0
                job_id = 20
                Dim wk_beam As New PBeamGen
                wk_beam.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".R21"
                RC_S = 0
                job_id = 21
                Dim wk_col As New PColGen
                wk_col.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".R22"
                RC_S = 0
                job_id = 22
                Dim wk_swall As New PSwallGen
                wk_swall.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

                '【SRC】 11/09/09
            Case ".R23"
                RC_S = 0
                job_id = 23
                Dim wk_bwall As New PBwall
                wk_bwall.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
 
            Case ".R24"
                RC_S = 0
                job_id = 24
                Dim wk_cwall As New PCwall
                wk_cwall.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".S01"
                ' For the S family, RC_S is 1 and job_id again repeats the suffix digits, so
                ' ".S01" and ".R01" share job_id 1 and differ only in RC_S.
                RC_S = 1
                job_id = 1
                Dim wk_beam_s As New PBeam_s
                wk_beam_s.ext_def()
                get_file_name()
                ' The count picks the converter: 1 uses beam_s_convert and 2 uses beam_s_convert1;
                ' 3 (data_id_r3) is already the 534-byte layout. shape_check runs for any positive
                ' count, including counts with no conversion.
                data_count = read_data(strDataFile, 1)
                If (data_count = 1) Then
                    wk_beam_s.beam_s_convert()
                Else If (data_count = 2) Then	' ### 06/10/05
                    wk_beam_s.beam_s_convert1()  ' 07/12/15
                End If
                If (data_count > 0) Then
                    wk_beam_s.shape_check()
                End If

            Case ".S02"
                RC_S = 1
                job_id = 2
                Dim wk_col_s As New PCol_s
                wk_col_s.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    ' shape_check runs after a successful read in most S cases; .S08, .S09, .S13,
                    ' .S14, .S15 and .S19 skip it.
                    wk_col_s.shape_check()
                End If

            Case ".S03"
                RC_S = 1
                job_id = 3
                Dim wk_beam_t As New PBeam_t
                wk_beam_t.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_beam_t.shape_check()
                End If

            Case ".S04"
                RC_S = 1
                job_id = 4
                Dim wk_doh As New PDoh
                wk_doh.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_doh.shape_check()
                End If

            Case ".S05"
                RC_S = 1
                job_id = 5
                Dim wk_beam_n As New PBeam_n
                wk_beam_n.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_beam_n.shape_check()
                End If

            Case ".S06"
                RC_S = 1
                job_id = 6
                Dim wk_beam_g As New PBeam_g
                wk_beam_g.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_beam_g.shape_check()
                End If

            Case ".S07"
                RC_S = 1
                job_id = 7
                Dim wk_col_n As New PCol_n
                wk_col_n.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_col_n.shape_check()
                End If

            Case ".S08"
                RC_S = 1
                job_id = 8
                Dim wk_base_s As New PBase_s
                wk_base_s.ext_def()
                get_file_name()
                ' As with .R15, passing 1 lets the count select conversion: base_s_convert runs
                ' only when the count is exactly 1.
                data_count = read_data(strDataFile, 1)
                If (data_count = 1) Then
                    wk_base_s.base_s_convert()
                End If

            Case ".S09"
                RC_S = 1
                job_id = 9
                Dim wk_deck As New PDeck
                wk_deck.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".S10"
                RC_S = 1
                job_id = 10
                Dim wk_hogo As New PHogo
                wk_hogo.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_hogo.shape_check()
                End If


            Case ".S11"
                RC_S = 1
                job_id = 11
                Dim wk_sig As New PSig
                wk_sig.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_sig.shape_check()
                End If

            Case ".S12"
                RC_S = 1
                job_id = 12
                Dim wk_setu As New PSetu
                wk_setu.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_setu.shape_check()
                End If

            Case ".S13"
                RC_S = 1
                job_id = 13
                Dim wk_base_n As New PBase_n
                wk_base_n.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".S14"
                RC_S = 1
                job_id = 14
                Dim wk_panel_s As New PPanel_s
                wk_panel_s.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".S15"
                RC_S = 1
                job_id = 15
                Dim wk_base_u As New PBase_u
                wk_base_u.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".S16"	'  06/06/12
                RC_S = 1
                job_id = 16
                Dim wk_brace As New PBrace
                wk_brace.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_brace.shape_check()
                End If


            Case ".S17"
                RC_S = 1
                job_id = 17
                Dim wk_beam_n As New PBeam_nGen
                wk_beam_n.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_beam_n.shape_check()
                End If

            Case ".S18"
                RC_S = 1
                job_id = 18
                Dim wk_col_n As New PCol_nGen
                wk_col_n.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)
                If (data_count > 0) Then
                    wk_col_n.shape_check()
                End If

            Case ".S19"
                RC_S = 1
                job_id = 19
                Dim wk_panel_s As New PPanel_sGen
                wk_panel_s.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            ' For the P family, RC_S is 2; none of the P cases runs a follow-up step after
            ' read_data.
            Case ".P01"
                RC_S = 2
                job_id = 1
                Dim wk_beamsr As New PBeamSR
                wk_beamsr.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P02"
                RC_S = 2
                job_id = 2
                Dim wk_colsr As New PColSR
                wk_colsr.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P03"
                RC_S = 2
                job_id = 3
                Dim wk_cbase As New PColBaseA
                wk_cbase.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P04"
                RC_S = 2
                job_id = 4
                Dim wk_cbase_b As New PColBaseB
                wk_cbase_b.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P05"
                RC_S = 2
                job_id = 5
                Dim wk_panelsr As New PPanelSR
                wk_panelsr.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P06"
                RC_S = 2
                job_id = 6
                Dim wk_wallsr As New PWallSR
                wk_wallsr.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P07"
                RC_S = 2
                job_id = 7
                Dim wk_slabex As New PSlabEx
                wk_slabex.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P08"
                RC_S = 2
                job_id = 8
                Dim wk_beamex As New PBeamEx
                wk_beamex.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P09"
                RC_S = 2
                job_id = 9
                Dim wk_slabcr As New PSlabCr
                wk_slabcr.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P10"
                RC_S = 2
                job_id = 10
                Dim wk_beamcr As New PBeamCr
                wk_beamcr.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P11"
                RC_S = 2
                job_id = 11
                Dim wk_yukorc As New PYukoRC
                wk_yukorc.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

            Case ".P12"
                RC_S = 2
                job_id = 12
                Dim wk_yukosrc As New PYukoSRC
                wk_yukosrc.ext_def()
                get_file_name()
                data_count = read_data(strDataFile, 0)

		End Select

        '圧縮されていたとき一時解凍したファイルは削除する
        If (delFlg = True) Then
            ' The delete runs before the count check, so the extracted copy is removed whether or
            ' not the read succeeded; the original compressed source is not touched here.
            System.IO.File.Delete(strDataFile)
        End If

        ' Zero covers three cases: read_data returned 0, the .R08 or .R19 count test rejected the
        ' result, or the extension matched no Case.
        If (data_count = 0) Then
            Call err_200("ファイル " & Path.GetFileName(strDataFile) & " は読み込めません", 1)
            '読み込めないとき、過去の再描画ができない
            pr_page_count = 0
            pr_data_count = 0
            Return -1
        End If

		' The caption tables hold extensions without the dot, so for ".S05", VB.Right gives "S05"
		' for the lookup.
		wS = VB.Right(ext, 3)

        ' When pr_stat is positive, the caption is looked up from the table for the current RC_S
        ' family. If no entry matches, pr_caption stays empty. Otherwise the caption is taken from
        ' row nCurData of strPrintData.
        If (pr_stat > 0) Then
            pr_caption = ""

            If (RC_S = 0) Then
                ' Each lookup is 1-based up to its MAX_ constant and stops at the first match, so
                ' if an extension appears twice, the earlier title wins.
                For i = 1 To MAX_RC
                    If (EXT_RC(i) = wS) Then
                        pr_caption = TITLE_RC(i)
                        Exit For
                    End If
                Next i
            ElseIf (RC_S = 1) Then
                '集計表選択の時
                For i = 1 To MAX_SC
                    If (EXT_SC(i) = wS) Then
                        pr_caption = TITLE_SC(i)
                        Exit For
                    End If
                Next i
            Else
                ' Any RC_S other than 0 or 1 uses the P tables; only 2 is ever set above.
                For i = 1 To MAX_RP
                    If (EXT_RP(i) = wS) Then
                        pr_caption = TITLE_RP(i)
                        Exit For
                    End If
                Next i
            End If
        Else
            'ReRequest
            pr_caption = strPrintData(nCurData, 1)
        End If

        ' Both counts become 1 whatever data_count is, so a .R08 file read with a count of 3 still
        ' gives pr_data_count 1, while the returned value keeps the 3.
        pr_page_count = 1
		pr_data_count = 1

		'**** file は1ページ

		Return data_count

	End Function


End Class
