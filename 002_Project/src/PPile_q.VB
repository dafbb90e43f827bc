Option Strict Off
Option Explicit On

Friend Class PPile_q
    '杭並列 L型　力のみ

    Private Const MP As Integer = 15
    Private Const Dn As Integer = 11
    Private Const Rn As Integer = Dn


    Private datq(Dn) As Single
    Private opt(6) As Integer

    Private dati(MP, 2) As Integer
    Private datf(MP, 1) As Single
    Private res1(1) As Single
    Private res2(MP, Rn) As Single
    Private wrk(MP, 2) As Single
    Private e_young(2) As Single

    Dim data_add As Single

    Public Sub ext_def()
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        cur_name = ""
        cur_path = ""
        pr_xw = 80
    End Sub

    Public Function pile_q_180(ByVal g As System.Drawing.Graphics) As Integer

        Dim txt(8) As String
        Dim i, j, pc, nr As Integer
        Dim kf As Single
        Dim font As System.Drawing.Font
        Dim font_small As System.Drawing.Font

        font = New System.Drawing.Font(pr_font_name, pr_font_size1)
        font_small = New System.Drawing.Font(pr_font_name, pr_font_size1 * 0.7)

        pc = pr_page_count
        Call do_read()
        Dim reg180 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Structure\ChartPrint\Startup", True)

        If reg180 IsNot Nothing Then
            e_young(0) = reg180.GetValue("DefPile1", 2.1)
            e_young(1) = reg180.GetValue("DefPile2", 4.0)
            e_young(2) = reg180.GetValue("DefPile3", 20.5)
            reg180.Close()
        Else
            e_young(0) = 2.1
            e_young(1) = 4.0
            e_young(2) = 20.5
        End If

        pr_scale_x = 1.0
        pr_scale_y = 1.0


        Call pr_page(g, pc)

        Call pr_caption_print(g)
        line_h = chry

        nr = pile_q_np()

        For i = 0 To 5
            If i < 3 Then
                Call num_out_60(datq(i), txt(i))
                txt(i) = "  " & txt(i)
            Else
                Call num_out_42(datq(i), txt(i))
            End If
        Next

        Call num_out_60(t_to_kn(res1(0)), txt(6))
        txt(6) = "  " & txt(6)
        txt(7) = Format(res1(1), "0.000")
        If opt(0) <> 2 Then
            txt(7) = txt(7) & " )"
        Else
            txt(7) = txt(7) & " : 直接入力による )"
        End If

        Call pr_print1(g, font, 2, 3, "設計外力")
        Call pr_print4(g, font, 4, 6, "直上階の水平力(kN)", 25, txt(0), 36, "最下階床の重量(kN)", 55, "" & txt(1) & "")
        Call pr_print4(g, font, 6, 6, "基礎の重量    (kN)", 25, txt(2), 36, "設計震度", 56, txt(3))
        Call pr_print4(g, font, 8, 6, "根入れ長      (m)", 26, txt(4), 36, "建物の高さ    (m)", 56, txt(5))
        Call pr_print3(g, font, 10, 6, "設計外力      (kN)", 25, txt(6), 34, "( α = " & txt(7))

        If opt(2) = 0 Then
            txt(8) = "場所打ち杭"
        ElseIf opt(2) = 1 Then
            txt(8) = "既製コンクリート杭"
        Else
            txt(8) = "鋼管杭"
        End If
        Call pr_print1(g, font, 12, 3, "杭の種類 ： " & txt(8))

        If nr = 0 Then GoTo jmp

        txt(0) = "負担せん断力"
        If opt(1) = 1 Then txt(0) = txt(0) & " ( 直接入力による )"
        Call pr_print1(g, font, 14, 3, txt(0))

        Call pr_print4(g, font, 16, 4, "杭径", 13, "杭長", 21, "Ｉ", 30, "ｋ")
        Call pr_print4(g, font, 16, 40, "β", 48, "βＬ", 57, "ｎ", 62, "ｎＩβ")
        Call pr_print1(g, font, 16, 74, "Ｑ")
        Call pr_print4(g, font, 17.25, 4, "(mm)", 14, "(m)", 18, "(x10 cm )", 27, " (kN/m )")
        Call pr_print3(g, font, 17.25, 38, " (m  )", 56, "(本)", 71, "(kN/本)")

        Dim mmuv As Single
        If opt(6) = 0 Then
            mmuv = datq(9)
        Else
            mmuv = e_young(opt(2))
        End If
        txt(0) = "E (N/mm ) = " & Format(100.0 * mmuv, "####") & "00"
        txt(1) = ""
        txt(2) = ""
        If opt(5) <= 1 Then
            If opt(5) = 0 Then
                txt(1) = float_to_str(datq(7), 0)
            Else
                txt(1) = float_to_str(700.0 * datq(8), 0)
            End If
            txt(1) = ",  E0 (kN/m ) = " & txt(1)
            If opt(5) = 1 Then txt(1) = txt(1) & " ( 平均Ｎ値 " & float_to_str(datq(8), 0) & " )"
            txt(2) = ", kh = " & Format(data_add, "#00") & "･E0･B"
        End If
        Call pr_print3(g, font, nr + 20, 6, txt(0), 25, txt(1), 62, txt(2))

        txt(0) = ""
        txt(1) = ""
        For i = 0 To nr - 1
            txt(0) = Trim$(Str$(dati(i, 0)))
            If dati(i, 0) < 1000 Then txt(0) = " " & txt(0)
            If datf(i, 0) < 0.001 Then
                Call num_out_32(datq(6), txt(1))
            Else
                Call num_out_32(datf(i, 0), txt(1))
            End If
            Call num_out_23(wrk(i, 0) * 0.0000001, txt(2))
            If opt(5) <> 2 Then
                kf = res2(i, 1)
            Else
                kf = datf(i, 1)
            End If
            If opt(5) <> 2 Then kf = 10000.0 * kf
            Call num_out_50(kf, txt(3))
            txt(4) = "  " & Format(100.0 * res2(i, 2), "0.000")
            Call num_out_23(res2(i, 3), txt(5))
            Call num_out_30(dati(i, 2), txt(6))
            txt(7) = ""
            If opt(1) = 0 Then Call num_out_23(wrk(i, 1), txt(7))
            If opt(1) = 0 Then
                Call num_out_60(t_to_kn(res2(i, 5)), txt(8))
            Else
                Call num_out_60(res2(i, 5), txt(8))
            End If
            Call pr_print4(g, font, 19 + i, 4, txt(0), 11, txt(1), 20, txt(2), 29, txt(3))
            Call pr_print4(g, font, 19 + i, 37, txt(4), 47, txt(5), 57, txt(6), 63, txt(7))
            Call pr_print1(g, font, 19 + i, 72, txt(8))
        Next

        Call pr_box(g, 2.5 * chrx, 15.5 * line_h, 80 * chrx, (nr + 19.5) * line_h, 1)
        Call pr_line(g, 2.5 * chrx, 18.5 * line_h, 80 * chrx, 18.5 * line_h, 0, 1)

        txt(0) = "杭の地震時応力"
        If opt(3) = 0 Then
            txt(0) = txt(0) & " ( 杭頭固定 )"
        Else
            txt(0) = txt(0) & " ( 杭頭ピン )"
        End If
        If datq(11) > 0.001 Then
            txt(0) = txt(0) & " ( 突出杭として計算．突出長 " & Format(datq(11), "###.00") & "m )"
        End If
        Call pr_print1(g, font, nr + 22, 3, txt(0))

        txt(0) = ""

        Call pr_print4(g, font, nr + 24, 4, "杭径", 12, "Ｍ", 20, "Ｍ", 30, "ｌ")
        Call pr_print3(g, font, nr + 24, 39, "ｙ", 48, "Ｑ", 57, "τ")
        Call pr_print4(g, font, nr + 25.25, 4, "(mm)", 11, "(kN･m)", 20, "(kN･m)", 30, "(m)")
        Call pr_print3(g, font, nr + 25.25, 39, "(mm)", 48, "(kN)", 54, " (N/mm )")

        For j = 0 To nr - 1
            txt(0) = Trim$(Str$(dati(j, 0)))
            If dati(j, 0) < 1000 Then txt(0) = " " & txt(0)
            For i = 1 To 5
                If unit_si = 0 Then
                    Call num_out_32(res2(j, 6 + i), txt(i))
                Else
                    If i = 4 Then           '* for \100
                        Call num_out_41(10.0 * res2(j, 6 + i), txt(i))
                    ElseIf i = 3 Then
                        Call num_out_32(res2(j, 6 + i), txt(i))
                    Else
                        Call num_out_60(t_to_kn(res2(j, 6 + i)), txt(i))
                    End If
                End If
            Next
            Call num_out_32(0.1 * res2(j, 6), txt(6))
            Call pr_print4(g, font, nr + 27 + j, 4, txt(0), 11, txt(1), 20, txt(2), 29, txt(3))
            Call pr_print3(g, font, nr + 27 + j, 38, txt(4), 47, txt(5), 56, txt(6))
        Next
        Call pr_box(g, 2.5 * chrx, (nr + 23.5) * line_h, 64 * chrx, (2 * nr + 27.5) * line_h, 1)
        Call pr_line(g, 2.5 * chrx, (nr + 26.5) * line_h, 64 * chrx, (nr + 26.5) * line_h, 0, 1)

        If _pdf = 0 Then
            Call pr_print1(g, font_small, 16.3!, 32, "h")
            Call pr_print1(g, font_small, 15.8!, 68, "3")
            Call pr_print1(g, font_small, 17, 22.5, "7")
            Call pr_print1(g, font_small, 17, 25.5, "4")
            Call pr_print1(g, font_small, 17, 33.5, "3")
            Call pr_print1(g, font_small, 17, 41.5, "-1")
            Call pr_print1(g, font_small, nr + 19.8, 13.5, "2")

            If opt(5) <= 1 Then
                Call pr_print1(g, font_small, nr + 19.8, 36.5, "2")
                Call pr_print1(g, font_small, nr + 19.8, 76.5, "-3/4")
            End If

            Call pr_print1(g, font_small, nr + 24.3, 14.25, "0")
            Call pr_print1(g, font_small, nr + 24.3, 22.25, "max")
            Call pr_print1(g, font_small, nr + 24.3, 32, "m")
            Call pr_print1(g, font_small, nr + 24.3, 41, "0")
            Call pr_print1(g, font_small, nr + 24.3, 50, "d")
            Call pr_print1(g, font_small, nr + 25, 60.5, "2")
        Else
            Call pr_print1(g, font_small, 16.3!, 31.75, "h")
            Call pr_print1(g, font_small, 15.8!, 67.5, "3")
            Call pr_print1(g, font_small, 17, 22, "7")
            Call pr_print1(g, font_small, 17, 24.75, "4")
            Call pr_print1(g, font_small, 17, 32.75, "3")
            Call pr_print1(g, font_small, 17, 41, "-1")
            Call pr_print1(g, font_small, nr + 19.8, 12.75, "2")

            If opt(5) <= 1 Then
                Call pr_print1(g, font_small, nr + 19.8, 35.75, "2")
                Call pr_print1(g, font_small, nr + 19.8, 75.75, "-3/4")
            End If

            Call pr_print1(g, font_small, nr + 24.3, 14, "0")
            Call pr_print1(g, font_small, nr + 24.3, 22, "max")
            Call pr_print1(g, font_small, nr + 24.3, 31.75, "m")
            Call pr_print1(g, font_small, nr + 24.3, 40.75, "0")
            Call pr_print1(g, font_small, nr + 24.3, 49.75, "d")
            Call pr_print1(g, font_small, nr + 25, 59.75, "2")
        End If

        pile_q_180 = 0

jmp:

    End Function

    Private Function pile_q_np() As Integer
        Dim nr As Integer
        Dim i As Integer
        nr = 0
        For i = 0 To MP
            If dati(i, 0) = 0 Or dati(i, 2) = 0 Then Exit For
            nr = nr + 1
        Next i
        pile_q_np = nr
    End Function

    Public Function do_read() As Integer
        Dim ii, jj As Integer
        Dim h As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For ii = 0 To Dn
            FileGet(1, datq(ii))
        Next

        For ii = 0 To MP
            For jj = 0 To 1
                FileGet(1, datf(ii, jj))
            Next
        Next
        FileGet(1, res1(0))
        FileGet(1, res1(1))


        For ii = 0 To MP
            For jj = 0 To Rn
                FileGet(1, res2(ii, jj))
            Next
        Next
        For ii = 0 To MP
            For jj = 0 To 2
                FileGet(1, h)
                dati(ii, jj) = h
            Next
        Next
        For ii = 0 To 4
            FileGet(1, h)
            opt(ii) = h
        Next
        FileGet(1, h)
        opt(5) = h Mod 10
        opt(6) = h \ 10


        For ii = 0 To MP
            For jj = 0 To 2
                FileGet(1, wrk(ii, jj))
            Next
        Next

        Try
            FileGet(1, data_add)
        Catch
            data_add = 80.0
        End Try

        If data_add > 80.001 Or data_add < 0.1 Then data_add = 80.0

        FileClose(1)
        pr_xw = 80
        pr_yw = 2 * pile_q_np() + 27
    End Function

    Public Sub pile_q_pdf()

        pr_page_count = 1
        pr_data_count = 1

        Call pile_q_180(Nothing)


        pr_page_count = 0

    End Sub




End Class
