' Checks a steel column against width-thickness and slenderness classes and keeps a list of such
' checks in a binary work file, one fixed-length record per entry. Each entry lives in five
' parallel arrays: datf1, datf2 and dati for input, resf and resi for results. col_n_150 fills the
' result arrays, col_n_170 and col_n_ref write and read the record at slot n, and col_n_dsp,
' col_n_181 and col_n_191 turn a record into screen text, printed lines or XML elements. Printing
' and PDF call col_n_180 once per page, while XML import empties the work file and re-adds each
' Record through col_n_init, col_n_201 and col_n_170. The record layout, the meaning of each array
' slot and the shape and material code mappings must stay the same across all these methods.
Imports C1.C1Pdf
Imports System.Xml

Public Module Col_n

    Public frmMain As frmCol_n

    ''' <summary>
    ''' Values below EPS count as not entered or zero; it is the margin in every input and size
    ''' check of col_n_150.
    ''' </summary>
    Private Const EPS As Single = 0.001 'エラーレベル
    Private Const EPP As Single = 0.0001 'エラーレベル

    Public Const MAX_SHAPE As Integer = 6
    ''' <summary>
    ''' These are upper bounds, not lengths: datf1 and dati have Dn+1 = Sn+1 = 15 slots, resf has
    ''' Rn+1 = 30 and resi Rin+1 = 15. The file loops in col_n_170 and col_n_ref walk these same
    ''' ranges, so changing one changes the record size.
    ''' </summary>
    Public Const Dn As Integer = 14
    Public Const Sn As Integer = Dn
    Public Const Rn As Integer = 29
    Public Const Rin As Integer = 14
    Public Const MAX_RESF As Integer = 17
    ''' <summary>
    ''' Internal shape numbers taken by snum in col_n_150: dati(0) 0 to 3 keep their value (3 being
    ''' NS_BH), 4 becomes NS_BOX and 5 becomes NS_PIPE.
    ''' </summary>
    Private Const NS_BH As Integer = 3
    Private Const NS_BOX As Integer = 13
    Private Const NS_PIPE As Integer = 14
    ''' <summary>
    ''' Bytes per record in the work file. The fields written after the title take 15×4 + 8×4 + 15×2
    ''' + 30×4 + 15×2 = 272 bytes. shape_check's offset of 51 + 92 places the title in the first 51
    ''' bytes, followed by 92 = 15×4 + 8×4 bytes of singles before dati(0).
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 323
    Private Const DATA_BYTE As Integer = 323

    ''' <summary>
    ''' Maps a dati(0) index to the shape number passed to prn_stl and returned by get_stl_memb: 0
    ''' to 3 stay the same, 4 → 13 (NS_BOX), 5 → 14 (NS_PIPE), 6 → 15; col_n_201 searches it in
    ''' reverse.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 13, 14, 15}
    ''' <summary>
    ''' Labels indexed directly by dati(2) (0 to 3) and, on the next line, by dati(3) (0 to 2); a
    ''' code outside those ranges raises an index error in the display, print and XML code.
    ''' </summary>
    Private KUBUN1() As String = {"P-Ⅰ-1", "P-Ⅰ-2", "P-Ⅱ", "P-Ⅲ"}
    Private KUBUN2() As String = {"C-Ⅰ", "C-Ⅱ", "C-Ⅲ"}
    ''' <summary>
    ''' The BCP entries sit at indexes 3 and 4, matching the dati(4) values that col_n_150 rejects
    ''' as BCP except for cold-formed box sections.
    ''' </summary>
    Private MAT_NAME() As String = {"SN400", "SN490", "SA440", "BCP235", "BCP325"}
    ''' <summary>
    ''' Limits of the linear transition ranges in col_n_150: eramdab is the upper λb limit for the
    ''' moment reduction, eramdac the upper λc limit and pramdac the lower λc limit for the axial
    ''' one. Since 1.291² ≈ 1.667, the elastic branches meet the linear ones exactly at 0.6·myb and
    ''' 0.5·Nv.
    ''' </summary>
    Private eramdab As Single = 1.291
    Private eramdac As Single = 1.291
    Private pramdac As Single = 0.15
    Public stl_f(8) As Single
    ''' <summary>
    ''' stl_c is indexed by the kl code 1, 3, 5, 6 or 7 that col_n_191 derives from dati(4).
    ''' </summary>
    Public stl_c(8) As String
    Public stl_40(8) As Single
    Public stl_mat As Integer
    Public blt_n As Integer
    Public blt_r(4) As Single
    Public blt_c(4) As String
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_h As Single
    Public htb_c(2) As String
    Public svf1(14) As Single
    Public svf2(7) As Single
    Public svf3(29) As Single
    Public svi1(14) As Integer
    ''' <summary>
    ''' Display strings 0 to 17 filled by col_n_dsp; the max_dsp passed to it must not exceed 17.
    ''' </summary>
    Public m_dsp(17) As String

    ''' <summary>
    ''' When get_user_info returns False the program ends before any form is created; otherwise the
    ''' main form runs until it is closed.
    ''' </summary>
    Sub Main()
        If get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmCol_n)
    End Sub

    ''' <summary>
    ''' アプリ固有の初期化処理を行います
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ext_def()

        ' counter is the record count that shape_check, col_n_180 and col_n_190 loop up to, so 0
        ' means an empty list.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' datsize is the record stride in every file offset (n - 1) * datsize + 1 used in this
        ' module.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        ' pr_xw and pr_yw set the size of one printed record box in characters and lines, as
        ' col_n_181 draws it with pr_box.
        pr_xw = 77
        pr_yw = 14
        PicScale = 0.77!
        MainFormWidth = 612
        MainFormHeight = 528

        stl_def()
        stl_def_add()
        set_h_list()
        get_file_name()

    End Sub

    ''' <summary>
    ''' 基準法施行令第１５０令解析処理
    ''' </summary>
    ''' <param name="datf1">データ配列実数部（入力時）</param>
    ''' <param name="datf2">データ配列実数部（入力時）</param>
    ''' <param name="dati">データ配列整数部（入力時）</param>
    ''' <param name="resf">データ配列実数部（解析後）</param>
    ''' <param name="resi">データ配列整数部（解析後）</param>
    ''' <returns>エラーの場合0を返します</returns>
    ''' <remarks>データ配列は配列実数部29、配列整数部14なのでDim2,resf(29),resi(14)としてください</remarks>
    Public Function col_n_150(ByRef datf1() As Single, _
                               ByRef datf2() As Single, _
                               ByRef dati() As Integer, _
                               ByRef resf() As Single, _
                               ByRef resi() As Integer) As Integer

        ' Validates the input, derives section properties, then fills resf and resi. Returns 1 on
        ' success and 0 after reporting the first error; on error resf and resi keep their old
        ' contents, because they are cleared only after all checks pass. datf1 slots 0 to 7 hold
        ' lc, klc/lc, lb, klb/lb, the two end moments and the two axial forces, as col_n_181 and
        ' col_n_201 show.
        Dim sk, sk1, sk2, ckv, mv As Single
        Dim l, bd, lb, bdv, lbv, Nv, alpb, alpk As Single
        Dim myb, mb, ec4, ec, Cb, Nc As Single
        Dim Zy, ix, iy, Iw As Single
        Dim htb_stl As Integer
        Dim flag As Integer
        ' wd receives the section dimensions and wdh the derived properties; wdh(0) feeds Nv and
        ' wdh(1) feeds ec4.
        Dim wd() As Single = New Single(4) {}
        Dim wdh() As Single = New Single(7) {}
        Dim wl, ww As Single
        ' wo = 0.3 is the fixed axial ratio used for the web depth D and in the resf(22) formulas
        ' at the end.
        Dim wo As Single = 0.3
        Dim i As Integer
        Dim snum As Integer
        Dim fy, D, Ey, B As Single
        Dim lamday, talamday, ramdaNY As Single

        col_n_150 = 0

        ' dati(0) = 6 falls through to snum 0. It therefore follows the rolled H path (snum <= 2)
        ' but takes its dimensions from datf2.
        If dati(0) < 4 Then '鉄骨形状
            snum = dati(0)
        ElseIf dati(0) = 4 Then
            snum = NS_BOX
        ElseIf dati(0) = 5 Then
            snum = NS_PIPE
        Else
            snum = 0
        End If

        ' Each failed check reports through err_300 with the label of the missing value and
        ' returns 0.
        If datf1(0) < EPS Then 'チェック処理（節点間長さの入力）
            err_300("lc")
            Exit Function
        ElseIf datf1(1) < EPS Then
            err_300("klc/lc")
            Exit Function
        End If

        ' Box and pipe (dati(0) 4 and 5) skip the lb, klb/lb and moment checks because the lateral
        ' buckling part below runs only for snum <= 3.
        If dati(0) <> 4 And dati(0) <> 5 Then
            If datf1(2) < EPS Then 'チェック処理（補剛間長さの入力）
                err_300("lb")
                Exit Function
            ElseIf datf1(3) < EPS Then
                err_300("klb/lb")
                Exit Function
            ElseIf Math.Abs(datf1(4)) + Math.Abs(datf1(5)) < EPS Then
                err_300("限界時M")
                Exit Function
            End If
        End If

        ' BCP material codes (dati(4) 3 and 4) pass only when the section is a box and dati(5) is
        ' nonzero (cold-formed).
        If (snum <> NS_BOX Or dati(5) = 0) And dati(4) > 2 Then
            err_200("この断面にBCP材は使えません", 0)
            Exit Function
        End If
        ' snum 0 to 2 take the catalogue entry dati(1) through stl_shp, except dati(0) = 6, which
        ' copies user dimensions from datf2 into hp_ai. For all of them dati(1) = 0 means no
        ' member was chosen and sets flag 1.
        If snum <= 2 Then
            If dati(1) = 0 Then
                flag = 1
            ElseIf dati(0) <> 6 Then
                stl_shp(dati(1), wd, wdh)
            Else '補強
                For i = 0 To 4
                    wd(i) = datf2(i)
                Next
                hp_ai(wd, wdh)
            End If
        Else
            ' Built-up shapes read wd from datf2. NS_BH needs the first four dimensions and box
            ' and pipe the first two; a missing one sets flag 2.
            For i = 0 To 4 'サイズ確認
                wd(i) = datf2(i)
                If snum = NS_BH And i < 4 And wd(i) < EPS Then
                    flag = 2 'error
                ElseIf i < 2 And wd(i) < EPS Then
                    flag = 2 'error
                End If
            Next
            If flag = 0 Then
                Select Case snum '断面性能の計算
                    Case NS_BH
                        bh_ai(wd, wdh)
                    Case NS_BOX
                        ' For a box, the width wd(0) must exceed twice the thickness wd(2), and a
                        ' nonzero wd(3) must exceed wd(2). Each failure reports a numbered message
                        ' and returns 0.
                        If wd(0) < 2 * wd(2) + EPS Then
                            err_100(27, 0)
                            Exit Function
                        End If
                        If wd(3) > EPS And wd(3) < wd(2) + EPS Then
                            err_100(28, 0)
                            Exit Function
                        End If
                        bx_ai(wd, wdh)
                    Case NS_PIPE
                        ' For a pipe, the diameter wd(0) must exceed twice the wall thickness
                        ' wd(1).
                        If wd(0) < 2 * wd(1) + EPS Then
                            err_400("直径", "板厚")
                            Exit Function
                        End If
                        pi_ai(wd, wdh)
                End Select
            End If
        End If

        ' flag 1 means no catalogue member was chosen and flag 2 a missing dimension; both return
        ' 0 before any result is touched.
        If flag > 0 Then
            If flag = 1 Then
                err_200("部材を指定して下さい", 0)
            Else
                err_300("部材サイズ")
            End If
            Exit Function
        End If

        ' Results are cleared only here, after every input check has passed.
        For i = 0 To Rn 'データクリア
            resf(i) = 0
        Next
        For i = 0 To 14
            resi(i) = 0
        Next

        ' htb_stl is the strength group: 0, 1 and 2 for dati(4) 0, 1 and 2, while the BCP codes 3
        ' and 4 fall back to groups 0 and 1. It is also the mat column of the tables in col_151.
        If dati(4) < 3 Then 'JIS材料定義
            htb_stl = dati(4)
        ElseIf dati(4) = 3 Then
            htb_stl = 0
        Else
            htb_stl = 1
        End If

        ' fy drops by 20 (group 0) or 30 (group 1) when the governing plate is thicker than 40:
        ' wd(3) for H and BH, wd(2) for box, wd(1) for pipe. Group 2 is fixed at 440. Example:
        ' group 1 with a 45 thick box wall gives fy = 295.
        If htb_stl = 0 Then '基準強度
            fy = 235
            If snum <= 3 Then
                If wd(3) > 40 Then
                    fy = 215
                End If
            ElseIf snum = NS_BOX Then
                If wd(2) > 40 Then
                    fy = 215
                End If
            ElseIf snum = NS_PIPE Then
                If wd(1) > 40 Then
                    fy = 215
                End If
            End If
        ElseIf htb_stl = 1 Then
            fy = 325
            If snum <= 3 Then
                If wd(3) > 40 Then
                    fy = 295
                End If
            ElseIf snum = NS_BOX Then
                If wd(2) > 40 Then
                    fy = 295
                End If
            ElseIf snum = NS_PIPE Then
                If wd(1) > 40 Then
                    fy = 295
                End If
            End If
        Else
            fy = 440
        End If

        ' Nv is the axial capacity term. ramdaNY is the total axial force datf1(6) + datf1(7)
        ' divided by Nv, which col_151 uses to size the web depth.
        Nv = 0.1 * wdh(0) * fy

        ramdaNY = (datf1(6) + datf1(7)) / Nv
        ' col_151 returns the width-thickness result as resi(0) and writes b/t, d/t, √fy and the
        ' combined ratio into resf(0) to resf(3). For box and pipe only resf(0) and resf(2) get
        ' nonzero values.
        resi(0) = col_151(snum, wd, fy, htb_stl, dati(2), dati(5), ramdaNY, resf(0), resf(1), resf(2), resf(3))

        ' These stay zero for box and pipe sections, so resf(4) to resf(11) hold zeros for them.
        Cb = 0
        lb = 0
        alpb = 0
        sk1 = 0
        sk2 = 0
        myb = 0
        Iw = 0
        mb = 0

        If snum <= 3 Then '柱脚
            ' When lc exceeds lb by more than 0.1, the moment is taken as linear along lc, and sk2
            ' is its value at distance lb from the end carrying the larger moment sk1. Otherwise
            ' both end moments are used directly, the larger in magnitude first.
            If datf1(0) - datf1(2) > 0.1 Then
                sk = (datf1(4) - datf1(5)) / datf1(0)
                ckv = datf1(5)
                If Math.Abs(datf1(5)) > Math.Abs(datf1(4)) Then
                    sk1 = datf1(5)
                    sk2 = sk * datf1(2) + ckv
                Else
                    sk1 = datf1(4)
                    sk2 = sk * (datf1(0) - datf1(2)) + ckv
                End If
            Else
                If Math.Abs(datf1(5)) > Math.Abs(datf1(4)) Then
                    sk1 = datf1(5)
                    sk2 = datf1(4)
                Else
                    sk1 = datf1(4)
                    sk2 = datf1(5)
                End If
            End If
            ' sk = -sk2/sk1 is the moment ratio that drives alpb and Cb. Example: end moments 100
            ' and -50 with lc ≤ lb + 0.1 give sk = 0.5, alpb = 0.75 and Cb = 2.35, capped to 2.3.
            ' With +50 instead, sk = -0.5, alpb = 0.45 and Cb = 1.3.
            sk = -sk2 / sk1
            If sk > 1 Then
                sk = 1 / sk
            End If
            alpb = 0.6 + 0.3 * sk
            Cb = 1.75 + 1.05 * sk + 0.3 * sk * sk
            If Cb > 2.3 Then
                Cb = 2.3
            End If

            ' bd and l are lb and klb·lb scaled by 1000, the lengths used in the Iw terms.
            bd = 1000 * datf1(2)
            l = datf1(3) * bd

            ' sh_zp returns mv, so myb = fy·mv/1000 is the full moment reported as Mp in the print
            ' and XML.
            sh_zp(wd, mv)

            myb = fy * mv / 1000

            stl_nejiri(0, wd, wdh, Zy, ix, iy)

            ' Iw combines the two section terms from stl_nejiri with the length l and bd, scales
            ' by Cb and gives the elastic moment written as Me. lb = √(myb/Iw) is then the
            ' slenderness λb.
            Iw = 97.4091F * Zy * ix / (l * l * l * l)
            Iw = Iw + 9.869605F * Zy * iy / (bd * bd)
            Iw = Cb * Math.Sqrt(Iw) * 0.000001

            lb = Math.Sqrt(myb / Iw)
            ' Below alpb the full moment is kept; between alpb and eramdab it falls linearly to
            ' 0.6·myb; above that it is myb/λb². resi(2) records the range (0, 1, 2) for the
            ' printed note. Example: alpb = 0.75 and λb = 1.0 give mb ≈ (1 - 0.4·0.25/0.541)·myb ≈
            ' 0.815·myb.
            If lb < alpb Then
                mb = myb
            ElseIf lb < eramdab Then
                mb = (1 - 0.4 * (lb - alpb) / (eramdab - alpb)) * myb
                resi(2) = 1
            Else
                mb = myb / (lb * lb)
                resi(2) = 2
            End If
        End If

        ' bd is reused for klc·lc·100, the length of the axial check. ec4 is the elastic value
        ' written as Ne in the XML, and ec and alpk are the same slenderness √(Nv/ec4).
        bd = datf1(1) * datf1(0) * 100
        ec4 = 202326.9014828493 * wdh(1) / (bd * bd)
        ec = Math.Sqrt(Nv / ec4)

        '限界細長比（ランクB＆Ｃ用）
        alpk = Math.Sqrt(Nv / ec4)
        ' Nc follows the same three-range pattern with pramdac and eramdac, and resi(3) records
        ' the range. Example: alpk = 0.7 gives Nc = (1 - 0.5·0.55/1.141)·Nv ≈ 0.759·Nv; at alpk =
        ' 1.291 both formulas give 0.5·Nv.
        If alpk < pramdac Then
            Nc = Nv
        ElseIf alpk < eramdac Then
            Nc = (1 - 0.5 * (alpk - pramdac) / (eramdac - pramdac)) * Nv
            resi(3) = 1
        Else
            Nc = (1 / (1.2 * alpk * alpk)) * Nv
            resi(3) = 2
        End If

        ' Pass flags, each 1 when its condition holds: resi(4) for ny < 0.75, resi(6) for ny·λc² <
        ' 0.25 and resi(7) for N/Nc < 1.
        If ramdaNY < 0.75 Then
            resi(4) = 1
        End If
        If ramdaNY * ec * ec < 0.25 Then
            resi(6) = 1
        End If
        If (datf1(6) + datf1(7)) / Nc < 1 Then
            resi(7) = 1
        End If

        ' resi(5) tests λb < 0.75·pλb and resi(8) tests λb < pλb. Box and pipe have no lateral
        ' buckling check, so both are set to 1 for them.
        If snum <= 3 Then
            If lb < 0.75 * alpb Then
                resi(5) = 1
            End If
            If lb < alpb Then
                resi(8) = 1
            End If
        Else
            resi(5) = 1
            resi(8) = 1
        End If

        ' dati(3) selects the class KUBUN2(dati(3)). Class 0 needs resi(4), resi(5) and resi(6)
        ' all 1, class 1 needs resi(7) and resi(8), and any other value needs only resi(7).
        ' resi(1) is the overall pass.
        If dati(3) = 0 Then
            If resi(4) + resi(5) + resi(6) = 3 Then
                resi(1) = 1
            End If
        ElseIf dati(3) = 1 Then
            If resi(7) + resi(8) = 2 Then
                resi(1) = 1
            End If
        Else
            If resi(7) = 1 Then
                resi(1) = 1
            End If
        End If

        ' resf slots 4 to 19 are read by position in col_n_dsp, col_n_181 and col_n_191, so moving
        ' a value means changing all three.
        resf(4) = sk1
        resf(5) = sk2
        resf(6) = Cb
        resf(7) = lb
        resf(8) = alpb
        resf(9) = myb
        resf(10) = Iw
        resf(11) = mb
        resf(12) = Nv
        resf(13) = ramdaNY
        resf(14) = ec4
        resf(15) = ec
        resf(16) = alpk
        resf(17) = Nc

        ' resf(18) and resf(19) are the ratios compared with 0.25 and 1.0 in the display and
        ' print, stored so those need no recalculation.
        resf(18) = ramdaNY * ec * ec
        resf(19) = (datf1(6) + datf1(7)) / Nc

        ' Only strength groups 0 and 1 get resf(22) and its s value resf(21). For group 2 both
        ' stay 0, and display, print and XML skip them through their resf(22) > 0.001 test.
        If htb_stl < 2 Then

            ' D is the web depth, chosen by the same rule as in col_151 but with the fixed ratio
            ' wo instead of the actual axial ratio.
            If snum <= NS_BH Then
                wl = wd(1) * wd(3)
                ww = wd(2) * (wd(0) - 2 * wd(3))
                If ww / (2 * wl + ww) < wo Then
                    D = wd(0) - 2 * wd(3)
                Else
                    D = (2 * wo * wl + (1 + wo) * ww) / (2 * wd(2))
                End If

                ' Ey uses the flange ratio resf(0) and B the web ratio tw/D. Their reciprocals
                ' enter lamday, whose constants and the bdv and lbv factors depend on the strength
                ' group.
                Ey = 205000 / fy / (resf(0) * resf(0))

                B = 205000 / fy * (wd(2) / D) * (wd(2) / D)

                If htb_stl = 0 Then
                    lamday = 0.4896 / Ey + 0.046 / B + 0.7606
                    bdv = 50
                    lbv = 12
                Else
                    lamday = 0.2868 / Ey + 0.0588 / B + 0.773
                    bdv = 60
                    lbv = 10
                End If
                ' talamday = 1/lamday is stored as s in resf(21), and resf(22) is computed from
                ' it.
                talamday = 1 / lamday
                resf(22) = (talamday - 1) / (2 * (1 - wo) * (talamday - wo)) * _
                                                    (bdv * (talamday - 1) + 2 * lbv)
                ' Ey, B and D go to resf(23) to resf(25), and for box and pipe B to resf(24), so
                ' that the ratios in resf(18) and resf(19) stay for the display and the print.
                resf(23) = Ey
                resf(24) = B
                resf(25) = D
                resf(21) = talamday
            Else
                ' For a box, B comes from the plate ratio resf(0) scaled by 3(1 - wo)/(2 - wo).
                ' dati(5) = 0 and nonzero select separate formulas for lamday and resf(22).
                If snum = NS_BOX Then
                    B = 3 * ((1 - wo) / (2 - wo)) / resf(0)
                    B = 205000 / fy * B * B
                    If dati(5) = 0 Then
                        lamday = 0.71 + 0.167 / B
                        talamday = 1 / lamday
                        lbv = talamday - 0.3
                        lbv = (talamday - 1) / (lbv * lbv)
                        resf(22) = 1.27 * (15 * (talamday - 1) * (2 * talamday + 0.1) + 4 * (talamday + 0.4)) * lbv

                    Else
                        lamday = 0.778 + 0.13 / B
                        talamday = 1 / lamday
                        lbv = (talamday - 1) / (talamday - 0.3)
                        resf(22) = 51.35 * (2 * talamday + 0.1) * lbv * lbv
                    End If
                    resf(24) = B
                    resf(21) = talamday
                Else
                    ' For a pipe, B is 205000/fy over the diameter ratio resf(0), with a single
                    ' formula for both.
                    B = 205000 / fy / resf(0)
                    lamday = 0.777 + 1.18 / B
                    talamday = 1 / lamday
                    lbv = (talamday - 1) / (talamday - 0.3)
                    resf(22) = 44.07 * (2 * talamday + 0.1) * lbv * lbv
                    resf(24) = B
                    resf(21) = talamday
                End If
            End If
        End If

        ' Success is returned only after all result slots are written.
        col_n_150 = 1

    End Function

    ''' <summary>
    ''' 幅厚比判定処理
    ''' </summary>
    ''' <param name="ns">断面形状</param>
    ''' <param name="sp">断面形状寸法</param>
    ''' <param name="fy">基準強度</param>
    ''' <param name="mat">鉄骨材料</param>
    ''' <param name="kubun">幅厚比区分</param>
    ''' <param name="reikan">冷間成型材</param>
    ''' <param name="ny">軸力比</param>
    ''' <param name="btf">幅厚比</param>
    ''' <param name="dtw">幅厚比</param>
    ''' <param name="rfy">基準強度平方根</param>
    ''' <param name="res">判定値</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function col_151(ByVal ns As Integer, _
                                ByVal sp() As Single, _
                                ByVal fy As Single, _
                                ByVal mat As Integer, _
                                ByVal kubun As Integer, _
                                ByVal reikan As Integer, _
                                ByVal ny As Single, _
                                ByRef btf As Single, _
                                ByRef dtw As Single, _
                                ByRef rfy As Single, _
                                ByRef res As Single) As Integer

        ' Returns 1 when the section meets class kubun (0 to 3, as in KUBUN1) and 0 otherwise.
        ' btf, dtw, rfy and res come back ByRef and are zero unless set below. mat selects the
        ' column of the H tables and must be 0 to 2.
        Dim k As Single
        Dim ety As Integer(,) = New Integer(2, 2) {}
        Dim eyv As Integer(,) = New Integer(2, 2) {}
        Dim wl As Single
        Dim D As Single

        col_151 = 0
        btf = 0
        dtw = 0

        res = 0
        rfy = Math.Sqrt(fy)

        ' For H and BH, ety holds flange limits and eyv web limits, with row kubun and column mat;
        ' class 3 does not use them.
        If ns <= 3 Then 'H形及びＢＨ形

            ety(0, 0) = 220 : ety(0, 1) = 260 : ety(0, 2) = 270
            ety(1, 0) = 270 : ety(1, 1) = 330 : ety(1, 2) = 370
            ety(2, 0) = 320 : ety(2, 1) = 400 : ety(2, 2) = 490

            eyv(0, 0) = 700 : eyv(0, 1) = 620 : eyv(0, 2) = 440
            eyv(1, 0) = 860 : eyv(1, 1) = 760 : eyv(1, 2) = 600
            eyv(2, 0) = 1030 : eyv(2, 1) = 930 : eyv(2, 2) = 800

            ' wl is the flange area and k the web area. D is the clear web depth when the web's
            ' share of area is below ny < 1. Otherwise the formula gives half the clear depth at
            ' ny = 0 and reaches the full clear depth exactly when ny equals that share.
            wl = sp(1) * sp(3)
            k = (sp(0) - 2 * sp(3)) * sp(2)
            If k / (2 * wl + k) < ny And ny < 1 Then
                D = sp(0) - 2 * sp(3)
            Else
                D = (2 * ny * wl + (1 + ny) * k) / (2 * sp(2))
            End If

            ' btf is half the flange width over flange thickness. dtw is capped at 700/√fy for
            ' classes 0 and 1 and at 730/√fy for class 2.
            btf = 0.5 * sp(1) / sp(3)
            dtw = D / sp(2)
            If kubun < 2 Then
                If dtw > 700 / rfy Then
                    dtw = 700 / rfy
                End If
            ElseIf kubun = 2 Then
                If dtw > 730 / rfy Then
                    dtw = 730 / rfy
                End If
            End If
            If kubun < 3 Then
                ' Combined check: (btf/limit)² + (dtw/limit)² must stay below 1. Example: fy =
                ' 235, class 0, mat 0, btf = 9 and dtw = 30 give 81/205.96 + 900/2085.1 ≈ 0.393 +
                ' 0.432 = 0.825, a pass.
                res = btf * btf / ((ety(kubun, mat)) * (ety(kubun, mat)) / fy)
                res = res + dtw * dtw / ((eyv(kubun, mat) * eyv(kubun, mat)) / fy)
                If res < 1 Then
                    col_151 = 1
                End If
            Else
                ' Class 3 needs both ratios strictly inside bands that start at the class-2
                ' limits; a value exactly on a bound fails.
                If 170 / rfy < btf And btf < 370 / rfy Then
                    If 730 / rfy < dtw And dtw < 1570 / rfy Then
                        col_151 = 1
                    End If
                End If
            End If
            Exit Function

        End If

        ' A box uses the larger outer side over thickness sp(2); a pipe uses the diameter sp(0)
        ' over thickness sp(1).
        If ns = NS_BOX Then '箱型
            If sp(0) > sp(1) Then
                btf = sp(0) / sp(2)
            Else
                btf = sp(1) / sp(2)
            End If
        Else
            btf = sp(0) / sp(1)
        End If

        If ns <> NS_BOX Then
            ' Pipe limits are fixed at 36, 54 and, for every other class, 90, and are not scaled
            ' by √fy.
            If kubun = 0 Then
                k = 36
            ElseIf kubun = 1 Then
                k = 54
            Else
                k = 90
            End If
            If btf < k Then
                col_151 = 1
            End If
        Else
            ' Hot-formed box limits are 500, 600 and 730 over √fy, with class 3 a band from 730 to
            ' 830 over √fy. Example: fy = 235 gives 500/15.33 ≈ 32.6, so B/t = 30 passes class 0.
            ' Cold-formed boxes use the fixed limits 24, 28 and 36.
            If reikan = 0 Then
                If kubun < 3 Then
                    If kubun = 0 Then
                        k = 500
                    ElseIf kubun = 1 Then
                        k = 600
                    Else
                        k = 730
                    End If
                    If btf < k / rfy Then
                        col_151 = 1
                    End If
                Else
                    If 730 / rfy < btf And btf < 830 / rfy Then
                        col_151 = 1
                    End If
                End If
            Else
                If kubun = 0 Then
                    k = 24
                ElseIf kubun = 1 Then
                    k = 28
                Else
                    k = 36
                End If
                If btf < k Then
                    col_151 = 1
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' データをメモリーファイルに格納します
    ''' </summary>
    ''' <param name="datf1">データ配列実数部</param>
    ''' <param name="datf2">データ配列実数部</param>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="title">データタイトル</param>
    ''' <param name="n">データ格納位置</param>
    ''' <returns>戻り値　0：エラーあり</returns>
    ''' <remarks></remarks>
    Public Function col_n_170(ByVal datf1() As Single, _
                          ByVal datf2() As Single, _
                          ByVal dati() As Integer, _
                          ByVal resf() As Single, _
                          ByVal resi() As Integer, _
                          ByVal title As String, _
                          ByVal n As Integer, _
                          Optional ByVal flag As Integer = 0) As Integer

        Dim i As Integer
        Dim j As Short

        ' With the default flag 0 the entry is analysed first, and nothing is written if col_n_150
        ' returns 0. col_n_200 passes 1 to store imported data as read.
        col_n_170 = 0

        If flag = 0 Then
            If 0 = col_n_150(datf1, datf2, dati, resf, resi) Then
                Exit Function
            End If
        End If

        ' File number 1 is opened and closed within this call. title_fil is given the 1-based
        ' record start (n - 1) * datsize + 1, and the FilePut calls below have no position, so
        ' they continue from there and their order is the record layout.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FilePut(1, datf1(i))
        Next

        For i = 0 To 7
            FilePut(1, datf2(i))
        Next

        For i = 0 To Sn
            ' dati and resi are stored as 2-byte Short. Assigning a value outside the Short range
            ' to j raises an overflow error.
            j = dati(i)
            FilePut(1, j)
        Next

        For i = 0 To Rn
            FilePut(1, resf(i))
        Next

        For i = 0 To 14
            j = resi(i)
            FilePut(1, j)
        Next

        FileClose(1)

        col_n_170 = 1

    End Function

    ''' <summary>
    ''' メモリーファイルからデータを参照します
    ''' </summary>
    ''' <param name="datf1">データ配列実数部</param>
    ''' <param name="datf2">データ配列実数部</param>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="title">データタイトル</param>
    ''' <param name="n">データ格納位置</param>
    ''' <returns>戻り値　0：データなし</returns>
    ''' <remarks></remarks>
    Public Function col_n_ref(ByRef datf1() As Single, _
                        ByRef datf2() As Single, _
                        ByRef dati() As Integer, _
                        ByRef resf() As Single, _
                        ByRef resi() As Integer, _
                        ByRef title As String, _
                        ByVal n As Integer) As Integer

        Dim i As Integer
        Dim j As Short

        ' Reads record n with the same field order and types that col_n_170 writes. The caller's
        ' arrays need at least Dn, 7, Sn, Rn and Rin as upper bounds. It returns 1 whenever the
        ' reads finish, which col_n_180 and col_n_190 take as a present record.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FileGet(1, datf1(i))
        Next

        For i = 0 To 7
            FileGet(1, datf2(i))
        Next

        For i = 0 To Sn
            FileGet(1, j)
            dati(i) = j
        Next

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next

        For i = 0 To Rin
            FileGet(1, j)
            resi(i) = j
        Next

        FileClose(1)

        col_n_ref = 1

    End Function

    ''' <summary>
    ''' 判定結果を画面表示用の文字列に変換します
    ''' </summary>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="dsp_flag">強調表示フラグ</param>
    ''' <param name="max_dsp">表示項目数</param>
    Public Sub col_n_dsp(ByVal dati() As Integer, _
                            ByVal resf() As Single, _
                            ByVal resi() As Integer, _
                            ByRef dsp_flag() As Integer, _
                            ByVal max_dsp As Integer)

        Dim i As Integer
        Dim hflg As Integer
        Dim s1 As String

        ' dsp_flag must have at least max_dsp + 1 slots; a flag of 1 marks a string to emphasise.
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        ' A b/t below 0.1 means the entry was never analysed, for example one imported by
        ' col_n_200 with all-zero results. Such an entry shows all strings blank.
        If resf(0) < 0.1 Then
            Exit Sub
        End If

        ' hflg is 0 for box and pipe, which have no flange or web ratios and no lateral buckling
        ' values.
        If dati(0) = 4 Or dati(0) = 5 Then
            hflg = 0
        Else
            hflg = 1
        End If

        m_dsp(0) = Format(resf(0), "###0.0")
        If hflg = 1 Then
            m_dsp(1) = Format(resf(1), "###0.0")
            If dati(2) < 3 Then
                m_dsp(2) = Format(resf(3), "###0.00")
                If resf(3) < 1 Then
                    m_dsp(2) = m_dsp(2) + " < 1.0"
                Else
                    m_dsp(2) = m_dsp(2) + " > 1.0"
                End If
            End If
        End If

        ' A failed width-thickness class flags both the class line and the ratio line.
        m_dsp(3) = "→ 区分 " + KUBUN1(dati(2))
        If resi(0) = 1 Then
            m_dsp(3) = m_dsp(3) + " に適合する"
        Else
            m_dsp(3) = m_dsp(3) + " に適合しない"
            dsp_flag(3) = 1
            dsp_flag(2) = 1
        End If

        m_dsp(6) = Format(resf(13), "###0.000")
        m_dsp(7) = Format(resf(15), "###0.000")
        ' Class 0 shows the three limit tests. Classes 1 and 2 show N/Nc, and only class 1 adds
        ' the λb test in slot 8.
        If dati(3) = 0 Then
            If resi(4) = 1 Then
                m_dsp(8) = "ny < 0.75"
            Else
                m_dsp(8) = "ny > 0.75"
                dsp_flag(8) = 1
            End If
            If hflg = 1 Then
                m_dsp(4) = Format(resf(7), "###0.000")
                m_dsp(5) = Format(resf(8), "###0.000")
                If resi(5) = 1 Then
                    m_dsp(9) = "λb < 0.75･pλb"
                Else
                    m_dsp(9) = "λb > 0.75･pλb"
                    dsp_flag(9) = 1
                End If
            End If
            s1 = "ny･fλc･fλc = " + Format(resf(18), "###0.000")
            If resi(6) = 1 Then
                m_dsp(10) = s1 + " < 0.25"
            Else
                m_dsp(10) = s1 + " > 0.25"
                dsp_flag(10) = 1
            End If
        Else
            s1 = "N/fNc = " + Format(resf(19), "###0.000")
            If resi(7) = 1 Then
                m_dsp(10) = s1 + " < 1.0"
            Else
                m_dsp(10) = s1 + " > 1.0"
                dsp_flag(10) = 1
            End If
            If hflg = 1 And dati(3) = 1 Then
                If resi(8) = 1 Then
                    m_dsp(8) = "λb < pλb"
                Else
                    m_dsp(8) = "λb > pλb"
                    dsp_flag(8) = 1
                End If
            End If
        End If

        m_dsp(11) = "→ 区分 " + KUBUN2(dati(3))
        If resi(1) = 1 Then
            m_dsp(11) = m_dsp(11) + " に適合する"
        Else
            m_dsp(11) = m_dsp(11) + " に適合しない"
            dsp_flag(11) = 1
        End If

        m_dsp(12) = Format(resf(17), "#######0")
        m_dsp(13) = Format(resf(12), "#######0")
        If hflg = 1 Then
            m_dsp(14) = Format(resf(11), "#######0")
            m_dsp(15) = Format(resf(9), "#######0")
        End If

        ' resf(22) is nonzero only for strength groups 0 and 1, so other entries leave slots 16
        ' and 17 blank.
        If resf(22) > 0.001 Then
            m_dsp(16) = Format(resf(22), "###0.00")
            m_dsp(17) = Format(resf(21), "###0.00")
        End If

    End Sub

    ''' <summary>
    ''' データ初期化処理を行います
    ''' </summary>
    ''' <param name="datf1">データ配列実数部</param>
    ''' <param name="datf2">データ配列実数部</param>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="title">データタイトル</param>
    ''' <remarks></remarks>
    Public Sub col_n_init(ByRef datf1() As Single, _
                            ByRef datf2() As Single, _
                            ByRef dati() As Integer, _
                            ByRef resf() As Single, _
                            ByRef resi() As Integer, _
                            ByRef title As String)

        Dim i As Integer

        For i = 0 To Dn
            datf1(i) = 0
        Next
        ' The defaults klc/lc = 1 and klb/lb = 0.75 already pass the ratio checks in col_n_150,
        ' leaving only lengths, moments and section for the user.
        datf1(1) = 1
        datf1(3) = 0.75

        For i = 0 To 7
            datf2(i) = 0
        Next

        For i = 0 To Sn
            dati(i) = 0
        Next

        For i = 0 To Rn
            resf(i) = 0
        Next

        For i = 0 To 14
            resi(i) = 0
        Next

        title = ""

    End Sub


    ''' <summary>
    ''' H形及びBH形の補強以外の部材があるかチェックし、補強にします
    ''' </summary>
    Public Sub shape_check()

        Dim cnt As Integer
        Dim cnt2 As Integer
        Dim i As Integer
        Dim j As Integer
        Dim pos As Integer
        Dim l1 As Short
        Dim l2 As Short

        cnt = 0

        ' Every stored record is scanned in place, with dati(0) and dati(1) read as Short at byte
        ' 51 + 92 into the record.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)

        For i = 1 To counter
            cnt2 = 0 'データ数カウント
            pos = (i - 1) * datsize + 1
            pos += 51 + 92
            FileGet(1, l1, pos)
            FileGet(1, l2)
            ' A record with dati(0) = 6 whose catalogue number dati(1) exceeds h_pat is rewritten.
            ' With h_pat = 0 it becomes shape 2 with member 73; otherwise its member number
            ' becomes h_pat. Only changed records are written back, and err_100(52) reports once
            ' if any were.
            If l1 = 6 And l2 > h_pat Then
                cnt2 = cnt2 + 1
                For j = 0 To 2
                    If h_pat = 0 Then
                        l1 = 2
                        l2 = 73
                    Else
                        l2 = h_pat
                    End If
                Next
            End If

            If cnt2 > 0 Then
                FilePut(1, l1, pos)
                FilePut(1, l2)
            End If

            cnt += cnt2
        Next

        FileClose(1)

        If cnt > 0 Then
            err_100(52, 0)
        End If

    End Sub

    ''' <summary>
    ''' データ一覧表を印刷します
    ''' </summary>
    ''' <returns>ページ数</returns>
    ''' <remarks></remarks>
    Public Function col_n_180(ByVal g As Graphics) As Integer

        'データを入力する配列
        Dim datf1(Dn) As Single
        Dim datf2(7) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Single
        Dim resi(Rin) As Integer
        Dim l8 As Integer
        Dim l5 As Integer

        ' Draws one page starting at record pr_data_count. Returns the record that starts the next
        ' page, or 0 when the list is finished or a record could not be read.
        l8 = pr_page_count
        l5 = pr_data_count  '開始データ位置
        'ページ設定（全レイアウトに対してのデフォルトページ作成)
        cur_x = origin_x : cur_y = origin_y    '原点再設定　印刷時のリセット
        pr_page(g, l8)
        'タイトル枠印刷
        If l8 = 1 Then
            pr_caption_print(g)
        End If

        Dim l6 As Integer = 0
        Dim l4 As Integer = 0

        '一覧表印刷ループ
        Dim lcnt As Integer
        Dim scnt As Integer
        Dim onff As Integer
        Dim title As String
        ' With pr_some_data = 1 only records with onoff = 1 are printed. scnt then becomes the
        ' last selected index, so the page-full test knows whether more records follow.
        If pr_some_data = 0 Then
            scnt = counter
        Else
            scnt = 0
            For lcnt = 1 To counter
                If onoff(lcnt) = 1 Then scnt = lcnt
            Next lcnt
        End If
        For lcnt = l5 To scnt
            onff = 1
            If pr_some_data = 1 Then
                onff = onoff(lcnt)
            End If
            If onff <> 0 Then
                If col_n_ref(datf1, datf2, dati, resf, resi, title, lcnt) > 0 Then
                    col_n_181(g, datf1, datf2, dati, resf, resi, title)
                    l4 = l4 + 1
                    ' l4 counts rows in the current column and l6 is the column (0 or 1). When
                    ' pr_yn rows are full and records remain, a one-column layout or a full second
                    ' column ends the page; otherwise printing moves to column 1. Example: pr_xn =
                    ' 2, pr_yn = 3 and 10 records put 1–3 in column 0 and 4–6 in column 1, then
                    ' return 7.
                    If lcnt < scnt And l4 = pr_yn Then
                        l4 = 0
                        If pr_xn = 1 Or l6 = 1 Then
                            col_n_180 = lcnt + 1 : Exit Function
                        End If
                        l6 = 1
                    End If
                    ' pr_set_info receives the updated column and row after each record so the
                    ' next box is placed there.
                    pr_set_info(l6, l4)

                Else    'エラーの場合
                    col_n_180 = 0
                    Exit Function
                End If
            End If
        Next lcnt

        col_n_180 = 0

    End Function

    ''' <summary>
    ''' データを１行出力します
    ''' </summary>
    ''' <param name="datf1">データ配列実数部</param>
    ''' <param name="datf2">データ配列実数部</param>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="title">データタイトル</param>
    Public Sub col_n_181(ByVal g As Graphics, _
                            ByVal datf1() As Single, _
                            ByVal datf2() As Single, _
                            ByVal dati() As Integer, _
                            ByVal resf() As Single, _
                            ByVal resi() As Integer, _
                            ByVal title As String)

        Dim i As Integer
        Dim wd() As Single = New Single(7) {}
        Dim wdh() As Single = New Single(7) {}
        Dim s(5) As String
        Dim s1 As String
        Dim myFont As Font = New Font(pr_font_name, pr_font_size1)
        Dim kl As Integer
        Dim stl As Integer
        Dim hext As Integer
        Dim csy As Single

        '拡大縮小ルーチン用変数リセット
        pr_scale_x = 1.0 : pr_scale_y = 1.0
        'タイトル出力
        pr_title_print(g, title, 0)
        ' csy below is the line counter inside this box; every line adds 1 before printing.
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        '以下に表示したい文字列を作成してください。
        csy = 0 : hext = 0
        ' stl follows the same mapping as DATA_TO_SNUM. hext is 0 for H types, 1 for box and 2 for
        ' pipe.
        If dati(0) = 0 Then
            stl = 0
        ElseIf dati(0) = 1 Then
            stl = 1
        ElseIf dati(0) = 2 Then
            stl = 2
        ElseIf dati(0) = 3 Then
            stl = 3
        ElseIf dati(0) = 4 Then
            stl = NS_BOX
            hext = 1
        ElseIf dati(0) = 5 Then
            stl = NS_PIPE
            hext = 2
        ElseIf dati(0) = 6 Then
            stl = 15
        End If
        ' Rolled shapes copy their catalogue dimensions into datf2(4) to datf2(7) for prn_stl. A
        ' ByVal array still refers to the caller's array, so the caller's datf2 changes too.
        If dati(0) < 3 Then
            Call stl_shp(dati(1), wd, wdh)
            For i = 0 To 3
                datf2(4 + i) = wd(i)
            Next
        End If

        ' kl maps dati(4) 0 to 4 onto codes 1, 3, 5, 6 and 7 for prn_stl; col_n_201 reverses this
        ' mapping.
        If dati(4) = 0 Then
            kl = 1
        ElseIf dati(4) = 1 Then
            kl = 3
        ElseIf dati(4) = 2 Then
            kl = 5
        ElseIf dati(4) = 3 Then
            kl = 6
        Else
            kl = 7
        End If

        prn_stl(stl, datf2, kl, s1)

        If hext = 1 Then
            If dati(5) = 1 Then
                s1 = s1 + " (冷間成形材)"
            Else
                s1 = s1 + " (熱間成形または溶接集成材)"
            End If
        End If
        csy = csy + 1
        pr_print1(g, myFont, csy, 2, "部材: " + Trim(s1))

        s(0) = "節点間長さ lc = " + Format(datf1(0), "##0.00") + "m"
        s(1) = ", 曲げ座屈長さ klc = " + Format(datf1(1), "##0.00") + "･lc"
        s(2) = ", 軸力 N = " + Format(datf1(6) + datf1(7), "########0") + "kN"
        csy = csy + 1
        pr_print1(g, myFont, csy, 2, s(0) + s(1) + s(2))

        ' csy advances even when the lb line is not printed, so box and pipe leave that line blank
        ' and later lines keep their positions.
        csy = csy + 1
        If hext = 0 Then
            s(0) = "補剛間長さ lb = " + Format(datf1(2), "##0.00") + "m"
            s(1) = ", 横座屈長さ klb = " + Format(datf1(3), "##0.00") + "･lb"
            pr_print1(g, myFont, csy, 2, s(0) + s(1))
        End If

        csy = csy + 1
        pr_print1(g, myFont, csy, 2, "板要素の幅厚比区分の検証")
        s(1) = ""
        If hext = 0 Then
            s(0) = "b/tf = " + Format(resf(0), "###0.0")
            s(0) = s(0) + ", d/tw = " + Format(resf(1), "###0.0")
            If dati(2) < 3 Then
                s(1) = ", 判定値 " + Format(resf(3), "###0.00")
                If resf(3) < 1 Then
                    s(1) = s(1) + " < 1.0"
                Else
                    s(1) = s(1) + " > 1.0"
                End If
            End If
        Else
            If hext = 1 Then
                s(0) = "B/t = " + Format(resf(0), "###0.0")
            Else
                s(0) = "D/t = " + Format(resf(0), "###0.0")
            End If
        End If
        s(2) = " → 区分 " + KUBUN1(dati(2))
        If resi(0) = 1 Then
            s(2) = s(2) + " に適合する"
        Else
            s(2) = s(2) + " に適合しない"
        End If
        csy = csy + 1
        pr_print1(g, myFont, csy, 2, s(0) + s(1) + s(2))

        csy = csy + 1
        pr_print1(g, myFont, csy, 2, "軸力比と細長比区分の検証")
        s(0) = "ny = " + Format(resf(13), "###0.000")
        s(1) = ", fλc = " + Format(resf(15), "###0.000")
        s(2) = ", fNc = " + Format(resf(17), "#######0")
        If hext = 0 Then
            s(3) = ", λb = " + Format(resf(7), "###0.000")
            s(4) = ", pλb = " + Format(resf(8), "###0.000")
        Else
            s(3) = ""
            s(4) = ""
        End If
        csy = csy + 1
        pr_print1(g, myFont, csy, 2, s(0) + s(1) + s(2) + s(3) + s(4))

        s(1) = "" : s(2) = ""
        ' Class 0 prints the three limit tests, class 1 prints N/fNc and the λb test, and any
        ' other class prints only N/fNc.
        If dati(3) = 0 Then
            If resi(4) = 1 Then
                s(0) = "ny < 0.75"
            Else
                s(0) = "ny > 0.75"
            End If
            If hext = 0 Then
                If resi(5) = 1 Then
                    s(1) = ", λb < 0.75･pλb"
                Else
                    s(1) = ", λb > 0.75pλb"
                End If
            End If
            s1 = ", ny･fλc･fλc = " + Format(resf(18), "###0.000")
            If resi(6) = 1 Then
                s(2) = s1 + " < 0.25"
            Else
                s(2) = s1 + " > 0.25"
            End If
        ElseIf dati(3) = 1 Then
            s1 = "N/fNc = " + Format(resf(19), "###0.000")
            If resi(7) = 1 Then
                s(0) = s1 + " < 1.0"
            Else
                s(0) = s1 + " > 1.0"
            End If
            If hext = 0 Then
                If resi(8) = 1 Then
                    s(1) = ", λb < pλb"
                Else
                    s(1) = ", λb > pλb"
                End If
            End If
        Else
            s1 = "N/fNc = " + Format(resf(19), "###0.000")
            If resi(7) = 1 Then
                s(0) = s1 + " < 1.0"
            Else
                s(0) = s1 + " > 1.0"
            End If
        End If
        csy = csy + 1
        pr_print1(g, myFont, csy, 2, s(0) + s(1) + s(2))

        s(0) = " → 区分 " + KUBUN2(dati(3))
        If resi(1) = 1 Then
            s(0) = s(0) + " に適合する"
        Else
            s(0) = s(0) + " に適合しない"
        End If
        csy = csy + 1
        pr_print1(g, myFont, csy, 2, s(0))

        s(0) = "曲げ座屈限界の公称耐力 Nc = " + Format(resf(17), "######0") + "kN"
        s(1) = " ( Ny = " + Format(resf(12), "######0")
        ' resi(3) is the λc range chosen in col_n_150 (0, 1, 2); resi(2) below is the λb range.
        If resi(3) = 0 Then
            s(1) = s(1) + ", λc < pλc )"
        ElseIf resi(3) = 1 Then
            s(1) = s(1) + ", pλc < λc < eλc )"
        Else
            s(1) = s(1) + ", λc > eλc )"
        End If
        csy = csy + 1
        pr_print1(g, myFont, csy, 2, s(0) + s(1))

        If hext = 0 Then
            s(0) = "横座屈限界の公称耐力 Mc = " + Format(resf(11), "######0") + "kN･m"
            s(1) = " ( Mp = " + Format(resf(9), "######0")
            If resi(2) = 0 Then
                s(1) = s(1) + ", λb < pλb )"
            ElseIf resi(2) = 1 Then
                s(1) = s(1) + ", pλb < λb < eλb )"
            Else
                s(1) = s(1) + ", λb > eλb )"
            End If
            csy = csy + 1
            pr_print1(g, myFont, csy, 2, s(0) + s(1))
        End If

        If resf(22) > 0.001 Then
            s(0) = "累積塑性変形性能 mηu = " + Format(resf(22), "##0.00")
            s(1) = " ( s = " + Format(resf(21), "##0.00") + " )"
            csy = csy + 1
            pr_print1(g, myFont, csy, 2, s(0) + s(1))
        End If
        ' The font is created per record, so it is disposed at the end of each call.
        myFont.Dispose()


    End Sub

    ''' <summary>
    ''' データをXML出力します
    ''' </summary>
    ''' <param name="datf1">データ配列実数部</param>
    ''' <param name="datf2">データ配列実数部</param>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="title">データタイトル</param>
    Public Sub col_n_190(ByVal datf1() As Single, _
                            ByVal datf2() As Single, _
                            ByVal dati() As Integer, _
                            ByVal resf() As Single, _
                            ByVal resi() As Integer, _
                            ByVal title As String)

        Dim i As Integer
        Dim s1 As String
        Dim XslFil As String
        Dim XmlFil As String
        Dim HtmFil As String
        Dim RootName As String

        XmlFil = XmlFileName
        RootName = XmlRootName

        ' File number 2 takes the whole XML document; every record that col_n_ref reads is wrapped
        ' in a Record element, the tag col_n_200 looks for.
        FileOpen(2, XmlFil, OpenMode.Output)

        '宣言
        PutDeclare()

        'ルート開始 
        PutTagOpen(RootName, "", -1)

        For i = 1 To counter

            If col_n_ref(datf1, datf2, dati, resf, resi, title, i) > 0 Then
                PutTagOpen("Record", "", 0)
                col_n_191(datf1, datf2, dati, resf, resi, title)
                PutTagClose("Record", 0)
            End If

        Next

        'ルート終了
        PutTagClose(RootName, -1)

        FileClose(2)

        ' With job_id 5 the sample stylesheet is Sample_S05.Xsl in xsl_path. If it is missing, an
        ' error is reported and no HTML is made, though the XML file is already written.
        If bMakeHtm Then
            HtmFil = HtmFileName
            If bSampleXsl Then
                s1 = "Sample_S" + Format(job_id, "00") + ".Xsl"
                XslFil = xsl_path + "\" + s1
                If Not (System.IO.File.Exists(XslFil)) Then
                    Call err_200("スタイルシート " + s1 + " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                XslFil = XslFileName
            End If
            ExportHtm(XmlFil, XslFil, HtmFil)
        End If
    End Sub

    ''' <summary>
    ''' データをXML出力します
    ''' </summary>
    ''' <param name="datf1">データ配列実数部</param>
    ''' <param name="datf2">データ配列実数部</param>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="title">データタイトル</param>
    Public Sub col_n_191(ByVal datf1() As Single, _
                       ByVal datf2() As Single, _
                       ByVal dati() As Integer, _
                       ByVal resf() As Single, _
                       ByVal resi() As Integer, _
                       ByVal title As String)

        Dim i As Integer
        Dim s As String
        Dim s1 As String
        Dim wd() As Single = New Single(7) {}
        Dim wdh() As Single = New Single(7) {}
        Dim stl, kl, hext As Integer

        ' Of these elements, col_n_201 reads back only Name, lc, klc_lc, lb, klb_lb, NL, Nm, 部材,
        ' 柱頭M, 柱脚M and the ID attributes of 部材, 鉄骨材料, 幅厚比区分 and 細長比区分. The rest are output only.
        PutElement("Name", "", title, 1, 0)
        hext = 0
        If dati(0) = 0 Then
            stl = 0
        ElseIf dati(0) = 1 Then
            stl = 1
        ElseIf dati(0) = 2 Then
            stl = 2
        ElseIf dati(0) = 3 Then
            stl = 3
        ElseIf dati(0) = 4 Then
            stl = NS_BOX
            hext = 1
        ElseIf dati(0) = 5 Then
            stl = NS_PIPE
            hext = 2
        ElseIf dati(0) = 6 Then
            stl = 15
        End If

        If dati(0) < 3 Then
            Call stl_shp(dati(1), wd, wdh)
            For i = 0 To 3
                datf2(4 + i) = wd(i)
            Next
        End If

        prn_stl(stl, datf2, -1, s)

        ' The ID attribute carries dati(0), and for boxes 冷間材 carries dati(5), so import can
        ' rebuild them.
        s1 = MakeStrProp("ID", CType(dati(0), String))
        If hext = 1 Then
            s1 = s1 + MakeStrProp("冷間材", CType(dati(5), String))
        End If
        PutElement("部材", s1, s, 1, 0)

        If dati(4) = 0 Then
            kl = 1
        ElseIf dati(4) = 1 Then
            kl = 3
        ElseIf dati(4) = 2 Then
            kl = 5
        ElseIf dati(4) = 3 Then
            kl = 6
        Else
            kl = 7
        End If
        s1 = MakeStrProp("ID", CType(kl, String))
        PutElement("鉄骨材料", s1, stl_c(kl), 1, 0)

        s = float_to_str(datf1(0), 0)
        PutElement("lc", "", s, 1, 0)
        s = Format(datf1(1), "##0.00")
        PutElement("klc_lc", "", s, 1, 0)
        s = float_to_str(datf1(6), 0)
        PutElement("NL", "", s, 1, 0)

        s = float_to_str(datf1(7), 0)
        PutElement("Nm", "", s, 1, 0)
        s = float_to_str(datf1(6) + datf1(7), 0)
        PutElement("N", "", s, 1, 0)

        If hext = 0 Then
            s = float_to_str(datf1(2), 0)
            PutElement("lb", "", s, 1, 0)
            s = Format(datf1(3), "##0.00")
            PutElement("klb_lb", "", s, 1, 0)
            PutElement("柱頭M", "", float_to_str(datf1(4), 0), 1, 0)
            PutElement("柱脚M", "", float_to_str(datf1(5), 0), 1, 0)
        End If

        ' Status attributes carry the resi pass flags (1 = pass), and ID carries the class code
        ' used to index KUBUN1 or KUBUN2.
        s1 = MakeStrProp("Status", CType(resi(0), String))
        s1 = s1 + MakeStrProp("ID", CType(dati(2), String))
        PutElement("幅厚比区分", s1, KUBUN1(dati(2)), 1, 0)

        s1 = MakeStrProp("Status", CType(resi(1), String))
        s1 = s1 + MakeStrProp("ID", CType(dati(3), String))
        PutElement("細長比区分", s1, KUBUN2(dati(3)), 1, 0)

        If hext = 0 Then
            s = Format(resf(0), "###0.0")
            PutElement("b_tf", "", s, 1, 0)
            s = Format(resf(1), "###0.0")
            PutElement("d_tw", "", s, 1, 0)
            If dati(2) < 3 Then
                s = Format(resf(3), "###0.000")
                PutElement("幅厚比の判定", "", s, 1, 0)
            End If
        Else
            If hext = 1 Then
                s = Format(resf(0), "###0.0")
                PutElement("B_t", "", s, 1, 0)
            Else
                s = Format(resf(0), "###0.0")
                PutElement("D_t", "", s, 1, 0)
            End If
        End If


        s = Format(resf(13), "###0.000")
        s1 = MakeStrProp("Status", CType(resi(4), String))
        PutElement("ny", s1, s, 1, 0)

        s = Format(resf(15), "###0.000")
        s1 = MakeStrProp("Status", CType(resi(6), String))
        PutElement("fλc", s1, s, 1, 0)
        s = Format(resf(17), "#######0")
        s1 = MakeStrProp("Status", CType(resi(7), String))
        PutElement("fNc", s1, s, 1, 0)

        If hext = 0 Then
            s = Format(resf(7), "###0.000")
            PutElement("λb", "", s, 1, 0)
            ' The status on pλb follows the class: resi(5) for class 0, resi(8) for class 1, none
            ' otherwise.
            If dati(3) = 0 Then
                s1 = MakeStrProp("Status", CType(resi(5), String))
            ElseIf dati(3) = 1 Then
                s1 = MakeStrProp("Status", CType(resi(8), String))
            Else
                s1 = ""
            End If
            s = Format(resf(8), "###0.000")
            PutElement("pλb", s1, s, 1, 0)
        End If

        s = Format(resf(12), "######0")
        PutElement("Ny", "", s, 1, 0)
        s = Format(resf(14), "######0")
        PutElement("Ne", "", s, 1, 0)
        s = Format(resf(17), "######0")
        PutElement("Nc", "", s, 1, 0)

        If hext = 0 Then
            s = Format(resf(9), "######0")
            PutElement("Mp", "", s, 1, 0)
            s = Format(resf(10), "######0")
            PutElement("Me", "", s, 1, 0)
            s = Format(resf(11), "######0")
            PutElement("Mc", "", s, 1, 0)
        End If

        If resf(22) > 0.001 Then
            s = Format(resf(22), "##0.00")
            PutElement("mηu", "", s, 1, 0)
            s = Format(resf(21), "##0.00")
            PutElement("s", "", s, 1, 0)
        End If

    End Sub

    ''' <summary>
    ''' データをXMLファイルから読み込みます
    ''' </summary>
    ''' <param name="datf1">データ配列実数部</param>
    ''' <param name="datf2">データ配列実数部</param>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="title">データタイトル</param>
    ''' <returns>読み込みデータ数</returns>
    Public Function col_n_200(ByVal datf1() As Single, _
                          ByVal datf2() As Single, _
                          ByVal dati() As Integer, _
                          ByVal resf() As Single, _
                          ByVal resi() As Integer, _
                          ByVal title As String) As Integer

        Dim n As Integer
        Dim reader As XmlTextReader

        n = 0
        ' With XmlResolver set to Nothing the reader does not fetch external resources the
        ' document refers to.
        reader = New XmlTextReader(XmlFileName)
        reader.XmlResolver = Nothing
        ' The current work file is moved to FilTmp so import starts with an empty list and can be
        ' undone.
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        Try
            Do While reader.Read()
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        col_n_init(datf1, datf2, dati, resf, resi, title)
                        If col_n_201(datf1, datf2, dati, resf, resi, title, reader) > 0 Then
                            n = n + 1
                            ' Records are stored in slots 1, 2, 3… with flag 1, so they are not
                            ' analysed and keep the zero results from col_n_init.
                            col_n_170(datf1, datf2, dati, resf, resi, title, n, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            n = 0
        End Try

        reader.Close()

        ' When nothing was imported, the backup is copied over the work file. With no earlier work
        ' file, records written before the error stay.
        If n = 0 Then
            Call err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If

        If System.IO.File.Exists(FilTmp) Then	'.tmp file del
            System.IO.File.Delete(FilTmp)
        End If

        col_n_200 = n

    End Function

    ''' <summary>
    ''' データをXML形式ファイルから読み込みます
    ''' </summary>
    ''' <param name="datf1">データ配列実数部</param>
    ''' <param name="datf2">データ配列実数部</param>
    ''' <param name="dati">データ配列整数部</param>
    ''' <param name="resf">データ配列実数部</param>
    ''' <param name="resi">データ配列整数部</param>
    ''' <param name="title">データタイトル</param>
    ''' <returns>処理結果: 1=ok,0=error</returns>
    Private Function col_n_201(ByRef datf1() As Single, _
                          ByRef datf2() As Single, _
                          ByRef dati() As Integer, _
                          ByRef resf() As Single, _
                          ByRef resi() As Integer, _
                          ByRef title As String, _
                          ByRef reader As XmlTextReader) As Integer

        Dim i As Integer
        Dim l1 As Integer
        Dim l2 As Integer
        Dim s As String
        Dim tag As String
        Dim wd() As Single = New Single(7) {}

        Try
            ' Reads forward from just after the Record start tag up to its end tag, leaving the
            ' reader there so col_n_200's loop goes on to the next Record. tag keeps the latest
            ' start element, and each text node is assigned by it.
            Do While reader.Read()
                If reader.NodeType = XmlNodeType.Element Then
                    tag = reader.Name
                    Select Case tag
                        Case "鉄骨材料"
                            ' The 鉄骨材料 ID is the kl code written by col_n_191, mapped back to
                            ' dati(4); any code other than 1, 3, 5 or 6 becomes 4.
                            l1 = GetIntAttr(reader, "ID")
                            If l1 = 1 Then
                                dati(4) = 0
                            ElseIf l1 = 3 Then
                                dati(4) = 1
                            ElseIf l1 = 5 Then
                                dati(4) = 2
                            ElseIf l1 = 6 Then
                                dati(4) = 3
                            Else
                                dati(4) = 4
                            End If
                        Case "部材"
                            dati(5) = GetIntAttr(reader, "冷間材")
                        Case "幅厚比区分"
                            dati(2) = GetIntAttr(reader, "ID")
                        Case "細長比区分"
                            dati(3) = GetIntAttr(reader, "ID")
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    s = reader.Value
                    Select Case tag
                        Case "Name"
                            title = s
                        Case "lc"
                            datf1(0) = str_to_float(s)
                        Case "klc_lc"
                            datf1(1) = str_to_float(s)
                        Case "lb"
                            datf1(2) = str_to_float(s)
                        Case "klb_lb"
                            datf1(3) = str_to_float(s)
                        Case "NL"
                            datf1(6) = str_to_float(s)
                        Case "Nm"
                            datf1(7) = str_to_float(s)
                        Case "部材"
                            ' get_stl_memb splits the member text into shape number l1, catalogue
                            ' number l2 and dimensions. l1 is found in DATA_TO_SNUM to rebuild
                            ' dati(0); if no entry matches, dati(0) keeps its initial 0.
                            Call get_stl_memb(s, l1, l2, wd, 0)
                            dati(1) = l2
                            For i = 0 To 6
                                If l1 = DATA_TO_SNUM(i) Then
                                    dati(0) = i
                                    Exit For
                                End If
                            Next
                            For i = 0 To 7
                                datf2(i) = wd(i)
                            Next
                        Case "柱頭M"
                            datf1(4) = str_to_float(s)
                        Case "柱脚M"
                            datf1(5) = str_to_float(s)
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    s = reader.Name
                    If s = "Record" Then
                        col_n_201 = 1
                        Exit Function
                    End If
                End If
            Loop
        Catch
            ' The error is reported and then rethrown, so col_n_200 rolls the whole import back.
            Call err_100(81, 0)
            Throw
        End Try

        ' Reaching the end of the document before the Record end tag returns 0, and that record is
        ' not stored.
        col_n_201 = 0

    End Function

    ''' <summary>
    ''' PDF出力処理を行います
    ''' </summary>
    Public Sub col_n_pdf()

        ' Starts at page 1 and record 1. If pdf_init leaves pr_xn or pr_yn at 0, no PDF is
        ' produced.
        pr_page_count = 1 : pr_data_count = 1
        pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        _pdf = 1
        Do
            ' Each col_n_180 call draws one page with no Graphics and returns the first record of
            ' the next page. A nonzero result adds a page; 0 ends the loop.
            pr_data_count = col_n_180(Nothing)
            If 0 = pr_data_count Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1 : _c1pdf.NewPage()
        Loop
        _pdf = 0

        _c1pdf.Save(PdfFileName)

        ' The PDF is saved before asking; if opening it fails, an error message is shown instead.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' 一覧表印刷範囲指定画面を表示します
    ''' </summary>
    ''' <returns>1=選択有</returns>
    Public Function load_print_data() As Integer

        ' The active form's position goes to cur_left and cur_top before the dialog is shown.
        ' Returns 1 only when the dialog closes with OK; the dialog is disposed either way.
        Dim frm As Form = Form.ActiveForm
        Dim dlg As New frmPrnData

        cur_left = frm.Left
        cur_top = frm.Top
        load_print_data = 0
        If dlg.ShowDialog = DialogResult.OK Then
            load_print_data = 1 ' true
        End If
        dlg.Dispose()

    End Function

    ''' <summary>
    ''' 印刷書式入力画面を表示します
    ''' </summary>
    Public Sub load_prn_style()

        Dim frm As Form = Form.ActiveForm
        Dim dlg As New frmPrnStyle

        ' The style dialog is shown the same way, and its result is not checked.
        cur_left = frm.Left
        cur_top = frm.Top
        dlg.ShowDialog()
        dlg.Dispose()

    End Sub

    ''' <summary>
    ''' データタイトル入力画面を表示します
    ''' </summary>
    ''' <returns>1=選択有</returns>
    Public Function load_title() As Integer

        Dim frm As Form = Form.ActiveForm
        Dim dlg As New frmTitle
        Dim l As Integer

        ' The title, delete, sort and XML export dialogs below follow the same pattern as
        ' load_print_data.
        cur_left = frm.Left
        cur_top = frm.Top
        l = 0
        If dlg.ShowDialog = DialogResult.OK Then
            l = 1
        End If
        dlg.Dispose()
        load_title = l

    End Function

    ''' <summary>
    ''' データ削除指定画面を表示します
    ''' </summary>
    ''' <returns>1=選択有</returns>
    Public Function load_delete() As Integer

        Dim frm As Form = Form.ActiveForm
        Dim dlg As New frmDelete
        Dim l As Integer

        cur_left = frm.Left
        cur_top = frm.Top
        l = 0
        If dlg.ShowDialog = DialogResult.OK Then
            l = 1
        End If
        dlg.Dispose()
        load_delete = l

    End Function

    ''' <summary>
    ''' データソート指定画面を表示します
    ''' </summary>
    ''' <returns>1=選択有</returns>
    Public Function load_sort() As Integer

        Dim frm As Form = Form.ActiveForm
        Dim dlg As New frmSort
        Dim l As Integer

        cur_left = frm.Left
        cur_top = frm.Top
        l = 0
        If dlg.ShowDialog = DialogResult.OK Then
            l = 1
        End If
        dlg.Dispose()
        load_sort = l

    End Function

    ''' <summary>
    ''' XML出力指定画面を表示します
    ''' </summary>
    ''' <returns>1=選択有</returns>
    Public Function load_exp_xml() As Integer

        Dim frm As Form = Form.ActiveForm
        Dim dlg As New frmExpXml
        Dim l As Integer

        cur_left = frm.Left
        cur_top = frm.Top
        l = 0
        If dlg.ShowDialog = DialogResult.OK Then
            l = 1
        End If
        dlg.Dispose()
        load_exp_xml = l

    End Function

End Module
