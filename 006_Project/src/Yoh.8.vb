' Builds and reads XML records of a wall-and-base-slab stability calculation, produces PDF output,
' and opens the program's modal dialogs. yoh_191 writes one record through XmlMod, taking inputs
' from datf, opt, bar_pla and kei_mat and results from res1 to res4. yoh_200 reads the records in
' XmlFileName back in order. For each Record it calls yoh_init, parses the record with yoh_201 on
' the same reader, and writes the accepted records through yoh_170. The work file FilWrk is kept
' in FilTmp while this runs so it can be restored on failure. Each dialog launcher first stores
' the active form's position in cur_left and cur_top for the new form to use.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml

Partial Public Module Yoh

    '==========================================================================
    '   出力データの印刷
    '
    '   引　数  datf()              : 入力データ（実数）
    '           bar_pla()           : 入力データ（鉄筋の位置）
    '           opt()               : 入力データ（整数）
    '           res1()              : 出力データ（実数）
    '           res2()              : 出力データ（実数）
    '           res3()              : 出力データ（実数）
    '           res4()              : 出力データ（実数）
    '           title               : タイトル
    '           kei_mat()           : 入力データ（鉄筋の材質）
    '           load_flg            ： 荷重状態(0:常時,1:地震時)
    '
    '==========================================================================
    Private Sub yoh_191(ByVal datf() As Single, ByVal bar_pla() As Integer, ByVal opt() As Integer, _
                       ByVal res1() As Single, ByVal res2(,) As Single, _
                       ByVal res3() As Single, ByVal res4(,) As Single, ByVal title As String, _
                       ByVal kei_mat() As Integer, ByVal load_flg As Integer)

        Dim i, j, opt_index As Integer
        Dim item As String
        Dim val As String
        Dim str As String
        Dim bar_flg(5) As Integer
        Dim name(3) As String

        name(0) = "壁体基部"
        name(1) = "壁体中間"
        name(2) = "底版前部"
        name(3) = "底版後部"

        ' Element order matters: yoh_201 reads 状態 first and uses its ID to decide whether later
        ' elements such as 前面土の重量 and 土圧係数の計算 update opt.
        XmlMod.PutElement("Name", "", title)

        item = XmlMod.MakeStrProp("ID", CStr(load_flg))

        ' For the seismic state (load_flg other than 0), res3 and res4 are copied over res1 and
        ' res2 so that everything below prints seismic results. Arrays passed ByVal still refer to
        ' the caller's arrays, so the caller's res1 and res2 are overwritten too.
        If load_flg = 0 Then
            val = "常時"
        Else
            val = "地震時"
            ' Copies indices 0 through the module-level bound Rn, so res1 and res3 must have at
            ' least Rn + 1 elements.
            For i = 0 To Rn
                res1(i) = res3(i)
            Next

            ' Copies the full 6 x 4 block, which matches the res2(5, 3) and res4(5, 3) sizes
            ' declared by the callers in this module.
            For i = 0 To 5
                For j = 0 To 3
                    res2(i, j) = res4(i, j)
                Next
            Next
        End If

        XmlMod.PutElement("状態", item, val)

        If opt(14) = 0 Then
            val = "反力式"
        Else
            val = "重力式"
        End If

        item = XmlMod.MakeStrProp("ID", CStr(opt(14)))
        XmlMod.PutElement("形状", item, val)

        ' Dimensions are written as integer strings and map one-to-one to datf indices 4 to 13 and
        ' 15. yoh_201 reads each tag back into the same index.
        XmlMod.PutElement("H1", "", RC6Mod.float_to_int_to_str(datf(4)))
        XmlMod.PutElement("H2", "", RC6Mod.float_to_int_to_str(datf(5)))
        XmlMod.PutElement("L1", "", RC6Mod.float_to_int_to_str(datf(6)))
        XmlMod.PutElement("L2", "", RC6Mod.float_to_int_to_str(datf(7)))
        XmlMod.PutElement("T1", "", RC6Mod.float_to_int_to_str(datf(8)))
        XmlMod.PutElement("T2", "", RC6Mod.float_to_int_to_str(datf(9)))
        XmlMod.PutElement("T3", "", RC6Mod.float_to_int_to_str(datf(15)), , 1)
        XmlMod.PutElement("D1", "", RC6Mod.float_to_int_to_str(datf(10)))
        XmlMod.PutElement("D2", "", RC6Mod.float_to_int_to_str(datf(11)))
        XmlMod.PutElement("dt1", "", RC6Mod.float_to_int_to_str(datf(12)))
        XmlMod.PutElement("dt2", "", RC6Mod.float_to_int_to_str(datf(13)))
        XmlMod.PutElement("壁体の設計位置", "", Format(datf(14), "#0.00"))

        ' The 突起 block is written only when opt(16) > 0. Its L, φ and c children share tag names
        ' with other elements, so yoh_201 uses the enclosing block to tell them apart.
        If opt(16) > 0 Then
            XmlMod.PutTagOpen("すべり止め突起")
            XmlMod.PutElement("L", "", RC6Mod.float_to_int_to_str(datf(22)), 2)
            RC6Mod.num_out_41(datf(23), str)
            XmlMod.PutElement("φ", "", str, 2)
            RC6Mod.num_out_41(datf(24), str)
            XmlMod.PutElement("c", "", str, 2)
            XmlMod.PutTagClose("すべり止め突起")
        End If

        ' Each num_out_* call formats its value into str, which is then reused as the element
        ' text. str must be written out before the next call replaces it.
        RC6Mod.num_out_31(datf(16), str)
        XmlMod.PutElement("β", "", str)
        RC6Mod.num_out_22(datf(27), str)
        XmlMod.PutElement("H0", "", str)
        RC6Mod.num_out_31(datf(3), str)
        XmlMod.PutElement("γ", "", str)
        RC6Mod.num_out_41(datf(2), str)
        XmlMod.PutElement("表面載荷", "", str)
        RC6Mod.num_out_22(datf(1), str)
        XmlMod.PutElement("摩擦係数", "", str)
        XmlMod.PutElement("fe", "", RC6Mod.float_to_int_to_str(datf(18)))

        If opt(17) > 0 Then
            XmlMod.PutTagOpen("前面土の受動土圧")
            RC6Mod.num_out_41(datf(25), str)
            XmlMod.PutElement("γ", "", str, 2)
            RC6Mod.num_out_41(datf(26), str)
            XmlMod.PutElement("φ", "", str, 2)
            XmlMod.PutTagClose("前面土の受動土圧")
        End If

        If opt(13) > 0 Then
            XmlMod.PutElement("前面土の重量", "", "考慮する")
        End If

        If opt(15) > 0 Then
            RC6Mod.num_out_22(datf(21), str)
            XmlMod.PutElement("設計震度", "", str)
        End If

        ' Chooses the Method ID. opt(12) = 3 wins over everything, and otherwise the seismic state
        ' forces ID 4. For example, opt(12) = 1 with load_flg = 1 gives ID 4, while opt(12) = 1
        ' with load_flg = 0 gives ID 1. With opt(12) = 0 in the ordinary state, the coefficient is
        ' marked as directly entered and φ is not written.
        If opt(12) > 0 Or load_flg = 1 Then
            If opt(12) = 3 Then
                str = "試行くさび法"
                opt_index = 3
            ElseIf load_flg = 1 Then
                str = "物部・岡部式による"
                opt_index = 4
            Else
                If opt(12) = 1 Then
                    str = "クーロン土圧式"
                    opt_index = 1
                ElseIf opt(12) = 2 Then
                    str = "ランキン土圧式"
                    opt_index = 2
                End If
            End If

            item = XmlMod.MakeStrProp("Method", CStr(opt_index))
            XmlMod.PutElement("土圧係数の計算", item, str)
            RC6Mod.num_out_41(datf(17), str)
            XmlMod.PutElement("φ", "", str)
        Else
            item = XmlMod.MakeStrProp("Method", "0")
            XmlMod.PutElement("土圧係数の計算", item, "直接入力")
        End If

        ' res1(0) is the earth pressure coefficient used for stability. res1(31) is written as the
        ' wall-calculation coefficient only for shape 0.
        XmlMod.PutElement("安定計算用の土圧係数", "", Format(res1(0), "#0.000"))

        If opt(14) = 0 Then
            XmlMod.PutElement("壁体計算用の土圧係数", "", Format(res1(31), "#0.000"))
        End If

        XmlMod.PutElement("追加重量", "", RC6Mod.float_to_int_to_str(datf(28)))
        RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(1)), str)
        XmlMod.PutElement("W1", "", str)
        RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(2)), str)
        XmlMod.PutElement("W2", "", str)
        RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(3)), str)
        XmlMod.PutElement("W3", "", str)
        RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(26)), str)
        XmlMod.PutElement("W4", "", str)
        ' PA is computed here rather than read from res1: coefficient times γ times res1(16)
        ' squared over 2. For example, 0.3 * 18 * 5 * 5 / 2 = 67.5. Unlike the neighbouring
        ' forces, it is not passed through t_to_kn.
        RC6Mod.num_out_41(res1(0) * datf(3) * res1(16) * res1(16) / 2, str)
        XmlMod.PutElement("PA", "", str, , 1)
        RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(5)), str)
        XmlMod.PutElement("PH", "", str, , 1)
        RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(18)), str)
        XmlMod.PutElement("PV", "", str, , 1)
        RC6Mod.num_out_41(res1(17), str)
        XmlMod.PutElement("θ", "", str, , 1)

        ' The ordinary state writes the surcharge term PAd (coefficient times surcharge datf(2)
        ' times res1(16), e.g. 0.3 * 10 * 5 = 15) and its components. In the seismic state,
        ' res1(6) is written as PE instead.
        If load_flg = 0 Then
            RC6Mod.num_out_41(res1(0) * datf(2) * res1(16), str)
            XmlMod.PutElement("PAd", "", str, , 1)
            RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(6)), str)
            XmlMod.PutElement("PHd", "", str, , 1)
            RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(19)), str)
            XmlMod.PutElement("PVd", "", str, , 1)
        Else
            RC6Mod.num_out_41(RC6Mod.t_to_kn(res1(6)), str)
            XmlMod.PutElement("PE", "", str, , 1)
        End If

        XmlMod.PutElement("Mt", "", RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(res1(8))))
        XmlMod.PutElement("Mr", "", RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(res1(9))))
        RC6Mod.num_out_22(res1(12), str)
        XmlMod.PutElement("d", "", str)
        RC6Mod.num_out_22(res1(13), str)
        XmlMod.PutElement("e", "", str)
        RC6Mod.num_out_22(res1(25), str)
        XmlMod.PutElement("e_L", "", str)

        Dim v1, v2 As Single

        ' res1(14) and res1(15) are two base pressures in either order. The larger one is written
        ' as σmax and the smaller as σmin; for 120 and 40 in either slot, σmax is 120.
        If res1(14) > res1(15) Then
            v1 = res1(14)
            v2 = res1(15)
        Else
            v1 = res1(15)
            v2 = res1(14)
        End If

        XmlMod.PutElement("σmax", "", RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(v1)))
        XmlMod.PutElement("σmin", "", RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(v2)))
        RC6Mod.num_out_22(res1(10), str)
        XmlMod.PutElement("転倒安全率", "", str)

        Dim Hr As Single

        ' Resisting horizontal force. Without the 突起 option it is friction coefficient datf(1)
        ' times res1(4). With the option it is res1(29) + res1(30). In both cases res1(28) is then
        ' added, and that same value is also written separately as Hr1.
        If opt(16) = 0 Then
            Hr = datf(1) * res1(4)
        Else
            Hr = res1(29) + res1(30)
        End If

        Hr = Hr + res1(28)

        XmlMod.PutElement("Hr", "", RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(Hr)))
        XmlMod.PutElement("Hr1", "", RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(res1(28))))
        RC6Mod.num_out_22(res1(11), str)
        XmlMod.PutElement("滑動安全率", "", str)

        ' bar_flg records which of the six bar diameter codes appear in any 配筋 string. It must
        ' start at zero so that only codes used in this record reach 鉄筋材料.
        For i = 0 To 5
            bar_flg(i) = 0
        Next

        ' Section forces, shear stress and bar materials are written only for shape 0 (反力式).
        ' Gravity-type records skip the whole block.
        If opt(14) = 0 Then
            Dim f As Integer

            For i = 0 To 3
                ' Places 2 and 3 are marked Status 0 and written as empty Place elements when
                ' their lengths L1 (datf(6)) or L2 (datf(7)) are under 0.001. Places 0 and 1
                ' always get Status 1.
                If (i = 2) And CDbl(datf(6)) < 0.001 Then
                    f = 0
                ElseIf (i = 3) And CDbl(datf(7)) < 0.001 Then
                    f = 0
                Else
                    f = 1
                End If
                item = XmlMod.MakeStrProp("Status", CStr(f))
                item = item & XmlMod.MakeStrProp("Name", name(i))
                XmlMod.PutTagOpen("Place", item)

                If f > 0 Then
                    ' res2 rows per place i: row 0 is the moment, row 2 the shear, row 1 is scaled
                    ' by 100 for at, row 5 is the check ratio, and row 4 holds the shear stress
                    ' used below.
                    RC6Mod.num_out_41(RC6Mod.t_to_kn(res2(0, i)), str)
                    XmlMod.PutElement("M", "", str, 2)
                    RC6Mod.num_out_41(RC6Mod.t_to_kn(res2(2, i)), str)
                    XmlMod.PutElement("Q", "", str, 2)
                    XmlMod.PutElement("at", "", RC6Mod.float_to_int_to_str(100 * res2(1, i)), 2)
                    RC6Mod.num_out_22(res2(5, i), str)
                    XmlMod.PutElement("検定比", "", str, 2)

                    ' bar_pla holds three groups of four: indices 0 to 3 flag a bar at each place,
                    ' and 4 to 7 and 8 to 11 select the parts joined into the 配筋 text. This is why
                    ' callers size bar_pla to 12.
                    If bar_pla(i) > 0 Then
                        str = kei(bar_pla(4 + i)) & at_n(bar_pla(8 + i))
                    Else
                        str = "-"
                    End If

                    XmlMod.PutElement("配筋", "", str, 2)

                    ' InStr matches each diameter code as a substring of the bar text, so any
                    ' place that uses a code marks it once in bar_flg.
                    For j = 0 To 5
                        If InStr(str, bar_d_c(j)) > 0 Then
                            bar_flg(j) = 1
                        End If
                    Next j
                End If

                XmlMod.PutTagClose("Place")
            Next i

            RC6Mod.num_out_22(RC6Mod.kgcm2_to_nmm2(res2(4, 0)), str)
            XmlMod.PutElement("τ壁体", "", str)

            Dim v As Single

            ' The base-slab shear stress is the larger of places 2 and 3. It is converted with
            ' kgcm2_to_nmm2 like the wall value from place 0.
            If res2(4, 2) > res2(4, 3) Then
                v = res2(4, 2)
            Else
                v = res2(4, 3)
            End If

            RC6Mod.num_out_22(RC6Mod.kgcm2_to_nmm2(v), str)
            XmlMod.PutElement("τ底版", "", str)

            ' Builds one attribute per diameter code that is in use, naming the material chosen
            ' through kei_mat(i). The element text is left empty.
            str = ""
            For i = 0 To 5
                If bar_flg(i) > 0 Then
                    str = str & XmlMod.MakeStrProp(bar_d_c(i), bar_m_c(kei_mat(i)))
                End If
            Next i

            XmlMod.PutElement("鉄筋材料", str, "")
        End If

        str = XmlMod.MakeStrProp("γ", Format(datf(20), "##0.0"))
        ' Adding 0.001 before Int keeps a strength stored just under a whole number from dropping
        ' a unit: 23.9996 becomes 24.0006 and prints as Fc24.
        val = "Fc" & Format(Int(datf(19) + 0.001F), "###")
        XmlMod.PutElement("コンクリート材料", str, val)
    End Sub

    '==========================================================================
    '   複数の計算結果を印刷する場合の，データを設定した後
    '
    '   xmlファイルのコピー
    '
    '==========================================================================
    Public Function yoh_200() As Integer
        Dim reader As XmlTextReader
        ' The arrays are shared by every record and reset by yoh_init before each one. Their sizes
        ' match those in yoh_old_file.
        Dim datf(30), res1(37), res3(37) As Single
        Dim res2(5, 3), res4(5, 3) As Single
        Dim bar_pla(), opt() As Integer
        Dim kei_mat(), kz As Integer
        Dim title As String

        ReDim kei_mat(10)
        ReDim bar_pla(11)
        ReDim opt(18)

        kz = 0

        reader = New XmlTextReader(XmlFileName)
        ' With no resolver, the reader does not fetch external DTDs or entities referenced by the
        ' file.
        reader.XmlResolver = Nothing

        ' The current work file is moved to FilTmp so that yoh_170 rebuilds FilWrk from the
        ' records read here. If nothing is accepted, the copy is restored below.
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            While reader.Read

                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' yoh_201 reads from the same reader, so after it returns, this loop
                        ' continues after the end of the record it consumed.
                        yoh_init(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat)

                        ' Only records that yoh_201 accepts (ordinary state) are counted. kz
                        ' numbers them from 1 and is passed to yoh_170 as the record number.
                        If yoh_201(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, reader) > 0 Then
                            kz = kz + 1
                            yoh_170(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, kz, 1)
                        End If

                    End If
                End If

            End While
        Catch
            ' Any exception during reading or writing, including the one rethrown by yoh_201, is
            ' treated as no records written, which triggers the restore below.
            kz = 0
        End Try

        reader.Close()

        ' On failure the error message is shown and the saved work file is copied back. FilTmp is
        ' deleted in every case, so it never outlives this call.
        If kz = 0 Then
            err_100(80)
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        If File.Exists(FilTmp) Then File.Delete(FilTmp)

        yoh_200 = kz
    End Function

    '・・・フォーム以外の処理・・・

    '==========================================================================
    '   ファイルから読み込む
    '
    '   引　数  reader              : リーダー
    '           datf()              : 入力データ（実数）
    '           bar_pla()           : 入力データ（鉄筋の位置）
    '           opt()               : 入力データ（整数）
    '           res1()              : 出力データ（実数）
    '           res2()              : 出力データ（実数）
    '           res3()              : 出力データ（実数）
    '           res4()              : 出力データ（実数）
    '           title               : タイトル
    '           kei_mat()           : 入力データ（鉄筋の材質）
    '
    '==========================================================================
    Private Function yoh_201(ByRef datf() As Single, ByRef bar_pla() As Integer, ByRef opt() As Integer, _
                       ByRef res1() As Single, ByRef res2(,) As Single, _
                       ByRef res3() As Single, ByRef res4(,) As Single, ByRef title As String, _
                       ByRef kei_mat() As Integer, _
                       ByRef reader As XmlTextReader) As Integer

        ' n holds the 状態 ID of the current record. nd tracks which nested block is open, so that
        ' shared tag names like φ, γ, L and c are routed to the correct datf index.
        Dim n, nd, mat As Integer
        Dim txt, tag As String
        Const det_none As Integer = -1
        Const det_haranuki As Integer = 1
        Const det_senmen_uden As Integer = 2

        n = 0
        nd = det_none

        Try
            While reader.Read()

                If reader.NodeType = XmlNodeType.Element Then

                    ' tag keeps the last start-element name, and the following Text node is
                    ' assigned by that name. Elements with empty text, such as 鉄筋材料, produce no
                    ' Text node and change nothing.
                    tag = reader.Name

                    Select Case tag
                        Case "状態"
                            n = GetIntAttr(reader, "ID")
                        Case "形状"
                            opt(14) = GetIntAttr(reader, "ID")
                        Case "すべり止め突起"
                            nd = det_haranuki
                            opt(16) = 1
                        Case "前面土の受動土圧"
                            nd = det_senmen_uden
                            opt(17) = 1
                        Case "前面土の重量"
                            ' These option flags are taken only from ordinary-state records. This
                            ' relies on 状態 appearing before them inside the record, as yoh_191
                            ' writes it.
                            If n = 0 Then opt(13) = 1
                        Case "土圧係数の計算"
                            If n = 0 Then opt(12) = GetIntAttr(reader, "Method")
                    End Select

                ElseIf reader.NodeType = XmlNodeType.Text Then

                    txt = reader.Value

                    Select Case tag
                        Case "Name"
                            title = txt
                        Case "H1"
                            datf(4) = str_to_float(txt)
                        Case "H2"
                            datf(5) = str_to_float(txt)
                        Case "L1"
                            datf(6) = str_to_float(txt)
                        Case "L2"
                            datf(7) = str_to_float(txt)
                        Case "T1"
                            datf(8) = str_to_float(txt)
                        Case "T2"
                            datf(9) = str_to_float(txt)
                        Case "T3"
                            datf(15) = str_to_float(txt)
                        Case "D1"
                            datf(10) = str_to_float(txt)
                        Case "D2"
                            datf(11) = str_to_float(txt)
                        Case "dt1"
                            datf(12) = str_to_float(txt)
                        Case "dt2"
                            datf(13) = str_to_float(txt)
                        Case "壁体の設計位置"
                            datf(14) = str_to_float(txt)
                        Case "L"
                            If nd = det_haranuki Then datf(22) = str_to_float(txt)
                        ' φ goes to datf(17) outside any block, to datf(23) inside the 突起 block,
                        ' and to datf(26) inside the passive-pressure block, mirroring the three
                        ' places yoh_191 writes it.
                        Case "φ"
                            If nd = det_none Then
                                datf(17) = str_to_float(txt)
                            ElseIf nd = det_haranuki Then
                                datf(23) = str_to_float(txt)
                            ElseIf nd = det_senmen_uden Then
                                datf(26) = str_to_float(txt)
                            End If
                        Case "c"
                            If nd = det_haranuki Then datf(24) = str_to_float(txt)
                        Case "β"
                            datf(16) = str_to_float(txt)
                        Case "H0"
                            datf(27) = str_to_float(txt)
                        Case "γ"
                            If nd = det_none Then
                                datf(3) = str_to_float(txt)
                            ElseIf nd = det_senmen_uden Then
                                datf(25) = str_to_float(txt)
                            End If
                        Case "表面載荷"
                            datf(2) = str_to_float(txt)
                        Case "摩擦係数"
                            datf(1) = str_to_float(txt)
                        Case "fe"
                            datf(18) = str_to_float(txt)
                        ' A 設計震度 element marks the seismic-coefficient option by its presence
                        ' alone. yoh_191 writes it only when opt(15) > 0.
                        Case "設計震度"
                            datf(21) = str_to_float(txt)
                            opt(15) = 1
                        Case "追加重量"
                            datf(28) = str_to_float(txt)
                        Case "コンクリート材料"
                            ' The concrete text written by yoh_191 (for example "Fc24") is handed
                            ' to get_concrete_data along with datf(19). The γ attribute on the
                            ' same element is not read here.
                            get_concrete_data(txt, mat, datf(19))
                    End Select

                ElseIf reader.NodeType = XmlNodeType.EndElement Then

                    ' Closing a block returns φ, γ, L and c to their top-level meaning.
                    Select Case reader.Name
                        Case "すべり止め突起"
                            nd = det_none
                        Case "前面土の受動土圧"
                            nd = det_none
                        Case "Record"
                            ' A record is accepted (return 1) only when its closing tag is reached
                            ' with state ID 0. If the reader runs out first, the function returns
                            ' 0.
                            If n = 0 Then Return 1
                    End Select

                End If

            End While
        Catch
            ' The error is reported here and then rethrown, so yoh_200's handler also runs and
            ' marks the whole import as failed.
            err_100(81)
            Throw
        End Try

        Return 0
    End Function

    '==========================================================================
    '   PDFの出力
    '
    '==========================================================================
    Public Sub yoh_pdf()
        Dim flag As Integer

        set_pr_index()

        ' Counters start at 1 before pdf_init. Both are reset to 0 and the export is abandoned if
        ' pr_xn or pr_yn is zero.
        pr_page_count = 1
        pr_data_count = 1

        pdf_init()

        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        ' _pdf is set to 1 only while pages are generated, so that yoh_180 draws into the PDF
        ' document instead of a printer. It is cleared before saving.
        _pdf = 1

        ' Each yoh_180 call renders one page's worth and returns the data count. A non-zero result
        ' adds a new page, and zero ends the loop. The loop exits only that way, so pr_page_count
        ' is always 0 after it.
        Do
            pr_data_count = yoh_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If

            pr_page_count = pr_page_count + 1

            _c1pdf.NewPage()
        Loop

        _pdf = 0

        _c1pdf.Save(PdfFileName)

        flag = inf_200("このPDF文書を開きますか？")

        If flag = 1 Then
            Try
                ' Opens the saved file with whatever program the system associates with PDF. Any
                ' failure just shows a message.
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    '要素の鉄筋材料
    ' 0  : フォーム表示
    ' 1  : 上面
    ' 2  : 後面
    ' 3  : 前面
    ' 4  : 底面1
    ' 5  : 底面2

    '===========================================================
    '   鉄筋材質データの入力(配筋数が52以下の時)
    '
    '   引数
    '         kei_mat()  : 入力データ（鉄筋の材質）
    '
    '===========================================================
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim fm1 As frmMat1
        Dim fm As Form
        Dim i As Integer

        ' The 11 material codes are copied into the shared svi1 array for the dialog to edit. They
        ' are copied back only on OK, so Cancel leaves kei_mat untouched.
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next

        fm = Form.ActiveForm
        fm1 = New frmMat1
        ' Stores the calling form's position in the shared cur_left and cur_top before the dialog
        ' is created and shown.
        cur_left = fm.Left
        cur_top = fm.Top
        If fm1.ShowDialog() = DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
        fm1.Dispose()
    End Sub

    '===========================================================
    '   配筋数が53以上の時
    '
    '===========================================================
    Public Sub load_mat2()
        Dim fm2 As frmMat2
        Dim fm As Form

        fm = Form.ActiveForm
        fm2 = New frmMat2
        cur_left = fm.Left
        cur_top = fm.Top

        fm2.ShowDialog()

        fm2.Dispose()

    End Sub

    '===================================================================================
    '   印刷書式設定フォームの起動
    '
    '===================================================================================
    Public Sub load_prn_style()
        Dim fm As Form
        Dim fm2 As frmPrnStyle

        fm = Form.ActiveForm
        fm2 = New frmPrnStyle
        cur_left = fm.Left
        cur_top = fm.Top

        fm2.ShowDialog()

        fm2.Dispose()

    End Sub

    '===================================================================================
    '   印刷データ設定フォームの起動
    '
    '===================================================================================
    Public Function load_print_data() As Integer
        Dim fm As Form
        Dim fm2 As frmPrnData
        Dim ret As Integer

        ret = 0

        fm = Form.ActiveForm
        fm2 = New frmPrnData
        cur_left = fm.Left
        cur_top = fm.Top

        ' Returns 1 only when the dialog closes with OK and 0 otherwise. The same pattern is
        ' repeated by the launchers below.
        If fm2.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        fm2.Dispose()

        Return ret
    End Function

    '===================================================================================
    '   タイトル入力フォーム表示
    '
    '===================================================================================
    Public Function load_title() As Integer
        Dim fm As Form
        Dim fm2 As frmTitle
        Dim ret As Integer

        ret = 0

        fm = Form.ActiveForm
        fm2 = New frmTitle
        cur_left = fm.Left
        cur_top = fm.Top

        If fm2.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        fm2.Dispose()

        Return ret
    End Function

    '===================================================================================
    '   削除フォームの表示
    '
    '===================================================================================
    Public Function load_delete() As Integer
        Dim fm As Form
        Dim fm2 As frmDelete
        Dim ret As Integer

        ret = 0

        fm = Form.ActiveForm
        fm2 = New frmDelete
        cur_left = fm.Left
        cur_top = fm.Top

        If fm2.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        fm2.Dispose()

        Return ret
    End Function

    '===================================================================================
    '   並べ替えフォームの表示
    '
    '===================================================================================
    Public Function load_sort() As Integer
        Dim fm As Form
        Dim fm2 As frmSort
        Dim ret As Integer

        ret = 0

        fm = Form.ActiveForm
        fm2 = New frmSort
        cur_left = fm.Left
        cur_top = fm.Top

        If fm2.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        fm2.Dispose()

        Return ret
    End Function

    '===================================================================================
    '   配筋詳細フォーム表示
    '
    '===================================================================================
    Public Function load_bar1() As Integer
        Dim fm As Form
        Dim fm2 As frmYoh2
        Dim ret As Integer

        ret = 0

        fm = Form.ActiveForm
        fm2 = New frmYoh2
        cur_left = fm.Left
        cur_top = fm.Top

        If fm2.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        fm2.Dispose()

        Return ret
    End Function

    '==============================================================================
    '   XMLファイル出力ファームの表示
    '
    '==============================================================================
    Public Function load_exp_xml() As Integer
        Dim fm As Form
        Dim fm2 As frmExpXml
        Dim ret As Integer

        ret = 0

        fm = Form.ActiveForm
        fm2 = New frmExpXml
        cur_left = fm.Left
        cur_top = fm.Top

        If fm2.ShowDialog() = DialogResult.OK Then
            ret = 1
        End If

        fm2.Dispose()

        Return ret
    End Function

    '==========================================================================
    '   複数の計算結果を印刷する場合の，データを設定した後
    '
    '   Parameters  : flag  :  0  set_work_data 以前のファイルの削除
    '                          1  set_work_data 以後のワークファイルコピー
    '
    '==========================================================================
    Public Sub yoh_old_file(ByVal flag As Integer)
        Dim kj As Integer
        Dim datf(30), res1(37), res2(5, 3), res3(37), res4(5, 3) As Single
        Dim bar_pla(), opt() As Integer
        Dim kei_mat() As Integer
        Dim title As String

        ReDim kei_mat(10)
        ReDim bar_pla(11)
        ReDim opt(18)

        If flag = 1 Then
            ' flag 1 saves the current work file to FilTmp, then rewrites each of the counter
            ' records 1 to counter into FilWrk. Each record is loaded by yoh_ref and passed
            ' through conv_sd490 before yoh_170.
            FileCopy(FilWrk, FilTmp)

            For kj = 1 To counter
                yoh_ref(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, kj)
                conv_sd490(kei_mat)
                yoh_170(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, kj, 1)
            Next kj

        Else
            ' flag 0 discards the rebuilt work file and restores the one saved by a flag 1 call.
            ' FileCopy needs FilTmp to exist, so this branch depends on that earlier call.
            File.Delete(FilWrk)

            FileCopy(FilTmp, FilWrk)
            File.Delete(FilTmp)
        End If
    End Sub

End Module
