' Builds a printed or PDF report of beam bond and shear records that are stored as fixed-size
' binary records in the work file FilWrk. beam_pdf drives paging: it calls beam_180 once per page.
' beam_180 walks the records from a resume index, loads each one with beam_ref, and draws it with
' beam_181. It returns the index to resume at on the next page, or 0 when finished. State is
' shared through module-level pr_* fields, the lookup tables filled by ext_def, and counter/onoff,
' so ext_def must run before any report call.
Option Strict Off
Option Explicit On
Public Class PBeamGen
	
    '*
    '***********報告書作成処理
    
	
	
    Const Dn As Integer = 14 '入力データ数
    ''' <summary>
    ''' Dn, Sn and Rn are upper array indices, not counts: beam_ref reads Dn+1 = 15 Singles, Sn+1 =
    ''' 20 Shorts and Rn+1 = 70 Singles per record.
    ''' </summary>
    Const Sn As Integer = 19 '入力データ数
    Const Rn As Integer = 69 '結果データ数
    Const MAX_RESF As Integer = 20
    ''' <summary>
    ''' Record length in bytes used to seek record n at (n-1)*datsize+1. The old and current layouts
    ''' share the same size.
    ''' </summary>
    Const DATA_BYTE_OLD As Integer = 453
    Const DATA_BYTE As Integer = 453
    ''' <summary>
    ''' Number of resf slots per bar layer in beam_181. It also serves as the dati index (11) that
    ''' selects the shear-strength label.
    ''' </summary>
    Const POS_GAP As Integer = 11
    ''' <summary>
    ''' Fills the lookup tables and defaults used by the report. Indices into bar_m_c, bar_d_c and
    ''' bar_at come from the stored records, so the table order must not change.
    ''' </summary>
    Public Sub ext_def()
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        
        bar_d_c(0) = "D10"
        bar_d_c(1) = "D13"
        bar_d_c(2) = "D16"
        bar_d_c(3) = "D19"
        bar_d_c(4) = "D22"
        bar_d_c(5) = "D25"
        bar_d_c(6) = "D29"
        bar_d_c(7) = "D32"
        bar_d_c(8) = "D35"
        bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"
        
        ' Areas are parallel to bar_d_c by index, so bar_at(4) belongs to "D22".
        bar_at(0) = 0.71
        bar_at(1) = 1.27
        bar_at(2) = 1.99
        bar_at(3) = 2.87
        bar_at(4) = 3.87
        bar_at(5) = 5.07
        bar_at(6) = 6.42
        bar_at(7) = 7.94
        bar_at(8) = 9.57
        bar_at(9) = 11.4
        bar_at(10) = 13.4
        
        con_use = 21
        con_g = 24
        con_mat = 0 '' 26/jun/2003
        
        counter = 0 'data counter
        current = 0 'current data
        
        mode = 0 '0:load 1:save
        
        t_count = 0
        
        'data length
        
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        
        
        cur_name = ""
        cur_path = ""
        
        
        '
        pr_xw = 76 '一行の文字数
        ' Lines per record block; beam_181 draws its frame over pr_yw-1 lines.
        pr_yw = 14 'ページあたりの行数
    End Sub
    
    ''' <summary>
    ''' Draws one page starting at record pr_data_count and returns the record to resume at on the
    ''' next page, 1 if only the caption fit, or 0 when all records are done. When a page fills, it
    ''' returns only if pr_xn is 1 or line_no_old is already 1; otherwise it sets line_no_old and
    ''' keeps drawing on the same page.
    ''' </summary>
    Function beam_180(ByVal g As Graphics) As Integer
        Dim i As Integer
        Dim datf(14) As Single
        Dim dati(19) As Integer
        Dim resf(69) As Single
        Dim i_if() As Integer
        Dim title As String
        
        Dim i1 As Integer
        Dim n1 As Integer
        ReDim i_if(10) '' 01/dec/2003
        ' n1 = 1 means the first page, which alone gets the caption and the R20 detail blocks.
        n1 = pr_page_count
        i1 = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, n1)
        
        
        '**************** control data
        
        
        Dim line_gen As Integer
        Dim line_no_old As Integer
        
        
        line_no_old = 0
        
        
        ' Before printing, every record's main-bar size dati(6) and stirrup size dati(7) is
        ' registered into the bar list, together with its material map.
        If pr_detail3 > 0 Then 'bar_list
            Call init_bar_list() '28/jun/2003
            For i = 1 To counter
                If beam_ref(datf, dati, resf, title, i_if, i) > 0 Then
                    Call set_bar_list(0, dati(6), i_if)
                    Call set_bar_list(0, dati(7), i_if)
                End If
            Next i
        End If
        
        
        If n1 = 1 Then 'caption & head
            Call pr_caption_print(g)
            Call write_detail(g, 1, "R20")
            Call write_detail(g, 2, "R20")
            Call write_detail(g, 3, "R20")
            If pr_query_page() Then
                
                ' The caption alone filled the page, so returning 1 restarts the records on the
                ' next page.
                If pr_xn = 1 Or line_no_old = 1 Then
                    beam_180 = 1
                    Exit Function
                End If
                line_no_old = 1
            End If
        End If
        
        Dim i2 As Integer
        Dim m As Integer
        
        ' i2 is the last record to print. With pr_some_data = 1 it is the highest index whose
        ' onoff flag is 1. Example: counter 5 with onoff 1,0,1,0,0 gives i2 = 3, and records 2, 4
        ' and 5 are skipped through m.
        If pr_some_data = 0 Then
            i2 = counter
        Else
            i2 = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    i2 = i
                End If
            Next i
        End If
        For i = i1 To i2
            m = 1
            If pr_some_data = 1 Then m = onoff(i)
            If m Then
                If beam_ref(datf, dati, resf, title, i_if, i) > 0 Then
                    '********** plot data start here
                    If n1 = 1 And pr_query_page() Then
                        ' On the first page, fullness is checked before every record because the
                        ' caption has already used part of the page.
                        line_gen = 0
                        
                        If pr_xn = 1 Or line_no_old = 1 Then
                            
                            beam_180 = i
                            Exit Function
                        End If
                        line_no_old = 1
                        
                    End If
                    
                    Call beam_181(g, datf, dati, resf, title, i_if)
                    line_gen = line_gen + 1
                    ' After pr_yn records the block is full. Returning i+1 resumes at the next
                    ' record. The i < counter test avoids an empty trailing page after the last
                    ' record.
                    If i < counter And line_gen = pr_yn Then
                        line_gen = 0
                        If pr_xn = 1 Or line_no_old = 1 Then
                            
                            beam_180 = i + 1
                            Exit Function
                        End If
                        line_no_old = 1
                    End If
                    ' Passes the current block flag and line count to the print layer for
                    ' positioning the next record.
                    pr_set_info(line_no_old, line_gen)
                    
                    
                Else
                    
                    beam_180 = 0
                    Exit Function
                End If
            End If
        Next i
        beam_180 = 0
        Exit Function
    End Function
    ''' <summary>
    ''' Draws one record as a framed block. Rows 1–4 hold section, bar and material text. Row 5 is
    ''' the column header, rows 6–9 hold one row per bar layer, and rows 10–12 hold shear results.
    ''' Grid lines are drawn last at the same character columns the text uses.
    ''' </summary>
    Private Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim a(9) As String '31/jan/2003
        
        Dim i As Integer
        Dim j As Integer
        Dim bar_name As String
        
        Dim rfont1 As Font
        rfont1 = New Font(pr_font_name, pr_font_size1)
        
        
        pr_scale_x = 1
        pr_scale_y = 1
        Call pr_title_print(g, title, 0)
        
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        a(0) = "梁断面: " & float_to_str(datf(0), 0) & " x " & float_to_str(datf(1), 0)
        a(1) = ", 内のり長さ: " & Format(datf(2), "##0.00") & "m"
        a(2) = ", スラブの取付き: "
        ' dati(10) selects the slab attachment: 0 both sides, 1 one side, anything else none.
        If dati(10) = 0 Then
            a(3) = "両側"
        ElseIf dati(10) = 1 Then
            a(3) = "片側"
        Else
            a(3) = "なし"
        End If
        Call pr_print1(g, rfont1, 1, 2, a(0) & a(1) & a(2) & a(3))
        
        
        
        ' All top and bottom layers share bar size dati(6). Counts come from dati(0..3), and the
        ' second-layer count is appended with "/" only when it is positive. Example: dati(0)=4,
        ' dati(1)=2 with D22 gives "4/2-D22".
        bar_name = bar_d_c(dati(6))
        For i = 0 To 1
            a(i) = CStr(dati(2 * i))
            If dati(2 * i + 1) > 0 Then a(i) = a(i) & "/" & CStr(dati(2 * i + 1))
            a(i) = a(i) & "-" & bar_name
        Next i
        
        'st
        If dati(7) > 10 Then
            ' Stirrup indices above 10 lie outside bar_d_c, so the separate high-strength name is
            ' used.
            bar_name = hi_bar_name
        Else
            bar_name = bar_d_c(dati(7))
        End If
        
        a(2) = CStr(dati(4)) & "-" & bar_name & "@" & CStr(dati(5))
        Call pr_print1(g, rfont1, 2, 2, "上端筋 " & a(0) & ", 下端筋 " & a(1) & ", ST. " & a(2))
        
        
        a(0) = "Fc" & float_to_str(datf(6), 0)
        ' kei_mat maps a bar size index to a grade index in bar_m_c, so the grade is looked up per
        ' bar size.
        a(1) = bar_m_c(kei_mat(dati(6))) & "(主筋)"
        If dati(7) > 10 Then
            bar_name = "高強度筋"
        Else
            bar_name = bar_m_c(kei_mat(dati(7)))
        End If
        a(2) = bar_name & "(ST.)"
        a(0) = "コンクリート " & a(0) & ", 鉄筋 " & a(1) & ", " & a(2)
        Call pr_print1(g, rfont1, 3, 2, a(0))
        
        a(0) = " ( 降伏ヒンジの位置: "
        If dati(8) = 0 Then
            a(1) = "両端"
        ElseIf dati(8) = 1 Then
            a(1) = "一端のみ"
        Else
            a(1) = "なし"
        End If
        a(1) = a(1) & " )"
        Call pr_print1(g, rfont1, 4, 2, "付着強度(N/mm2)" & a(0) & a(1))
        
        Call pr_print4(g, rfont1, 5, 16, "d", 20, "⊿σ", 26, "τf", 34, "bsi")
        Call pr_print4(g, rfont1, 5, 41, "bci", 48, "kst", 54, "αt", 61, "τbu")
        Call pr_print1(g, rfont1, 5, 67, "τbu/τf")
        
        ' Row i reads the 11-slot group starting at resf(i*POS_GAP). Example: bottom first layer i
        ' = 2 uses resf(22..32), so d comes from resf(23). Layers with a zero bar count print
        ' blank cells.
        For i = 0 To 3 '02/feb/2003
            If i = 0 Then
                a(0) = "上端一段筋"
            ElseIf i = 1 Then
                a(0) = "上端二段筋"
            ElseIf i = 2 Then
                a(0) = "下端一段筋"
            Else
                a(0) = "下端二段筋"
            End If
            For j = 1 To 9 '02/feb/2003
                a(j) = ""
            Next j
            If dati(i) > 0 Then '02/feb/2003
                Call num_out_50(resf(1 + i * POS_GAP), a(1))
                Call num_out_60(resf(0 + i * POS_GAP), a(2))
                Call num_out_33(resf(2 + i * POS_GAP), a(3))
                Call num_out_33(resf(5 + i * POS_GAP), a(4))
                ' The bci column is filled only for first layers (i = 0 and 2).
                If i = 0 Or i = 2 Then
                    Call num_out_33(resf(6 + i * POS_GAP), a(5))
                End If
                Call num_out_33(resf(8 + i * POS_GAP), a(6))
                
                Call num_out_33(resf(3 + i * POS_GAP), a(7))
                Call num_out_33(resf(9 + i * POS_GAP), a(8))
                
                Call num_out_32(resf(10 + i * POS_GAP), a(9))
            End If
            Call pr_print4(g, rfont1, 6 + i, 2, a(0), 13, a(1), 18, a(2), 24, a(3))
            Call pr_print4(g, rfont1, 6 + i, 31, a(4), 38, a(5), 45, a(6), 52, a(7))
            Call pr_print2(g, rfont1, 6 + i, 59, a(8), 68, a(9))
        Next i
        a(0) = "せん断ひび割れ強度(kN) Vc = " & float_to_int_to_str(resf(55))
        Call pr_print1(g, rfont1, 10, 2, a(0))
        If dati(POS_GAP) = 0 Then
            a(0) = "せん断強度"
        Else
            a(0) = "付着破壊を考慮したせん断強度"
        End If
        a(0) = a(0) & "(kN) Vu = "
        a(0) = a(0) & float_to_int_to_str(resf(53))
        ' Q is shown only when above 0.01, since Vu/Q (resf(54)) is meaningful only then.
        If datf(3) > 0.01 Then
            a(1) = ", Q = " & float_to_int_to_str(datf(3))
            a(1) = a(1) & ", Vu/Q = " & Format(resf(54), "##0.00")
        Else
            a(1) = ""
        End If
        Call pr_print1(g, rfont1, 11, 2, a(0) & a(1))
        
        ' dati(9) selects the rotation: 0 gives zero, 1 gives 1/50, and other values use the
        ' denominator stored in datf(4).
        If dati(9) = 0 Then
            a(0) = "Rp = 0"
        ElseIf dati(9) = 1 Then
            a(0) = "Rp = 1/50"
        Else
            a(0) = "Rp = 1/" & float_to_str(datf(4), 0)
        End If
        a(1) = ", μ = " & Format(resf(45), "##0.000")
        a(2) = ", ν = " & Format(resf(47), "##0.000")
        a(3) = ", λ = " & Format(resf(48), "##0.000")
        a(4) = ", tanθ = " & Format(resf(49), "##0.000")
        Call pr_print1(g, rfont1, 12, 2, "( " & a(0) & a(1) & a(2) & a(3) & a(4) & " )")
        
        ' Horizontal rules bound the header and the four layer rows (rows 5–10). The vertical
        ' rules sit one character left of each column start used by pr_print4 and pr_print2.
        For i = 0 To 5
            Call pr_line(g, 0, (5 + i) * line_h, pr_xw * chrx, (5 + i) * line_h, 0, 1)
        Next i
        Call pr_line(g, 14 * chrx, 5 * line_h, 14 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 19 * chrx, 5 * line_h, 19 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 25 * chrx, 5 * line_h, 25 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 32 * chrx, 5 * line_h, 32 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 39 * chrx, 5 * line_h, 39 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 46 * chrx, 5 * line_h, 46 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 53 * chrx, 5 * line_h, 53 * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 60 * chrx, 5 * line_h, 60 * chrx, 10 * line_h, 0, 1)
        
        Call pr_line(g, 67 * chrx, 5 * line_h, 67 * chrx, 10 * line_h, 0, 1)
        
        rfont1.Dispose()
    End Sub
    
    
    ''' <summary>
    ''' Loads record n from FilWrk into the caller's arrays and always returns 1. File number 1 is
    ''' opened and closed on every call, so it must not be in use elsewhere.
    ''' </summary>
    Private Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim data_fn As Integer
        Dim i As Integer
        'File open
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        
        ' Records are 1-based, so record 3 with datsize 453 starts at byte 907. The following
        ' FileGet calls have no position and continue sequentially after the title.
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        
        Dim dum_status As Short
        ' Integer fields are stored as 2-byte Shorts and widened. Together with the Singles, the
        ' reads after the title cover 402 bytes.
        For i = 0 To Sn
            FileGet(1, dum_status)
            dati(i) = dum_status
        Next i
        
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        ' Reads 11 material-map entries, so kei_mat needs indices 0–10, which matches ReDim
        ' i_if(10) in beam_180.
        For i = 0 To 10
            FileGet(1, dum_status)
            kei_mat(i) = dum_status
        Next i
        
        FileClose(1)
        data_fn = 1
        
        beam_ref = data_fn
    End Function
    
    ''' <summary>
    ''' Produces all PDF pages. It starts at page 1 and record 1, then calls beam_180 repeatedly,
    ''' adding a new page for each nonzero resume index it returns.
    ''' </summary>
    Public Sub beam_pdf()
        pr_page_count = 1
        pr_data_count = 1
        While True
            pr_data_count = beam_180(Nothing)
            ' A zero result means every record has been printed. pr_page_count is reset so the
            ' next report starts fresh.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        End While
        
    End Sub
End Class
