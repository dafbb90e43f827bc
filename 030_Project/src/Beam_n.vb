' Checks steel beams for bending, shear, combined stress, axial force and long-term deflection,
' then stores, displays, prints and exchanges the records. beam_n_150 takes one record's arrays
' and fills resf and resi with results. datf1 holds lengths, moments, shears and options, datf2
' the section dimensions, dati the piece kinds and list indices, and opt the material and bolt
' choices. beam_n_dsp, beam_n_181 and beam_n_191 turn those results into screen text, printed
' boxes and XML. Records live in the binary work file FilWrk at a fixed stride of datsize.
' beam_n_170 writes them and beam_n_ref reads them back in the same field order, and the XML and
' text importers rebuild the file through beam_n_170, restoring a backup when nothing is imported.
' Module-level values such as stl_mat, blt_h, bolt_num and snow_case are overwritten on every
' calculation.
Option Strict Off
Option Explicit On
Imports System.Xml
Public Module Beam_n
    ''' <summary>
    ''' Tolerance used throughout to treat lengths, moments, areas and ratios as zero; a joint
    ''' length of 0.0005 counts as no joint.
    ''' </summary>
    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001 'H20.9.9
    ''' <summary>
    ''' Upper index of datf1, so arrays sized with it hold 23 values; Sn and Rn play the same role
    ''' for dati and resf.
    ''' </summary>
    Public Const Dn As Integer = 22 'ﾃﾞ-ﾀ ｻｲｽﾞf1() 旧:15
    Public Const Sn As Integer = 12 'ﾃﾞ-ﾀ ｻｲｽﾞi1() 旧:10
    Public Const Rn As Integer = 62 'ﾃﾞ-ﾀ ｻｲｽﾞf2() 旧:55
    ''' <summary>
    ''' Older upper indices; beam_n_170 still writes its leading blocks with these bounds and
    ''' appends the newer fields afterwards, so old and new records share the same leading layout.
    ''' </summary>
    Public Const DnOld As Integer = 15 '旧ｻｲｽﾞ
    Public Const SnOld As Integer = 10
    Public Const RnOld As Integer = 55
    ''' <summary>
    ''' Index into m_dsp where beam_n_dsp places the deflection text.
    ''' </summary>
    Public Const MAX_RESF As Integer = 27
    Private Const DATA_BYTE_OLD As Integer = 505
    ''' <summary>
    ''' Byte stride of one record, copied into datsize by ext_def. With the 51-byte title area
    ''' implied by the offset used in shape_check, the fields written by beam_n_170 sum to 51 + 388
    ''' + 44 + 24 + 28 = 535.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 535
    Public frmMain As frmBeam_n
    Public Const MAX_SHAPE As Integer = 5
    ''' <summary>
    ''' Material index read by beam_rnk through stl_f(stl_mat); beam_n_150 sets it to opt(0) for end
    ''' pieces and to opt(5) for the centre before each piece's stress calls.
    ''' </summary>
    Public stl_mat As Integer '選択鋼材番号
    Public blt_n As Integer '選択普通ボルト番号
    Public htb_mat As Integer '選択ハイテンション番号
    Public blt_d As Integer '選択継ぎ手ボルト径選択
    Public blt_p As Integer '選択継ぎ手ボルト穴径選択
    ''' <summary>
    ''' Set from datf1(16) at the start of each calculation and added to ten times the bolt table
    ''' entry to give the width of one hole at a joint.
    ''' </summary>
    Public blt_h As Single
    Public TxtFileName As String
    ''' <summary>
    ''' Copied from opt(7) on every calculation; a value of 1 makes beam_n_150 rescale its long-term
    ''' results at the very end.
    ''' </summary>
    Private snow_case As Integer '積雪確認フラグ 0-通常、1-積雪確認
    ''' <summary>
    ''' Copied from opt(6). A value of 0 lets the flange width choose the hole-count factor, while
    ''' 1, 2 and higher force factors of 2, 2.75 and 4.
    ''' </summary>
    Private bolt_num As Integer
    ''' <summary>
    ''' Maps a piece kind 0..5 from dati(0..2) to the shape number given to prn_stl, and is searched
    ''' in reverse when importing XML; kind 4 becomes 9 and kind 5 becomes 15.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = New Integer() {0, 1, 2, 3, 9, 15}
    Public stl_f(5) As Single '許容短期引張応力度
    Public stl_40(5) As Single '料厚40mm未満の許容短期引張応力度 'H20.9.9
    Public blt_r(4) As Single
    Public stl_c(5) As String 'ラベル
    Public blt_c(4) As String 'ラベル
    Public htb_c(2) As String 'ラベル
    Public svf1(3) As Single
    Public svi1(3) As Integer
    ''' <summary>
    ''' Display strings filled by beam_n_dsp, entries 0..27 laid out as described there.
    ''' </summary>
    Public m_dsp(27) As String
    '----------------------------
    '鉄骨梁短期応力計算プログラム
    '----------------------------
    Public Sub Main()
        'ライセンス確認
        If Not S6Mod.get_user_info() Then
            ' A failed licence check ends the program before any form is created.
            System.Windows.Forms.Application.Exit() 'H19.10.15
            Exit Sub
        End If
        '
        System.Windows.Forms.Application.EnableVisualStyles() 'H19.7.12
        ' Runs the message loop on a new frmBeam_n; Main returns only after that form closes.
        System.Windows.Forms.Application.Run(New frmBeam_n())
    End Sub
    '外部変数の初期設定
    Public Sub ext_def()
        ' Resets the record counters and current file name to an empty state and sets the record
        ' sizes for the current and old layouts. It then sets print and window defaults and builds
        ' the steel, shape and size lists.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' datsize must match the layout written by beam_n_170, since every record position is
        ' computed as (n - 1) * datsize + 1.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 77
        pr_yw = 20
        PicScale = 1
        MainFormWidth = 748
        MainFormHeight = 532
        '
        stl_def() '鋼材リストの作成
        set_hp_shape()
        set_h_list()
        get_file_name()
    End Sub
    '----------------------------
    '応力計算
    '----------------------------
    Public Function beam_n_150(ByRef datf10() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer) As Integer
        ' Computes one beam record and returns 0 after an error message when the input fails a
        ' check, otherwise 1. resf gets long-term moments at left end, left joint, centre, right
        ' joint and right end (0..4), then ME and MS moments (5..12) and shears (13..20). Ratios
        ' fill 21..37, allowable bending stresses 38..42, section moduli 43..47, width-thickness
        ' ratios 48..53, and combined, deflection and axial values 54..60. resi(0..5) gets flange
        ' and web ranks per piece or stays -1.
        Dim error1 As Integer
        Dim i, j As Integer
        '鋼桁データ
        Dim dat10(22) As Single ' 15->22
        '部材断面性能
        Dim sz(7) As Single
        ' temp_sz holds the current piece's dimensions: index 0 depth, 1 flange width, 2 web
        ' thickness, 3 flange thickness, as the formulas below use them. temp_sgma keeps the
        ' centre piece's copy for the joint calculations.
        Dim temp_sz(4) As Single
        Dim temp_sgma(4) As Single
        '断面係数の割増係数
        Dim secz(1, 2) As Single
        ' secz holds lateral-buckling factors per load case (row 0 long-term, row 1 short-term)
        ' and piece (column 0 left, 1 centre, 2 right). rate_sec holds the moment ratio each
        ' factor came from; the centre column is never computed.
        Dim rate_sec(1, 2) As Single
        '部材種別
        Dim shp_num As Integer
        Dim web_num As Integer '0-通常、1-スカラップ考慮
        Dim young As Single
        Dim ass, asw, m0, cha As Single
        Dim d1, d2, d3, d4 As Single
        Dim fbr(1) As Single
        Dim fb, fs As Single
        Dim s_loc(1) As Integer
        Dim hrat(1) As Single 'H22.5.16
        Dim sgma(4) As Single
        Dim rate1(8) As Single
        Dim cen_s(2) As Single
        Dim dsec(2) As Single
        Dim hw(2) As Single
        '-------------------------------
        beam_n_150 = 0
        'ヤング係数
        Call set_young(young)
        ' stl_def runs on every calculation, before stl_f is read by the checks below.
        Call stl_def() 'H20.9.9
        'データのコピー
        For i = 0 To Dn
            dat10(i) = datf10(i)
        Next
        ' Moments, shears and the two axial forces go through kn_to_t so every later formula works
        ' in one unit system; outputs go back through t_to_kn.
        For i = 6 To 12
            dat10(i) = kn_to_t(dat10(i))
        Next
        ' Only ME and QL are forced positive; the ML values keep their signs for the moment
        ' parabola.
        For i = 9 To 12 'H16.11.8
            dat10(i) = Math.Abs(dat10(i))
        Next
        dat10(17) = kn_to_t(dat10(17))
        dat10(18) = kn_to_t(dat10(18))
        'ボルト情報
        blt_n = opt(1)
        htb_mat = opt(2)
        blt_p = opt(3)
        blt_d = opt(4)
        blt_h = dat10(16) 'H23.10.17
        error1 = 0
        bolt_num = opt(6)
        snow_case = opt(7)
        '=0:通常、1:積雪確認計算
        web_num = 0
        ' A value above 1.0 in datf1(20) switches to the scallop treatment; beam_n_init's default
        ' of 1.1 selects it.
        If dat10(20) > 1.0# Then
            web_num = 1
        End If
        '-------------------------------
        '結果の初期化
        For i = 0 To Rn
            resf(i) = 0
        Next
        For i = 0 To 5
            resi(i) = -1
        Next
        '入出力チェック
        For i = 0 To 2
            If dati(i) <> 3 Then
                If dati(i + 3) = 0 Then
                    error1 = 1
                End If
            Else
                For j = 0 To 3
                    If datf2(i, j) < EPS Then
                        error1 = 2
                    End If
                Next
            End If
        Next
        ' Span and joint checks run only if the pieces passed. Both joint lengths together may not
        ' exceed the span unless the left piece is kind 4. Once any piece is kind 4, the three
        ' kinds must sum to 12, as 4 + 4 + 4 does.
        If error1 = 0 Then
            If dat10(0) < EPS Then
                error1 = 3
            ElseIf (dat10(1) + dat10(2)) > dat10(0) And dati(0) <> 4 Then
                error1 = 4
            ElseIf (dati(0) = 4 Or dati(1) = 4 Or dati(2) = 4) And (dati(0) + dati(1) + dati(2)) <> 12 Then 'H17.1.12
                error1 = 6
            End If
        End If
        ' After the message the function returns 0, so beam_n_170 writes nothing for this record.
        If error1 > 0 Then
            Select Case error1
                Case 1
                    Call err_200("部材を指定して下さい", 0)
                Case 2
                    Call err_300("部材サイズ")
                Case 3
                    Call err_300("スパン長")
                Case 4
                    Call err_400("スパン長", "継手長")
                Case 6
                    Call err_200("部材種別の混用はできません", 0) 'H17.1.12
            End Select
            Exit Function
        End If
        '2次曲線の係数
        ass = (2.0# * (dat10(8) - dat10(6)) + 4.0# * (dat10(7) + dat10(6))) / dat10(0) / dat10(0)
        asw = (-4.0# * dat10(7) - 3.0# * dat10(6) - dat10(8)) / dat10(0)
        m0 = dat10(6)
        ' cha is the rate at which ME falls from each end's value per unit length. The same amount
        ' is added to QL to obtain the short-term shear.
        cha = (dat10(9) + dat10(10)) / dat10(0)
        '
        resf(0) = dat10(6)
        resf(2) = -dat10(7)
        resf(4) = dat10(8)
        resf(5) = dat10(9)
        resf(8) = dat10(10)
        resf(9) = dat10(6) + dat10(9)
        resf(12) = dat10(8) + dat10(10)
        resf(13) = dat10(11)
        resf(16) = dat10(12)
        resf(17) = dat10(11) + cha
        resf(20) = dat10(12) + cha
        '左側継手部
        If dat10(1) > EPS Then
            d1 = dat10(1)
            resf(1) = ass * d1 * d1 + asw * d1 + m0 'H20.9.9
            resf(6) = resf(5) - cha * d1
            resf(10) = Math.Abs(resf(1)) + resf(6)
            resf(14) = Math.Abs(resf(13) - d1 * (dat10(11) + dat10(12)) / dat10(0))
            resf(18) = resf(14) + cha
        End If
        '右側継手部
        If dat10(2) > EPS Then
            ' The right joint sits at x = L - joint length for the parabola, while ME and QL are
            ' measured back from the right end.
            d1 = dat10(0) - dat10(2)
            resf(3) = ass * d1 * d1 + asw * d1 + m0
            resf(7) = resf(8) - cha * dat10(2)
            resf(11) = Math.Abs(resf(3)) + resf(7)
            resf(15) = Math.Abs(resf(16) - dat10(2) * (dat10(11) + dat10(12)) / dat10(0)) 'H19.2.13
            resf(19) = resf(15) + cha
        End If
        For i = 0 To 1
            For j = 0 To 2
                secz(i, j) = 0
                rate_sec(i, j) = 0
            Next
        Next
        '左側
        If dat10(3) > EPS Then
            d1 = dat10(3)
            d1 = ass * d1 * d1 + asw * d1 + m0
            If Math.Abs(resf(0)) < EPS Then
                d2 = 0
            Else
                d2 = d1 / resf(0)
                If Math.Abs(d2) > 1.0# Then
                    d2 = 1.0# / d2
                End If
            End If
            secz(0, 0) = 1.75 - 1.05 * d2 + 0.3 * d2 * d2
            rate_sec(0, 0) = d2
            ' The short-term ratio adds ME at that point to the long-term moment and divides by
            ' the MS end value in resf(9).
            d1 = d1 + resf(5) - cha * dat10(3)
            If Math.Abs(resf(9)) < EPS Then
                d2 = 0
            Else
                d2 = d1 / resf(9)
                If Math.Abs(d2) > 1.0# Then
                    d2 = 1.0# / d2
                End If
            End If
            secz(1, 0) = 1.75 - 1.05 * d2 + 0.3 * d2 * d2
            rate_sec(1, 0) = d2
        End If
        '右側
        If dat10(5) > EPS Then
            d1 = dat10(0) - dat10(5)
            d1 = ass * d1 * d1 + asw * d1 + m0
            If Math.Abs(resf(4)) < EPS Then
                d2 = 0
            Else
                d2 = d1 / resf(4)
                If Math.Abs(d2) > 1.0# Then
                    d2 = 1.0# / d2
                End If
            End If
            secz(0, 2) = 1.75 - 1.05 * d2 + 0.3 * d2 * d2
            rate_sec(0, 2) = d2
            '
            d1 = d1 + resf(8) - cha * dat10(5)
            If Math.Abs(resf(12)) < EPS Then
                d2 = 0
            Else
                d2 = d1 / resf(12)
                If Math.Abs(d2) > 1.0# Then
                    d2 = 1.0# / d2
                End If
            End If
            secz(1, 2) = 1.75 - 1.05 * d2 + 0.3 * d2 * d2
            rate_sec(1, 2) = d2
        End If
        '割増係数は1.0～2.3の範囲とする
        For i = 0 To 1
            For j = 0 To 2
                If secz(i, j) > 2.3 Then
                    secz(i, j) = 2.3
                ElseIf secz(i, j) < 1.0# Then
                    secz(i, j) = 1.0#
                End If
            Next
        Next
        For i = 0 To 4
            sgma(i) = 0
        Next
        ' Piece i is 0 left, 1 centre, 2 right. For each piece the section is resolved, then fb,
        ' the section modulus, the shear area and the ranks are computed. Kind 4 uses shape number
        ' 13 and forces the centre material opt(5) to equal opt(0).
        For i = 0 To 2
            '
            If dati(i) <= 3 Then
                shp_num = dati(i)
            ElseIf dati(i) = 4 Then
                shp_num = 13
                opt(5) = opt(0)
            Else ' H17.1.12
                shp_num = 0 'H18.11.7
            End If
            '
            If dati(i) = 3 Then
                For j = 0 To 3
                    temp_sz(j) = datf2(i, j)
                Next
                Call bh_ai(temp_sz, sz)
            ElseIf dati(i) = 5 Then
                For j = 0 To 4
                    temp_sz(j) = datf2(i, j)
                Next
                Call hp_ai(temp_sz, sz)
            Else
                Call stl_shp(dati(3 + i), temp_sz, sz)
            End If
            ' hw is the clear web height, depth minus two flange thicknesses, kept per piece for
            ' the scallop shear reduction.
            hw(i) = temp_sz(0) - 2.0# * temp_sz(3)
            '
            If i <> 1 Then
                stl_mat = opt(0)
            Else
                stl_mat = opt(5)
            End If 'H16.11.8
            ' Long-term fb uses the piece's own unbraced length, multiplied by 100 here, and is
            ' stored in resf(38 + i).
            Call stl_fb(shp_num, temp_sz, sz, 100.0# * dat10(3 + i), 0.0#, secz(0, i), fb, rate_sec(0, i))
            resf(38 + i) = fb
            '
            If i <> 1 Or shp_num > 3 Then
                Call stl_fb(shp_num, temp_sz, sz, 100.0# * dat10(3 + i), 0.0#, secz(1, i), fb, rate_sec(1, i)) 'H17.1.12
                resf(CInt(41 + i / 2)) = 1.5 * fb
            ElseIf opt(0) = opt(5) Then
                Call stl_fb(shp_num, temp_sz, sz, 100.0# * dat10(3), 0.0#, secz(0, 0), d1, rate_sec(0, 0)) 'H20.9.9
                Call stl_fb(shp_num, temp_sz, sz, 100.0# * dat10(3), 0.0#, secz(1, 0), d2, rate_sec(1, 0)) 'H17.2.9
                '
                If resf(38) > d1 Then 'H20.9.9
                    resf(38) = d1
                End If
                If resf(41) > 1.5 * d2 Then 'H20.9.9
                    resf(41) = 1.5 * d2
                End If
                Call stl_fb(shp_num, temp_sz, sz, 100.0# * dat10(5), 0.0#, secz(0, 2), fbr(0), rate_sec(0, 2))
                Call stl_fb(shp_num, temp_sz, sz, 100.0# * dat10(5), 0.0#, secz(1, 2), fbr(1), rate_sec(1, 2)) 'H20.9.9
            End If
            ' At the right piece, its fb values are lowered to the centre-section results kept in
            ' fbr, so each end uses the smaller of its own and the centre section's value. The
            ' centre piece's dimensions are saved in temp_sgma for the joint losses.
            If i = 2 And shp_num <= 3 And opt(0) = opt(5) Then 'H20.4.16
                If resf(40) > fbr(0) Then
                    resf(40) = fbr(0)
                End If
                If resf(42) > 1.5 * fbr(1) Then 'H20.9.9
                    resf(42) = 1.5 * fbr(1)
                End If
            ElseIf i = 1 Then
                For j = 0 To 4
                    temp_sgma(j) = temp_sz(j)
                Next
            End If
            'H19.2.22 H19.2.28
            If shp_num <= 3 Then
                If dati(9) > 0 Then
                    d1 = 0.1 * temp_sz(0)
                    d2 = 0.1 * (temp_sz(0) - 2.0# * temp_sz(3))
                    d3 = 0.1 * temp_sz(1)
                    d4 = d3 * (d1 * d1 * d1 - d2 * d2 * d2) / 12.0#
                    sz(3) = 2.0# * d4 / d1
                ElseIf i <> 1 Then 'H19.2.13
                    If web_num = 0 And dat10(14) < 1.0# - EPS Then 'H22.10.8
                        d1 = 0.1 * (temp_sz(0) - 2.0# * temp_sz(3))
                        d2 = 0.1 * (1.0# - dat10(14)) * temp_sz(2)
                        sz(3) = sz(3) - d2 * d1 * d1 / 6.0#
                    ElseIf web_num = 1 Then
                        d1 = 0.1 * temp_sz(0)
                        d2 = 0.1 * (temp_sz(0) - 2.0# * temp_sz(3))
                        d3 = 0.1 * temp_sz(1)
                        d4 = d3 * (d1 * d1 * d1 - d2 * d2 * d2) / 12.0#
                        d2 = d2 - 7
                        If d2 > 0.0# Then
                            d3 = 0.1 * temp_sz(2) * d2 * d2 * d2 / 12.0#
                            d4 = d4 + 0.1 * temp_sz(2) * d2 * d2 * d2 / 12.0#
                        End If
                        sz(3) = 2.0# * d4 / d1
                    End If
                End If
                ' Shear area is the web, tw·hw scaled by 0.01; kind 4 uses 0.02·h·tf instead.
                sgma(2 * i) = 0.01 * temp_sz(2) * (temp_sz(0) - 2.0# * temp_sz(3))
                '部材の板厚、ウェブ板厚からランク割りの境界の細長比を求める H19.4.8
                Call beam_rnk(temp_sz, hrat, s_loc)
                For j = 0 To 1
                    resf(48 + 2 * i + j) = hrat(j) 'H22.5.16
                    resi(2 * i + j) = s_loc(j)
                Next
            Else
                sgma(2 * i) = 0.02 * temp_sz(0) * temp_sz(3) 'H19.2.25
            End If
            ' Left, centre and right Ze go to 43, 45 and 47; the joint entries 44 and 46 are
            ' filled later. Kind 4 doubles the modulus.
            If shp_num <= 3 Then
                resf(43 + 2 * i) = sz(3)
            Else
                resf(43 + 2 * i) = 2.0# * sz(3)
            End If
            If i = 1 Then
                ' fc is computed from the centre piece only, over the span in cm or over datf1(19)
                ' when that is set, and stored in resf(60). Zero axial force or a kind 4 centre
                ' leaves fc at 0, which later skips every axial check.
                If Math.Abs(dat10(17)) + Math.Abs(dat10(18)) > 0.001 And dati(i) <> 4 Then
                    d1 = 100.0# * dat10(0)
                    If dat10(19) > 0.001 Then
                        d2 = 100.0# * dat10(19)
                    Else
                        d2 = d1
                    End If
                    Call stl_fc1(shp_num, sz, temp_sz(3), d1, d2, d3, dsec) 'H22.5.16
                    resf(60) = d3
                End If
                ' cen_s(0) is the gross area for axial tension, cen_s(1) the second moment for
                ' deflection, and cen_s(2) the area later reduced by joint losses. Kind 4 doubles
                ' all three.
                If dati(i) <> 4 Then
                    cen_s(0) = sz(0)
                    cen_s(1) = sz(1)
                    cen_s(2) = sz(0)
                Else
                    cen_s(0) = 2.0# * sz(0)
                    cen_s(1) = 2.0# * sz(1)
                    cen_s(2) = 2.0# * sz(0)
                End If
            End If
        Next
        '
        '継手部の断面欠損
        dsec(0) = 0
        dsec(1) = 0
        ' Joint losses apply unless the left piece is kind 4. They start from the centre piece's
        ' Ze in resf(45) and its shear area.
        If dati(0) <= 3 Or dati(0) = 5 Then
            d3 = resf(45)
            d4 = sgma(2)
            ' With holes counted, d1 is the total hole width across one flange: 10·blt_r(blt_d) +
            ' blt_h per hole, times a factor set by bolt_num or by the flange width (below 250 →
            ' 2, above → 4, exactly 250 → 2.75). With 10·2.0 + 2.0 = 22 and a 200 flange, d1 = 44.
            ' Ze loses d1·tf·(h - tf)/1000 and the area loses 0.02·d1·tf; for tf = 13 and h = 400
            ' these are about 221 and 11.4.
            If dati(10) = 0 Then
                d1 = 10.0# * blt_r(blt_d) + blt_h 'H23.10.17
                If bolt_num = 0 Then
                    If temp_sgma(1) < 250.0# - EPS Then
                        d1 = 2.0# * d1
                    ElseIf temp_sgma(1) > 250.0# + EPS Then
                        d1 = 4.0# * d1
                    Else
                        d1 = 2.75 * d1
                    End If
                ElseIf bolt_num = 1 Then
                    d1 = 2.0# * d1
                ElseIf bolt_num = 2 Then
                    d1 = 2.75 * d1
                Else
                    d1 = 4.0# * d1
                End If
                d3 = d3 - 0.001 * d1 * temp_sgma(3) * (temp_sgma(0) - temp_sgma(3))
                dsec(0) = 0.02 * d1 * temp_sgma(3)
            End If
            ' A joint web efficiency below 1 removes the lost web bending share only when the web
            ' is counted, but it always reduces the shear area and adds to the area loss.
            If dati(9) = 0 And dat10(15) < 1.0# - EPS Then
                d1 = 0.1 * (temp_sgma(0) - 2.0# * temp_sgma(3))
                d2 = 0.1 * (1.0# - dat10(15)) * temp_sgma(2)
                d3 = d3 - d2 * d1 * d1 / 6.0#
            End If
            '
            If dat10(15) < 1.0# - EPS Then
                d1 = 0.1 * (temp_sgma(0) - 2.0# * temp_sgma(3))
                d2 = 0.1 * (1.0# - dat10(15)) * temp_sgma(2)
                d4 = d4 - d2 * d1
                dsec(1) = d1 * 0.1 * temp_sgma(2) * (1.0# - dat10(15))
            End If
            '
            If dat10(1) > EPS Then
                resf(44) = d3
                sgma(1) = d4
            End If
            If dat10(2) > EPS Then
                resf(46) = d3
                sgma(3) = d4
            End If
            If (dat10(1) + dat10(2)) > EPS Then
                cen_s(2) = cen_s(2) - dsec(0) - dsec(1)
            End If
        End If
        '曲げ応力度による検定
        For i = 0 To 4
            If resf(43 + i) > EPS Then
                If i < 2 Then
                    fb = resf(38)
                ElseIf i = 2 Then
                    fb = resf(39)
                Else
                    fb = resf(40)
                End If
                ' Joints carry the centre material, so when the materials differ the end fb is
                ' scaled by the ratio of their stl_f values.
                If i Mod 2 = 1 And opt(0) <> opt(5) Then
                    fb = fb * stl_f(opt(5)) / stl_f(opt(0))
                End If
                resf(21 + i) = Math.Abs(100.0# * resf(i) / resf(43 + i) / fb)
                rate1(i) = resf(21 + i) * fb
                ' Short-term ratios exist only at ends and joints: positions 0 and 1 give resf(26,
                ' 27), and 3 and 4 give resf(28, 29). Each uses the short-term fb of its side, and
                ' rate1(5..8) keep the stresses.
                If i < 2 Then
                    resf(26 + i) = Math.Abs(100.0# * resf(9 + i) / resf(43 + i) / resf(41))
                    rate1(5 + i) = resf(26 + i) * resf(41)
                ElseIf i > 2 Then
                    resf(25 + i) = Math.Abs(100.0# * resf(8 + i) / resf(43 + i) / resf(42))
                    rate1(4 + i) = resf(25 + i) * resf(42)
                End If
            End If
        Next
        ' H19.5.2
        'せん断応力度による検定
        d2 = stl_f(opt(0)) / 1.5 / 1.73205
        If dati(0) = 4 Then
            d1 = 6000.0# * temp_sgma(3) * temp_sgma(3) / (temp_sgma(0) * temp_sgma(0))
            If d1 < d2 Then
                d2 = d1
            End If
            d3 = d2
        ElseIf opt(0) <> opt(5) Then
            d3 = stl_f(opt(5)) / 1.5 / 1.73205
        Else
            d3 = d2
        End If
        ' The centre (i = 2) and positions without shear area are skipped. j maps positions 0, 1,
        ' 3, 4 to 0..3, so results land in resf(30..33) long-term and resf(34..37) short-term,
        ' with the short-term allowable 1.5 times larger.
        For i = 0 To 4
            If Not (i = 2 Or sgma(i) < EPS) Then
                If i = 0 Or i = 4 Then
                    fs = d2
                Else
                    fs = d3
                End If
                If i < 2 Then
                    j = i
                Else
                    j = i - 1
                End If
                'ウェブの有効率による低減
                d1 = 1.0#
                If (i = 0 Or i = 4) And web_num = 0 And dat10(14) < 1.0# - EPS And dat10(14) > EPS Then
                    d1 = dat10(14)
                ElseIf (i = 0 Or i = 4) And web_num = 1 Then
                    d4 = hw(i \ 2)
                    If d4 > 70.0# Then
                        d1 = (d4 - 70.0#) / d4
                    End If
                End If
                resf(30 + j) = Math.Abs(resf(13 + j) / (fs * sgma(i))) / d1
                resf(34 + j) = Math.Abs(resf(17 + j) / (fs * sgma(i) * 1.5)) / d1
            End If
        Next
        '合成応力度による検定
        d1 = stl_f(opt(0)) / 1.5
        For i = 0 To 1
            d2 = resf(21 + 4 * i) * resf(38 + 2 * i)
            d2 = d2 * d2 / d1 / d1
            d3 = resf(30 + 3 * i) * fs
            d3 = 3.0# * d3 * d3 / d1 / d1
            If (d2 + d3) > EPS Then
                sgma(i) = Math.Sqrt(d2 + d3)
            Else
                sgma(i) = 0 'H21.4.5
            End If
        Next
        If sgma(0) > sgma(1) Then
            resf(54) = sgma(0)
        Else
            resf(54) = sgma(1)
        End If
        '短期
        d1 = 1.5 * d1
        fs = 1.5 * fs
        For i = 0 To 1
            d2 = resf(26 + 3 * i) * resf(41 + i)
            d2 = d2 * d2 / d1 / d1
            d3 = resf(34 + 3 * i) * fs
            d3 = 3.0# * d3 * d3 / d1 / d1
            If (d2 + d3) > EPS Then
                sgma(i) = Math.Sqrt(d2 + d3)
            Else
                sgma(i) = 0 'H21.4.5
            End If
        Next
        If sgma(0) > sgma(1) Then
            resf(55) = sgma(0)
        Else
            resf(55) = sgma(1)
        End If
        '
        '長期変位 H19.2.22
        d1 = 100.0# * dat10(0)
        d2 = 5.0# * (dat10(11) + dat10(12)) * d1 * d1 * d1 / (384.0# * young * cen_s(1))
        d3 = 100.0# * (dat10(6) + dat10(8)) * d1 * d1 / (16.0# * young * cen_s(1))
        resf(56) = d2 - d3
        If Math.Abs(resf(56)) > 0.001 Then
            resf(57) = d1 / Math.Abs(resf(56))
            If resf(57) > 9999.0# Then
                resf(57) = 9999
            End If
        End If
        'H23.9.22
        '軸力による検定比
        If Math.Abs(dat10(17)) + Math.Abs(dat10(18)) > 0.001 And dati(i) <> 4 And resf(60) > 0.001 Then
            If dat10(17) > 0.001 Then '長期引張軸力あり
                d1 = dat10(17) / cen_s(0)
                d2 = d1 / resf(60)
                d3 = d1 / (stl_f(opt(5)) / 1.5)
                For i = 0 To 4
                    d4 = rate1(i) / (stl_f(opt(5)) / 1.5)
                    If resf(21 + i) + d2 > d4 - d3 Then
                        resf(21 + i) = resf(21 + i) + d2
                    Else
                        resf(21 + i) = d4 - d3
                    End If
                Next
                resf(58) = d2
            ElseIf dat10(17) < -0.001 Then '圧縮軸力あり
                d1 = -dat10(17) / cen_s(2)
                d2 = d1 / (stl_f(opt(5)) / 1.5)
                For i = 0 To 4
                    If i < 2 Then
                        fb = resf(38)
                    ElseIf i = 2 Then
                        fb = resf(39)
                    Else
                        fb = resf(40)
                    End If
                    If i Mod 2 = 1 And opt(0) <> opt(5) Then
                        fb = fb * stl_f(opt(5)) / stl_f(opt(0))
                    End If
                    d3 = d1 / fb
                    d4 = rate1(i) / (stl_f(opt(5)) / 1.5)
                    If d2 + d4 > resf(21 + i) - d3 Then
                        resf(21 + i) = d2 + d4
                    Else
                        resf(21 + i) = resf(21 + i) - d3
                    End If
                Next
                resf(58) = d2
            End If
            '短期軸力
            If dat10(17) + dat10(18) > 0.001 Then '引張軸力あり
                d1 = (dat10(17) + dat10(18)) / cen_s(0)
                d2 = d1 / (1.5 * resf(60))
                d3 = d1 / stl_f(opt(5))
                For i = 0 To 3
                    d4 = rate1(5 + i) / stl_f(opt(5))
                    If resf(26 + i) + d2 > d4 - d3 Then
                        resf(26 + i) = resf(26 + i) + d2
                    Else
                        resf(26 + i) = d4 - d3
                    End If
                Next
                resf(59) = d2
            ElseIf dat10(17) + dat10(18) < -0.001 Then '圧縮軸力あり
                d1 = -(dat10(17) + dat10(18)) / cen_s(2)
                d2 = d1 / stl_f(opt(5))
                For i = 0 To 3
                    If i < 2 Then
                        fb = resf(41)
                    Else
                        fb = resf(42)
                    End If
                    d3 = d1 / fb
                    d4 = rate1(5 + i) / stl_f(opt(5))
                    If d2 + d4 > resf(26 + i) - d3 Then
                        resf(26 + i) = d2 + d4
                    Else
                        resf(26 + i) = resf(26 + i) - d3
                    End If
                Next
                resf(59) = d2
            End If
        End If
        'H21.4.5
        If snow_case = 1 Then
            For i = 21 To 25
                resf(i) = resf(i) / 1.5
            Next
            For i = 30 To 33
                resf(i) = resf(i) / 1.5
            Next
            For i = 38 To 40
                resf(i) = resf(i) * 1.5
            Next
            resf(54) = resf(54) / 1.5
            resf(58) = resf(58) / 1.5
            resf(60) = resf(60) * 1.5
        End If
        '
        beam_n_150 = 1
    End Function
    '
    '-------------------------------------------
    '  H19.4.8
    '幅厚比による
    'ランクの境界の細長比を求める
    '-------------------------------------------
    Private Sub beam_rnk(ByVal sp() As Single, ByRef hr() As Single, ByRef rnk() As Integer)
        ' Computes the flange ratio b/2/tf and the web ratio hw/tw and ranks each 0..3 against
        ' three rising limits: flange 9, 11, 15.5 and web 60, 65, 71. The limits shrink by
        ' √(2.35/F) when the material's stl_f exceeds 2.36. For F = 3.25 the factor is ≈ 0.850,
        ' giving flange limits ≈ 7.65, 9.35, 13.2, so 200/2/13 ≈ 7.69 ranks 1.
        Dim i As Integer
        Dim rb(1, 2) As Single
        Dim rrb(2) As Single
        Dim fg As Single
        rb(0, 0) = 9.0#
        rb(0, 1) = 11.0#
        rb(0, 2) = 15.5#
        rb(1, 0) = 60.0#
        rb(1, 1) = 65.0#
        rb(1, 2) = 71.0#
        'H19.4.17
        hr(0) = sp(1) / 2.0# / sp(3)
        hr(1) = (sp(0) - 2.0# * sp(3)) / sp(2)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        '   H20.9.9    料厚 40未満確認     '
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        fg = 1.0#
        If stl_f(stl_mat) > 2.36 Then
            fg = Math.Sqrt(2.35 / stl_f(stl_mat))
        End If
        '
        For i = 0 To 2
            rrb(i) = fg * rb(0, i)
        Next
        ' A ratio above the largest limit ranks 3; otherwise the first limit it does not exceed
        ' gives the rank.
        If hr(0) <= rrb(2) Then
            For i = 0 To 2
                If hr(0) <= rrb(i) Then
                    rnk(0) = i
                    Exit For
                End If
            Next
        Else
            rnk(0) = 3
        End If
        '
        For i = 0 To 2
            rrb(i) = fg * rb(1, i)
        Next
        If hr(1) <= rrb(2) Then 'H19.2.25
            For i = 0 To 2
                If hr(1) <= rrb(i) Then
                    rnk(1) = i
                    Exit For
                End If
            Next
        Else
            rnk(1) = 3
        End If
    End Sub
    '---------------------------------------------
    Public Sub beam_n_dsp(ByVal resf() As Single, ByVal resi() As Integer, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        ' Builds the result-grid text and clears max_dsp + 1 entries. The entries stay empty when
        ' resf(21..30) sum to almost zero, which is how an uncomputed record looks. dsp_flag marks
        ' each ratio above 1.0.
        Dim i, j, i1 As Integer
        Dim cpt As String
        Dim sm As Single
        '
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        '未計算のとき
        sm = 0
        For i = 21 To 30
            sm = sm + Math.Abs(resf(i))
        Next
        If sm < 0.00001 Then
            Exit Sub
        End If
        ' m_dsp(0..4) hold the long-term bending ratios. m_dsp(5, 6) and m_dsp(7, 8) hold the
        ' short-term ones for positions 0, 1 and 3, 4, read from resf(26..29).
        For i = 0 To 4
            Call num_out_22(resf(21 + i), cpt)
            m_dsp(i) = cpt
            If resf(21 + i) > 1.0# Then
                dsp_flag(i) = 1
            End If
            If i <> 2 Then
                '
                If i < 2 Then '継手部
                    i1 = 5 + i
                Else
                    i1 = 4 + i
                End If
                Call num_out_22(resf(21 + i1), cpt)
                m_dsp(i1) = cpt
                If resf(21 + i1) > 1.0# Then
                    dsp_flag(i1) = 1
                End If
            End If
        Next
        ' Entries 9..11 take fb for left, centre and right, 12..15 and 16..19 the long- and
        ' short-term shear ratios, and 20 and 21 the combined ratios.
        For i = 0 To 2
            m_dsp(9 + i) = num_out_f(resf(38 + i))
        Next

        For i = 0 To 3
            Call num_out_22(resf(30 + i), cpt)
            m_dsp(12 + i) = cpt
            If resf(30 + i) > 1.0# Then
                dsp_flag(12 + i) = 1
            End If
            Call num_out_22(resf(34 + i), cpt)
            m_dsp(16 + i) = cpt
            If resf(34 + i) > 1.0# Then
                dsp_flag(16 + i) = 1
            End If
        Next
        For i = 0 To 1
            Call num_out_22(resf(54 + i), cpt)
            m_dsp(20 + i) = cpt
            If resf(54 + i) > 1.0# Then
                dsp_flag(20 + i) = 1
            End If
        Next
        '
        For i = 0 To 2
            If resi(i * 2) >= 0 Then
                For j = 0 To 1
                    If resi(i * 2 + j) = 0 Then
                        cpt = "FA"
                    ElseIf resi(i * 2 + j) = 1 Then
                        cpt = "FB"
                    ElseIf resi(i * 2 + j) = 2 Then
                        cpt = "FC"
                    Else
                        cpt = "FD"
                    End If
                    If j = 0 Then
                        m_dsp(22 + i) = cpt
                    Else
                        m_dsp(22 + i) = m_dsp(22 + i) & "/" & cpt
                    End If
                Next
            End If
        Next
        ' Deflection is multiplied by 10 for display, with the span ratio appended as 1/n
        ' truncated to an integer.
        If resf(56) > 0.01 Then
            Call num_out_41(10.0# * resf(56), cpt)
            m_dsp(MAX_RESF) = cpt
            If resf(57) > 0.01 Then
                m_dsp(MAX_RESF) = m_dsp(MAX_RESF) & " (1/" & Int(resf(57)) & ")"
            End If
        End If
        'H23.9.26
        If Math.Abs(resf(58)) > 0.001 Then
            Call num_out_22(resf(58), m_dsp(25))
        End If
        If Math.Abs(resf(59)) > 0.001 Then
            Call num_out_22(resf(59), m_dsp(26))
        End If
    End Sub
    '----------------------------
    'データの書き込み
    '----------------------------
    Public Function beam_n_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        ' Writes record n to the work file. With flag 0 it first runs beam_n_150 and writes
        ' nothing if that returns 0; the importers pass 1 to store the arrays unchanged. The field
        ' order must match beam_n_ref exactly.
        Dim i, j As Integer
        Dim int_temp As Short
        If flag = 0 Then
            If beam_n_150(datf1, datf2, dati, opt, resf, resi) = 0 Then
                beam_n_170 = 0
                Exit Function
            End If
        End If
        '
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write) 'H17.2.16
        Call title_fil(title, 0, (n - 1) * datsize + 1)
        ' The old-layout blocks come first: datf1(0..15), datf2 as 3×8 values, resf(0..55),
        ' datf1(16), then the 11 old dati values and 6 ranks as 16-bit integers.
        For i = 0 To DnOld
            FilePut(1, datf1(i))
        Next
        For i = 0 To 2
            For j = 0 To 7
                FilePut(1, datf2(i, j))
            Next
        Next
        For i = 0 To RnOld
            FilePut(1, resf(i))
        Next
        FilePut(1, datf1(16))
        For i = 0 To SnOld
            int_temp = dati(i)
            FilePut(1, int_temp)
        Next
        For i = 0 To 5
            int_temp = resi(i)
            FilePut(1, int_temp)
        Next
        'ver3から
        int_temp = SnOld * (opt(5) + 1) + opt(0)
        FilePut(1, int_temp)
        For i = 1 To 2
            int_temp = opt(i)
            FilePut(1, int_temp)
        Next
        int_temp = opt(4)
        FilePut(1, int_temp)
        '
        int_temp = opt(3) + SnOld * dati(11) + 100 * dati(12) + 1000 * opt(7) + 10000 * opt(6) 'H17.1.12
        FilePut(1, int_temp)
        ' Newer fields are appended in descending index order, datf1(22..17) and then
        ' resf(62..56), and beam_n_ref reads them in that same order.
        For i = Dn To 17 Step -1
            FilePut(1, datf1(i))
        Next
        For i = Rn To 56 Step -1
            FilePut(1, resf(i))
        Next
        FileClose(1)
        beam_n_170 = 1
    End Function
    '
    '----------------------------
    'データの読み込み
    '----------------------------
    Public Function beam_n_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        ' Reads record n in exactly the order beam_n_170 wrote it and returns 1 once the reads
        ' finish.
        Dim i, j As Integer
        Dim int_temp As Short
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To DnOld
            FileGet(1, datf1(i))
        Next
        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next
        Next
        For i = 0 To RnOld
            FileGet(1, resf(i))
        Next
        FileGet(1, datf1(16))
        For i = 0 To SnOld
            FileGet(1, int_temp) : dati(i) = int_temp
        Next
        For i = 0 To 5
            FileGet(1, int_temp) : resi(i) = int_temp
        Next
        'ver3から
        FileGet(1, int_temp)
        ' Unpacking the material Short, 12 gives opt(0) = 12 Mod 10 = 2 and opt(5) = 12 \ 10 - 1 =
        ' 0; a value below 10 sets both materials to it.
        If int_temp < SnOld Then
            opt(0) = int_temp
            opt(5) = int_temp
        Else
            opt(0) = int_temp Mod SnOld
            opt(5) = int_temp \ SnOld - 1
        End If
        For i = 1 To 2
            FileGet(1, int_temp) : opt(i) = int_temp
        Next
        FileGet(1, int_temp) : opt(4) = int_temp
        ' Digit unpacking of the packed options: 21012 gives opt(3) = 2, dati(11) = 1, dati(12) =
        ' 0, opt(7) = 1, opt(6) = 2.
        FileGet(1, int_temp)
        opt(3) = int_temp Mod 10
        dati(11) = (int_temp Mod 100) \ 10
        dati(12) = (int_temp Mod 1000) \ 100
        opt(7) = (int_temp Mod 10000) \ 1000 'H17.1.12
        opt(6) = int_temp \ 10000
        For i = Dn To 17 Step -1
            FileGet(1, datf1(i))
        Next
        For i = Rn To 56 Step -1
            FileGet(1, resf(i))
        Next
        FileClose(1)
        beam_n_ref = 1
    End Function
    '----------------------------
    '初期データの設定
    '----------------------------
    Public Sub beam_n_init(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String)
        ' Blank-record defaults: everything is zero except the end and joint web efficiencies
        ' (1.0), datf1(16) = 2.0 and datf1(20) = 1.1, which selects the scallop treatment. opt(2)
        ' = 1, opt(4) = 2, the ranks are -1 and the title is empty.
        Dim i As Integer
        Dim j As Integer
        For i = 0 To Dn
            datf1(i) = 0.0#
        Next
        '初期値に1.0をセット
        datf1(14) = 1.0# ' H19.3.1
        datf1(15) = 1.0# 'H19.3.1
        datf1(16) = 2.0#
        datf1(20) = 1.1
        '
        For i = 0 To 2
            For j = 0 To 7
                datf2(i, j) = 0
            Next
        Next
        For i = 0 To Sn
            dati(i) = 0
        Next
        For i = 0 To 7
            opt(i) = 0
        Next
        opt(2) = 1 : opt(4) = 2
        For i = 0 To Rn
            resf(i) = 0
        Next
        For i = 0 To 5
            resi(i) = -1
        Next
        title = ""
    End Sub
    '----------------------------
    '形状の範囲指定の補正
    '----------------------------
    Public Sub shape_check()
        ' Scans every stored record and pulls back piece sizes that exceed the current limits;
        ' kind 4 sizes above 114 + c_pat become 114. Only changed records are rewritten, and one
        ' message reports that any were changed.
        Dim counter1 As Integer
        Dim i, j, jj, ij As Integer
        Dim sha(2) As Short
        Dim sze(2) As Short
        Dim s_c_h As Integer
        counter1 = 0
        s_c_h = 114 + c_pat
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            j = 0
            ij = (i - 1) * datsize + 1
            ' Adding 51 + 388 skips the title area and the 97 Single values before dati, so the
            ' six Shorts read are dati(0..2) (kinds) and dati(3..5) (sizes).
            ij = ij + 51 + 388
            FileGet(1, sha(0), ij)
            FileGet(1, sha(1))
            FileGet(1, sha(2))
            FileGet(1, sze(0))
            FileGet(1, sze(1))
            FileGet(1, sze(2))
            j = 0
            ' The kind 4 branch takes precedence: a record with both an oversized kind 4 piece and
            ' an oversized kind 5 piece has only its kind 4 pieces corrected in this pass.
            If (sha(0) = 4 And sze(0) > s_c_h) Or (sha(1) = 4 And sze(1) > s_c_h) Or (sha(2) = 4 And sze(2) > s_c_h) Then
                j = j + 1
                For jj = 0 To 2
                    If sha(jj) = 4 And sze(jj) > s_c_h Then
                        sze(jj) = 114
                    End If
                Next
            ElseIf (sha(0) = 5 And sze(0) > h_pat) Or (sha(1) = 5 And sze(1) > h_pat) Or (sha(2) = 5 And sze(2) > h_pat) Then
                j = j + 1
                ' Applies only to the pieces at fault. With h_pat 0, each becomes kind 2,
                ' size 73.
                For jj = 0 To 2
                    If sha(jj) <> 5 Or sze(jj) <= h_pat Then Continue For
                    If h_pat = 0 Then
                        sha(jj) = 2 : sze(jj) = 73
                    Else
                        sze(jj) = h_pat
                    End If
                Next
            End If
            ' The six Shorts are written back at the same position; counter1 counts changed
            ' records, not pieces.
            If j > 0 Then
                FilePut(1, sha(0), ij)
                FilePut(1, sha(1))
                FilePut(1, sha(2))
                FilePut(1, sze(0))
                FilePut(1, sze(1))
                FilePut(1, sze(2))
            End If
            counter1 = counter1 + j
        Next
        FileClose(1)
        If counter1 > 0 Then
            err_100(52, 0)
        End If
    End Sub
    '----------------------------
    'ユーザー形状の件数
    '----------------------------
    Public Function get_user_shape() As Integer
        ' Counts pieces, not records, that use a kind 4 size above 114 or any kind 5 section,
        ' reading the same dati(0..5) block as shape_check.
        Dim i, j, jj, ij As Integer
        Dim sha(2) As Short
        Dim sze(2) As Short
        j = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            ij = (i - 1) * datsize + 1
            ij = ij + 51 + 388
            FileGet(1, sha(0), ij)
            FileGet(1, sha(1))
            FileGet(1, sha(2))
            FileGet(1, sze(0))
            FileGet(1, sze(1))
            FileGet(1, sze(2))
            For jj = 0 To 2
                If sha(jj) = 4 And sze(jj) > 114 Then
                    j = j + 1
                ElseIf sha(jj) = 5 Then
                    j = j + 1
                End If
            Next
        Next
        FileClose(1)
        get_user_shape = j
    End Function
    '-----------------------------------
    '3:計算結果の印刷
    '-----------------------------------
    Public Function beam_n_180(ByVal g As System.Drawing.Graphics) As Integer
        ' Prints one page and returns the record number that starts the next page, or 0 when
        ' printing is done or a read fails. It starts at record pr_data_count on page
        ' pr_page_count. With pr_some_data = 1, only records whose onoff entry is 1 are printed,
        ' up to the last such record.
        Dim i, j As Integer
        Dim datf1(22) As Single ' 15->22
        Dim datf2(2, 7) As Single
        Dim opt(7) As Integer
        Dim dati(12) As Integer
        Dim resf(62) As Single
        Dim resi(5) As Integer
        Dim title As String
        Dim page_num As Integer
        '-------------------------------
        '全件ﾃﾞｰﾀの場合の初期設定
        '-------------------------------
        page_num = pr_page_count
        j = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        '
        Call pr_page(g, page_num)
        If page_num = 1 Then
            Call pr_caption_print(g) ' H21.4.23
        End If
        '---
        Dim pr_cnt1, pr_cnt2 As Integer
        pr_cnt1 = 0
        pr_cnt2 = 0
        Dim k As Integer
        If pr_some_data = 0 Then
            i = counter
        Else
            i = 0
            For k = 1 To counter
                If onoff(k) = 1 Then
                    i = k
                End If
            Next
        End If
        ' pr_cnt2 counts records in the current column and pr_cnt1 marks the second column. When a
        ' column holds pr_yn records and more remain, a single-column layout or a full second
        ' column ends the page with k + 1. With pr_xn = 2, pr_yn = 3 and at least seven records,
        ' records 1..6 fill the page and 7 is returned.
        For k = j To i
            j = 1
            If pr_some_data = 1 Then
                j = onoff(k)
            End If
            If j <> 0 Then
                If beam_n_ref(datf1, datf2, dati, opt, resf, resi, title, k) > 0 Then
                    Call beam_n_181(g, datf1, datf2, dati, opt, resf, resi, title)
                    pr_cnt2 = pr_cnt2 + 1
                    If k < i And pr_cnt2 = pr_yn Then
                        pr_cnt2 = 0
                        If pr_xn = 1 Or pr_cnt1 = 1 Then
                            beam_n_180 = k + 1
                            Exit Function
                        End If
                        pr_cnt1 = 1
                    End If
                    Call pr_set_info(pr_cnt1, pr_cnt2)
                Else
                    beam_n_180 = 0
                    Exit Function
                End If
            End If
        Next
        beam_n_180 = 0
    End Function
    '------------------------------------
    '計算結果出力
    '------------------------------------
    Public Sub beam_n_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        ' Draws one record's result box, all at scale 1.0 with the print font. It prints piece
        ' names, the five-position rows for moments, fb and shear, then the rank, combined, axial,
        ' deflection and option lines, and finally the grid lines.
        Dim gcpt As String
        Dim hh As System.Drawing.Font
        Dim i, j, k As Integer
        Dim sect0(7) As Single
        Dim ccz(7) As Single
        Dim ccpt(5) As String
        hh = New System.Drawing.Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1.0# : pr_scale_y = 1.0#
        Call pr_title_print(g, title, 0) 'H21.4.23
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Dim blha As Integer
        ' Piece kinds map to prn_stl shape numbers as in DATA_TO_SNUM (kind 4 → 9, kind 5 → 15).
        ' For list sections, stl_shp fills the first four dimensions, which are copied into
        ' datf2(i, 4..7) before the name is built from all eight.
        For i = 0 To 2
            If dati(i) < 4 Then
                blha = dati(i)
            ElseIf dati(i) = 5 Then
                blha = 15 'H16.08
            Else
                blha = 9 'H23.10.17
            End If
            If dati(i) <> 3 Then
                Call stl_shp(dati(3 + i), ccz, sect0)
                For j = 0 To 3
                    datf2(i, 4 + j) = ccz(j)
                Next
            End If
            For j = 0 To 7
                ccz(j) = datf2(i, j)
            Next
            Call prn_stl(blha, ccz, -1, gcpt)
            ccpt(i) = Trim(gcpt)
        Next
        ' The right piece's text is aligned so it ends two characters before the box width pr_xw.
        k = pr_xw - Len(ccpt(2)) - 2
        Call pr_print3(g, hh, 1.0#, 2.0#, "部材", 13, ccpt(0), k, ccpt(2)) 'H21.4.23
        '
        For i = 0 To 1
            If datf1(1 + i) > EPS Then
                ccpt(4 + i) = "(継手長：" & Format(datf1(1 + i), "##0.00") & "m)" 'H16.11.8
            Else
                ccpt(4 + i) = ""
            End If
        Next
        k = pr_xw - Len(ccpt(5)) - 5
        Call pr_print3(g, hh, 2.0#, 12.0#, ccpt(4), 36, ccpt(1), k, ccpt(5)) 'H21.4.23
        '
        Call pr_print5(g, hh, 3.0#, 15.0#, "左  端", 28, "左継手", 41, "中  央", 54, "右継手", 67, "右  端")
        ' Ze is printed for all five positions, then ML with its ratio in brackets. beam_n_182
        ' prints magnitudes after t_to_kn, and an empty string suppresses the bracket.
        For i = 0 To 4
            Call num_out_51(resf(43 + i), gcpt)
            ccpt(i) = gcpt
        Next
        Call pr_print4(g, hh, 4.0#, 2.0#, "Ze", 16, ccpt(0), 29, ccpt(1), 42, ccpt(2))
        Call pr_print2(g, hh, 4.0#, 55, ccpt(3), 68, ccpt(4))
        '
        For i = 0 To 4
            ccpt(i) = beam_n_182(t_to_kn(resf(i)))
            If ccpt(i) <> "" Then
                Call num_out_22(resf(21 + i), gcpt)
                ccpt(i) = ccpt(i) & "(" & gcpt & ")"
            End If
        Next
        Call pr_print4(g, hh, 5.0#, 2.0#, "ML(検定)", 11, ccpt(0), 24, ccpt(1), 37, ccpt(2))
        Call pr_print2(g, hh, 5.0#, 50, ccpt(3), 63, ccpt(4))
        '
        For i = 0 To 4
            If i <= 2 Then
                k = i \ 2
            Else
                k = 2
            End If
            ccpt(i) = num_out_f(resf(38 + k))
            If ccpt(i) <> "" Then
                If Len(ccpt(i)) = 3 Then
                    ccpt(i) = "  " & ccpt(i)
                Else
                    ccpt(i) = " " & ccpt(i)
                End If
                If datf1(3 + k) > EPS Then
                    Call num_out_22(datf1(3 + k), gcpt)
                    ccpt(i) = ccpt(i) & "(" & gcpt & ")"
                End If
            End If
        Next
        Call pr_print4(g, hh, 6.0#, 2.0#, "fb( lb )", 12, ccpt(0), 25, ccpt(1), 38, ccpt(2))
        Call pr_print2(g, hh, 6.0#, 51, ccpt(3), 64, ccpt(4))
        '
        For i = 0 To 3
            ccpt(i) = beam_n_182(t_to_kn(resf(5 + i)))
        Next
        Call pr_print4(g, hh, 7.0#, 2.0#, "ME", 11, ccpt(0), 24, ccpt(1), 50, ccpt(2))
        Call pr_print1(g, hh, 7.0#, 63, ccpt(3))
        For i = 0 To 3
            ccpt(i) = beam_n_182(t_to_kn(resf(9 + i)))
            If ccpt(i) <> "" Then
                Call num_out_22(resf(26 + i), gcpt)
                ccpt(i) = ccpt(i) & "(" & gcpt & ")" 'H16.11.8
            End If
        Next
        Call pr_print4(g, hh, 8.0#, 2.0#, "MS(検定)", 11, ccpt(0), 24, ccpt(1), 50, ccpt(2))
        Call pr_print1(g, hh, 8.0#, 63, ccpt(3))
        ' For short-term fb, i \ 2 picks resf(41) for the left pair and resf(42) for the right
        ' pair, with datf1(3) or datf1(5) as the length.
        For i = 0 To 3
            ccpt(i) = num_out_f(resf(41 + i \ 2))
            If ccpt(i) <> "" Then
                If Len(ccpt(i)) = 3 Then
                    ccpt(i) = "  " & ccpt(i)
                Else
                    ccpt(i) = " " & ccpt(i)
                End If
                If datf1(3 + 2 * (i \ 2)) > EPS Then
                    Call num_out_22(datf1(3 + 2 * (i \ 2)), gcpt)
                    ccpt(i) = ccpt(i) & "(" & gcpt & ")"
                End If
            End If
        Next
        Call pr_print4(g, hh, 9.0#, 2.0#, "fb( lb )", 12, ccpt(0), 25, ccpt(1), 51, ccpt(2))
        Call pr_print1(g, hh, 9.0#, 64, ccpt(3))
        '
        For j = 0 To 1
            For i = 0 To 3
                ccpt(i) = beam_n_182(t_to_kn(resf(13 + 4 * j + i)))
                If ccpt(i) <> "" And resf(30 + 4 * j + i) > EPS Then
                    Call num_out_22(resf(30 + 4 * j + i), gcpt)
                    ccpt(i) = ccpt(i) & "(" & gcpt & ")"
                End If
            Next
            If j = 0 Then
                gcpt = "QL(検定)"
            Else
                gcpt = "QS(検定)"
            End If
            Call pr_print3(g, hh, 10 + j, 2.0#, gcpt, 11, ccpt(0), 24, ccpt(1))
            Call pr_print2(g, hh, 10 + j, 50, ccpt(2), 63, ccpt(3))
        Next
        For i = 0 To 2
            ccpt(i) = ""
        Next
        ' Each piece's text is the flange ratio with its rank, a slash, then the web ratio with
        ' its rank; a left piece of kind 4 leaves the row empty.
        If dati(0) <> 4 Then 'H17.1.12
            For j = 0 To 2
                For i = 0 To 1
                    Call num_out_31(resf(48 + 2 * j + i), gcpt)
                    ccpt(j) = ccpt(j) & gcpt
                    If resi(j * 2 + i) = 0 Then
                        gcpt = "(FA)"
                    ElseIf resi(j * 2 + i) = 1 Then
                        gcpt = "(FB)"
                    ElseIf resi(j * 2 + i) = 2 Then
                        gcpt = "(FC)"
                    ElseIf resi(j * 2 + i) = 3 Then
                        gcpt = "(FD)"
                    Else
                        gcpt = ""
                    End If
                    ccpt(j) = ccpt(j) & gcpt
                    If i = 0 Then
                        ccpt(j) = ccpt(j) & "/"
                    End If
                Next
            Next
        End If
        Call pr_print4(g, hh, 12.0#, 2.0#, "幅厚比", 12, ccpt(0), 33, ccpt(1), 54, ccpt(2))
        '
        If resf(54) > EPS Or resf(55) > EPS Then 'H19.4.17
            ccpt(0) = "曲げ・せん断の合成応力による検定比: " 'H24.11.10
            Call num_out_22(resf(54), gcpt)
            ccpt(0) = ccpt(0) & " 長期 " & Trim(gcpt)
            Call num_out_22(resf(55), gcpt)
            ccpt(0) = ccpt(0) & ", 短期 " & Trim(gcpt)
            pr_print1(g, hh, 13.0#, 2.0#, ccpt(0))
        End If
        'H23.11.9
        If resf(60) > 0.001 Then
            'H23.9.9
            ccpt(0) = "軸力の値と検定比: "
            ' The axial line appears only when fc exists. It shows long-term N with its ratio and
            ' fc, then short-term N as datf1(17) + datf1(18) with its ratio.
            ccpt(0) = ccpt(0) & " 長期 N = " & float_to_str(datf1(17), 0) 'H24.11.10
            Call num_out_22(resf(58), gcpt)
            ccpt(0) = ccpt(0) & "(" & gcpt
            gcpt = num_out_f(resf(60))
            ccpt(0) = ccpt(0) & ", fc = " & LTrim(gcpt) & ")"
            ccpt(0) = ccpt(0) & ", 短期 N = " & float_to_str(datf1(17) + datf1(18), 0) 'H24.11.10
            Call num_out_22(resf(59), gcpt)
            ccpt(0) = ccpt(0) & "(" & gcpt & ")"
        Else
            ccpt(0) = "軸力の考慮: なし"
        End If
        Call pr_print1(g, hh, 14.0#, 2.0#, ccpt(0))
        '
        'H19.1.3
        ccpt(0) = "長期変位量: "
        ' Deflection is shown in mm as 10 × resf(56), with 1/n when the span ratio was computed
        ' and a dash otherwise.
        If resf(56) > 0.001 Then
            Call num_out_41(10.0# * resf(56), gcpt)
            ccpt(0) = ccpt(0) & Trim(gcpt) & "mm"
            If resf(57) > 0.01 Then
                ccpt(0) = ccpt(0) & " (1/" & float_to_str(resf(57), 1) & ")"
            End If
        Else
            ccpt(0) = ccpt(0) & "  -"
        End If
        Call pr_print1(g, hh, 15.0#, 2.0#, ccpt(0)) 'H21.4.23
        '
        Call num_out_22(datf1(0), gcpt)
        ccpt(0) = "スパン長: " & gcpt & "m, "
        ccpt(2) = "ウェブの曲げ耐力: "
        If dati(9) = 0 Then 'H16.11.8
            ccpt(3) = "考慮"
        Else
            ccpt(3) = "無視"
        End If
        ccpt(4) = ", 継手部の断面欠損: "
        If dati(10) = 0 Then
            ccpt(4) = ccpt(4) & "あり(" & blt_c(opt(4)) & ")"
        Else
            ccpt(4) = ccpt(4) & "なし"
        End If
        Call pr_print1(g, hh, 16.0#, 2.0#, ccpt(0) & ccpt(2) & ccpt(3) & ccpt(4)) 'H21.4.23
        '
        ccpt(0) = "ウェブの有効率:"
        ' A datf1(20) below 1 prints the end web efficiency; otherwise the scallop text takes its
        ' place.
        If datf1(20) < 1.0# Then
            Call num_out_22(datf1(14), gcpt)
        Else
            gcpt = " 35mmのスカラップを考慮"
        End If
        ccpt(1) = gcpt & "(端部) "
        Call num_out_22(datf1(15), gcpt)
        ccpt(2) = gcpt & "(継手部)"
        pr_print1(g, hh, 17.0#, 2.0#, ccpt(0) & ccpt(1) & ccpt(2))
        ccpt(0) = "使用鋼材: "
        ccpt(1) = stl_c(opt(0))
        If opt(7) = 0 Then
            ccpt(3) = ""
        Else
            ccpt(3) = " 短期扱い"
        End If
        ' A left piece of kind 4 prints one material; other kinds print the end and centre
        ' materials.
        If dati(0) = 4 Then
            pr_print1(g, hh, 18.0#, 2.0#, ccpt(0) & ccpt(1) & ccpt(3)) 'H16.1.12
        Else
            ccpt(1) = ccpt(1) & "(端部), "
            ccpt(2) = stl_c(opt(5)) & "(中央)"
            pr_print1(g, hh, 18.0#, 2.0#, ccpt(0) & ccpt(1) & ccpt(2) & ccpt(3)) 'H16.11.8
        End If
        ' Horizontal rules separate the row groups; vertical rules at 12 and 25 + 13·j characters
        ' bound the five position columns.
        pr_line(g, 0, 4 * line_h, pr_xw * chrx, 4 * line_h, 0, 1) 'H21.4.23
        pr_line(g, 0, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        pr_line(g, 0, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)
        pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        pr_line(g, 0, 16 * line_h, pr_xw * chrx, 16 * line_h, 0, 1)
        '
        pr_line(g, 12 * chrx, 3 * line_h, pr_xw * chrx, 3 * line_h, 0, 1)
        '
        pr_line(g, 12 * chrx, 1 * line_h, 12 * chrx, 13 * line_h, 0, 1)
        For j = 0 To 3
            pr_line(g, (25 + 13 * j) * chrx, 3 * line_h, (25 + 13 * j) * chrx, 12 * line_h, 0, 1)
        Next
        hh.Dispose()
    End Sub
    ''' <summary>
    ''' Formats the magnitude only, so the signs of moments and shears never appear in print.
    ''' </summary>
    Private Function beam_n_182(ByVal w As Single) As String
        Dim ccpt As String
        Call num_out_60(Math.Abs(w), ccpt)
        beam_n_182 = ccpt
    End Function
    '
    Public Sub beam_n_190()
        ' Exports all records to XmlFileName: a declaration, a root element, and one Record for
        ' each record beam_n_ref reads, built by beam_n_191. When bMakeHtm is set it then
        ' transforms the XML to HTML with the chosen stylesheet or the sample for job_id; job_id 7
        ' uses "Sample_S07.Xsl" in xsl_path. A missing sample stops with a message after the XML
        ' has already been written.
        Dim datf1(22) As Single ' 15->22
        Dim datf2(2, 7) As Single
        Dim opt(7) As Integer
        Dim dati(12) As Integer
        Dim resf(62) As Single
        Dim resi(5) As Integer
        Dim gcpt As String
        Dim kcpt As String
        Dim i As Integer
        Dim title As String
        Dim ccpts As String
        Dim xml_nm As String
        '
        xml_nm = XmlFileName
        gcpt = XmlRootName
        ' Uses file number 2 because beam_n_ref opens and closes file number 1 for every record
        ' inside the loop.
        FileOpen(2, xml_nm, OpenMode.Output)
        '
        Call PutDeclare()
        '
        Call PutTagOpen(gcpt, "", -1)
        For i = 1 To counter
            If beam_n_ref(datf1, datf2, dati, opt, resf, resi, title, i) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call beam_n_191(datf1, datf2, dati, opt, resf, resi, title)
                Call PutTagClose("Record", 0)
            End If
        Next
        Call PutTagClose(gcpt, -1)
        '
        FileClose(2)
        'htm
        If bMakeHtm Then
            ccpts = HtmFileName
            If bSampleXsl Then
                gcpt = "Sample_S" & Format(job_id, "00") & ".Xsl"
                kcpt = xsl_path & "\" & gcpt
                If Not System.IO.File.Exists(kcpt) Then
                    err_200("スタイルシート " & gcpt & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                kcpt = XslFileName
            End If
            ExportHtm(xml_nm, kcpt, ccpts)
        End If
    End Sub
    '
    Public Sub beam_n_191(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        ' Writes one Record's elements. Element and Place names must match those beam_n_201 reads,
        ' and the centre ML is written with the sign beam_n_150 stored, which the importer negates
        ' back.
        Dim i, j, k, l, m, n As Integer
        Dim gcpt As String
        Dim vcpt As String
        Dim pcpt(4) As String
        Dim mcpt(2) As String
        Dim ncpt(2, 3) As String
        Dim secf(7) As Single
        Dim sect0(7) As Single
        pcpt(0) = "左端" : pcpt(1) = "左継手" : pcpt(2) = "中央" : pcpt(3) = "右継手" : pcpt(4) = "右端"
        PutElement("Name", "", title, 1, 0)
        '
        If dati(0) = 4 Then 'H16.11.14
            k = 1
        Else
            k = 0
        End If
        gcpt = MakeStrProp("ID", k)
        PutElement("部材種別", gcpt, "", 1, 0)
        '
        For i = 0 To 2
            l = DATA_TO_SNUM(dati(i))
            If dati(i) <> 3 Then
                Call stl_shp(dati(3 + i), secf, sect0)
                For j = 0 To 3
                    datf2(i, 4 + j) = secf(j)
                Next
            End If
            For j = 0 To 7
                secf(j) = datf2(i, j)
            Next
            Call prn_stl(l, secf, -1, gcpt)
            mcpt(i) = gcpt
        Next
        If dati(0) <> 4 Then 'H17.1.12
            For i = 0 To 2
                For j = 0 To 1
                    Call num_out_31(resf(48 + 2 * i + j), gcpt)
                    ncpt(i, j) = gcpt
                    If resi(i * 2 + j) = 0 Then
                        gcpt = "FA"
                    ElseIf resi(i * 2 + j) = 1 Then
                        gcpt = "FB"
                    ElseIf resi(i * 2 + j) = 2 Then
                        gcpt = "FC"
                    ElseIf resi(i * 2 + j) = 3 Then
                        gcpt = "FD"
                    Else
                        gcpt = ""
                    End If
                    ncpt(i, 2 + j) = gcpt
                Next
            Next
        End If
        ' Writes five Place elements: left end, left joint, centre, right joint, right end. Status
        ' 0 marks a joint that is absent (length below EPS) or any joint when k = 1, and such a
        ' Place is written empty. m picks the piece: 0 for the left end, 2 for the right end, and
        ' 1 for the centre and both joints.
        For i = 0 To 4
            n = 1
            If i = 1 Or i = 3 Then
                If dati(0) = 4 Then
                    n = 0
                ElseIf i = 1 And datf1(1) < EPS Then
                    n = 0
                ElseIf i = 3 And datf1(2) < EPS Then
                    n = 0
                End If
            End If
            gcpt = MakeStrProp("Status", n)
            gcpt = gcpt & MakeStrProp("Name", pcpt(i))
            PutTagOpen("Place", gcpt, 1)
            If n > 0 Then
                If i = 0 Then
                    m = 0
                ElseIf i = 4 Then
                    m = 2
                Else
                    m = 1
                End If
                gcpt = MakeStrProp("ID", dati(m))
                PutElement("部材", gcpt, mcpt(m), 2, 0)
                PutElement("Ze", "", float_to_int_to_str(resf(43 + i)), 2, 0)
                PutElement("ML", "", float_to_int_to_str(t_to_kn(resf(i))), 2, 0)
                Call num_out_22(resf(21 + i), gcpt)
                PutElement("検定比ML", "", gcpt, 2, 0)
                'H16.11.8
                If i <= 2 Then
                    j = i \ 2
                Else
                    j = 2
                End If
                PutElement("fb", "", num_out_f(resf(38 + j)), 2, 0)
                If resf(38 + j) > EPS And datf1(3 + j) > EPS Then 'H16.11.8
                    Call num_out_22(datf1(3 + j), gcpt)
                Else
                    gcpt = "0"
                End If
                PutElement("lb", "", gcpt, 2, 0)
                ' The centre has no ME, MS or shear results, so zeros keep the element set the
                ' same for every Place.
                If i = 2 Then
                    gcpt = "0"
                    PutElement("ME", "", "0", 2, 0)
                    PutElement("MS", "", "0", 2, 0)
                    PutElement("検定比MS", "", "0", 2, 0)
                    PutElement("QL", "", "0", 2, 0)
                    PutElement("QS", "", "0", 2, 0)
                    PutElement("検定比QL", "", "0", 2, 0)
                    PutElement("検定比QS", "", "0", 2, 0)
                Else
                    '
                    If i < 2 Then
                        j = 0
                    Else
                        j = -1
                    End If
                    PutElement("ME", "", float_to_int_to_str(t_to_kn(resf(5 + j + i))), 2, 0)
                    '
                    PutElement("MS", "", float_to_int_to_str(t_to_kn(resf(9 + j + i))), 2, 0)
                    '
                    Call num_out_22(resf(26 + j + i), gcpt)
                    PutElement("検定比MS", "", gcpt, 2, 0)
                    '
                    PutElement("QL", "", float_to_int_to_str(t_to_kn(resf(13 + j + i))), 2, 0)
                    '
                    Call num_out_22(resf(30 + j + i), gcpt)
                    PutElement("検定比QL", "", gcpt, 2, 0)
                    '
                    PutElement("QS", "", float_to_int_to_str(t_to_kn(resf(17 + j + i))), 2, 0)
                    '
                    Call num_out_22(resf(34 + j + i), gcpt)
                    PutElement("検定比QS", "", gcpt, 2, 0)
                End If
                ' Width-thickness ranks go only under the ends and centre when k = 0; joints and
                ' kind 4 records get an empty element with Status 0.
                If k = 1 Or i = 1 Or i = 3 Then 'H16.11.29
                    gcpt = MakeStrProp("Status", "0")
                    PutElement("幅厚比", gcpt, "", 2, 0)
                Else
                    gcpt = MakeStrProp("Status", "1")
                    PutTagOpen("幅厚比", gcpt, 2)
                    gcpt = MakeStrProp("Rank", ncpt(m, 2))
                    PutElement("フランジ", gcpt, ncpt(m, 0), 3, 0)
                    gcpt = MakeStrProp("Rank", ncpt(m, 3))
                    PutElement("ウェブ", gcpt, ncpt(m, 1), 3, 0)
                    PutTagClose("幅厚比", 2)
                End If
            End If
            PutTagClose("Place", 1)
        Next
        '
        '	H16.11.8
        Call num_out_22(datf1(0), gcpt)
        PutElement("L", "", gcpt, 1, 0)
        '
        If k = 0 Then
            Call num_out_22(datf1(1), gcpt)
            PutElement("継手長-左", "", gcpt, 1, 0)
            Call num_out_22(datf1(2), gcpt)
            PutElement("継手長-右", "", gcpt, 1, 0)
        End If
        ' Both materials are written with their list index as ID, which the importer reads back
        ' into opt(0) and opt(5).
        PutElement("鉄骨材料-端部", MakeStrProp("ID", opt(0)), stl_c(opt(0)), 1, 0)
        PutElement("鉄骨材料-中央", MakeStrProp("ID", opt(5)), stl_c(opt(5)), 1, 0)
        If k = 0 Then
            If dati(9) = 0 Then 'H16.11.8
                Call num_out_22(datf1(14), gcpt)
                PutElement("ウェブの有効率-端部", "", gcpt, 1, 0)
                Call num_out_22(datf1(15), gcpt)
                PutElement("ウェブの有効率-継手部", "", gcpt, 1, 0)
            Else
                gcpt = "0"
                PutElement("ウェブの有効率-端部", "", gcpt, 1, 0)
                PutElement("ウェブの有効率-継手部", "", gcpt, 1, 0)
            End If
            '継手部の断面欠損
            If dati(10) = 0 Then
                ' Hole data goes out as ID and the 穴径 attribute (datf1(16)) with the bolt label as
                ' text; when holes are not counted it is ID -1 with empty text.
                gcpt = MakeStrProp("ID", opt(4))
                gcpt = gcpt & MakeStrProp("穴径", Format(datf1(16), "#0.00"))
                vcpt = blt_c(opt(4))
            Else
                gcpt = MakeStrProp("ID", "-1")
                vcpt = ""
            End If
            PutElement("継手部の断面欠損", gcpt, vcpt, 1, 0)
        End If
        gcpt = MakeStrProp("ID", opt(7))
        PutElement("短期扱い", gcpt, "", 1, 0)
        ' The axial block is written only when fc was computed. NS is written as the total
        ' datf1(17) + datf1(18), and the importer subtracts NL again.
        If resf(60) > 0.001 Then
            PutTagOpen("軸力", "", 1)
            PutElement("NL", "", float_to_int_to_str(datf1(17)), 2, 0)
            PutElement("NS", "", float_to_int_to_str(datf1(17) + datf1(18)), 2, 0)
            Call num_out_22(resf(58), gcpt)
            PutElement("検定比-長期", "", gcpt, 2, 0)
            Call num_out_22(resf(59), gcpt)
            PutElement("検定比-短期", "", gcpt, 2, 0)
            PutElement("fc", "", num_out_f(resf(60)), 2, 0)
            PutTagClose("軸力", 1)
        End If
        ' Deflection and span ratio are written even when zero.
        Call num_out_41(10.0# * resf(56), gcpt)
        PutElement("δ", "", gcpt, 1, 0)
        PutElement("δ_L", "", float_to_int_to_str(resf(57)), 1, 0) 'H19.8
    End Sub
    '
    Public Function beam_n_200() As Integer
        ' Replaces the work file with the records in an XML file. The current file is copied to
        ' FilTmp and deleted. Each Record element is reset by beam_n_init, parsed by beam_n_201
        ' and stored uncalculated at the next position. If nothing was stored or parsing threw, a
        ' message is shown and the backup restored; the backup is then deleted and the count
        ' returned.
        Dim datf1(22) As Single
        Dim datf2(2, 7) As Single
        Dim opt(7) As Integer
        Dim dati(12) As Integer
        Dim resf(62) As Single
        Dim resi(5) As Integer
        Dim title As String
        Dim rec_ct As Integer
        Dim reader As System.Xml.XmlTextReader
        '
        rec_ct = 0
        reader = New System.Xml.XmlTextReader(XmlFileName)
        ' Setting XmlResolver to Nothing stops the reader from fetching external resources
        ' referenced by the document.
        reader.XmlResolver = Nothing
        If System.IO.File.Exists(FilWrk) Then
            Call FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If
        Try
            While reader.Read
                If reader.NodeType = XmlNodeType.Element AndAlso reader.Name = "Record" Then
                    Call beam_n_init(datf1, datf2, dati, opt, resf, resi, title)
                    If beam_n_201(datf1, datf2, dati, opt, resf, resi, title, reader) > 0 Then
                        rec_ct = rec_ct + 1
                        ' Flag 1 makes beam_n_170 skip beam_n_150, so the stored results stay as
                        ' beam_n_init left them until the record is recalculated.
                        Call beam_n_170(datf1, datf2, dati, opt, resf, resi, title, rec_ct, 1)
                    End If
                End If
            End While
        Catch
            rec_ct = 0
        End Try

        reader.Close()
        If rec_ct = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                Call FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If
        beam_n_200 = rec_ct
    End Function
    '
    Private Function beam_n_201(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByRef reader As System.Xml.XmlTextReader) As Integer
        ' Reads one Record from the reader's current position up to its end tag and returns 1, or
        ' 0 if the document ends first. ctg remembers the last start element, so each text node is
        ' routed by it. p_indx tracks the open Place (0 left end, 1 centre, 2 right end, -1 for
        ' joints or none), so values inside joint Places are ignored.
        Dim ctg As String
        Dim secf(7) As Single
        Dim shp_id, ret, i, p_indx As Integer
        Dim n As String

        Try
            p_indx = -1
            While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    ctg = reader.Name
                    Select Case ctg
                        Case "鉄骨材料-端部"
                            opt(0) = GetIntAttr(reader, "ID")
                        Case "鉄骨材料-中央"
                            opt(5) = GetIntAttr(reader, "ID")
                        Case "短期扱い"
                            opt(7) = GetIntAttr(reader, "ID")
                        Case "継手部の断面欠損"
                            ' Attribute values are taken at the start tag; the text of the same
                            ' element is handled in the Text branch below.
                            datf1(16) = GetFloatAttr(reader, "穴径")
                        Case "Place"
                            n = GetStrAttr(reader, "Name")
                            If n = "左端" Then
                                p_indx = 0
                            ElseIf n = "中央" Then
                                p_indx = 1
                            ElseIf n = "右端" Then
                                p_indx = 2
                            Else
                                p_indx = -1
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    n = reader.Value
                    Select Case ctg
                        Case "Name"
                            title = n
                        Case "L"
                            datf1(0) = str_to_float(n)
                        Case "継手長-左"
                            datf1(1) = str_to_float(n)
                        Case "継手長-右"
                            datf1(2) = str_to_float(n)
                        Case "ウェブの有効率-端部"
                            datf1(14) = str_to_float(n)
                        Case "ウェブの有効率-継手部"
                            datf1(15) = str_to_float(n)
                        Case "継手部の断面欠損"
                            ' get_list_index finds the bolt label among the blt_c entries.
                            opt(4) = get_list_index(n, blt_c, 4)
                        Case "NL"
                            datf1(17) = str_to_float(n)
                        Case "NS"
                            ' NS holds the total, so the increment is NS - NL; this relies on NL
                            ' coming before NS, as beam_n_191 writes them.
                            datf1(18) = str_to_float(n) - datf1(17)
                        Case "部材"
                            If p_indx <> -1 Then
                                ' get_stl_memb parses the section text into a shape number, list
                                ' index and dimensions. The kind is the DATA_TO_SNUM position
                                ' holding that shape number (9 → kind 4), and dati(p_indx) keeps
                                ' its earlier value when none matches.
                                get_stl_memb(n, shp_id, ret, secf, 0)
                                dati(3 + p_indx) = ret
                                For i = 0 To 5
                                    If shp_id = DATA_TO_SNUM(i) Then
                                        dati(p_indx) = i
                                        Exit For
                                    End If
                                Next
                                For i = 0 To 7
                                    datf2(p_indx, i) = secf(i)
                                Next
                            End If
                        Case "ML"
                            If p_indx <> -1 Then
                                datf1(6 + p_indx) = str_to_float(n)
                                ' The centre ML is negated, undoing the sign beam_n_150 gave
                                ' resf(2) before export.
                                If p_indx = 1 Then
                                    datf1(6 + p_indx) = datf1(6 + p_indx) * -1.0#
                                End If
                            End If
                        ' ME and QL are read only at the ends; the exported centre carries zeros
                        ' for them.
                        Case "ME"
                            If p_indx = 0 Then
                                datf1(9) = str_to_float(n)
                            ElseIf p_indx = 2 Then
                                datf1(10) = str_to_float(n)
                            End If
                        Case "QL"
                            If p_indx = 0 Then
                                datf1(11) = str_to_float(n)
                            ElseIf p_indx = 2 Then
                                datf1(12) = str_to_float(n)
                            End If
                        Case "lb"
                            If p_indx <> -1 Then
                                datf1(3 + p_indx) = str_to_float(n)
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    Select Case reader.Name
                        Case "Place"
                            p_indx = -1
                        Case "Record"
                            beam_n_201 = 1
                            Exit Function
                    End Select
                End If
            End While
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        beam_n_201 = 0
    End Function
    '-----------------------
    Public Function beam_n_300(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String) As Integer
        ' Imports the text file TxtFileName into the work file, three lines per record: a title,
        ' then two lines parsed by line_to_val into dat1 and dat2. dat1(0..4) go to datf1 6, 7, 8,
        ' 11, 12 and dat1(5) to the span datf1(0); dat2(0) and dat2(2) go to datf1 9 and 10, and
        ' the -1 entries are skipped. Records are stored uncalculated, and every other field keeps
        ' beam_n_init's value.
        Dim str_data1 As String
        Dim str_data2 As String
        Dim dat1(5) As Single, dat2(5) As Single
        Dim file_tmp As String
        Dim err_no As Integer
        Dim dat_ct, i As Integer
        Dim f_i(5) As Integer
        Dim d_i(5) As Integer
        err_no = 2 : dat_ct = 0
        '
        file_tmp = FilWrk & ".Tmp"
        If System.IO.File.Exists(FilWrk) Then
            Call FileCopy(FilWrk, file_tmp)
            System.IO.File.Delete(FilWrk)
        End If
        '
        f_i(0) = 6 : f_i(1) = 7 : f_i(2) = 8
        f_i(3) = 11 : f_i(4) = 12 'H16.11.8
        f_i(5) = 0
        d_i(0) = 9 : d_i(1) = -1 : d_i(2) = 10
        d_i(3) = -1 : d_i(4) = -1 : d_i(5) = -1
        '
        Call beam_n_init(datf1, datf2, dati, opt, resf, resi, title)
        '
        Try
            ' err_no, set to 2, also serves as the file number.
            FileOpen(err_no, TxtFileName, OpenMode.Input)
            While Not EOF(err_no)
                title = LineInput(err_no)
                str_data1 = LineInput(err_no)
                str_data2 = LineInput(err_no)
                Call line_to_val(str_data1, 5, dat1)
                Call line_to_val(str_data2, 5, dat2)
                For i = 0 To 5
                    If f_i(i) <> -1 Then
                        datf1(f_i(i)) = dat1(i)
                    End If
                    If d_i(i) <> -1 Then
                        datf1(d_i(i)) = dat2(i)
                    End If
                Next
                dat_ct = dat_ct + 1
                Call beam_n_170(datf1, datf2, dati, opt, resf, resi, title, dat_ct, 1)
            End While
            If dat_ct = 0 Then
                Call err_100(80, 0)
            End If
        Catch
            ' Any read error resets the count, so the backup is restored below.
            Call err_200("ファイル読込み中にエラーが発生しました", 0) : dat_ct = 0
        Finally
            FileClose(err_no)
        End Try
        If dat_ct = 0 And System.IO.File.Exists(file_tmp) Then
            Call FileCopy(file_tmp, FilWrk)
        End If
        If System.IO.File.Exists(file_tmp) Then
            System.IO.File.Delete(file_tmp)
        End If
        beam_n_300 = dat_ct
    End Function
    '----------------------------------------------
    'PDF出力
    '----------------------------------------------
    Public Sub beam_n_pdf()
        ' Renders every printable record into a PDF, starting at page 1 and record 1, and stops
        ' early when pdf_init leaves no rows or columns. _pdf is 1 while beam_n_180 draws without
        ' a Graphics object. Each non-zero return is the next record, so a page is added and the
        ' loop repeats. The document is saved to PdfFileName and can then be opened with the
        ' system's default program.
        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0
            Exit Sub
        End If
        _pdf = 1
        While True
            pr_data_count = beam_n_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0 : Exit While
            Else
                pr_page_count = pr_page_count + 1 : _c1pdf.NewPage()
            End If
        End While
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
        ' Each dialog helper stores the active form's position in cur_left and cur_top before
        ' showing its modal dialog, and disposes the dialog afterwards.
        Dim form1 As System.Windows.Forms.Form
        Dim dlg As frmPrnStyle
        form1 = System.Windows.Forms.Form.ActiveForm
        dlg = New frmPrnStyle()
        cur_left = form1.Left : cur_top = form1.Top
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub
    '印刷データの選択
    Public Function load_print_data() As Integer
        ' Returns 1 only when the print-data selection closes with OK.
        Dim form1 As System.Windows.Forms.Form
        Dim dlg As frmPrnData
        form1 = System.Windows.Forms.Form.ActiveForm
        dlg = New frmPrnData()
        cur_left = form1.Left : cur_top = form1.Top
        load_print_data = 0
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        dlg.Dispose()
    End Function
    'タイトルの変更
    Public Function load_title() As Integer
        ' Returns 1 only when the title dialog closes with OK.
        Dim form1 As System.Windows.Forms.Form
        Dim dlg As frmTitle
        form1 = System.Windows.Forms.Form.ActiveForm
        dlg = New frmTitle()
        cur_left = form1.Left : cur_top = form1.Top
        load_title = 0
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        dlg.Dispose()
    End Function
    'データの削除
    Public Function load_delete() As Integer
        ' Returns 1 only when the delete dialog closes with OK.
        Dim form1 As System.Windows.Forms.Form
        Dim dlg As frmDelete
        form1 = System.Windows.Forms.Form.ActiveForm
        dlg = New frmDelete()
        cur_left = form1.Left : cur_top = form1.Top
        load_delete = 0
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        dlg.Dispose()
    End Function
    'データのソート
    Public Function load_sort() As Integer
        ' Returns 1 only when the sort dialog closes with OK.
        Dim form1 As System.Windows.Forms.Form
        Dim dlg As frmSort
        form1 = System.Windows.Forms.Form.ActiveForm
        dlg = New frmSort()
        cur_left = form1.Left : cur_top = form1.Top
        load_sort = 0
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        dlg.Dispose()
    End Function
    'JIS鋼材
    Public Sub load_jis()
        ' Shows the steel material dialog; nothing is returned.
        Dim form1 As System.Windows.Forms.Form
        Dim dlg As frmMatJis
        form1 = System.Windows.Forms.Form.ActiveForm
        dlg = New frmMatJis()
        cur_left = form1.Left : cur_top = form1.Top
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub
    'XML出力
    Public Function load_exp_xml() As Integer
        ' Returns 1 only when the XML export dialog closes with OK.
        Dim form1 As System.Windows.Forms.Form
        Dim dlg As frmExpXml
        form1 = System.Windows.Forms.Form.ActiveForm
        dlg = New frmExpXml()
        cur_left = form1.Left : cur_top = form1.Top
        load_exp_xml = 0
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        dlg.Dispose()
    End Function
End Module
