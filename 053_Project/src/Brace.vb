' Checks the strength of bolted brace connections and manages the records that hold them. Each
' record is three arrays plus a title: datf (factors), dati (sizes, counts and list indexes) and
' resf (results). brace_150 validates datf and dati and fills resf. brace_170 and brace_ref write
' and read records of a fixed size in the work file FilWrk. brace_dsp, brace_181 and brace_191
' turn resf into screen text, printed lines and XML elements, and brace_200 rebuilds the work file
' from that XML one Record at a time through brace_201. The record routines each open and close
' file number 1 themselves, so they must not be nested; brace_190 holds number 2 open while it
' calls brace_ref.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing

Module Brace
    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001

    ''' <summary>
    ''' Inclusive upper bounds of datf, dati and resf. A record holds 10 Singles, 20 Integers and 25
    ''' Singles, matching the loops in brace_170, brace_ref and brace_init.
    ''' </summary>
    Public Const Dn As Integer = 9
    Public Const Sn As Integer = 19
    Public Const Rn As Integer = 24
    Public Const MAX_RESF As Integer = 12

    '//多段-------------------------------------------
    Public Const MAX_SHAPE As Integer = 3

    ''' <summary>
    ''' Bytes per record in the work file, so record n starts at byte (n-1)·231+1. The three arrays
    ''' take 10×4 + 20×2 + 25×4 = 180 of these bytes, after the title.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 231
    Private Const DATA_BYTE As Integer = 231

    ''' <summary>
    ''' Number of angle and channel entries in the shape list. set_shp_list sets them to 17 + l_pat
    ''' and 12 + w_pat, and shape_check uses them as the highest valid dati(9).
    ''' </summary>
    Private max_l, max_w As Integer

    ''' <summary>
    ''' Maps the type code from get_stl_memb to dati(8) by position: 6→0, 10→1, 4→2, 8→3. These are
    ''' the L, 2L, [ and 2[ labels used when printing.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = {6, 10, 4, 8}


    Public frmMain As frmBrace

    ''' <summary>
    ''' Only stl_f(0) and stl_f(2) are read here, by brace_150, chosen by dati(12).
    ''' </summary>
    Public stl_f(8) As Single, stl_40(8) As Single
    Public stl_c(8) As String, stl_mat As Integer
    ''' <summary>
    ''' Both arrays are indexed by dati(10). blt_r is multiplied by 10 to give the bolt diameter in
    ''' mm, and blt_c gives its label.
    ''' </summary>
    Public blt_n As Integer, blt_d As Integer, blt_r(4) As Single, blt_c(4) As String
    Public blt_p As Integer, blt_h As Single, htb_mat As Integer
    ''' <summary>
    ''' Labels indexed by dati(13); brace_201 also maps a label back to its index.
    ''' </summary>
    Public htb_c(2) As String
    ''' <summary>
    ''' Screen texts filled by brace_dsp. Slot 0 holds the required strength, then each of the six
    ''' strengths gets a value and a comparison in slots 1 to 12.
    ''' </summary>
    Public m_dsp(12) As String

    <STAThread()> _
    Public Sub Main()
        ' Leaves before any form is created when get_user_info fails.
        If Not get_user_info() Then
            Application.Exit()
            Exit Sub
        End If
        ' Visual styles must be enabled before the first form is constructed to take effect.
        Application.EnableVisualStyles()
        Application.Run(New frmBrace)
    End Sub

    ''' <summary>
    ''' Resets the session counters, record sizes and print layout values, then builds the steel
    ''' tables and the shape list before get_file_name runs. set_shp_list reads l_pat, w_pat and
    ''' stl_shp, so it runs last of the three table calls.
    ''' </summary>
    Public Sub ext_def()
        Dim i As Integer
        counter = 0 : current = 0 : mode = 0
        t_count = 0
        datsize = DATA_BYTE : datsize_old = DATA_BYTE_OLD : cur_name = "" : cur_path = ""
        pr_xw = 76 : pr_yw = 15 : PicScale = 0.77 : MainFormWidth = 656 : MainFormHeight = 472

        stl_def()
        set_other_shape()
        set_shp_list()

        get_file_name()
    End Sub

    ''' <summary>
    ''' Fills shp_list with a placeholder at index 0. Then come max_l angle entries from
    ''' stl_shp(125…) written as "a x b x c", then max_w channel entries from stl_shp(74…) written
    ''' as "a x b x c x d".
    ''' </summary>
    Public Sub set_shp_list()
        Dim i, n As Integer
        Dim snum(4) As Single, pnum(7) As Single
        max_l = 17 + l_pat
        max_w = 12 + w_pat

        ' shp_num holds running boundaries of the list; with l_pat = w_pat = 0 they are 1, 17, 18
        ' and 29.
        shp_num(0) = 1                              'other
        shp_num(1) = max_l                          '角鋼
        shp_num(2) = shp_num(1) + 1                 '2角鋼
        shp_num(3) = shp_num(2) + max_w - 1         'H,[,2[

        ' Sized so that indexes 0 to max_l+max_w all fit. Angle i lands at index i+1, which
        ' matches the 1-based dati(9) that brace_150 turns into stl_shp(125 + dati(9) - 1).
        ReDim shp_list(shp_num(3) + 1)
        shp_list(0) = "（選択されていません）" 'other
        n = 0
        For i = 0 To max_l - 1                  '角鋼・山形鋼
            stl_shp(125 + i, snum, pnum)
            n = n + 1
            shp_list(n) = float_to_str(snum(0), 0) & " x " & float_to_str(snum(1), 0)
            shp_list(n) = shp_list(n) & " x " & float_to_str(snum(2), 0)
        Next
        For i = 0 To max_w - 1                  'H,[,2[
            stl_shp(74 + i, snum, pnum)
            n = n + 1
            shp_list(n) = float_to_str(snum(0), 0) & " x " & float_to_str(snum(1), 0)
            shp_list(n) = shp_list(n) & " x " & float_to_str(snum(2), 0) _
                        & " x " & float_to_str(snum(3), 0)
        Next
    End Sub

    ''' <summary>
    ''' Validates one record and fills resf: resf(0) is the required strength, resf(1) to resf(6)
    ''' are six failure strengths in kN, and resf(7) to resf(17) are intermediate values. Returns 1
    ''' on success. On the first failed check it shows a message, leaves resf zeroed and returns 0,
    ''' which brace_170 uses to refuse saving.
    ''' </summary>
    Public Function brace_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single) As Integer
        Dim t, n, a1, a2, a3, a4, a5, c1, ag, aw, fu As Single
        Dim snum(4) As Single, pnum(7) As Single
        Dim j As Integer, pat, code, n1, n2 As Integer, f_n, bd, bp, be_1, ge_1, dbp As Single
        brace_150 = 0

        ' Cleared first so that a rejected record keeps no stale results.
        For j = 0 To Rn
            resf(j) = 0
        Next
        code = 0
        ' The checks run in this order: member chosen, gusset t/L1/L2, bolt count, p/be/ge, then
        ' factor datf(0) at least 0.99. The first failure decides the message.
        If dati(9) = 0 Then
            code = 1
        ElseIf dati(0) = 0 Or dati(1) = 0 Or dati(2) = 0 Then
            code = 2
        ElseIf dati(3) = 0 Then
            code = 3
        ElseIf dati(4) = 0 Or dati(5) = 0 Or dati(6) = 0 Then
            code = 4
        ElseIf datf(0) < 0.99 Then
            code = 5
        End If
        If code > 0 Then
            Select Case code
                Case 1
                    err_200("部材を指定して下さい", 0)
                Case 2
                    err_300("ガセットプレートのサイズ")
                Case 3
                    err_300("ボルト本数")
                Case 4
                    err_400("ボルトのピッチ", "ボルトのはしあき")
                Case 5
                    err_300("耐力の安全率")
            End Select
            Exit Function
        End If
        ' dati(9) counts from 1 within its family. Angles (dati(8) 0 or 1) map to stl_shp index
        ' 124+dati(9), and channels to 73+dati(9).
        If dati(8) < 2 Then
            stl_shp(125 + dati(9) - 1, snum, pnum)
        Else
            stl_shp(74 + dati(9) - 1, snum, pnum)
        End If

        ' dati(12) is the steel grade: 0 gives fu = 400 N/mm², any other value gives 490.
        If dati(12) = 0 Then
            f_n = stl_f(0) : fu = 400
        Else
            f_n = stl_f(2) : fu = 490
        End If

        ' n2 is the total bolt count. n1 is the member count: dati(8) of 0 or 2 gives 1, and 1 or
        ' 3 (the doubled members) gives 2.
        n2 = dati(3) : n1 = dati(8) Mod 2 + 1
        ' a5 first holds snum(2) for angles or snum(3) for channels, as the width multiplied by
        ' dbp in a1. It is reused later for the gusset area.
        t = snum(1) : c1 = snum(2)
        If dati(8) < 2 Then
            a5 = snum(2)
        Else
            a5 = snum(3)
        End If

        ' pnum(0)·100 gives Ag in mm², and resf(0) = datf(0)·n1·Ag·(100·f_n)/1000 kN. For example,
        ' factor 1.2, one member, Ag = 1000 and 100·f_n = 235 give 282 kN.
        ag = 100.0 * pnum(0)                   'mm2
        resf(0) = datf(0) * n1 * ag * 100.0 * f_n / 1000

        ' dbp depends on bolts per row, dati(3) \ (rows). For example, 6 bolts in 2 rows gives 3
        ' and dbp = 0.5·t. One bolt per row uses t − c1, and four or more use a smaller factor for
        ' channels than for angles.
        Select Case dati(3) \ (dati(11) + 1)
            Case 1
                dbp = t - c1
            Case 2
                dbp = 0.7 * t
            Case 3
                dbp = 0.5 * t
            Case 4
                If dati(8) < 2 Then
                    dbp = 0.33 * t
                Else
                    dbp = 0.25 * t
                End If
            Case Else
                If dati(8) < 2 Then
                    dbp = 0.25 * t
                Else
                    dbp = 0.2 * t
                End If
        End Select

        ' bp is the width deducted for all rows, rows·(bd + datf(1)). With bd = 20 and the default
        ' datf(1) = 2, bp is 22 for one row and 44 for two. a1 then subtracts bp·c1 and dbp·a5
        ' from Ag for each member.
        bd = 10.0 * blt_r(dati(10))            'mm
        bp = (dati(11) + 1) * (bd + datf(1))
        a1 = n1 * (ag - bp * c1 - dbp * a5)
        resf(1) = a1 * fu / 1000.0

        ' a2 is the area of n2·n1 bolts of diameter bd, cut by 0.75 when dati(14) = 1. dati(13)
        ' then picks 800, 1000 or 1100, with any value above 1 taking 1100, and a further 0.75 is
        ' applied.
        a2 = n2 * n1 * 3.14159 * bd * bd / 4
        If dati(14) = 1 Then a2 = 0.75 * a2
        If dati(13) = 0 Then
            resf(2) = 800
        ElseIf dati(13) = 1 Then
            resf(2) = 1000
        Else
            resf(2) = 1100
        End If
        resf(2) = 0.75 * a2 * resf(2) / 1000

        ' Edge strengths, both multiplied by fu: a3 on the brace side is n2·be·c1·n1, and a4 on
        ' the gusset side is n2·ge·gusset t.
        a3 = n2 * dati(5) * c1 * n1
        resf(3) = a3 * fu / 1000.0

        a4 = n2 * dati(6) * dati(0)
        resf(4) = a4 * fu / 1000.0

        ' The gusset area spreads the bolt length be_1 by 2/√3, subtracts bp and multiplies by
        ' gusset t. One row with p=60 and n2=3 gives be_1=120 and 138.6; with bp=22 and t=9, a5 is
        ' 1049 mm² and resf(5) is 419.6 kN at fu=400. Two rows use half the bolts for be_1 and add
        ' one p.
        If dati(11) = 0 Then
            be_1 = dati(4) * (n2 - 1)
            a5 = (2.0 * be_1 / 1.73205 - bp) * dati(0)
        Else
            be_1 = dati(4) * (n2 \ 2 - 1)
            a5 = (2.0 * be_1 / 1.73205 + dati(4) - bp) * dati(0)
        End If
        resf(5) = a5 * fu / 1000.0

        ' The weld length is L1+L2 less twice s, aw = 1.4·s·length, and resf(6) = aw·fu/√3/1000.
        ' For example, L1=L2=100 and s=6 give a length of 188, aw = 1579.2 and 364.7 kN at fu=400.
        ge_1 = dati(1) + dati(2) - 2 * dati(7)
        aw = 1.4 * dati(7) * ge_1
        resf(6) = aw * fu / 1.73205 / 1000

        ' Intermediate values are kept for brace_181 and brace_191; resf(17) = 100·f_n is printed
        ' as F.
        resf(7) = ag
        resf(8) = dbp : resf(9) = a1 : resf(10) = a2
        resf(11) = a3 : resf(12) = a4 : resf(13) = be_1
        resf(14) = a5 : resf(15) = ge_1 : resf(16) = aw
        resf(17) = 100.0 * f_n
        brace_150 = 1
    End Function

    ''' <summary>
    ''' Builds m_dsp from resf for the screen, first clearing entries 0 to max_dsp of m_dsp and
    ''' dsp_flag. When resf(0) is under 0.001, such as after a rejected or never-checked record,
    ''' everything is left blank.
    ''' </summary>
    Public Sub brace_dsp(ByVal datf() As Single, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer, str, str_n, chk_m, chk_p As String

        For i = 0 To max_dsp
            m_dsp(i) = "" : dsp_flag(i) = 0
        Next
        If resf(0) < 0.001 Then Exit Sub

        str = float_to_int_to_str(resf(0))
        chk_p = ">  " & str : chk_m = "<  " & str
        m_dsp(0) = float_to_str(datf(0), 0) & "Ag・F = " & str
        ' For strength i, the value goes to slot 2i-1 and the comparison to slot 2i, so i=6 fills
        ' slots 11 and 12. A strength not greater than the requirement, including an equal one,
        ' shows "<" and sets that comparison slot's flag to 1.
        For i = 1 To 6
            m_dsp(1 + 2 * (i - 1)) = float_to_int_to_str(resf(i))
            If resf(i) > resf(0) Then
                m_dsp(1 + 2 * (i - 1) + 1) = chk_p
            Else
                m_dsp(1 + 2 * (i - 1) + 1) = chk_m
                dsp_flag(1 + 2 * (i - 1) + 1) = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves record n to FilWrk and returns 1 when it is written. With flag 0 it first recomputes
    ''' resf through brace_150 and writes nothing if the checks fail. With flag 1, as brace_200 uses
    ''' it, resf is written as passed.
    ''' </summary>
    Public Function brace_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim j As Integer
        Dim dsize As Integer, s As Short

        If (flag = 0) Then
            If brace_150(datf, dati, resf) = 0 Then Return (0)
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        dsize = datsize

        ' title_fil is given the record's first byte, (n-1)·datsize+1, which is 232 for n=2. The
        ' FilePut calls without a position continue from there in the order datf, dati, resf that
        ' brace_ref reads back.
        title_fil(title, 0, (n - 1) * dsize + 1)

        For j = 0 To Dn
            FilePut(1, datf(j))
        Next
        For j = 0 To Sn
            ' Each dati value is narrowed to a 2-byte Short, so dati takes 40 bytes of the record.
            s = dati(j)
            FilePut(1, s)
        Next
        For j = 0 To Rn
            FilePut(1, resf(j))
        Next

        FileClose(1)
        Return (1)
    End Function

    ''' <summary>
    ''' Reads record n into the caller's arrays and title, mirroring brace_170's order and sizes. It
    ''' returns 1 whenever it reaches the end.
    ''' </summary>
    Public Function brace_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer
        Dim j As Integer, s As Short
        Dim dsize As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        dsize = datsize
        title_fil(title, 1, (n - 1) * dsize + 1)

        For j = 0 To Dn
            FileGet(1, datf(j))
        Next
        For j = 0 To Sn
            FileGet(1, s)
            dati(j) = s
        Next
        For j = 0 To Rn
            FileGet(1, resf(j))
        Next

        FileClose(1)
        Return 1
    End Function

    ''' <summary>
    ''' Sets defaults for a new record: factor 1.2, datf(1) = 2, dati(7) = 6, dati(10) = 1 and
    ''' dati(13) = 1, everything else zero. brace_200 calls it before each Record, so fields missing
    ''' from the XML keep these values.
    ''' </summary>
    Public Sub brace_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String)
        Dim j As Integer
        For j = 0 To Dn : datf(j) = 0 : Next
        datf(0) = 1.2 : datf(1) = 2
        For j = 0 To Sn : dati(j) = 0 : Next
        dati(7) = 6 : dati(10) = 1 : dati(13) = 1
        For j = 0 To Rn : resf(j) = 0 : Next

        title = ""
    End Sub

    ''' <summary>
    ''' Scans every saved record and resets any shape index above the current max_l or max_w,
    ''' rewriting it in place. If any index changed, it reports once through err_100(52).
    ''' </summary>
    Public Sub shape_check()
        Dim i, count As Integer
        Dim st As Integer, mat, ln As Short

        count = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            st = (i - 1) * datsize + 1
            ' Byte 107 of a record is read as mat and then ln. The arrays take the last 180 of the
            ' 231 bytes, so 107 = 51 + 40 + 16 is where brace_170 writes dati(8) and dati(9).
            st = st + 107
            FileGet(1, mat, st)
            FileGet(1, ln)
            If (mat < 2 And ln > max_l) _
                Or (mat >= 2 And ln > max_w) Then
                count = count + 1
                If mat < 2 Then
                    ' An index past the current list is reset to the last built-in entry: 17 for
                    ' angles or 12 for channels.
                    ln = 17
                Else
                    ln = 12
                End If
                ' mat is written back unchanged at st, so the next FilePut puts ln into the same 2
                ' bytes it was read from.
                FilePut(1, mat, st)
                FilePut(1, ln)
            End If
        Next
        FileClose(1)
        If count > 0 Then err_100(52, 0)

    End Sub

    ''' <summary>
    ''' Counts records whose shape index lies beyond the 17 built-in angle or 12 built-in
    ''' channel entries, i.e. those shape_check would clamp if l_pat and w_pat were 0.
    ''' </summary>
    Public Function get_user_shape() As Integer
        Dim i, count As Integer
        Dim st As Integer, mat, ln As Short

        count = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            st = (i - 1) * datsize + 1
            st = st + 107
            FileGet(1, mat, st)
            FileGet(1, ln)
            If (mat < 2 And ln > 17) _
                Or (mat >= 2 And ln > 12) Then
                count = count + 1
            End If
        Next
        FileClose(1)
        Return count
    End Function

    ''' <summary>
    ''' Draws one page and returns the record to start the next page from, or 0 when all records are
    ''' done or a read fails. pr_data_count gives the first record and pr_page_count the page
    ''' number; only page 1 gets the caption.
    ''' </summary>
    Public Function brace_180(ByVal g As Graphics) As Integer
        Dim i, j, k, cur, i1 As Integer
        Dim datf(9) As Single, dati(19) As Integer
        Dim resf(Rn) As Single
        Dim title As String
        Dim c_page, c_count, p_count As Integer

        p_count = pr_page_count
        c_count = pr_data_count

        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, p_count)
        If p_count = 1 Then pr_caption_print(g)

        ' cur is the last record to print: all counter records, or the highest index with onoff =
        ' 1 when only selected records are printed. If none is selected, cur is 0 and the loop
        ' does not run.
        If pr_some_data = 0 Then
            cur = counter
        Else
            cur = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    cur = i
                End If
            Next
        End If

        c_page = 0
        For i = c_count To cur
            i1 = 1
            If pr_some_data = 1 Then i1 = onoff(i)
            If i1 <> 0 Then
                If brace_ref(datf, dati, resf, title, i) > 0 Then
                    brace_181(g, datf, dati, resf, title)
                    c_page = c_page + 1

                    ' After pr_yn records a column is full, and the page ends or moves to a second
                    ' column. j starts at 0 on each call, so with pr_xn=2 and pr_yn=3, records 1–3
                    ' fill column 0, 4–6 fill column 1, and the call returns 7. There is no break
                    ' after the last record.
                    If i < cur And c_page = pr_yn Then
                        c_page = 0
                        If pr_xn = 1 Or j = 1 Then
                            Return (i + 1)
                        End If
                        j = 1
                    End If
                    pr_set_info(j, c_page)
                Else
                    Return (0)
                End If
            End If
        Next
        Return (0)
    End Function

    ''' <summary>
    ''' Prints one record's block: title and frame, member and steel grade, joint and gusset sizes,
    ''' the required strength, then the five numbered checks. Each check is marked "&gt;" or "&lt;"
    ''' against the required strength, as in brace_dsp.
    ''' </summary>
    Public Sub brace_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, _
                         ByVal resf() As Single, ByVal title As String)
        Dim na, an, s As String, snum(4) As Single, pnum(7) As Single
        Dim g_font As Font, pp_c, s1 As Single

        g_font = New Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1 : pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        ' pp advances pp_c before returning it, so each print call lands on the next line. The
        ' extra +1.0 further down leaves one blank line before the strength section.
        pp_c = 0
        Select Case dati(8)
            Case 0
                s = "L-"
            Case 1
                s = "2L-"
            Case 2
                s = "[-"
            Case Else
                s = "2[-"
        End Select
        If dati(8) < 2 Then
            stl_shp(125 + dati(9) - 1, snum, pnum)
            s = s & float_to_str(snum(0), 0) & "x" & float_to_str(snum(1), 0)
            s = s & "x" & float_to_str(snum(2), 0)
        Else
            stl_shp(74 + dati(9) - 1, snum, pnum)
            s = s & float_to_str(snum(0), 0) & "x" & float_to_str(snum(1), 0)
            s = s & "x" & float_to_str(snum(2), 0) & "x" & float_to_str(snum(3), 0)
        End If
        s = s & " ("
        If dati(12) = 0 Then
            s = s & "400N級"
        Else
            s = s & "490N級"
        End If
        s = s & ", F = " & Format(resf(17), "####0") & ")"
        pr_print1(g, g_font, pp(pp_c), 2, "ブレース材  " & s)

        ' Str puts a leading space before positive numbers, so this text begins with " 4-" for
        ' four bolts.
        s = Str(dati(3)) & "-" & blt_c(dati(10))
        s = s & " (" & htb_c(dati(13)) & ")"
        s = s & Str(dati(11) + 1) & "列"
        pr_print1(g, g_font, pp(pp_c), 2, "接合部 " & s)

        s = "t =" & Str(dati(0))
        s = s & ", L1 =" & Str(dati(1)) & ", L2 =" & Str(dati(2))
        s = s & ", s =" & Str(dati(7))
        pr_print1(g, g_font, pp(pp_c), 2, "ガセットプレート  " & s)

        s1 = 24
        pp_c = pp_c + 1.0
        s = Format(resf(0), "######0")
        na = " > " & s : an = " < " & s
        s = Format(datf(0), "##0.00") & "･Ag･F = " & s
        s = s & " ( Ag = " & Format(resf(7), "######0") & " )"
        pr_print1(g, g_font, pp(pp_c), 2, "必要強度(kN)  " & s)

        pr_print1(g, g_font, pp(pp_c), 2, "各部の破断強度(kN) Aj･σu")
        num_out_60(resf(1), s)
        ' Equal values print "<", as in brace_dsp.
        If resf(1) > resf(0) Then s = s & na Else s = s & an
        s = s & " ( A1 = " & Format(resf(9), "######0") & " )"
        pr_print2(g, g_font, pp(pp_c), 2, "1.ブレース端部", s1, s)

        num_out_60(resf(2), s)
        If resf(2) > resf(0) Then s = s & na Else s = s & an
        s = s & " ( A2 = " & Format(resf(10), "######0") & " )"
        pr_print2(g, g_font, pp(pp_c), 2, "2.接合部ボルト", s1, s)

        pr_print1(g, g_font, pp(pp_c), 2, "3.ボルトのはしあき部")
        num_out_60(resf(3), s)
        If resf(3) > resf(0) Then s = s & na Else s = s & an
        s = s & " ( be =" & Str(dati(5))
        s = s & ", 1A3 = " & Format(resf(11), "######0") & " )"
        pr_print2(g, g_font, pp(pp_c), 4, "ブレース側", s1, s)

        num_out_60(resf(4), s)
        If resf(4) > resf(0) Then s = s & na Else s = s & an
        s = s & " ( ge =" & Str(dati(6))
        s = s & ", 2A3 = " & Format(resf(12), "######0") & " )"
        pr_print2(g, g_font, pp(pp_c), 4, "ガセットプレート側", s1, s)

        num_out_60(resf(5), s)
        If resf(5) > resf(0) Then s = s & na Else s = s & an
        s = s & " ( l1 = " & Format(resf(13), "######0")
        s = s & ", A4 = " & Format(resf(14), "######0") & " )"
        pr_print2(g, g_font, pp(pp_c), 2, "4.ガセットプレート", s1, s)

        num_out_60(resf(6), s)
        If resf(6) > resf(0) Then s = s & na Else s = s & an
        s = s & " ( le = " & Format(resf(15), "######0")
        s = s & ", A5 = " & Format(resf(16), "######0") & " )"
        pr_print2(g, g_font, pp(pp_c), 2, "5.溶接部", s1, s)
        g_font.Dispose()
    End Sub

    ''' <summary>
    ''' Increments the caller's counter through ByRef and returns the new value.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        Return (k)
    End Function

    ''' <summary>
    ''' Exports every saved record as a Record element under XmlRootName in XmlFileName, then can
    ''' turn it into HTML. With bSampleXsl, the stylesheet is Sample_S plus job_id in two digits in
    ''' xsl_path, such as Sample_S03.Xsl for job 3. If that file is missing, the XML stays written
    ''' but no HTML is made.
    ''' </summary>
    Public Sub brace_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim i As Integer, j, k As String

        Dim fname, hname, rname As String
        fname = XmlFileName : rname = XmlRootName
        ' File 2 stays open while brace_ref opens and closes file 1 for each record.
        FileOpen(2, fname, OpenMode.Output)
        XmlMod.PutDeclare()

        XmlMod.PutTagOpen(rname, "", -1)
        For i = 1 To counter
            If brace_ref(datf, dati, resf, title, i) > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                brace_191(datf, dati, resf, title)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next
        XmlMod.PutTagClose(rname, -1)

        FileClose(2)
        If bMakeHtm Then
            hname = HtmFileName
            If bSampleXsl Then
                k = "Sample_S" & Format(job_id, "00") & ".Xsl"
                j = xsl_path & "\" & k
                If Not System.IO.File.Exists(j) Then
                    err_200("スタイルシート " & k & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                j = XslFileName
            End If
            XmlMod.ExportHtm(fname, j, hname)
        End If
    End Sub

    ''' <summary>
    ''' Writes one record's elements under the names and attributes that brace_201 reads back. The
    ''' member text, such as "L-a x b x c", is what brace_201 parses with get_stl_memb. Status is 1
    ''' only when a strength is greater than the required strength.
    ''' </summary>
    Public Sub brace_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim s, t As String, st As Short, snum(4) As Single, pnum(7) As Single
        Dim flag As Integer

        XmlMod.PutElement("Name", "", title, 1, 0)
        Select Case dati(8)
            Case 0
                s = "L-"
            Case 1
                s = "2L-"
            Case 2
                s = "[-"
            Case Else
                s = "2[-"
        End Select
        If dati(8) < 2 Then
            stl_shp(125 + dati(9) - 1, snum, pnum)
            s = s & float_to_str(snum(0), 0) & "x" & float_to_str(snum(1), 0)
            s = s & "x" & float_to_str(snum(2), 0)
        Else
            stl_shp(74 + dati(9) - 1, snum, pnum)
            s = s & float_to_str(snum(0), 0) & "x" & float_to_str(snum(1), 0)
            s = s & "x" & float_to_str(snum(2), 0) & "x" & float_to_str(snum(3), 0)
        End If
        XmlMod.PutElement("部材", XmlMod.MakeStrProp("ID", dati(8)), s, 1, 0)

        If dati(12) = 0 Then
            s = "400N級"
        Else
            s = "490N級"
        End If
        XmlMod.PutElement("鋼材種別", XmlMod.MakeStrProp("ID", dati(12)), s, 1, 0)

        XmlMod.PutTagOpen("ボルト", "", 1)
        ' The row count is written as dati(11)+1, so brace_201 subtracts 1 when reading.
        s = XmlMod.MakeStrProp("列数", dati(11) + 1)
        s = s & XmlMod.MakeStrProp("せん断面", dati(14))
        XmlMod.PutElement("本数", s, dati(3), 2, 0)
        s = XmlMod.MakeStrProp("ID", dati(10))
        XmlMod.PutElement("径", s, blt_c(dati(10)), 2, 0)
        s = XmlMod.MakeStrProp("ID", dati(13))
        XmlMod.PutElement("材料", s, htb_c(dati(13)), 2, 0)
        XmlMod.PutElement("p", "", dati(4), 2, 0)
        XmlMod.PutElement("be", "", dati(5), 2, 0)
        XmlMod.PutElement("ge", "", dati(6), 2, 0)
        XmlMod.PutTagClose("ボルト", 1)

        XmlMod.PutTagOpen("ガセットプレート", "", 1)
        XmlMod.PutElement("t", "", dati(0), 2, 0)
        XmlMod.PutElement("L1", "", dati(1), 2, 0)
        XmlMod.PutElement("L2", "", dati(2), 2, 0)
        XmlMod.PutElement("S", "", dati(7), 2, 0)
        XmlMod.PutTagClose("ガセットプレート", 1)

        ' These result values are written as integers. brace_201 reads back only the factor
        ' attribute of 必要強度, not the results.
        XmlMod.PutElement("Ag", "", float_to_int_to_str(resf(7)), 1, 0)
        s = XmlMod.MakeStrProp("安全率", Format(datf(0), "##0.00"))
        XmlMod.PutElement("必要強度", s, float_to_int_to_str(resf(0)), 1, 0)

        XmlMod.PutTagOpen("破断強度", "", 1)
        If resf(1) > resf(0) Then flag = 1 Else flag = 0
        s = XmlMod.MakeStrProp("Status", flag)
        s = s & XmlMod.MakeStrProp("A1", float_to_int_to_str(resf(9)))
        XmlMod.PutElement("ブレース端部", s, float_to_int_to_str(resf(1)), 2, 0)

        If resf(2) > resf(0) Then flag = 1 Else flag = 0
        s = XmlMod.MakeStrProp("Status", flag)
        s = s & XmlMod.MakeStrProp("A2", float_to_int_to_str(resf(10)))
        XmlMod.PutElement("接合部ボルト", s, float_to_int_to_str(resf(2)), 2, 0)

        If resf(3) > resf(0) Then flag = 1 Else flag = 0
        s = XmlMod.MakeStrProp("Status", flag)
        s = s & XmlMod.MakeStrProp("A31", float_to_int_to_str(resf(11)))
        XmlMod.PutElement("ボルトのはしあき部-ブレース側", s, float_to_int_to_str(resf(3)), 2, 0)

        If resf(4) > resf(0) Then flag = 1 Else flag = 0
        s = XmlMod.MakeStrProp("Status", flag)
        s = s & XmlMod.MakeStrProp("A32", float_to_int_to_str(resf(12)))
        XmlMod.PutElement("ボルトのはしあき部-ガセットプレート側", s, float_to_int_to_str(resf(4)), 2, 0)

        If resf(5) > resf(0) Then flag = 1 Else flag = 0
        s = XmlMod.MakeStrProp("Status", flag)
        s = s & XmlMod.MakeStrProp("l1", float_to_int_to_str(resf(13)))
        s = s & XmlMod.MakeStrProp("A4", float_to_int_to_str(resf(14)))
        XmlMod.PutElement("ガセットプレート", s, float_to_int_to_str(resf(5)), 2, 0)

        If resf(6) > resf(0) Then flag = 1 Else flag = 0
        s = XmlMod.MakeStrProp("Status", flag)
        s = s & XmlMod.MakeStrProp("le", float_to_int_to_str(resf(15)))
        s = s & XmlMod.MakeStrProp("A5", float_to_int_to_str(resf(16)))
        XmlMod.PutElement("溶接部", s, float_to_int_to_str(resf(6)), 2, 0)
        XmlMod.PutTagClose("破断強度", 1)
    End Sub

    ''' <summary>
    ''' Replaces the work file with the Records in XmlFileName, saved as records 1, 2, … in order,
    ''' and returns how many were saved. The old file is first copied to FilTmp and deleted so
    ''' numbering starts from 1. If nothing is imported or parsing fails, the copy is restored;
    ''' FilTmp is then deleted.
    ''' </summary>
    Public Function brace_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String) As Integer
        Dim count As Integer = 0
        Dim reader As New System.Xml.XmlTextReader(XmlFileName)
        ' With no resolver, external references in the XML are not fetched.
        reader.XmlResolver = Nothing

        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp) : System.IO.File.Delete(FilWrk)
        End If

        Try
            While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        brace_init(datf, dati, resf, title)
                        ' brace_201 reads up to the Record's end tag, so the outer loop resumes
                        ' after it.
                        If brace_201(datf, dati, resf, title, reader) > 0 Then
                            count = count + 1
                            ' Flag 1 stores the record without running brace_150, so a record is
                            ' saved even when its checks would fail.
                            brace_170(datf, dati, resf, title, count, 1)
                        End If
                    End If
                End If
            End While
        Catch ex As Exception
            ' Zeroing the count makes the code below restore the backup over any records already
            ' written.
            count = 0
        End Try

        reader.Close()

        If count = 0 Then
            err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If
        If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)
        Return count
    End Function

    ''' <summary>
    ''' Reads one Record up to its end tag and returns 1. Reaching the end of the document first
    ''' returns 0. An error is reported and passed on to the caller.
    ''' </summary>
    Private Function brace_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
      ByRef title As String, ByRef reader As System.Xml.XmlTextReader) As Integer
        Dim code As Integer, n1 As Integer
        Dim current As String, snum(7) As Single, snum7(5) As Single, s As String, st As Integer

        Try
            While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    ' current keeps the latest element name so that the following text node is
                    ' assigned to it; attributes are read on the element itself.
                    current = reader.Name
                    Select Case current
                        Case "鋼材種別"
                            dati(12) = XmlMod.GetIntAttr(reader, "ID")
                        Case "本数"
                            dati(11) = XmlMod.GetIntAttr(reader, "列数") - 1
                            dati(14) = XmlMod.GetIntAttr(reader, "せん断面")
                        Case "径"
                            dati(10) = XmlMod.GetIntAttr(reader, "ID")
                        Case "必要強度"
                            s = reader.GetAttribute("安全率")
                            If s <> "" Then datf(0) = str_to_float(s)
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    s = reader.Value()
                    Select Case current
                        Case "Name"
                            title = s
                        Case "部材"
                            ' get_stl_memb yields a type code st and a stl_shp index. DATA_TO_SNUM
                            ' turns st into dati(8), and an unmatched st leaves dati(8) as it was.
                            ' The index is then counted from 1 within its family, so angle index
                            ' 126 becomes 2, reversing stl_shp(125 + dati(9) - 1).
                            get_stl_memb(s, st, code, snum, 0)
                            dati(9) = code
                            For n1 = 0 To 3
                                If st = DATA_TO_SNUM(n1) Then dati(8) = n1 : Exit For
                            Next
                            If dati(9) > 0 Then
                                If dati(8) < 2 Then
                                    dati(9) = dati(9) - 125 + 1
                                Else
                                    dati(9) = dati(9) - 74 + 1
                                End If
                            End If
                        Case "本数"
                            dati(3) = str_to_int(s, 0)
                        Case "材料"
                            ' The bolt material is matched by its label in htb_c, not by the ID
                            ' attribute that brace_191 writes.
                            dati(13) = get_list_index(s, htb_c, 2)
                        Case "p"
                            dati(4) = str_to_int(s, 0)
                        Case "be"
                            dati(5) = str_to_int(s, 0)
                        Case "ge"
                            dati(6) = str_to_int(s, 0)
                        Case "t"
                            dati(0) = str_to_int(s, 0)
                        Case "L1"
                            dati(1) = str_to_int(s, 0)
                        Case "L2"
                            dati(2) = str_to_int(s, 0)
                        Case "S"
                            dati(7) = str_to_int(s, 0)
                        ' The factor is accepted as element text as well as the 必要強度 attribute.
                        Case "安全率"
                            datf(0) = str_to_float(s)
                    End Select

                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        Return 1
                    End If
                End If
            End While

        Catch ex As Exception
            err_100(81, 0)
            Throw
        End Try
        Return (0)
    End Function

    ''' <summary>
    ''' Renders the pages into a PDF through brace_180 with no Graphics while _pdf is 1, then saves
    ''' it and offers to open it. When pr_xn or pr_yn is zero, both counters are cleared and nothing
    ''' is rendered.
    ''' </summary>
    Public Sub brace_pdf()
        Dim n As Integer
        Dim MRet As MsgBoxResult

        pr_page_count = 1
        pr_data_count = 1

        pdf_init()

        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1
        ' Each call returns the next starting record. NewPage is called only when more records
        ' remain, so no blank page follows the last one.
        Do
            pr_data_count = brace_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0

        _c1pdf.Save(PdfFileName)

        MRet = inf_200("このPDF文書を開きますか？")
        If MRet = MsgBoxResult.Ok Then
            Try
                ' Opens the file in its associated application; a failure is reported rather than
                ' passed on.
                System.Diagnostics.Process.Start(PdfFileName)
            Catch ex As Exception
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the active form's position in cur_left and cur_top, shows the dialog modally, then
    ''' disposes it. The load_ functions below follow the same pattern and return 1 only when the
    ''' dialog closes with OK.
    ''' </summary>
    Public Sub load_prn_style()
        Dim Frm_sys As frmPrnStyle
        Dim Frm_active As Form = Form.ActiveForm
        Frm_sys = New frmPrnStyle
        cur_left = Frm_active.Left
        cur_top = Frm_active.Top
        Frm_sys.ShowDialog()
        Frm_sys.Dispose()
    End Sub

    Public Function load_print_data() As Integer
        Dim Frm_prn As frmPrnData
        Dim Frm_active As Form = Form.ActiveForm
        Frm_prn = New frmPrnData()
        cur_left = Frm_active.Left : cur_top = Frm_active.Top
        load_print_data = 0
        ' Any result other than OK, including closing the window, leaves the return value at 0.
        If Frm_prn.ShowDialog() = DialogResult.OK Then
            load_print_data = 1
        End If
        Frm_prn.Dispose()
    End Function

    Public Function load_title() As Integer
        Dim Frm_tit As frmTitle
        Dim Frm_active As Form = Form.ActiveForm
        Frm_tit = New frmTitle()
        cur_left = Frm_active.Left : cur_top = Frm_active.Top
        load_title = 0
        If Frm_tit.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If
        Frm_tit.Dispose()
    End Function

    Public Function load_delete() As Integer
        Dim Frm_del As frmDelete
        Dim Frm_active As Form = Form.ActiveForm
        Frm_del = New frmDelete()
        cur_left = Frm_active.Left : cur_top = Frm_active.Top
        load_delete = 0
        If Frm_del.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If
        Frm_del.Dispose()
    End Function

    Public Function load_sort() As Integer
        Dim Frm_sort As frmSort
        Dim Frm_active As Form = Form.ActiveForm
        Frm_sort = New frmSort()
        cur_left = Frm_active.Left : cur_top = Frm_active.Top
        load_sort = 0
        If Frm_sort.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If
        Frm_sort.Dispose()
    End Function

    Public Function load_exp_xml() As Integer
        Dim Frm_exp As frmExpXml
        Dim Frm_active As Form = Form.ActiveForm
        Frm_exp = New frmExpXml()
        cur_left = Frm_active.Left : cur_top = Frm_active.Top

        load_exp_xml = 0
        If Frm_exp.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If
        Frm_exp.Dispose()
    End Function
End Module
