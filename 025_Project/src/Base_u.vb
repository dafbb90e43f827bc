''' <summary>
''' Runs the embedded column base design program: it checks the licence, sets shared globals, and
''' stores each case as a fixed-size binary record in FilWrk at byte (n − 1)·datsize + 1. base_u_150
''' checks and calculates a record, base_u_dsp turns the results into screen strings, and base_u_170
''' and base_u_ref write and read records field by field in one mirrored order. Printing, PDF and
''' XML export read records back through base_u_ref, and XML import rebuilds FilWrk through
''' base_u_170. ext_def must run before any record is touched, because it sets datsize and loads the
''' steel and shape tables that the calculation and printing index.
''' </summary>
Public Module Base_u
    ''' <summary>
    ''' Upper bounds of datf1, dati1, dati2 and resf, as frmBase_u0 declares them. A record holds
    ''' the title (51 bytes), datf1(19) down to datf1(15), datf1(0..14), datf2(0..7), resf(0..20),
    ''' dati1(0..11) and dati2(0..5) as Shorts: 283 bytes (Chart Print's S15 layout).
    ''' </summary>
    Public Const Dn1 As Integer = 19
    Public Const Sn1 As Integer = 11
    Public Const Sn2 As Integer = 5
    Public Const Rn As Integer = 20
    ''' <summary>
    ''' datf1(0..14) form the second block of a record, after datf1(19) down to datf1(15), so this
    ''' bound splits datf1 for base_u_170 and base_u_ref.
    ''' </summary>
    Public Const Dn1Old As Integer = 14
    Public Const MAX_RESF As Integer = 8
    ''' <summary>
    ''' Only handed on to datsize_old in ext_def; the current record stride is DATA_BYTE.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 253
    ''' <summary>
    ''' 283 = 51 (title) + 20·4 (datf1) + 8·4 (datf2) + 21·4 (resf) + 12·2 (dati1) + 6·2 (dati2).
    ''' </summary>
    Private Const DATA_BYTE As Integer = 283
    ''' <summary>cboShape 0-5 (H-細幅, H-中幅, H-広幅, BH, □, ○) to prn_stl's shape numbers.</summary>
    Private DATA_TO_SNUM() As Integer = New Integer() {0, 1, 2, 3, 13, 14}
    ''' <summary>
    ''' Fixed resf slots for be, fB and the needed embedment, shared by the calculation, display,
    ''' print and XML code so that all of them read the same cell.
    ''' </summary>
    Private Const BE_IND As Integer = 5
    Private Const FB_IND As Integer = 6
    Private Const BH_IND As Integer = 13
    Public frmMain As frmBase_u
    Public stl_f(8) As Single '許容短期引張応力度
    Public stl_40(8) As Single '板厚40mmを超える場合
    Public stl_c(8) As String 'ラベル
    Public blt_r(4) As Single
    Public blt_c(4) As String
    Public htb_c(2) As String
    Public stl_mat As Integer '選択鋼材番号 (S6Mod reads these of every steel program)
    Public blt_n As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public htb_mat As Integer
    ''' <summary>
    ''' Nine display strings, 0..MAX_RESF, filled by base_u_dsp and blanked up to its max_dsp.
    ''' </summary>
    Public m_dsp(MAX_RESF) As String
    ''' <summary>Hoops D10-D41 (cboBar): nominal diameter and area (mm²).</summary>
    Private bar_n() As Integer = New Integer() {10, 13, 16, 19, 22, 25, 29, 32, 35, 38, 41}
    ''' <summary>
    ''' Indexed by dati1(7), in step with bar_n, so a hoop's diameter and area come from the same
    ''' position.
    ''' </summary>
    Private bar_a() As Single = New Single() {71.33, 126.7, 198.6, 286.5, 387.1, 506.7, 642.4, 794.2, 956.6, 1140.0, 1340.0}
    ''' <summary>
    ''' Indexed by dati1(8); the same index picks the bar_si entry 2·dati1(8) + 1 used for the hoop
    ''' cap in base_u_150.
    ''' </summary>
    Private bar_mat() As String = New String() {"SD295", "SD345", "SD390"}

    '----------------------------
    '埋込み柱脚の設計プログラム
    '----------------------------
    Public Sub Main()
        'ライセンス確認
        If Not S6Mod.get_user_info() Then
            ' A failed licence check ends the program before any form is created or any global is
            ' set.
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmBase_u())
    End Sub
    '外部変数の初期設定
    Public Sub ext_def()
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' datsize is the stride title_fil uses to place record n; changing DATA_BYTE without
        ' changing the field lists in base_u_170 and base_u_ref would misalign every record after
        ' the first.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        ' pr_xw and pr_yw size the frame base_u_181 draws round each record: pr_xw·chrx wide and
        ' (pr_yw − 1)·line_h high.
        pr_xw = 77
        pr_yw = 13
        stl_def()
        stl_def_add()
        set_hp_shape()
        set_h_list()
        get_file_name()
    End Sub
    '----------------------------
    '計算
    '----------------------------
    ''' <summary>
    ''' Checks one base in N and mm and returns 1, or shows what is missing and returns 0 with resf
    ''' cleared. datf2(4..7) get the section used: the H table's row dati2(3) for the rolled H
    ''' (dati2(0) &lt; 3), else datf2(0..3) as entered.
    ''' Results: resf(1) sMo = Zp·F (kN·m), the steel's full plastic moment at both column ends;
    ''' resf(5) be (cm), the bearing width (flange width, or the tube's width or diameter);
    ''' resf(6) fB = min(√(B/be), 12)·2Fc/3 (N/mm²), for a side column at most the hoops' 2·at·ft /
    ''' (pitch·be), as 027's embedded base takes it; resf(13) the embedment (cm) that the mechanism
    ''' needs, bh = V/p + √(2V²/p² + 4M/p) with M = sMo, V = 2·sMo/h0 and p = be·fB;
    ''' resf(12) sQd/(be·fB) (cm); resf(7) the base plate bottom's bending strength (T + N/2)·j
    ''' (kN·m) with T the tension bolts' 0.75·F·Ab, N = NL + NE and j the bolt spacing; resf(8) its
    ''' shear strength 0.4·N + 0.25 × every bolt's 0.75·F·Ab (kN); resf(9) MS, resf(10) N,
    ''' resf(11) QS.
    ''' </summary>
    Public Function base_u_150(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single) As Integer
        Dim i As Integer
        Dim f(4), fst(7) As Single
        Dim zp, fy, t, be, fb, p, m, v, ab, bt, ns As Single
        ' Every early Exit Function below returns this 0, and base_u_170 then writes nothing.
        base_u_150 = 0
        ' Clearing resf first means a failed check leaves resf(1) = 0, which base_u_dsp reads as
        ' "not calculated" and shows blanks.
        For i = 0 To Rn
            resf(i) = 0
        Next
        ' Reloads the steel tables so stl_f and stl_40 are filled before they are indexed by
        ' dati1(6) below.
        stl_def()
        stl_def_add()
        ' cboShape 0..2 are the rolled H shapes; their dimensions come from table row dati2(3),
        ' not from what was typed.
        If dati2(0) < 3 Then
            If dati2(3) <= 0 Then
                err_200("柱鉄骨部材を指定して下さい", 0)
                Exit Function
            End If
            ' f keeps this row after the copy, and sh_zp reads it again below for the rolled H
            ' plastic modulus.
            stl_shp(dati2(3), f, fst)
            For i = 0 To 3
                datf2(4 + i) = f(i)
            Next
        Else
            For i = 0 To 3
                datf2(4 + i) = datf2(i)
            Next
        End If
        If datf1(0) < 0.001 Or datf1(1) < 0.001 Then
            err_200("埋込み部のRC断面を入力して下さい", 0)
            Exit Function
        ElseIf datf1(15) < 0.001 Then
            err_200("コンクリートのFcを入力して下さい", 0)
            Exit Function
        ElseIf datf2(4) < 0.001 Or datf2(5) < 0.001 Or (dati2(0) <> 5 And datf2(6) < 0.001) Or (dati2(0) = 3 And datf2(7) < 0.001) Then
            err_200("鉄骨断面の寸法を入力して下さい", 0)
            Exit Function
        ElseIf datf1(6) < 0.001 Then
            err_200("柱の内のり高さを入力して下さい", 0)
            Exit Function
        ElseIf dati1(0) <= 0 Or dati1(1) < dati1(0) Or dati1(2) <= 0 Or dati1(3) <= 0 Or datf1(9) < 0.001 Then
            err_200("アンカーボルトを入力して下さい", 0)
            Exit Function
        ElseIf dati1(5) = 1 And dati1(4) <= 0 Then
            err_200("HOOPの間隔を入力して下さい", 0)
            Exit Function
        End If
        '全塑性モーメント
        Select Case dati2(0)
            Case 4 '□
                t = datf2(6)
                ' Square tube Zp = B·D²/4 − (B − 2t)(D − 2t)²/4 with D = datf2(4) and B =
                ' datf2(5); for 300×300×12 that is 6,750,000 − 5,256,144 = 1,493,856 mm³.
                zp = datf2(5) * datf2(4) ^ 2 / 4.0 - (datf2(5) - 2 * t) * (datf2(4) - 2 * t) ^ 2 / 4.0
                be = datf2(5)
            Case 5 '○
                t = datf2(5)
                ' Round tube Zp = (D³ − (D − 2t)³)/6 with D = datf2(4) and t = datf2(5).
                zp = (datf2(4) ^ 3 - (datf2(4) - 2 * t) ^ 3) / 6.0
                be = datf2(4)
            Case Else 'H, BH
                t = datf2(7)
                ' Zp = B·tf·(H − tf) + tw·(H − 2tf)²/4 with tf = datf2(7) and tw = datf2(6); for
                ' H-400×200×8×13 that is 1,006,200 + 279,752 = 1,285,952 mm³.
                zp = datf2(5) * t * (datf2(4) - t) + datf2(6) * (datf2(4) - 2 * t) ^ 2 / 4.0
                ' The ×1000 turns the cm³ value from sh_zp into mm³, the unit of the built-up
                ' formula above, so m stays in N·mm.
                If dati2(0) < 3 Then sh_zp(f, zp) : zp = 1000 * zp '圧延Hはフィレットを含むZp (cm3)
                be = datf2(5)
        End Select
        ' be must stay narrower than the RC width datf1(0), which also keeps B/be above 1 in the
        ' bearing strength below.
        If be >= datf1(0) Then
            err_200("鉄骨の幅がRC断面の幅を超えています", 0)
            Exit Function
        End If
        ' The thickness that picks the table is the tube wall or, for H and BH, datf2(7); material
        ' dati1(6) indexes both tables.
        If t > 40.0 Then
            fy = 100.0 * stl_40(dati1(6))
        Else
            fy = 100.0 * stl_f(dati1(6))
        End If
        ' m in N·mm, since resf(1) = m/10⁶ is given in kN·m.
        m = zp * fy
        '支圧強度
        fb = Math.Sqrt(datf1(0) / be)
        If fb > 12.0 Then fb = 12.0
        fb = fb * 2.0 * datf1(15) / 3.0
        If dati1(5) = 1 Then
            ' A side column's bearing strength is capped by what the hoops carry at pitch dati1(4)
            ' over width be; p is only a temporary here before it is reused.
            p = 2.0 * bar_a(dati1(7)) * 0.1 * bar_si(2 * dati1(8) + 1) / (dati1(4) * be)
            If fb > p Then fb = p
        End If
        ' p is the bearing force per mm of embedment (N/mm), used in both embedment results.
        p = be * fb
        ' The shear that forms plastic moments at both ends over the clear height datf1(6) in m,
        ' hence the ×1000 to mm; v is in N.
        v = 2.0 * m / (1000.0 * datf1(6))
        resf(1) = m / 1000000.0
        resf(BE_IND) = be / 10.0
        resf(FB_IND) = fb
        ' Solves for the embedment depth in mm, then ÷10 stores it in cm; display and print
        ' multiply by 10 again.
        resf(BH_IND) = (v / p + Math.Sqrt(2.0 * v * v / p / p + 4.0 * m / p)) / 10.0
        ' Design shear |QS| in kN is turned into N, divided by N/mm to give mm, then stored in cm.
        resf(12) = 1000.0 * Math.Abs(datf1(5)) / p / 10.0
        'ベースプレート下面
        ab = 0.75 * dati1(3) * Math.PI * dati1(2) * dati1(2) / 4.0
        bt = dati1(0) * ab
        ns = 1000.0 * (datf1(2) + datf1(3))
        ' Uses the signed axial force, so a large net tension can make the result negative; it is
        ' then clamped to 0.
        resf(7) = (bt + ns / 2.0) * datf1(9) / 1000000.0
        If resf(7) < 0 Then resf(7) = 0
        ' The shear strength below counts only compression, so ns is clamped after the bending
        ' strength has used its signed value.
        If ns < 0 Then ns = 0
        resf(8) = (0.4 * ns + 0.25 * dati1(1) * ab) / 1000.0
        ' Design forces are stored as magnitudes so the checks compare sizes whatever the sign
        ' entered.
        resf(9) = Math.Abs(datf1(4))
        resf(10) = datf1(2) + datf1(3)
        resf(11) = Math.Abs(datf1(5))
        base_u_150 = 1
    End Function
    '----------------------------
    '計算結果の表示
    '----------------------------
    ''' <summary>
    ''' m_dsp(0) the needed embedment (mm), (1) sMo, (2) be (mm), (3) fB, (4) bh against
    ''' sQd/(be·fB), (5)/(6) bending strength against MS, (7)/(8) shear strength against QS.
    ''' dsp_flag marks a check that fails; nothing is shown before a calculation.
    ''' </summary>
    Public Sub base_u_dsp(ByVal datf1() As Single, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        ' A record that failed or was never calculated keeps every string blank and every flag 0.
        If resf(1) < 0.0001 Then Exit Sub
        m_dsp(0) = Format(10.0 * resf(BH_IND), "0")
        ' Compares the entered embedment datf1(10) in mm with the needed one in mm; a shorter
        ' entry sets flag 0.
        If datf1(10) < 10.0 * resf(BH_IND) Then dsp_flag(0) = 1
        m_dsp(1) = Format(resf(1), "0")
        m_dsp(2) = Format(10.0 * resf(BE_IND), "0")
        m_dsp(3) = Format(resf(FB_IND), "0.0")
        ' Reads as "bh > required": base_u_182 sets dsp_flag(4) when the entered embedment does
        ' not exceed sQd/(be·fB).
        m_dsp(4) = Format(datf1(10), "0") & base_u_182(datf1(10), 10.0 * resf(12), dsp_flag(4)) & Format(10.0 * resf(12), "0")
        m_dsp(5) = Format(resf(7), "0")
        m_dsp(6) = base_u_182(resf(7), resf(9), dsp_flag(6)) & Format(resf(9), "0")
        m_dsp(7) = Format(resf(8), "0")
        m_dsp(8) = base_u_182(resf(8), resf(11), dsp_flag(8)) & Format(resf(11), "0")
    End Sub
    ''' <summary>" > " when a is greater than b, else " < " with flag 1.</summary>
    Private Function base_u_182(ByVal a As Single, ByVal b As Single, ByRef flag As Integer) As String
        ' A strict comparison, so a tie is shown as " < " and flagged as failing. Callers passing
        ' a literal 0 for flag only get the string, because a literal given ByRef takes no result
        ' back.
        If a > b Then
            Return " > "
        End If
        flag = 1
        Return " < "
    End Function
    '----------------------------
    'データの書き込み
    '----------------------------
    ''' <summary>With flag 0 the record is calculated first and nothing is written if that fails.</summary>
    Public Function base_u_170(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer
        Dim int_temp As Short
        ' flag 1 lets XML import store records unchanged, with resf left at zero.
        If flag = 0 Then
            If base_u_150(datf1, datf2, dati1, dati2, resf) = 0 Then
                Return 0
            End If
        End If
        ' File number 1 is also used by base_u_ref, so the file is closed before returning.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' title_fil places the write at record n; for n = 3 and datsize 283 that is byte 567. The
        ' FilePut calls below continue from there.
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        ' datf1(19..15) come first in reverse, then 0..14; base_u_ref must read in exactly this
        ' order or every field shifts.
        For i = Dn1 To 15 Step -1
            FilePut(1, datf1(i))
        Next
        For i = 0 To Dn1Old
            FilePut(1, datf1(i))
        Next
        For i = 0 To 7
            FilePut(1, datf2(i))
        Next
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next
        For i = 0 To Sn1
            ' Each Integer is narrowed to a 2-byte Short, so dati1 and dati2 values must fit in
            ' −32768..32767.
            int_temp = dati1(i)
            FilePut(1, int_temp)
        Next
        For i = 0 To Sn2
            int_temp = dati2(i)
            FilePut(1, int_temp)
        Next
        FileClose(1)
        Return 1
    End Function
    '----------------------------
    'データの読み込み
    '----------------------------
    Public Function base_u_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim int_temp As Short
        ' Mirrors base_u_170 field by field, widening the stored Shorts back to Integer.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = Dn1 To 15 Step -1
            FileGet(1, datf1(i))
        Next
        For i = 0 To Dn1Old
            FileGet(1, datf1(i))
        Next
        For i = 0 To 7
            FileGet(1, datf2(i))
        Next
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next
        For i = 0 To Sn1
            FileGet(1, int_temp) : dati1(i) = int_temp
        Next
        For i = 0 To Sn2
            FileGet(1, int_temp) : dati2(i) = int_temp
        Next
        FileClose(1)
        Return 1
    End Function
    '----------------------------
    '初期データの設定
    '----------------------------
    Public Sub base_u_init(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, ByRef title As String)
        Dim i As Integer
        ' XML import calls this before each Record, so an element that is missing from the file
        ' leaves its field at 0.
        For i = 0 To Dn1
            datf1(i) = 0
        Next
        For i = 0 To 7
            datf2(i) = 0
        Next
        For i = 0 To Sn1
            dati1(i) = 0
        Next
        For i = 0 To Sn2
            dati2(i) = 0
        Next
        For i = 0 To Rn
            resf(i) = 0
        Next
        title = ""
    End Sub
    '-----------------------------------
    '計算結果の印刷
    '-----------------------------------
    ''' <summary>
    ''' Prints records from pr_data_count on page pr_page_count; returns the record to resume
    ''' from on the next page, or 0 when finished.
    ''' </summary>
    Public Function base_u_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim i, j, k As Integer
        Dim datf1(Dn1), datf2(7), resf(Rn) As Single
        Dim dati1(Sn1), dati2(Sn2) As Integer
        Dim title As String
        Dim pr_cnt1, pr_cnt2 As Integer
        ' pr_data_count is the first record of this page: 1 at the start, then whatever the
        ' previous call returned.
        j = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, pr_page_count)
        If pr_page_count = 1 Then
            Call pr_caption_print(g)
        End If
        pr_cnt1 = 0
        pr_cnt2 = 0
        ' With pr_some_data 0 every record up to counter is printed; otherwise the last record
        ' marked in onoff sets the end.
        If pr_some_data = 0 Then
            i = counter
        Else
            i = 0
            For k = 1 To counter
                If onoff(k) = 1 Then i = k
            Next
        End If
        For k = j To i
            ' j is reused here as the selection flag; it no longer holds the starting record.
            j = 1
            If pr_some_data = 1 Then j = onoff(k)
            If j <> 0 Then
                If base_u_ref(datf1, datf2, dati1, dati2, resf, title, k) > 0 Then
                    Call base_u_181(g, datf1, datf2, dati1, dati2, resf, title)
                    pr_cnt2 = pr_cnt2 + 1
                    ' pr_yn records fill a column. With pr_xn = 1, or once the second column is
                    ' full, the page ends and the next record index is returned; k < i stops a
                    ' page break after the last record.
                    If k < i And pr_cnt2 = pr_yn Then
                        pr_cnt2 = 0
                        If pr_xn = 1 Or pr_cnt1 = 1 Then
                            Return k + 1
                        End If
                        pr_cnt1 = 1
                    End If
                    Call pr_set_info(pr_cnt1, pr_cnt2)
                Else
                    ' A read failure stops printing; returning 0 tells the caller there is nothing
                    ' more to print.
                    Return 0
                End If
            End If
        Next
        Return 0
    End Function
    Private Sub base_u_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2() As Single, _
                 ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim wf As Single
        Dim txt2(3) As String
        Dim fp As New System.Drawing.Font(pr_font_name, pr_font_size1)
        ' Scales are reset for each record so the text and frame below are drawn at unit scale.
        pr_scale_x = 1
        pr_scale_y = 1
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' wf is the line counter; every pp(wf) moves down one line before printing.
        wf = 0
        Call pr_print1(g, fp, pp(wf), 2, "鉄骨断面 " & base_u_191s(datf2, dati1, dati2))
        txt2(0) = Format(datf1(7), "####0") & " x " & Format(datf1(8), "####0")
        txt2(1) = Format(datf1(9), "####0")
        Call pr_print1(g, fp, pp(wf), 2, "ベースプレートの形状 " & txt2(0) & "mm, " & "アンカーボルトの間隔 " & txt2(1) & "mm")
        txt2(0) = Format(dati1(1), "####") & "-" & Format(dati1(2), "####") & "φ"
        txt2(1) = Format(dati1(3), "####")
        Call pr_print1(g, fp, pp(wf), 2, "アンカーボルト " & txt2(0) & " (F値 " & txt2(1) & ")")
        txt2(0) = Format(datf1(0), "####0") & " x " & Format(datf1(1), "####0")
        txt2(0) += "mm (Fc" & Format(datf1(15), "####") & ")"
        ' Hoops are printed only for a side column, matching when base_u_150 uses them.
        If dati1(5) = 1 Then
            txt2(1) = ", HOOP D" + Format(bar_n(dati1(7)), "##") + "@" + Format(dati1(4), "###0") + " (" + bar_mat(dati1(8)) + ")"
        Else
            txt2(1) = ""
        End If
        Call pr_print1(g, fp, pp(wf), 2, "コンクリート柱 " & txt2(0) & txt2(1))
        If dati1(5) = 0 Then
            txt2(0) = "中柱"
        Else
            txt2(0) = "側柱"
        End If
        Call pr_print1(g, fp, pp(wf), 2, "柱の種別: " & txt2(0) & ",  柱の内のり高さ: " & Format(datf1(6), "###0.00") & "m")
        Call pr_print1(g, fp, pp(wf), 2, "柱脚位置の設計応力 N = " & float_to_str(datf1(2) + datf1(3), 0) & _
                        ", M = " & float_to_str(datf1(4), 0) & ", Q = " & float_to_str(datf1(5), 0))
        ' An extra step leaves one blank line between the input block and the results.
        wf = wf + 1
        txt2(1) = "sMo = " + Format(resf(1), "#####0") + ", be = " + Format(10.0 * resf(BE_IND), "######0") + "mm, fB = " + Format(resf(FB_IND), "#####0.0") + "N/mm2"
        Call pr_print1(g, fp, pp(wf), 2, "必要埋込み長さ " & Format(10.0 * resf(BH_IND), "######0") & "mm (" & txt2(1) & ")")
        ' Literal 0 flags mean the comparisons only choose the printed sign; no display flag
        ' changes.
        Call pr_print1(g, fp, pp(wf), 2, "埋込み長さの判定 bh = " & Format(datf1(10), "######0") & "mm" & base_u_182(datf1(10), 10.0 * resf(12), 0) & "sQd/(be･fB) = " + Format(10.0 * resf(12), "######0"))
        Call pr_print1(g, fp, pp(wf), 2, "ベースプレート下面の許容曲げ耐力 " & Format(resf(7), "#####0") & base_u_182(resf(7), resf(9), 0) & "設計曲げ応力 " & Format(resf(9), "#####0"))
        Call pr_print1(g, fp, pp(wf), 2, "ベースプレート下面の許容せん断耐力 " & Format(resf(8), "#####0") & base_u_182(resf(8), resf(11), 0) & "設計せん断力 " & Format(resf(11), "#####0"))
        fp.Dispose()
    End Sub
    ''' <summary>
    ''' Pre-increments, so with wf = 0 the first line prints at 1.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        Return k
    End Function
    ''' <summary>The section with its steel: "  H-400x200x8x13 (SS400)", "□-300x300x12 (STKR400)".</summary>
    Private Function base_u_191s(ByVal datf2() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer) As String
        Dim sp(7), f(4), fst(7) As Single
        Dim i As Integer
        Dim buf As String = ""
        ' datf2 is passed ByVal, but an array argument still shares its elements, so the caller's
        ' datf2(4..7) receive the table row as well.
        If dati2(0) < 3 And dati2(3) > 0 Then
            stl_shp(dati2(3), f, fst)
            For i = 0 To 3
                datf2(4 + i) = f(i)
            Next
        End If
        For i = 0 To 7
            sp(i) = datf2(i)
        Next
        ' DATA_TO_SNUM turns the cboShape index into prn_stl's shape number; dati1(6) adds the
        ' material in brackets.
        Call prn_stl(DATA_TO_SNUM(dati2(0)), sp, dati1(6), buf)
        Return buf
    End Function
    '----------------------------------------------
    'XML出力
    '----------------------------------------------
    Public Sub base_u_190()
        Dim datf1(Dn1), datf2(7), resf(Rn) As Single
        Dim dati1(Sn1), dati2(Sn2) As Integer
        Dim title As String
        Dim gcpt, kcpt As String
        Dim i As Integer
        ' File number 2 is used so the output stays open while base_u_ref opens and closes number
        ' 1 in the loop.
        gcpt = XmlRootName
        FileOpen(2, XmlFileName, OpenMode.Output)
        Call PutDeclare()
        Call PutTagOpen(gcpt, "", -1)
        For i = 1 To counter
            ' Records that cannot be read are skipped, not written as empty Records.
            If base_u_ref(datf1, datf2, dati1, dati2, resf, title, i) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call base_u_191(datf1, datf2, dati1, dati2, resf, title)
                Call PutTagClose("Record", 0)
            End If
        Next
        Call PutTagClose(gcpt, -1)
        FileClose(2)
        If bMakeHtm Then
            If bSampleXsl Then
                ' The sample stylesheet is named from job_id in two digits, e.g. job_id 25 gives
                ' "Sample_S25.Xsl".
                gcpt = "Sample_S" & Format(job_id, "00") & ".Xsl"
                kcpt = xsl_path & "\" & gcpt
                If Not System.IO.File.Exists(kcpt) Then
                    ' A missing stylesheet cancels only the HTML; the XML file has already been
                    ' written.
                    err_200("スタイルシート " & gcpt & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                kcpt = XslFileName
            End If
            ExportHtm(XmlFileName, kcpt, HtmFileName)
        End If
    End Sub
    Private Sub base_u_191(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim i As Integer
        ' Indexed by dati1(5): 0 is a centre column, 1 a side column.
        Dim pos() As String = {"中柱", "側柱"}
        Dim sp(7), f(4), fst(7) As Single
        Dim buf As String = ""
        PutElement("Name", "", title, 1, 0)
        If dati2(0) < 3 And dati2(3) > 0 Then
            stl_shp(dati2(3), f, fst)
            For i = 0 To 3
                datf2(4 + i) = f(i)
            Next
        End If
        For i = 0 To 7
            sp(i) = datf2(i)
        Next
        ' -1 leaves the material out of the section text, because it is written as its own element
        ' next.
        Call prn_stl(DATA_TO_SNUM(dati2(0)), sp, -1, buf)
        ' The ID attribute holds dati2(0); base_u_201 reads it on the element start, before the
        ' text that depends on it.
        PutElement("鉄骨断面", MakeStrProp("ID", dati2(0)), buf, 1, 0)
        PutElement("鉄骨材料", MakeStrProp("ID", dati1(6)), stl_c(dati1(6)), 1, 0)
        PutElement("柱の位置", MakeStrProp("ID", dati1(5)), pos(dati1(5)), 1, 0)
        PutElement("RC断面-幅", "", float_to_str(datf1(0)), 1, 0)
        PutElement("RC断面-せい", "", float_to_str(datf1(1)), 1, 0)
        PutElement("Fc", "", float_to_str(datf1(15)), 1, 0)
        ' Written as "D13@150" style text with the bar and material indices as attributes;
        ' base_u_201 reads the pitch from after "@".
        PutElement("HOOP", MakeStrProp("ID", dati1(7)) & MakeStrProp("材料", dati1(8)), "D" & bar_n(dati1(7)) & "@" & dati1(4), 1, 0)
        PutElement("NL", "", float_to_str(datf1(2)), 1, 0)
        PutElement("NE", "", float_to_str(datf1(3)), 1, 0)
        PutElement("MS", "", float_to_str(datf1(4)), 1, 0)
        PutElement("QS", "", float_to_str(datf1(5)), 1, 0)
        PutElement("内のり高さ", "", float_to_str(datf1(6)), 1, 0)
        PutElement("ベースプレート-幅", "", float_to_str(datf1(7)), 1, 0)
        PutElement("ベースプレート-せい", "", float_to_str(datf1(8)), 1, 0)
        PutElement("アンカーボルトの間隔", "", float_to_str(datf1(9)), 1, 0)
        PutElement("アンカーボルト-引張側", "", CStr(dati1(0)), 1, 0)
        PutElement("アンカーボルト-全数", "", CStr(dati1(1)), 1, 0)
        PutElement("アンカーボルト-径", "", CStr(dati1(2)), 1, 0)
        PutElement("アンカーボルト-F", "", CStr(dati1(3)), 1, 0)
        PutElement("埋込み長さ", "", float_to_str(datf1(10)), 1, 0)
        PutElement("必要埋込み長さ", "", Format(10.0 * resf(BH_IND), "0"), 1, 0)
        PutElement("sMo", "", Format(resf(1), "0"), 1, 0)
        PutElement("be", "", Format(10.0 * resf(BE_IND), "0"), 1, 0)
        PutElement("fB", "", Format(resf(FB_IND), "0.0"), 1, 0)
        PutElement("曲げ耐力", "", Format(resf(7), "0"), 1, 0)
        PutElement("せん断耐力", "", Format(resf(8), "0"), 1, 0)
    End Sub
    '----------------------------------------------
    'XML読込み
    '----------------------------------------------
    ''' <summary>Reads every Record of XmlFileName as a new case list (results not calculated).</summary>
    Public Function base_u_200() As Integer
        Dim datf1(Dn1), datf2(7), resf(Rn) As Single
        Dim dati1(Sn1), dati2(Sn2) As Integer
        Dim title As String
        Dim rec_ct As Integer = 0
        Dim reader As New System.Xml.XmlTextReader(XmlFileName)
        ' With no resolver, the reader fetches no external DTDs or entities.
        reader.XmlResolver = Nothing
        If System.IO.File.Exists(FilWrk) Then
            ' The old work file is kept in FilTmp and removed, so imported records are written
            ' from 1 as a new list.
            Call FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            While reader.Read
                If reader.NodeType = System.Xml.XmlNodeType.Element AndAlso reader.Name = "Record" Then
                    Call base_u_init(datf1, datf2, dati1, dati2, resf, title)
                    If base_u_201(datf1, datf2, dati1, dati2, title, reader) > 0 Then
                        ' Counted before the write, so the first imported Record becomes record 1.
                        rec_ct = rec_ct + 1
                        Call base_u_170(datf1, datf2, dati1, dati2, resf, title, rec_ct, 1)
                    End If
                End If
            End While
        Catch
            ' Any read error discards the import count, which brings back the saved work file
            ' below.
            rec_ct = 0
        End Try
        reader.Close()
        If rec_ct = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                Call FileCopy(FilTmp, FilWrk)
            End If
        End If
        ' The backup is removed whether or not it was restored.
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If
        Return rec_ct
    End Function
    Private Function base_u_201(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef title As String, ByRef reader As System.Xml.XmlTextReader) As Integer
        ' ctg keeps the current element's name so its following text node reaches the right field;
        ' an end element clears it.
        Dim ctg As String = ""
        Dim n As String
        Dim shp, memb, i As Integer
        Dim secf(7) As Single
        Try
            While reader.Read
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    ctg = reader.Name
                    Select Case ctg
                        Case "鉄骨断面"
                            ' Attribute IDs are read when the element starts, so dati2(0) is known
                            ' by the time its text arrives.
                            dati2(0) = GetIntAttr(reader, "ID")
                        Case "鉄骨材料"
                            dati1(6) = GetIntAttr(reader, "ID")
                        Case "柱の位置"
                            dati1(5) = GetIntAttr(reader, "ID")
                        Case "HOOP"
                            dati1(7) = GetIntAttr(reader, "ID")
                            dati1(8) = GetIntAttr(reader, "材料")
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    n = reader.Value
                    Select Case ctg
                        Case "Name"
                            title = n
                        Case "鉄骨断面"
                            If dati2(0) < 3 Then
                                ' For a rolled H only the table member number is kept; for other
                                ' shapes the parsed dimensions go into datf2(0..3).
                                get_stl_memb(n, shp, memb, secf, 0)
                                dati2(3) = memb
                            Else
                                get_stl_memb(n, shp, memb, secf, 1)
                                For i = 0 To 3
                                    datf2(i) = secf(i)
                                Next
                            End If
                        Case "HOOP"
                            i = InStr(n, "@")
                            ' The hoop pitch is the number after "@"; without "@" dati1(4) stays
                            ' at 0.
                            If i > 0 Then dati1(4) = str_to_int(Mid(n, i + 1))
                        Case "RC断面-幅" : datf1(0) = str_to_float(n)
                        Case "RC断面-せい" : datf1(1) = str_to_float(n)
                        Case "Fc" : datf1(15) = str_to_float(n)
                        Case "NL" : datf1(2) = str_to_float(n)
                        Case "NE" : datf1(3) = str_to_float(n)
                        Case "MS" : datf1(4) = str_to_float(n)
                        Case "QS" : datf1(5) = str_to_float(n)
                        Case "内のり高さ" : datf1(6) = str_to_float(n)
                        Case "ベースプレート-幅" : datf1(7) = str_to_float(n)
                        Case "ベースプレート-せい" : datf1(8) = str_to_float(n)
                        Case "アンカーボルトの間隔" : datf1(9) = str_to_float(n)
                        Case "アンカーボルト-引張側" : dati1(0) = str_to_int(n)
                        Case "アンカーボルト-全数" : dati1(1) = str_to_int(n)
                        Case "アンカーボルト-径" : dati1(2) = str_to_int(n)
                        Case "アンカーボルト-F" : dati1(3) = str_to_int(n)
                        Case "埋込み長さ" : datf1(10) = str_to_float(n)
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    ctg = ""
                    ' Returns 1 at the end of its Record; running out of document returns 0, and
                    ' base_u_200 then counts nothing.
                    If reader.Name = "Record" Then Return 1
                End If
            End While
        Catch
            ' After the error message, the exception is thrown again so base_u_200's handler
            ' resets the count.
            Call err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function
    '----------------------------------------------
    'PDF出力
    '----------------------------------------------
    Public Sub base_u_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()
        ' pdf_init sets how many records fit per column and per page; 0 means nothing fits, so no
        ' PDF is made.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0
            Exit Sub
        End If
        ' _pdf stays 1 while pages are drawn, and base_u_180 gets Nothing as its Graphics.
        _pdf = 1
        While True
            pr_data_count = base_u_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0 : Exit While
            Else
                ' Each nonzero return is the record that starts the next page.
                pr_page_count = pr_page_count + 1 : _c1pdf.NewPage()
            End If
        End While
        ' The flag is cleared before saving, so later printing goes back to Graphics output.
        _pdf = 0 : _c1pdf.Save(PdfFileName)
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub
    '印刷スタイルの設定
    Public Sub load_prn_style()
        load_dialog(New frmPrnStyle())
    End Sub
    '印刷データの選択
    Public Function load_print_data() As Integer
        Return load_dialog(New frmPrnData())
    End Function
    'タイトルの選択
    Public Function load_title() As Integer
        Return load_dialog(New frmTitle())
    End Function
    'データの削除
    Public Function load_delete() As Integer
        Return load_dialog(New frmDelete())
    End Function
    'データの並べ替え
    Public Function load_sort() As Integer
        Return load_dialog(New frmSort())
    End Function
    'XML出力
    Public Function load_exp_xml() As Integer
        Return load_dialog(New frmExpXml())
    End Function
    'JIS鋼材
    Public Sub load_jis()
        load_dialog(New frmMatJis())
    End Sub
    ''' <summary>Opens a dialog at the active window's place; 1 when it closes with OK.</summary>
    Private Function load_dialog(ByVal frm As System.Windows.Forms.Form) As Integer
        ' The active form's position is kept in cur_left and cur_top before the dialog opens.
        Dim form1 As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        cur_left = form1.Left : cur_top = form1.Top
        load_dialog = 0
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_dialog = 1
        End If
        ' ShowDialog does not dispose a modal form, so each dialog is disposed here after use.
        frm.Dispose()
    End Function
End Module
