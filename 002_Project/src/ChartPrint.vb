Option Strict Off
Option Explicit On

''' <summary>Chart Print's start: the list file named on the command line, then Mainform.</summary>
Module ChartPrint
    Sub Main()
        Dim args() As String = Environment.GetCommandLineArgs()
        pr_stat = 0
        If args.Length > 1 AndAlso System.IO.File.Exists(args(1)) Then
            strCurFilePath = args(1)
            strCurFileName = System.IO.Path.GetFileNameWithoutExtension(strCurFilePath)
        End If
        FilTmp = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ChartPrint.TMP")
        unit_conv = 1
        _c1pdf = New C1.C1Pdf.C1PdfDocument
        Application.Run(New Mainform)
    End Sub
End Module

''' <summary>
''' What Chart Print's printers use besides 041's RC6Mod: the state Mainform keeps, the RC bar and material
''' tables that the RC programs keep in their own modules, the bar list and detail blocks, and the steel-shape
''' library (035's S6Mod, built as ChartSteel).
''' </summary>
Partial Module RC6Mod
    Public pr_stat As Integer               ' 0: the whole list, 1: print one file, 2: preview one file
    Public strCurFilePath As String = ""    ' the print list (.CPR)
    Public strCurFileName As String = "無題"
    Public strDataFile As String = ""       ' the result file being printed
    Public strHeader As String = "", strFooter As String = ""
    Public pr_global_page As Integer
    Public pr_detail1, pr_detail2, pr_detail3 As Integer
    Public bar_d_c(11), bar_m_c(3), kei(9), at_n(11) As String
    Public bar_at(11), bar_ft(3, 2), atf(8, 10), atp(8, 10) As Single
    Public con_use, con_g As Single
    Public con_mat As Integer
    Public pr_index(,) As Integer, pr_index_count As Integer
    Public rc7r3 As Integer
    Public h_pat, w_pat, c_pat, l_pat As Integer
    Public deck_si(1) As Integer
    Public stl_c(), blt_c(), htb_c() As String
    ' the print style of the list (pr_init / pdf_init with style); pr_get_style returns it while set
    Public pr_style() As Integer
    ' material (index + 1) of each bar size used, for 鉄筋径ごとの使用材料
    Private bar_list(11) As Integer

    Public Sub pr_init(ByRef g As Graphics, ByVal page_width As Single, ByVal page_height As Single, ParamArray style() As Integer)
        pr_style = style
        pr_init(g, page_width, page_height, style(15))
        pr_style = Nothing
    End Sub
    Public Sub pdf_init(ByVal ParamArray style() As Integer)
        pr_style = style
        pdf_init()
        pr_style = Nothing
    End Sub
    ''' <summary>The header and footer of the list on each page (pr_page).</summary>
    Public Sub pr_head_foot(ByVal g As Graphics)
        Dim fnt As New Font(pr_font_name, 9)
        Dim y As Single = origin_height - 10 * MM_TO_INCH - chry
        If strHeader <> "" Then pr_text(g, fnt, strHeader, origin_x, 10 * MM_TO_INCH)
        If strFooter <> "" Then pr_text(g, fnt, strFooter, origin_x, y)
        fnt.Dispose()
    End Sub
    Private Sub pr_text(ByVal g As Graphics, ByVal fnt As Font, ByVal s As String, ByVal x As Single, ByVal y As Single)
        If _pdf = 0 Then
            g.DrawString(s, fnt, Brushes.Black, x, y)
        Else
            _c1pdf.DrawString(s, fnt, Brushes.Black, New RectangleF(x, y, origin_width - 2 * x, 2 * chry))
        End If
    End Sub
    ''' <summary>True when the next block no longer fits below cur_y on this page.</summary>
    Public Function pr_query_page() As Boolean
        Return cur_y + pr_yw * line_h > origin_y + pr_yn * pr_yw * line_h + 0.5! * line_h
    End Function
    Public Sub init_bar_list()
        Array.Clear(bar_list, 0, bar_list.Length)
    End Sub
    ''' <summary>mode 0: bar is a bar size (bar_d_c); mode 1: bar is a slab/wall bar (kei), e.g. D10D13.</summary>
    Public Sub set_bar_list(ByVal mode As Integer, ByVal bar As Integer, ByVal kei_mat() As Integer)
        Dim i As Integer
        For i = 0 To 10
            If (mode = 0 And i = bar) Or (mode = 1 AndAlso bar >= 0 AndAlso bar <= UBound(kei) AndAlso bar_d_c(i) <> "" AndAlso InStr(kei(bar), bar_d_c(i)) > 0) Then
                bar_list(i) = kei_mat(i) + 1
            End If
        Next i
    End Sub
    ''' <summary>
    ''' The detail blocks at the head of a file's first page: 1 計算の概要, 2 記号の説明 (their heading and the
    ''' kind of calculation), 3 鉄筋径ごとの使用材料 (the bar list set by set_bar_list).
    ''' </summary>
    Public Sub write_detail(ByVal g As Graphics, ByVal n As Integer, ByVal ext As String)
        Dim fnt As New Font(pr_font_name, pr_font_size1)
        Dim i, k As Integer
        If n = 1 And pr_detail1 > 0 Then
            pr_print1(g, fnt, 0, 0, "■計算の概要  (" & ext & ")  " & pr_caption)
        ElseIf n = 2 And pr_detail2 > 0 Then
            pr_print1(g, fnt, 0, 0, "■記号の説明  (" & ext & ")")
        ElseIf n = 3 And pr_detail3 > 0 Then
            pr_print1(g, fnt, 0, 0, "■鉄筋径ごとの使用材料")
            For i = 0 To 10
                If bar_list(i) > 0 Then
                    k += 1
                    pr_print1(g, fnt, k, 2, bar_d_c(i) & " : " & bar_m_c(bar_list(i) - 1))
                End If
            Next i
            cur_y += k * line_h
        Else
            fnt.Dispose()
            Return
        End If
        cur_y += 2 * line_h
        fnt.Dispose()
    End Sub
    Public Sub pr_circle_fill(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal r As Single)
        Dim w As Single = pr_scale_x * 2 * r
        If _pdf = 0 Then
            g.FillEllipse(Brushes.Black, cur_x + pr_scale_x * (x0 - r), cur_y + pr_scale_y * (y0 - r), w, w)
        Else
            _c1pdf.FillEllipse(Brushes.Black, cur_x + pr_scale_x * (x0 - r), cur_y + pr_scale_y * (y0 - r), w, w)
        End If
    End Sub

    '   the steel-shape library (S6Mod in ChartSteel)
    ''' <summary>read_data of a steel result file (RC_S 1): S6Mod's header (shape list, no bar blocks).</summary>
    Public Function read_data_steel(ByVal data_name As String) As Integer
        ChartSteel.SetFile(unit_si, unit_conv, job_id, FilWrk)
        read_data_steel = ChartSteel.read_data(data_name, counter, unit_si)
        t_count = 0 : current = 0 : pr_page_num = 1
        get_pats()
    End Function
    Private Sub get_pats()
        Dim p() As Integer = ChartSteel.Pats()
        h_pat = p(0) : w_pat = p(1) : c_pat = p(2) : l_pat = p(3) : deck_si(0) = p(4) : deck_si(1) = p(5)
    End Sub
    Private Sub set_defs(ByVal add As Boolean)
        ChartSteel.SetFile(unit_si, unit_conv, job_id, FilWrk)
        Dim d()() As String = ChartSteel.Defs(add)
        stl_c = d(0) : blt_c = d(1) : htb_c = d(2)
    End Sub
    Public Sub stl_def()
        set_defs(False)
    End Sub
    Public Sub stl_def_add()
        set_defs(True)
    End Sub
    Public Sub read_user_shape()
        ChartSteel.read_user_shape()
        get_pats()
    End Sub
    Public Sub set_hp_shape(ByVal n As Integer)
        ChartSteel.set_hp_shape()
    End Sub
    Public Sub set_other_shape()
        ChartSteel.set_other_shape()
    End Sub
    Public Sub stl_shp(ByVal snum As Integer, ByRef sp() As Single, ByRef ai() As Single)
        ChartSteel.stl_shp(snum, sp, ai)
    End Sub
    Public Sub prn_stl(ByVal snum As Integer, ByVal sp() As Single, ByVal mat As Integer, ByRef buf As String)
        ChartSteel.prn_stl(snum, sp, mat, buf)
    End Sub
    Public Sub prn_arg(ByVal id As Integer, ByRef buf As String)
        ChartSteel.prn_arg(id, buf)
    End Sub
    Public Function num_out_f(ByVal s As Single) As String
        Return ChartSteel.num_out_f(s)
    End Function
    Public Function num_out_str(ByVal s As Single) As String
        Return ChartSteel.num_out_str(s)
    End Function
    Public Function tcm_to_nm(ByVal s As Single) As Single
        Return ChartSteel.tcm_to_nm(s)
    End Function
    Public Sub num_out_70(ByVal n As Single, ByRef num As String)
        ChartSteel.num_out_70(n, num)
    End Sub
End Module
