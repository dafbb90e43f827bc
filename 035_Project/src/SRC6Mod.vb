Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.Win32
''' <summary>
''' Shared state for every form. Nearly every file routine here uses file handles 1 and 2, so none
''' of them may run while another still holds the same handle open. Steel programs define STEEL
''' and compile it as S6Mod: steel files (.Snn), SC7USR.TBL and the members at the end.
''' </summary>
#If STEEL Then
Module S6Mod
#Else
Module SRC6Mod
#End If
    '-------------------------------------------------------------------------------
    '   共通モジュール
    '
    '       Ver.1.0 ('97-03/01)
    '-------------------------------------------------------------------------------
    '----- 定数の定義 -----
    Public Const EP As Single = 0.001
    Public Const PI As Single = 3.1415927
    Private Const FILE_TBL As String = "RCP4.TBL"
    Private Const FILE_USR As String = "RCP4USR.TBL"
    Private Const FILE_USR_FOLDER As String = "RC-S-Chart"
    Private Const FILE_TBL_S As String = "SC7W.TBL"
    Private Const FILE_USR_S As String = "SC7USR.TBL"
    Private Const FILE_PRODUCT As String = "PRODUCT.TBL"
    Private Const FILE_HELP As String = "RCS7.CHM"
#If STEEL Then
    Private Const EXT_NAME As String = "*.S"
#Else
    Private Const EXT_NAME As String = "*.P"
#End If
    ''' <summary>
    ''' Version word stored as the second Short of a data file. read_data also accepts VERSION_ID_1
    ''' and data_id (3700 + job_id); write_data writes data_id unless its flag is non-zero.
    ''' </summary>
#If STEEL Then
    Private Const VERSION_ID As Short = 2610
#Else
    Private Const VERSION_ID As Short = 3610
#End If
    Private Const VERSION_ID_1 As Short = 3510
    Private Const NAME_END As String = "\"
    Private Const USR_HEAD_BAR As Integer = 5770
    ''' <summary>
    ''' Byte positions (1-based) in the user table. The block at USR_HEAD_MAT is an Integer flag,
    ''' six Integers and four Singles: 4 + 24 + 16 = 44 bytes, so 5818 + 44 = 5862, where
    ''' USR_HEAD_HIBAR begins. Moving one of them means moving the other.
    ''' </summary>
    Private Const USR_HEAD_MAT As Integer = 5818
    Private Const USR_HEAD_HIBAR As Integer = 5862
    '-----
    Public Const KEY_START As String = "Software\Structure\RCS7\Startup"
    Public Const KEY_START3 As String = "Software\Structure\RCS7\Startup3"
    Public Const KEY_PRINTER As String = "Software\Structure\RCS7\Printer"
    Public Const KEY_FILES As String = "Software\Structure\RCS7\RecentFiles"
    ''' <summary>
    ''' put_recent_file compares against the literal 15 when the list is full; keep that literal
    ''' equal to this value.
    ''' </summary>
    Public Const MAX_RECENT_FILES As Integer = 15
    '----- フォルダ名 -----
    Public Const XSL_SAMPLE As String = "Sample\xsl"
#If STEEL Then
    Public Const SAMPLE_XSL_NAME As String = "Sample_S"
#Else
    Public Const SAMPLE_XSL_NAME As String = "Sample_P"
#End If
    '----- job_id index 16.02.03 -----
    Public Const JOB_SLAB As Integer = 1
    Public Const JOB_BEAM As Integer = 2
    Public Const JOB_COL As Integer = 3
    Public Const JOB_PILE As Integer = 4
    Public Const JOB_PHC As Integer = 5
    Public Const JOB_PILE_F As Integer = 6
    Public Const JOB_PILE_Q As Integer = 7
    Public Const JOB_SWALL As Integer = 8
    Public Const JOB_WALL As Integer = 9
    Public Const JOB_BASE_A As Integer = 10
    Public Const JOB_BASE_B As Integer = 11
    Public Const JOB_BASE_C As Integer = 12
    Public Const JOB_KAI As Integer = 13
    Public Const JOB_YOH As Integer = 14
    Public Const JOB_CMQ0 As Integer = 15
    Public Const JOB_BEAM_R As Integer = 17
    Public Const JOB_PANEL As Integer = 18
    Public Const JOB_BEAM_F As Integer = 19
    Public Const JOB_BEAM_GEN As Integer = 20
    Public Const JOB_COL_GEN As Integer = 21
    Public Const JOB_SWALL_GEN As Integer = 22
    '----- job_id index 17.02.21 -----
    Public Const JOB_BEAM_S As Integer = 1
    Public Const JOB_COL_S As Integer = 2
    Public Const JOB_BEAM_T As Integer = 3
    Public Const JOB_DOH As Integer = 4
    Public Const JOB_BEAM_N As Integer = 5
    Public Const JOB_BEAM_G As Integer = 6
    Public Const JOB_COL_N As Integer = 7
    Public Const JOB_BASE_S As Integer = 8
    Public Const JOB_DECK As Integer = 9
    Public Const JOB_HOGO As Integer = 10
    Public Const JOB_SIG As Integer = 11
    Public Const JOB_SETSU As Integer = 12
    Public Const JOB_BASE_N As Integer = 13
    Public Const JOB_PANEL_S As Integer = 14
    Public Const JOB_BASE_U As Integer = 15
    Public Const JOB_BRACE As Integer = 16
    Public Const JOB_BEAM_N_GEN As Integer = 17
    Public Const JOB_COL_N_GEN As Integer = 18
    Public Const JOB_PANEL_S_GEN As Integer = 19
    '----- job_id index 20.05.20 -----
    Public Const JOB_BEAM_SR As Integer = 1
    Public Const JOB_COL_SR As Integer = 2
    Public Const JOB_COL_BASE_A As Integer = 3
    Public Const JOB_COL_BASE_B As Integer = 4
    Public Const JOB_PANEL_SR As Integer = 5
    Public Const JOB_WALL_SR As Integer = 6
    Public Const JOB_SLAB_EX As Integer = 7
    Public Const JOB_BEAM_EX As Integer = 8
    Public Const JOB_SLAB_CR As Integer = 9
    Public Const JOB_BEAM_CR As Integer = 10
    Public Const JOB_YUKO_RC As Integer = 11
    Public Const JOB_YUKO_SRC As Integer = 12

    Public RC_S As Integer
    Public FilWrk, FilTmp As String
    Public counter, mode, current, r_mode, job_id, t_count As Integer
    Public job_name As String
    Public cur_left, cur_top As Integer
    Public frm_act, job_flg As Integer
    Public cur_name, cur_path As String
    Public onoff() As Integer
    Public btn_stat(6) As Integer
    Public load0, load1, ver_old As Integer
    Public user_name1, user_name2 As String
    Public datsize, datsize_old As Integer
    Public FilPrn, xsl_path As String
    Public data_id As Short


    '-----32 Print Common -----
    Public pr_page_pos As Integer
    Public pr_page_num As Integer = 1
    Public pr_page_print As Integer = 1

    Public pr_xw, pr_yw As Integer
    Public pr_scale_x As Single = 1
    Public pr_scale_y As Single = 1

    Public chrx, chry As Single

    Public pr_caption As String
    Public pr_font_size1, pr_font_size2 As Integer
    Public pr_font_name As String
    Public origin_left, origin_top As Single
    Public origin_height, origin_width, line_h As Single
    Public origin_x, origin_y, section_x As Single
    Public cur_x, cur_y As Single
    Public pr_xn, pr_yn As Integer

    Public pr_caption_style As Integer
    Public pr_line_width As Single
    Public pr_page_count As Integer
    Public pr_data_count As Integer
    Public max_page As Integer
    Public pr_some_data As Integer

    ''' <summary>
    ''' 3.937 = 100 / 25.4, so a length in millimetres becomes hundredths of an inch; e.g. a 15 mm
    ''' margin becomes 59.06.
    ''' </summary>
    Public Const MM_TO_INCH As Single = 3.937
    Public Const PR_MINCHO As String = "ＭＳ 明朝"
    Public Const PR_GOTHIC As String = "ＭＳ ゴシック"

    '----- 鉄筋・コンクリート関連 -----
    Public user_bar(6) As Integer
    Public user_con(4) As Single
    Public user_mat As Integer
    Public user_mat_def As Integer

    Public MainFormWidth As Integer
    Public MainFormHeight As Integer

    Public Const TITLE_LEN_OLD As Integer = 21
    Public Const TITLE_LEN As Integer = 51
    Public Const NAME_LEN As Integer = 5
    Public Const SEPARATOR As String = ":"
    Private Const KEY_LEN As Integer = 3
    Public unit_si As Integer
    Public unit_conv As Integer
    ''' <summary>
    ''' Two factors between ton-force and kN: unit_conv 0 uses the exact 9.80665, unit_conv 1 the
    ''' rounded 10.
    ''' </summary>
    Public Const CONV_SI As Single = 9.80665
    Public Const CONV_SI10 As Single = 10
    Public Const MAX_H_LIST As Integer = 73
    Public Const MAX_H_PAT As Integer = 20
    Public Const MAX_OTHER_PAT As Integer = 10
    ''' <summary>
    ''' User H shapes in the user steel table start at this byte, five Singles per shape, read in
    ''' sequence.
    ''' </summary>
    Public Const POS_H_PAT As Integer = 21
    Public Const POS_W_PAT As Integer = 501
    Public Const POS_C_PAT As Integer = 901
    Public Const POS_L_PAT As Integer = 1301
    Public Const POS_DECK_SIZE As Integer = 1701
    ''' <summary>
    ''' Shape numbers form fixed ranges: H 1..73, channels 74..85, C 96..114 and angles 125..141.
    ''' User shapes of each kind are numbered right after the range end (for example W 86..85 +
    ''' w_pat), leaving ten free numbers before the next range starts.
    ''' </summary>
    Public Const W_LIST_START As Integer = 74
    Public Const W_LIST_END As Integer = 85
    Public Const C_LIST_START As Integer = 96
    Public Const C_LIST_END As Integer = 114
    Public Const L_LIST_START As Integer = 125
    Public Const L_LIST_END As Integer = 141
    Public Const SHAPE_W As Integer = 1
    Public Const SHAPE_C As Integer = 2
    Public Const SHAPE_L As Integer = 3
    ''' <summary>
    ''' Filled in get_user_info and then scaled by 10; set_bar_ft1 relies on that scaled form.
    ''' </summary>
    Public bar_si(10) As Integer
    Public steel_si(3) As Integer
    Public steel40_si(3) As Integer
    Public bolt_si(6) As Integer
    Public deck_si(1) As Integer
    Public sc_tbl, sc_usr As String
    Public rc_tbl, rc_usr As String
    Public h_pat As Integer
    Public hp_shape(,) As Single
    Public new_jis As Integer
    Public shp_list() As String
    Public w_pat, c_pat, l_pat, other_shape(,) As Integer
    Public shp_num(6) As Integer
    Public steel_mat As Single
    Public unit_disp As Integer
    Public hi_bar As Integer
    Public hi_bar_def As Integer
    Public hi_bar_data(7) As Single
    Public hi_bar_name As String
    Public Const MAX_BAR_LIST As Integer = 10
    Public Const BAR_NAME_LEN As Integer = 8

    '----- 体験版関連 -----
    Public bTrial As Boolean
    Public cur_dir As String
    Public PicScale As Single

    Public Const MNU_NAME_OLD As String = "旧版の形式で保存(&L)..."
    '----- ヘルプファイル -----
    Public help_file As String

    '-----PDF用-----
    Public _c1pdf As C1.C1Pdf.C1PdfDocument
    Public _rcpdf As RectangleF
    Public _pdf As Integer
    Public PdfFileName As String
    Public bTaskBar As Boolean

    '----- ユーザー登録部材(鉄骨) -----
    Public Const VAL_BAR_MAT As String = "BarMat2"
    Public strKeyStart As String

    '-----------------------------------------------------------------------
#If Not STEEL Then
    Public Sub con_fa(ByRef fa() As Single, Optional flag As Integer = 0)
        '   コンクリートの指定基準強度を求める
        If user_mat = 0 Then
            ' The long-term value (flag 0) is fc/10 capped at 13.5 + 0.04 fc, and the cap takes
            ' over above fc 225 (0.06 fc > 13.5). Example: con_use 240 gives 24 against 23.1, so
            ' 23.1, and fa(1) is 34.65.
            If flag = 0 Then
                fa(0) = con_use / 10
                If fa(0) > 13.5 + 0.04 * con_use Then
                    fa(0) = 13.5 + 0.04 * con_use
                End If
            Else
                ' flag 1 uses fc/15 capped at 9 + 0.0267 fc, which also starts to take over near
                ' fc 225, since 0.0667 − 0.0267 = 0.04.
                fa(0) = con_use / 15
                If fa(0) > 9 + 0.0267 * con_use Then
                    fa(0) = 9 + 0.0267 * con_use
                End If
            End If
            ' In the built-in case the short-term value is always 1.5 times the long-term one;
            ' user materials supply both values separately.
            fa(1) = 1.5 * fa(0)
        ElseIf unit_si = 0 Then
            fa(0) = user_con(2)
            fa(1) = user_con(3)
        Else
            ' User values are used as entered when unit_si is 0 and are multiplied by 10
            ' otherwise. fa takes user_con(2) and (3), while con_fs takes (0) and (1).
            fa(0) = 10 * user_con(2)
            fa(1) = 10 * user_con(3)
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub con_fs(ByRef fs() As Single)
        '   コンクリートの許容せん断力度を求める
        If user_mat = 0 Then
            ' fc/30 capped at 4.9 + fc/100, with the cap applying above fc 210. Example: 240 gives
            ' 8.0 against 7.3, so 7.3.
            fs(0) = con_use / 30
            If fs(0) > 4.9 + con_use / 100 Then
                fs(0) = 4.9 + con_use / 100
            End If
            ' The 0.9 reduction for con_mat 1 is applied after the cap, so 7.3 becomes 6.57; fs(1)
            ' is then 1.5 times the reduced value.
            If con_mat = 1 Then
                fs(0) = fs(0) * 0.9
            End If
            fs(1) = 1.5 * fs(0)
        ElseIf unit_si = 0 Then
            fs(0) = user_con(0)
            fs(1) = user_con(1)
        Else
            fs(0) = 10 * user_con(0)
            fs(1) = 10 * user_con(1)
        End If
    End Sub
#End If
    '-----------------------------------------------------------------------
    Public Function con_name(ByVal fc As Single, ByVal gamma As Single) As String
        '   コンクリートの設計基準強度を文字列で求める
        Dim s As String
        Dim lim As Single
        ' The gamma limit scales with the unit system (2.1 or 21). A gamma at the limit, or within
        ' EP above it, gets the "Lc" prefix.
        If unit_si = 0 Then
            lim = 2.1
        Else
            lim = 21
        End If
        If gamma > lim + EP Then
            ' Format "####" rounds to a whole number without leading zeros, so fc 24 gives "Fc24"
            ' and fc 0 gives just "Fc".
            s = "Fc" & Format(fc, "####")
        Else
            s = "Lc" & Format(fc, "####")
        End If
        con_name = s
    End Function
    '-----------------------------------------------------------------------
    Public Sub err_100(ByVal errno As Integer, Optional ByVal nOpt As Integer = 0)
        '   エラーメッセージ表示
        Dim s As String
        Select Case errno
            Case 1
                s = " データが不正です "
            Case 2
                s = " ファイルのオープンに失敗しました "
            Case 3
                s = " パスの指定が違います "
            Case 4
                s = " ファイルがありません "
            Case 5
                s = " ドライブの準備が出来ていません "
            Case 6
                s = " ファィル名が不正です "
            Case 7
                s = " 辺長比が適用外です "
            Case 9
                s = " RC6W.TBLがありません "
            Case 12
                s = " 確定データがありません "
            Case 13
                s = " 出力文字列の右桁が印字範囲外です "
            Case 14
                s = " 出力文字列の下行が印字範囲外です "
            Case 15
                s = " ディスクの空き容量が不足です "
            Case 16
                s = " つり合い鉄筋比を超えています "
            Case 27
                s = " ボックス材のサイズ指定が誤っています "
            Case 28
                s = " ボックス材のｒの指定が誤っています "
            Case 29
                s = " 設計曲げが負（上引張り）になります "
            Case 30
                s = " e/lの値が1/2を超えています "
            Case 31
                s = " 「計算」を実行して下さい "
            Case 35
                s = " 「計算結果」画面から実行して下さい "
            Case 36
                s = " 「名前をつけて保存」を実行して下さい "
            Case 37
                s = " データファイルの書式に誤りがあります "
            Case 38
                s = " Ver.6より以前のデータを読込むことはできません "
            Case 50
                s = " 使用可能なプリンタがインストールされていません "
            Case 51
                s = " 「H-特殊」は登録されていません "
            Case 52
                s = " このデータで使用しているユーザー登録部材が検出できません "
            Case 60
                s = " 入力データに誤りがあるため描画できません "
            Case 70
                s = " 高強度せん断補強筋が使用可能になっていません "
            Case 80
                s = " 読込み可能なデータがありません "
            Case 81
                s = " XML文書の読込み中にエラーが発生しました "
            Case 82
                s = " ファイルの読み込み中にエラーが発生しました "
            Case 83
                s = " ファイルの書き込み中にエラーが発生しました "
            Case 98
                s = " ここでマウスのホイール機能を使うことはできません "
            Case 99
                s = " 体験版ではこの機能は使用できません "
            ' Any number not listed shows a box with blank text.
            Case Else
                s = "                          "
        End Select
        ' nOpt 0 shows a critical error box; any other value shows the same text as a warning.
        If nOpt = 0 Then
            MsgBox(s, MsgBoxStyle.Critical, "エラー")
        Else
            MsgBox(s, MsgBoxStyle.Exclamation, "警告")
        End If
    End Sub
    '---------------------------------------------------------------------------
    Public Sub err_200(ByVal message As String, Optional ByVal nOpt As Integer = 0)
        '---------------------------------------------------------------------------
        '   エラーメッセージ表示
        '---------------------------------------------------------------------------
        If nOpt = 0 Then
            MsgBox(message, MsgBoxStyle.Critical, "エラー")
        Else
            MsgBox(message, MsgBoxStyle.Exclamation, "警告")
        End If
    End Sub
    '---------------------------------------------------------------------------
    Public Sub err_300(ByVal message As String)
        '---------------------------------------------------------------------------
        '   エラーメッセージ表示
        '---------------------------------------------------------------------------
        MsgBox(" [ " + message + " ] の値が誤っています ", MsgBoxStyle.Critical, "エラー")
    End Sub
    '---------------------------------------------------------------------------
    Public Sub err_400(ByVal mes1 As String, ByVal mes2 As String)
        '---------------------------------------------------------------------------
        '   エラーメッセージ表示
        '---------------------------------------------------------------------------
        MsgBox(" [ " + mes1 + " ] または [ " + mes2 + " ] の値が誤っています ", MsgBoxStyle.Critical, "エラー")
    End Sub
    '-----------------------------------------------------------------------
    Public Function inf_100(ByVal msgno As Integer) As Integer
        Dim msg As String
        Dim ans As Integer
        Select Case msgno
            Case 1
                msg = " 同名のファイルがあります 上書きしてよろしいですか？"
            Case 2
                msg = " 直前の確定データを抹消します よろしいですか？"
            Case 3
                msg = " 全ての確定データを抹消します よろしいですか？"
            Case 6
                msg = " 表示中のデータを抹消します よろしいですか？"
            Case 9
                msg = " データの保存を行わずに終了してもよろしいですか？"
            Case 10
                msg = " 現在の確定データが失われます よろしいですか？"
            Case 11
                msg = " この荷重形を削除してもよろしいですか？"
        End Select
        ' Numbers not listed leave msg empty and still show a Yes/No box.
        If msgno <> 9 Then
            ans = MsgBox(msg, vbYesNo Or MsgBoxStyle.Question, "確認")
            If ans = vbYes Then
                inf_100 = 1
            Else
                inf_100 = 0
            End If
        Else
            ' OkCancel (1) Or AbortRetryIgnore (2) equals YesNoCancel (3), so this box offers Yes,
            ' No and Cancel, with No as the default. Cancel returns -1.
            ans = MsgBox(msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or _
                MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "確認")
            If ans = vbYes Then
                inf_100 = 1
            ElseIf ans = vbNo Then
                inf_100 = 0
            Else
                inf_100 = -1
            End If
        End If
    End Function
    '-----------------------------------------------------------------------
    Public Function inf_200(ByVal message As String) As Integer
        Dim ans As Integer
        ans = MsgBox(message, vbYesNo Or MsgBoxStyle.Question, "確認")
        If ans = vbYes Then
            inf_200 = 1
        Else
            inf_200 = 0
        End If
    End Function
    '-----------------------------------------------------------------------
    Public Function get_user_info() As Boolean
        '   起動情報(インストールされているフォルダ)を取得する
        '   取得できないか、指定されたフォルダがない場合はFalseを返す
        Dim reg As RegistryKey
        ' Reads the command switch, the registry settings and the tables at startup, and returns
        ' False after a fatal message when anything required is missing. It sets rc_usr, sc_usr,
        ' strKeyStart and the strength tables, so it must run before the other routines.
        Dim wrk As String
        Dim i, n, kno As Integer
        Dim ver As Short
        Dim pos1, date_val, day_val As Integer
        Dim cur_date, start_date As Date
        Dim path_inst, path_usr, path_product, path_user, file_product As String
        Const cmd_s As String = "-mp"
        Const cmd_s3 As String = "-p5"
        Dim pcd As String
        '----- Ver5.05.09 新規追加 -----
        Const cmd_t As String = "-mt"
        '-----
#If STEEL Then
        RC_S = 1
#Else
        RC_S = 2
#End If
        '----- コマンドライン解析 -----
        pcd = VB.Command
        pcd = VB.Left(Trim(pcd), 3)
        ' -mt sets trial mode, -p5 selects the Startup3 registry key, and -mp the Startup key.
        ' Only the first three characters are compared.
        If pcd <> cmd_s And pcd <> cmd_s3 And pcd <> cmd_t Then
            MsgBox("起動情報に誤りがあります(-1)", MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End If
        '----- Ver5.05.09 体験版で新規追加 -----
        If pcd = cmd_t Then
            bTrial = True
        Else
            bTrial = False
        End If
        '-----
        If pcd = cmd_s3 Then
            strKeyStart = KEY_START3
        Else
            strKeyStart = KEY_START
        End If
        '----- 初期設定(レジストリ) -----
        '----- Ver5.06.21 -----
        bTaskBar = False
        Try
            ' OpenSubKey returns Nothing when the key is absent. The first GetValue then throws,
            ' and the Catch reports error -2 and stops startup.
            reg = Registry.CurrentUser.OpenSubKey(strKeyStart, True)
            path_inst = CStr(reg.GetValue("RP5", ""))
            ' RP5 takes precedence over RP4; if both are empty, the executable's folder is used
            ' below.
            If path_inst = "" Then
                path_inst = CStr(reg.GetValue("RP4", ""))
            End If
            path_user = CStr(reg.GetValue("UserFolder", ""))
            path_product = CStr(reg.GetValue("S7", ""))
            cur_left = CInt(reg.GetValue("Left", 50))
            cur_top = CInt(reg.GetValue("Top", 50))
            '----- Ver5.06.21 -----
            If CInt(reg.GetValue("TaskBar", 0)) = 1 Then
                bTaskBar = True
            End If
            date_val = CInt(reg.GetValue("Code6", 0))
            reg.Close()
        Catch
            MsgBox("起動情報に誤りがあります(-2)", MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End Try
        ' A stored position at or beyond the top or left screen edge is replaced by 50, 50.
        If cur_left <= 0 Or cur_top <= 0 Then
            cur_left = 50
            cur_top = 50
        End If
        If path_inst = "" Then
            path_inst = System.Windows.Forms.Application.ExecutablePath
            path_inst = Path.GetDirectoryName(path_inst)
        End If
        If VB.Right(path_inst, 1) <> NAME_END Then
            path_inst = path_inst + NAME_END
        End If
        ' Without a UserFolder value the data folder defaults to Documents plus FILE_USR_FOLDER,
        ' created here if needed.
        If path_user = "" Then
            path_user = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If VB.Right(path_user, 1) <> NAME_END Then
                path_user = path_user + NAME_END
            End If
            path_user = path_user + FILE_USR_FOLDER
            If Not Directory.Exists(path_user) Then
                Directory.CreateDirectory(path_user)
            End If
        End If
        '----- 各種ファイル名の作成 -----
        rc_tbl = path_inst + FILE_TBL
        path_usr = path_inst + FILE_USR
        rc_usr = path_user & "\" & FILE_USR
        help_file = path_inst + FILE_HELP
        ' A missing help file only empties help_file; just the two tables checked below are
        ' required.
        If Not File.Exists(help_file) Then
            help_file = ""
        End If
        If Not File.Exists(rc_tbl) Then
            MsgBox("起動情報に誤りがあります(-3)", MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End If
        file_product = path_inst + FILE_PRODUCT
        If Not File.Exists(file_product) Then
            MsgBox("起動情報に誤りがあります(-5)", MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End If
        '----- PRODUCT.TBLの情報をチェック -----
        FileOpen(1, file_product, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, kno)
        FileGet(1, n)
        FileClose(1)
        ' Startup continues only for kno 1, 5, 6 or 7, and n must be 1, except that kno 7 also
        ' accepts n 3.
        If kno <> 1 And kno <> 5 And kno <> 6 And kno <> 7 Then
            MsgBox("起動情報に誤りがあります(-6)", MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End If
        If kno = 7 And n = 3 Then   'S
        Else
            If n <> 1 Then
                MsgBox("起動情報に誤りがあります(-7)", MsgBoxStyle.Critical, "致命的エラー")
                Return False
            End If
        End If
        If kno = 6 Then
            '----- 体験版 -----
            cur_date = VB.Now
            start_date = #12/30/1899#
            ' Counts whole days since start_date. With kno 6, startup continues only on the day
            ' whose number equals the Code6 registry value.
            day_val = CInt(DateDiff(DateInterval.Day, start_date, cur_date))
            If day_val <> date_val Then
                MsgBox("起動情報に誤りがあります(-8)", MsgBoxStyle.Critical, "致命的エラー")
                Return False
            End If
        End If
        '-----RCP4.TBL、RCP4USR.TBL はユーザーフォルダにコピー -----
        If Not File.Exists(rc_usr) Then
            FileCopy(rc_tbl, rc_usr)
        Else
            '----- Ver.5.03.05----
            If Not File.Exists(rc_usr) And File.Exists(path_usr) Then
                FileCopy(path_usr, rc_usr)
            End If
            Try
                FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read)
                '----- Ver5.01.21 拡張版に対応 -----
                FileGet(1, user_mat_def, USR_HEAD_MAT)
                If user_mat_def > 0 Then
                    For i = 0 To 5
                        FileGet(1, user_bar(i))
                    Next
                    For i = 0 To 3
                        FileGet(1, user_con(i))
                    Next
                End If
                '----- Ver5.04.00 高強度せん断補強筋 -----
                FileGet(1, hi_bar_def, USR_HEAD_HIBAR)
                If hi_bar_def > 0 Then
                    For i = 0 To 5
                        FileGet(1, hi_bar_data(i))
                    Next
                    ' The name is read as 50 characters and cut at the first "\"; without one, all
                    ' 50 characters are kept.
                    wrk = New String(CChar(" "), 50)
                    FileGet(1, wrk)
                    pos1 = InStr(wrk, NAME_END)
                    If pos1 > 0 Then
                        wrk = VB.Left(wrk, pos1 - 1)
                    End If
                    hi_bar_name = wrk
                End If
                FileClose(1)
            Catch
                ' A read failure is reported but does not stop startup.
                err_100(82)
                FileClose(1)
            End Try
        End If
        '----- SC7W.TBLをチェック(ユーザー追加型鋼をチェック) -----
        If Right(path_product, 1) <> NAME_END Then
            path_product = path_product & NAME_END
        End If
        sc_tbl = path_product & FILE_TBL_S
        sc_usr = path_user & "\" & FILE_USR_S
#If STEEL Then
        If Not File.Exists(sc_usr) And File.Exists(sc_tbl) Then
            FileCopy(sc_tbl, sc_usr)
        End If
#End If
        h_pat = 0
        w_pat = 0
        c_pat = 0
        l_pat = 0
        ' Without a user steel table, all four user shape counts stay 0 and sc_usr is emptied, so
        ' set_h_list and set_hp_shape never open it.
        If Not File.Exists(sc_usr) Then
            sc_usr = ""
        Else
            ' The header is four Shorts: the counts of user H, channel, C and angle shapes, in
            ' that order.
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read)
            FileGet(1, ver)
            h_pat = ver
            FileGet(1, ver)
            w_pat = ver
            FileGet(1, ver)
            c_pat = ver
            FileGet(1, ver)
            l_pat = ver
            FileClose(1)
        End If
#If STEEL Then
        set_other_shape()
#End If
        '----- スクリプトサンプルのパス -----
        xsl_path = path_inst + XSL_SAMPLE
        '----- Ver5.01.16 標準単位系に設定 -----
        unit_si = 1
        unit_conv = 1
        '-----
        bar_si(0) = 195
        bar_si(1) = 295
        bar_si(2) = 215
        bar_si(3) = 345
        bar_si(4) = 215
        bar_si(5) = 390
        bar_si(6) = 195
        bar_si(7) = 195
        bar_si(8) = 295
        bar_si(9) = 215
        '----- Ver.3.5.3009 MKS単位系用にも対応 -----
        bar_si(10) = 490
        ' Scaled by 10 after assignment, so 195 becomes 1950; set_bar_ft1 multiplies by 0.1 again
        ' when its flag is 1.
        For i = 0 To 10
            bar_si(i) = 10 * bar_si(i)
        Next
        new_jis = 1
        unit_disp = 0
        ' stl_def uses these as 0.01 × value, so 235 becomes 2.35.
        steel_si(0) = 235
        steel_si(1) = 325
        steel_si(2) = 355
        steel_si(3) = 440
        '----- Ver.3.5.3009 材質と種別を分離 -----
        steel40_si(0) = 215
        steel40_si(1) = 295
        steel40_si(2) = 335
        steel40_si(3) = 440
        bolt_si(0) = 70
        bolt_si(1) = 120
        bolt_si(2) = 150
        bolt_si(3) = 160
        bolt_si(4) = 800
        bolt_si(5) = 1000
        bolt_si(6) = 1100
        deck_si(0) = 135
        deck_si(1) = 155
        steel_mat = 2.05
        '----- 印刷用コンポーネントのインスタンス作成 -----
        _c1pdf = New C1.C1Pdf.C1PdfDocument
        Return True
    End Function
    '-----------------------------------------------------------------------
    Public Function get_command_line() As Boolean
        '   コマンドラインを取得する
        '   ドラッグアンドドロップ(WinNT専用)にも利用
        Dim ok As Boolean
        Dim buf As String
        Dim n As Integer
        ok = False
        buf = Trim(VB.Command)
        n = buf.Length
        ' Expects the same switch as get_user_info, followed by one separator character and the
        ' path. Example: "-mp C:\a.P01" has length 12, and Substring(4, 8) returns "C:\a.P01".
        If n > 3 Then
            '----- Ver5.02.15 -----
            buf = buf.Substring(4, n - 3 - 1)
            '-----
            '----- Ver6.00.00 -----
            If QueryZip(Path.GetDirectoryName(buf)) Then
                Dim frm As New frmReadZip
                If frm.ExtractZipFile(buf) Then
                    cur_path = frm.strZip
                    cur_name = Path.GetFileNameWithoutExtension(frm.strFile)
                    cur_dir = Path.GetDirectoryName(cur_path)
                    ' FilTmp is deleted after reading whether or not the read succeeded. read_data
                    ' needs FilWrk, FilTmp and data_id already set by get_file_name.
                    If read_data(FilTmp) > 0 Then
                        ok = True
                    End If
                    File.Delete(FilTmp)
                End If
                frm.Dispose()
            Else
                '-----
                If File.Exists(buf) Then
                    cur_path = buf
                    cur_name = Path.GetFileNameWithoutExtension(cur_path) '----- Ver5.02.02 -----
                    cur_dir = Path.GetDirectoryName(cur_path)
                    If read_data(buf) > 0 Then
                        ok = True
                    End If
                End If
                '----- Ver6.00.00 -----
            End If
            '-----
        End If
        Return ok
    End Function
    '-----------------------------------------------------------------------
    Public Sub get_file_name()
        '   全体データ,断面データの名前を作成する
        Dim a As String
        Dim time As Integer
        Dim tm As Date
        a = Path.GetTempPath
        If VB.Right(a, 1) <> NAME_END Then
            a = a & NAME_END
        End If
#If STEEL Then
        a = a & "S" & VB.Format(job_id, "00")
#Else
        a = a & "P" & VB.Format(job_id, "00")
#End If
        '-----
        tm = VB.Now
        ' Seconds since midnight, 0..86399. Example: 13:05:07 gives 47107 and ...\P0247107.WRK for
        ' job_id 2. The names depend only on job_id and that second, so two starts in the same
        ' second with the same job_id get the same names.
        time = CInt(3600 * Val(VB.DateAndTime.Hour(tm)) + 60 * Val(VB.DateAndTime.Minute(tm)) + Val(VB.DateAndTime.Second(tm)))
        '-----
        FilWrk = a & time & ".WRK"          '全体データ
        FilTmp = a & time & ".TMP"          '変換用
#If STEEL Then
        FilPrn = a & time & ".S" & VB.Format(job_id, "00")
#Else
        FilPrn = a & time & ".P" & VB.Format(job_id, "00")
#End If
        ' The version word for this job; read_data accepts it alongside the two fixed version ids.
#If STEEL Then
        data_id = CShort(2700 + job_id)
        data_id_r2 = CShort(2800 + job_id)
        data_id_r3 = CShort(2900 + job_id)
#Else
        data_id = CShort(3700 + job_id)
#End If
    End Sub
    '-----------------------------------------------------------------------
    Public Function get_ext_name() As String
        '   表示用の拡張子を求める
        Dim s As String
        s = EXT_NAME & VB.Format(job_id, "00")
        '----- Ver5.02.02 -----
        s = job_name & "(" & s & ")|" & s & "|"
        s = s & "すべてのファイル(*.*)|*.*"
        Return s
        '-----
    End Function
    '-----------------------------------------------------------------------
    Public Function frm_caption() As String
        '   フォームの標題(Caption)を求める
        Dim s As String
        ' mode 0 with a file name is shown as adding to that file; any other mode is shown as
        ' updating.
        If mode = 0 Then
            If cur_name = "" Then
                s = job_name & "（新規）"
            Else
                s = job_name & "（追加） - " & cur_name
            End If
        Else
            If cur_name = "" Then
                s = job_name & "（更新）"
            Else
                s = job_name & "（更新） - " & cur_name
            End If
        End If
        frm_caption = s
    End Function
    '-----------------------------------------------------------------------
    Public Sub get_kei_mat(ByRef kei_mat() As Integer)
        '   鉄骨種別をレジストリから取得する
        Dim reg As RegistryKey
        Dim val_c, wrk As String
        Dim i As Integer
        Dim n(10) As Integer
        ' Defaults used when the registry value is missing or invalid: the first three entries 0,
        ' the other eight 1.
        For i = 0 To 10
            If i < 3 Then
                kei_mat(i) = 0
            Else
                kei_mat(i) = 1
            End If
        Next
        Try
            '----- Ver5.05.22 Structureは「見つからない」というエラーになる -----
            reg = Registry.CurrentUser.OpenSubKey(strKeyStart, True)
            val_c = CStr(reg.GetValue(VAL_BAR_MAT, ""))
            reg.Close()
            ' The stored value must be exactly 11 characters, each 0 to 3. All digits are checked
            ' before any is copied, so a bad string leaves the defaults untouched.
            If val_c.Length <> 11 Then Exit Sub
            For i = 0 To 10
                wrk = val_c.Substring(i, 1)
                If wrk <> "0" And wrk <> "1" And wrk <> "2" And wrk <> "3" Then
                    Exit Sub
                End If
                n(i) = CInt(wrk)
            Next
            For i = 0 To 10
                kei_mat(i) = n(i)
            Next
        Catch
        End Try
    End Sub
    '-----------------------------------------------------------------------
    Public Sub put_kei_mat(ByVal kei_mat() As Integer)
        '   鉄骨種別をレジストリに置く
        Dim reg As RegistryKey
        Dim wrk As String
        Dim i As Integer
        wrk = ""
        ' Each entry is written as its digits. Only 0 to 3 pass get_kei_mat, and any value of 10
        ' or more lengthens the string past 11, so the whole value is rejected on the next read.
        For i = 0 To 10
            wrk = wrk & CStr(kei_mat(i))
        Next
        reg = Registry.CurrentUser.CreateSubKey(strKeyStart)
        reg.SetValue(VAL_BAR_MAT, wrk)
        reg.Close()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub put_user_mat()
        '   ユーザー登録部材を保存する
        Dim i, p As Integer
        Try
            '----- Ver5.01.21 -----
            FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)
            ' Writing flag 1 makes get_user_info read the six bars and four concrete values on the
            ' next start.
            p = 1
            FilePut(1, p, USR_HEAD_MAT)
            For i = 0 To 5
                FilePut(1, user_bar(i))
            Next
            For i = 0 To 3
                FilePut(1, user_con(i))
            Next
            FileClose(1)
        Catch
            err_100(83)
        End Try
    End Sub
    '-----------------------------------------------------------------------
    Public Sub put_hi_bar()
        '   高強度せん断補強筋
        Dim i, p As Integer
        ' Writes into the user table at USR_HEAD_HIBAR; only the first six of the eight
        ' hi_bar_data values go into this block.
        Try
            FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)
            '----- Ver5.04.00 高強度せん断補強筋 -----
            p = 1
            ' Same flag convention as put_user_mat, at the high-strength bar position.
            FilePut(1, p, USR_HEAD_HIBAR)
            For i = 0 To 5
                FilePut(1, hi_bar_data(i))
            Next
            ' The position -1 writes at the current position, right after the six Singles.
            FilePut(1, hi_bar_name & NAME_END, -1, False)
            '-----
            FileClose(1)
        Catch
            err_100(83)
        End Try
    End Sub
    '-----------------------------------------------------------------------
    Public Sub title_fil(ByRef title As String, ByVal io As Integer, ByVal head As Integer)
        ' Reads (io not 0) or writes (io 0) the fixed 51-byte title field at byte head of file 1;
        ' head < 0 means the current position. The caller must already have file 1 open.
        Dim wrk As String
        Dim p As Integer
        Dim pos As String = "1"
        If head < 0 Then
            head = CInt(Seek(1))
        End If
        If io = 0 Then
            wrk = Trim(title) & NAME_END
            FilePut(1, wrk, head, False)
            ' Writing "\" at the field's last byte keeps the field at its full TITLE_LEN bytes
            ' even for a short title, so whatever follows stays at a fixed offset.
            FilePut(1, NAME_END, head + TITLE_LEN - 1, False)
        Else
            wrk = New String(CChar(" "), 50)
            ' Only the first 50 bytes carry text; the title ends at the first "\" found in them.
            FileGet(1, wrk, head, False)
            p = InStr(wrk, NAME_END)
            If p > 0 Then
                wrk = VB.Left(wrk, p - 1)
            End If
            ' Reading the last byte leaves the file position just past the field, so a following
            ' FileGet without a position reads the next field.
            FileGet(1, pos, head + TITLE_LEN - 1, False)
            title = wrk
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub name_fil(ByRef str_name As String, ByVal io As Integer, Optional ByVal nLen As Integer = NAME_LEN)
        '   5byte string
        Dim wrk As String
        Dim p As Integer
        Dim pos As String = "1"
        Dim head As Integer
        ' Same scheme as title_fil for a 5-byte field at the current position of file 1: up to
        ' four bytes of text, with "\" at the fifth.
        head = CInt(Seek(1))
        If io = 0 Then
            wrk = Trim(str_name) & NAME_END
            FilePut(1, wrk, head, False)
            FilePut(1, NAME_END, head + nLen - 1, False)
        Else
            wrk = New String(CChar(" "), nLen - 1)
            FileGet(1, wrk, head, False)
            p = InStr(wrk, NAME_END)
            If p > 0 Then
                wrk = VB.Left(wrk, p - 1)
            End If
            FileGet(1, pos, head + nLen - 1, False)
            str_name = wrk
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Function str_to_float(ByVal buf As String) As Single
        Dim sn As Single = 0
        buf = Trim(buf)
        If buf <> "" Then
            Try
                ' Val reads only the leading number and always uses "." as the decimal mark, so
                ' "12.5kN" gives 12.5 and "abc" gives 0.
                sn = CSng(Val(buf))
            Catch
                sn = 0
            End Try
        End If
        Return sn
    End Function
    '-----------------------------------------------------------------------
    Public Function str_to_int(ByVal buf As String, Optional ByVal flag As Integer = 0) As Integer
        '   文字列→数値[Integer]変換
        Dim sn As Single = 0
        Dim nn As Integer
        buf = Trim(buf)
        If buf <> "" Then
            Try
                sn = CSng(Val(buf))
            Catch
                sn = 0
            End Try
        End If
        ' CInt rounds halves to the even neighbour: 2.5 → 2 and 3.5 → 4.
        Try
            nn = CInt(sn)
        Catch
            nn = 0
        End Try
        ' With flag 0, anything outside ±32767 becomes 0 so the result fits a Short; −32768 also
        ' becomes 0.
        If flag = 0 Then
            If nn > 32767 Or nn < -32767 Then
                nn = 0
            End If
        End If
        Return nn
    End Function
    '----------------------------------------------------------------
    Public Function kn_to_t(ByVal s As Single) As Single
        '   kn を トン(m.k.s単位)に変換する
        Dim t As Single
        ' unit_si 0 returns the value unchanged. With unit_si 1, 98.0665 / 9.80665 = 10 for
        ' unit_conv 0, and 98.0665 / 10 = 9.80665 for unit_conv 1.
        If unit_si = 0 Then
            t = s
        Else
            If unit_conv = 0 Then
                t = s / CONV_SI
            Else
                t = s / CONV_SI10
            End If
        End If
        Return t
    End Function
    '----------------------------------------------------------------
    Public Function t_to_kn(ByVal s As Single) As Single
        '   トン(m.k.s単位)をkn に変換する
        Dim kn As Single
        If unit_si = 0 Then
            kn = s
        Else
            If unit_conv = 0 Then
                kn = s * CONV_SI
            Else
                kn = s * CONV_SI10
            End If
        End If
        Return kn
    End Function
    '----------------------------------------------------------------
    Public Function kgcm2_to_nmm2(ByVal s As Single) As Single
        '   kgf/cm2 を N/mm2(m.k.s単位)に変換する
        Dim t As Single
        If unit_si = 0 Then
            t = s
        Else
            ' Example: 100 with unit_conv 0 gives 980.665 / 100 = 9.80665; with unit_conv 1 it
            ' gives 10.
            t = t_to_kn(s) / 100
        End If
        Return t
    End Function
    '----------------------------------------------------------------
    Public Sub num_out_00(ByVal n As Single, ByRef num As String)
        '   数値の文字列化(整数部4桁)
        '   	(ex)1234 → "1234"
        '   		3.3  → "  3"
        If System.Math.Abs(n) < EP Then
            num = ""
        Else
            ' CInt rounds halves to the even neighbour: 2.5 → "2" and 3.5 → "4". No padding is
            ' added here.
            num = CStr(CInt(n))
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub num_out_21(ByVal n As Single, ByRef num As String)
        '   数値の文字列化(整数部2桁-小数部1桁)
        '   	(ex)123.4 → " 99.9"
        '   		-12.3 → "-9.9"
        '   		3.3   → " 3.3"
        Dim i, k As Integer
        If System.Math.Abs(n) < EP Then
            num = ""
        Else
            ' Values above 100 or below −10 are replaced by a fixed clamp string instead of being
            ' formatted.
            If n > 100.0# Then
                num = "99.9"
            ElseIf n < -10.0# Then
                num = "-9.9"
            Else
                num = Format(n, "#0.0")
                ' Left-pads to width 4; nothing is added when the formatted text is already that
                ' wide.
                k = 4 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub num_out_22(ByVal n As Single, ByRef num As String)
        '   数値の文字列化(整数部2桁-小数部2桁)
        '   	(ex)123.4 → " 99.99"
        '   		-12.3 → "-9.99"
        '   		3.3   → " 3.3 "
        Dim i, k As Integer
        If System.Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 100.0# Then
                num = "99.99"
            ElseIf n < -10.0# Then
                num = "-9.99"
            Else
                num = Format(n, "#0.00")
                k = 5 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub num_out_23(ByVal n As Single, ByRef num As String) ' Ver.3.5.3009
        '   数値の文字列化(整数部2桁-小数部3桁)
        '   	(ex)123.4 → " 99.99"
        '   		-12.3 → "-9.999"
        '   		3.3   → " 3.300"
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            ' Unlike the other num_out_ routines, values above 100 are printed in full with two
            ' decimals, e.g. 123.4 → "123.40".
            If n > 100.0# Then
                num = Format(n, "000.00")
            ElseIf n < -10.0# Then
                num = "-9.999"
            Else
                num = Format(n, "#0.000")
                k = 6 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub num_out_30(ByVal n As Integer, ByRef num As String)
        ' Integers only: zero and negatives give an empty string, and values above 999 print
        ' "999". Example: 7 → "  7" and 42 → " 42".
        If n <= 0 Then
            num = ""
        ElseIf n > 999 Then
            num = "999"
        ElseIf n < 10 Then
            num = "  " & Format(n, "0")
        ElseIf n < 100 Then
            num = " " & Format(n, "00")
        Else
            num = Format(n, "000")
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub num_out_31(ByVal n As Single, ByRef num As String)
        '----------------------------------------------------------------
        '   数値の文字列化(整数部3桁-小数部1桁)
        '----------------------------------------------------------------
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 1000.0# Then
                num = "999.9"
            ElseIf n < -100.0# Then
                num = "-99.9"
            Else
                ' Width 5: 12.34 → "12.3" → " 12.3". Clamps apply above 1000 and below −100.
                num = Format(n, "##0.0")
                k = 5 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub num_out_32(ByVal n As Single, ByRef num As String)
        '   数値の文字列化(整数部3桁-小数部2桁)
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 1000.0# Then
                num = "999.99"
            ElseIf n < -100.0# Then
                num = "-99.99"
            Else
                num = Format(n, "##0.00")
                k = 6 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub num_out_33(ByVal n As Single, ByRef num As String)
        '----------------------------------------------------------------
        '   数値の文字列化(整数部3桁-小数部3桁)
        '----------------------------------------------------------------
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 1000.0# Then
                num = "999.999"
            ElseIf n < -100.0# Then
                num = "-99.999"
            Else
                num = Format(n, "##0.000")
                k = 7 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub num_out_41(ByVal n As Single, ByRef num As String)
        '----------------------------------------------------------------
        '   数値の文字列化(整数部4桁-小数部1桁)
        '----------------------------------------------------------------
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 10000.0# Then
                num = "9999.9"
            ElseIf n < -1000.0# Then
                num = "-999.9"
            Else
                num = Format(n, "###0.0")
                k = 6 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub num_out_42(ByVal n As Single, ByRef num As String)
        '   数値の文字列化(整数部4桁-小数部2桁)
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 10000.0# Then
                num = "9999.99"
            ElseIf n < -1000.0# Then
                num = "-999.99"
            Else
                num = Format(n, "###0.00")
                k = 7 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub num_out_51(ByVal n As Single, ByRef num As String)
        '----------------------------------------------------------------
        '   数値の文字列化(整数部5桁-小数部1桁)
        '----------------------------------------------------------------
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 100000.0# Then
                num = "99999.9"
            ElseIf n < -10000.0# Then
                num = "-9999.9"
            Else
                num = Format(n, "####0.0")
                k = 7 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub num_out_50(ByVal n As Single, ByRef num As String)
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 99999.0# Then
                num = "99999"
            ElseIf n < -9999.0# Then
                num = "-9999"
            Else
                ' float_to_int_to_str blanks |n| up to 0.01, a wider band than EP, so a value such
                ' as 0.005 comes back as five spaces.
                num = float_to_int_to_str(n)
                k = 5 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub num_out_60(ByVal n As Single, ByRef num As String)
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 999999.0# Then
                num = "999999"
            ElseIf n < -99999.0# Then
                num = "-99999"
            Else
                num = float_to_int_to_str(n)
                k = 6 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub num_out_61(ByVal n As Single, ByRef num As String)
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 1000000.0# Then
                num = "999999.9"
            ElseIf n < -100000.0# Then
                num = "-99999.9"
            Else
                num = Format(n, "#####0.0")
                k = 8 - Len(num)
                For i = 1 To k
                    num = " " & num
                Next i
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub num_out_70(ByVal n As Single, ByRef num As String)
        Dim i, k As Integer
        If Math.Abs(n) < EP Then
            num = ""
        Else
            ' There is no clamp here, so values of eight or more digits widen the field past 7.
            num = float_to_int_to_str(n)
            k = 7 - Len(num)
            For i = 1 To k
                num = " " & num
            Next i
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Function float_to_int_to_str(ByVal f As Single) As String
        '   floatをintに変換して文字列化する
        Dim s As String
        ' CInt rounds halves to even, so 0.4 becomes "0" and 2.5 becomes "2".
        If f > 0.01 Or f < -0.01 Then
            s = CStr(CInt(f))
        Else
            s = ""
        End If
        Return s
    End Function
    '-----------------------------------------------------------------------
    Public Function float_to_str(ByVal f As Single, Optional ByVal nOpt As Integer = 0) As String
        Dim s As String
        Dim n As Integer
        s = ""
        If nOpt = 1 Then
            s = float_to_int_to_str(f)
        Else
            If f > 0.001 Or f < -0.001 Then
                ' The number of decimals follows the value: 12 → "12", 2.5 → "2.5", 6.25 → "6.25"
                ' and 0.125 → "0.125". Anything beyond three decimals is rounded.
                n = CInt(1000 * f)
                If n Mod 1000 = 0 Then
                    s = Format(f, "########0")
                ElseIf n Mod 100 = 0 Then
                    s = Format(f, "########0.0")
                ElseIf n Mod 10 = 0 Then
                    s = Format(f, "########0.00")
                Else
                    s = Format(f, "########0.000")
                End If
            ElseIf nOpt = 2 Then
                ' Near-zero values give "" except with nOpt 2, which gives "0".
                s = "0"
            End If
        End If
        Return s
    End Function
    '-----------------------------------------------------------------------
    Public Function int_to_bool(ByVal n As Integer) As Boolean
        If n = 0 Then
            int_to_bool = False
        Else
            int_to_bool = True
        End If
    End Function
    Public Function bool_to_int(ByVal b As Boolean) As Integer
        If b Then
            bool_to_int = 1
        Else
            bool_to_int = 0
        End If
    End Function
    '-----------------------------------------------------------------------
    Public Sub set_bar_ft1(ByRef ft(,) As Single, Optional ByVal flag As Integer = 0)
        '   鉄筋の短期基準強度を設定する(表1用)
        'ft(0,0)=SD-SR    ft(0,1)=SD-LT
        'ft(1,0)=SD-LL    ft(1,1)=SD-LH
        'ft(2,0)=SD-HiT   ft(2,1)=SD-HiH
        'ft(3,0)=HiSD-BL  ft(3,1)=HiSD-BH
        If user_mat = 0 Then
            ' The built-in bar strengths come from the kgf/cm2 table when either unit flag is 0,
            ' and otherwise from bar_si, which is already ×10 (1950, 2950, ...).
            If unit_si = 0 Or unit_conv = 0 Then   'Ver.3.5.3021
                '                        N/mm2                      kgf/cm2
                ft(0, 0) = 2000     ' 196.132733   2000
                ft(0, 1) = 3000     ' 294.199085   3000
                ft(1, 0) = 2200     ' 215.745997   2200
                ft(1, 1) = 3500     ' 343.232599   3500
                ft(2, 0) = 2200     ' 215.745997   2200
                ft(2, 1) = 4000     ' 392.269430   4000
            Else
                ft(0, 0) = bar_si(0)
                ft(0, 1) = bar_si(1)
                ft(1, 0) = bar_si(2)
                ft(1, 1) = bar_si(3)
                ft(2, 0) = bar_si(4)
                ft(2, 1) = bar_si(5)
            End If
        Else
            If unit_si = 0 Then
                '                     kgf/cm2
                ft(0, 0) = user_bar(0)
                ft(0, 1) = user_bar(1)
                ft(1, 0) = user_bar(2)
                ft(1, 1) = user_bar(3)
                ft(2, 0) = user_bar(4)
                ft(2, 1) = user_bar(5)
            Else
                '                          N/mm2
                Dim fact As Single
                'Ver.3.5.3009
                If unit_conv = 0 Then
                    fact = CONV_SI
                Else
                    fact = CONV_SI10
                End If
                ' User bar strengths are stored as entered and multiplied here by 9.80665 or 10.
                ' Example: 200 with unit_conv 1 gives 2000.
                ft(0, 0) = fact * user_bar(0)
                ft(0, 1) = fact * user_bar(1)
                ft(1, 0) = fact * user_bar(2)
                ft(1, 1) = fact * user_bar(3)
                ft(2, 0) = fact * user_bar(4)
                ft(2, 1) = fact * user_bar(5)
            End If
        End If
        ' Row 3 always comes from bar_si, even in the kgf/cm2 and user branches: 2150 and 4900.
        ft(3, 0) = bar_si(9)
        ft(3, 1) = bar_si(10)
        ' flag 1 scales every entry by 0.1, e.g. 1950 → 195 and 2000 → 200.
        If flag = 1 Then
            Dim i, j As Integer
            For j = 0 To 3
                For i = 0 To 1
                    ft(j, i) = 0.1 * ft(j, i)
                Next i
            Next j
        End If
    End Sub
    '-----------------------------------------------------------------------
#If STEEL Then
    Public Function read_data(ByVal data_name As String, Optional ByVal new_id As Integer = 0) As Integer
        '   データ読込み
        ' A steel file: Short record count, Short id, one flag byte new_jis + 10·unit_si (+ 100 when
        ' the case list carries its shape list: the first POS_DECK_SIZE − 1 bytes of the user table
        ' it was saved with, which then stands in for SC7USR.TBL until read_user_shape), then the
        ' records, copied to FilWrk. Returns 1 for VERSION_ID and data_id, 2 for data_id_r2, 3 for
        ' data_id_r3 (the callers' DEF_READ_MODE1, 2 and the current layout), else 0.
        Dim n1, ver_id As Short
        Dim wrk As Byte
        Dim i, ver As Integer
        FileOpen(1, data_name, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, n1)
        FileGet(1, ver_id)
        If ver_id = data_id_r2 Then
            ver = 2
        ElseIf ver_id = data_id_r3 Then
            ver = 3
        ElseIf ver_id = VERSION_ID Or ver_id = data_id Then
            ver = 1
        Else
            err_100(38)
            FileClose(1)
            Return 0
        End If
        FileGet(1, wrk)
        new_jis = wrk Mod 10
        unit_si = (wrk Mod 100) \ 10
        Dim own_list As Boolean = wrk >= 100
        If own_list Then
            If usr_tbl Is Nothing Then usr_tbl = sc_usr
            sc_usr = Path.ChangeExtension(FilWrk, ".TBL")
            FileOpen(2, sc_usr, OpenMode.Binary, OpenAccess.Write)
            For i = 1 To POS_DECK_SIZE - 1
                FileGet(1, wrk)
                FilePut(2, wrk)
            Next
            FileClose(2)
        End If
        counter = n1
        t_count = 0
        current = 0
        pr_page_num = 1
        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Do Until EOF(1)
            FileGet(1, wrk)
            FilePut(2, wrk)
        Loop
        FileClose(1)
        FileClose(2)
        If own_list Then
            get_shape_count()
        Else
            read_user_shape()
        End If
        Return ver
    End Function
    '-----------------------------------------------------------------------
    Public Sub write_data(ByVal data_name As String, Optional ByVal flag As Integer = 0, _
            Optional ByVal new_id As Integer = 0, Optional ByVal user_list As Integer = 0)
        '   データ書き込み
        ' flag 0 heads the file with data_id (new_id 1: data_id_r2, 2: data_id_r3), any other flag
        ' with VERSION_ID, the previous version's id; flag 2 also cuts each record to datsize_old
        ' bytes. user_list > 0 (the count of user shapes the case list uses) adds the shape list.
        Dim i, j As Integer
        Dim wrk As Byte
        Dim version As Short
        If bTrial Then
            err_100(99, 1)
            t_count = 0
            Exit Sub
        End If
        If File.Exists(data_name) Then
            File.Delete(data_name)
        End If
        If flag <> 0 Then
            version = VERSION_ID
        ElseIf new_id = 1 Then
            version = data_id_r2
        ElseIf new_id = 2 Then
            version = data_id_r3
        Else
            version = data_id
        End If
        If sc_usr = "" Then user_list = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        FileOpen(2, data_name, OpenMode.Binary, OpenAccess.Write)
        FilePut(2, CShort(counter))
        FilePut(2, version)
        FilePut(2, CByte(new_jis + 10 * unit_si + If(user_list > 0, 100, 0)))
        If user_list > 0 Then
            FileOpen(3, sc_usr, OpenMode.Binary, OpenAccess.Read)
            For i = 1 To POS_DECK_SIZE - 1
                FileGet(3, wrk)
                FilePut(2, wrk)
            Next
            FileClose(3)
        End If
        If flag <> 2 Then
            Do Until EOF(1)
                FileGet(1, wrk)
                FilePut(2, wrk)
            Loop
        Else
            For i = 1 To counter
                For j = 1 To datsize
                    FileGet(1, wrk)
                    If j <= datsize_old Then FilePut(2, wrk)
                Next j
            Next i
        End If
        FileClose(1)
        FileClose(2)
        t_count = 0
    End Sub
#Else
    Public Function read_data(ByVal data_name As String) As Integer
        '   データ読込み
        Dim ans As Short
        Dim wrk As Byte
        Dim i, p As Integer
        Dim n1 As Short
        Dim ver_id As Short
        Dim data As Byte
        ' Data file layout: a Short record count, a Short version word and one flags byte (5 bytes
        ' so far, counted in p). Then come the optional user block, the optional high-strength bar
        ' block, and finally the record bytes, which are copied to FilWrk.
        FileOpen(1, data_name, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, n1)
        FileGet(1, ver_id)
        ' On a wrong version the file is closed and every global is left as it was, because
        ' nothing has been assigned yet.
        If ver_id <> VERSION_ID And ver_id <> VERSION_ID_1 And ver_id <> data_id Then
            err_100(37)
            FileClose(1)
            Return 0
        End If
        FileGet(1, wrk)
        p = 5
        '----- Ver5.04.00 設計条件 -----
        user_mat = wrk Mod 10
        '----- Ver5.04.00 高強度せん断補強筋 -----
        If wrk < 100 Then
            unit_si = wrk \ 10
            hi_bar = 0
        Else
            unit_si = (wrk Mod 100) \ 10
            hi_bar = 1
        End If
        '-----
        If user_mat = 1 Then
            For i = 0 To 5
                FileGet(1, ans)
                user_bar(i) = ans
                p = p + 2
            Next
            For i = 0 To 3
                FileGet(1, user_con(i))
                p = p + 4
            Next
        End If
        '----- Ver5.04.00 高強度せん断補強筋 -----
        If hi_bar = 1 Then
            ' Eight Singles (32 bytes), so p reaches 65 with a user block or 37 without one.
            ' FileGet positions are 1-based, hence p + 1 for the name that follows.
            For i = 0 To 7
                FileGet(1, hi_bar_data(i))
                p = p + 4
            Next
            ' Reads the 8-byte name field including its last byte. The position therefore ends
            ' just after the field, and the copy loop starts at the first record byte.
            bar_name_fil(1, p + 1)
        End If
        '-----
        counter = n1
        t_count = 0
        current = 0
        pr_page_num = 1
        ' FilWrk receives everything after the header; its name must already have been set by
        ' get_file_name.
        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Do Until EOF(1)
            FileGet(1, data)
            FilePut(2, data)
        Loop
        FileClose(1)
        FileClose(2)
        Return 1
    End Function
    '-----------------------------------------------------------------------
    Public Sub write_data(ByVal data_name As String, Optional ByVal flag As Integer = 0)
        '   データ書き込み
        Dim i As Integer
        Dim data As Byte
        Dim n1, version As Short
        Dim p As Integer
        ' In trial mode nothing is written; only the message and the t_count reset happen.
        If bTrial Then
            err_100(99, 1)
            t_count = 0
            Exit Sub
        End If
        ' The target is deleted first so that a shorter new file leaves no old bytes at its end.
        If File.Exists(data_name) Then
            File.Delete(data_name)
        End If
        ' flag 0 writes the job's own version word data_id; any other flag writes VERSION_ID.
        If flag = 0 Then
            version = data_id
        Else
            version = VERSION_ID
        End If
        '----- Ver5.04.00 高強度せん断補強筋 -----
        data = CByte(user_mat + 10 * unit_si + 100 * hi_bar)
        '-----
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        FileOpen(2, data_name, OpenMode.Binary, OpenAccess.Write)
        ' counter must fit a Short; CShort fails above 32767.
        n1 = CShort(counter)
        FilePut(2, n1)
        FilePut(2, version)
        FilePut(2, data)
        p = 5
        ' The blocks are written in the same order and with the same sizes that read_data expects.
        If user_mat = 1 Then
            For i = 0 To 5
                Dim wrk As Short
                wrk = CShort(user_bar(i))
                FilePut(2, wrk)
                p = p + 2
            Next
            For i = 0 To 3
                FilePut(2, user_con(i))
                p = p + 4
            Next
        End If
        '----- Ver5.04.00 高強度せん断補強筋 -----
        If hi_bar = 1 Then
            For i = 0 To 7
                FilePut(2, hi_bar_data(i))
                p = p + 4
            Next
            ' Writes the name to file 2 at p + 1, the byte after the eight Singles.
            bar_name_fil(0, p + 1)
        End If
        '-----
        Do Until EOF(1)
            FileGet(1, data)
            FilePut(2, data)
        Loop
        FileClose(1)
        FileClose(2)
        t_count = 0
    End Sub
#End If
    '-----------------------------------------------------------------------
    Public Sub bar_name_fil(ByVal io As Integer, ByVal head As Integer)
        '   8byte string
        Dim wrk As String
        Dim p As Integer
        Dim pos As String = "1"
        ' Writing uses file 2 and reading uses file 1, matching the handles open in write_data and
        ' read_data. The field is BAR_NAME_LEN bytes: up to seven bytes of text, with "\" at the
        ' last byte.
        If io = 0 Then
            wrk = Trim(hi_bar_name) & NAME_END
            FilePut(2, wrk, head, False)
            ' The fixed "\" at the last byte keeps the field at eight bytes, so the records
            ' written after it land at a fixed offset.
            FilePut(2, NAME_END, head + BAR_NAME_LEN - 1, False)
        Else
            wrk = New String(CChar(" "), 7)
            FileGet(1, wrk, head, False)
            p = InStr(wrk, NAME_END)
            If p > 0 Then
                wrk = VB.Left(wrk, p - 1)
            End If
            ' Reading the last byte moves the position past the field, ready for the copy loop in
            ' read_data.
            FileGet(1, pos, head + BAR_NAME_LEN - 1, False)
            hi_bar_name = wrk
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Function delete_data(ByVal n As Integer) As Integer
        ' Removes record n (1-based) from FilWrk by moving every later record up by datsize bytes.
        ' Example: with datsize 100 and n 2, bytes from 201 on are copied to FilTmp, then written
        ' back starting at byte 101.
        Dim data As Byte
        ' For the last record nothing is moved, and the file keeps all its bytes.
        If n = counter Then Return 1
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        FileOpen(2, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        '--- 指定データの後方をコピー ---
        FileGet(1, data, n * datsize + 1)
        FilePut(2, data)
        Do Until EOF(1)
            FileGet(1, data)
            FilePut(2, data)
        Loop
        '--- FilWrk に FilTmpの内容を書き込み ---
        FileGet(2, data, 1)
        ' The file is not shortened, so the old last record's bytes remain after the shifted data.
        FilePut(1, data, (n - 1) * datsize + 1)
        Do Until EOF(2)
            FileGet(2, data)
            FilePut(1, data)
        Loop
        FileClose(1)
        FileClose(2)
        ' FilTmp is only a scratch copy here and is removed afterwards.
        File.Delete(FilTmp)
        Return 1
    End Function
    '-----------------------------------------------------------------------
    Public Sub put_win_pos(ByVal win_left As Integer, ByVal win_top As Integer, Optional ByVal flag As Integer = 0)
        '   ウィンドウ位置を登録する
        Dim reg As RegistryKey
        ' Saving the window position also deletes the work file, so this must be called only once
        ' the current data is no longer needed.
        If File.Exists(FilWrk) Then
            File.Delete(FilWrk)
        End If
        reg = Registry.CurrentUser.OpenSubKey(strKeyStart, True)
        reg.SetValue("Left", win_left)
        reg.SetValue("Top", win_top)
        '----- Ver6.08.11 -----
        If flag > 0 Then
            reg.SetValue("CmqStyle", flag)
        End If
        '-----
        reg.Close()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub put_recent_file()
        '   開いたファイル名をレジストリに登録する
        Dim reg1, reg2 As RegistryKey
        Dim val_n As String
        Dim val_c, val_f As String
        Dim list(16) As String
        Dim i, j As Integer
        '----- Ver6.00.00 -----
        Try
            ' A missing RecentFiles key makes OpenSubKey return Nothing. The first GetValue then
            ' throws, and the Catch creates the key with File1 only.
            reg1 = Registry.CurrentUser.OpenSubKey(KEY_FILES, True)
            j = 0
            val_f = cur_path
            ' Archive entries are stored as archive path \ title . Pnn, the form get_command_line
            ' recognises through QueryZip.
            If QueryZip(val_f) Then
                '----- 標題
                val_f = val_f & NAME_END & cur_name
                val_n = "P" & VB.Format(job_id, "00")
                If VB.Right(val_f, 3) <> val_n Then
                    val_f = val_f & "." & val_n
                End If
            End If
            '-----
            For i = 1 To MAX_RECENT_FILES
                val_n = "File" & CStr(i)
                val_c = CStr(reg1.GetValue(val_n, ""))
                If val_c = "" Then
                    Exit For
                Else
                    If val_f <> val_c Then
                        j = j + 1
                        list(j) = val_c
                    End If
                End If
            Next
            ' When 15 other entries exist, the oldest is dropped to make room. Example: with A, B,
            ' C stored and B reopened, the result is File1 A, File2 C, File3 B.
            If j = 15 Then
                For i = 1 To j - 1
                    list(i) = list(i + 1)
                Next
            Else
                j = j + 1
            End If
            list(j) = val_f
            For i = 1 To j
                val_n = "File" & CStr(i)
                reg1.SetValue(val_n, list(i))
            Next
            reg1.Close()
            '----- Ver6.00.00 -----
        Catch
            ' val_f was set before anything could throw, so the new path is kept even on the very
            ' first run.
            reg2 = Registry.CurrentUser.CreateSubKey(KEY_FILES)
            val_n = "File1"
            reg2.SetValue(val_n, val_f)
            reg2.Close()
        End Try
        list = Nothing
    End Sub
    '-----------------------------------------------------------------------
    Public Function get_n(ByVal fc As Single) As Single
        '   許容応力度設計時の N を求める
        Dim n As Single
        ' unit_si 0 always gives 15. Otherwise fc decides, with 0.1 slack at each step: 240 → 15,
        ' 300 → 13, 420 → 11, 600 → 9.
        If unit_si = 0 Then
            n = 15
        Else
            If fc < 270.1 Then
                n = 15
            ElseIf fc < 360.1 Then
                n = 13
            ElseIf fc < 480.1 Then
                n = 11
            Else
                n = 9
            End If
        End If
        Return n
    End Function
    '-----------------------------------------------------------------------
    Public Function get_temp_name(ByVal n As Integer) As String
        '   CMーNの計算用のファイル名を求める
        Dim s As String
        ' Replaces the "WRK" extension with n, keeping the dot. Example: ...\P0247107.WRK with n 3
        ' gives ...\P0247107.3.
        s = Left(FilWrk, Len(FilWrk) - 3) & CStr(n)
        Return s
    End Function
    '-----------------------------------------------------------------------
    Public Function get_title(ByVal n As Integer) As String
        '   指定データの名前を読み込む
        Dim s_name As String
        Dim temp_name As String
        ' get_user_info sets RC_S to 2, so this branch is taken unless RC_S is 0. Here the title
        ' of record n sits at the start of its datsize-byte record.
        If RC_S <> 0 Or job_id <> 17 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
            title_fil(s_name, 1, (n - 1) * datsize + 1)
            FileClose(1)
        Else
            temp_name = get_temp_name(n)
            FileOpen(1, temp_name, OpenMode.Binary, OpenAccess.Read)
            ' In the per-record temp file the title starts at byte 49.
            title_fil(s_name, 1, 49)
            FileClose(1)
        End If
        get_title = s_name
    End Function
    '-----------------------------------------------------------------------
    Public Sub bh_ai(ByVal sp() As Single, ByRef ai() As Single)
        '   ビルトＨの断面諸係数
        Dim bf, tf, t, h, a As Single
        ' Dimensions arrive in mm and are converted to cm. sp(0) is the depth, sp(1) the flange
        ' width, sp(2) the web and sp(3) the flange thickness; no fillets are included.
        bf = 0.1 * sp(0)
        tf = 0.1 * sp(1)
        t = 0.1 * sp(2)
        h = 0.1 * sp(3)
        ' a is the clear web height between the flanges. Example H-300×150×6.5×9: a = 30 − 1.8 =
        ' 28.2 cm and A = 2·15·0.9 + 28.2·0.65 = 45.33 cm².
        a = bf - 2 * h
        ai(0) = tf * h * 2 + a * t                          'A
        ' ai(1) uses the cube of the depth and ai(2) the cube of the flange width; ai(3) and ai(4)
        ' divide each by half of that dimension.
        ai(1) = (tf * bf * bf * bf / 12) - (tf - t) * a * a * a / 12    'Iy
        ai(2) = (2 * h * tf * tf * tf / 12) + a * t * t * t / 12    'Ix
        ai(3) = ai(1) / (bf / 2)
        ai(4) = ai(2) / (tf / 2)
        ' ai(5) is the radius of gyration of one flange plus the web strip lying within depth/6 of
        ' the outer face. In the example a = 30/6 − 0.9 = 4.1 cm.
        a = (bf / 6) - h
        ai(5) = (h * tf * tf * tf / 12) + a * t * t * t / 12    'bending(上下フランジ)
        ai(5) = ai(5) / (h * tf + a * t)
        ai(5) = Math.Sqrt(ai(5))                            'ix
        ai(6) = ai(0)                                       'Ap
    End Sub
    '----------------------------------------------------------------------
    Public Sub blt_qa(ByRef qa As Single)
        '   ボルト1本あたりの許容せん断応力(単せん断)を計算する
        Dim dat As Single
        Dim dia As Single
        ' The first branch uses values directly in the older unit scale. The SI branch takes
        ' bolt_si and scales it by 0.01, so 120 becomes 1.2.
        If unit_si = 0 Or unit_conv = 0 Then   '----- Ver5.05.02 -----
            ' blt_n 1 uses the first value regardless of htb_mat. An htb_mat outside 0..2 leaves
            ' dat at 0, so qa becomes 0.
            If blt_n = 1 Then
                dat = 0.9   'F7T
            Else
                Select Case htb_mat
                    Case 0  'F8T
                        dat = 1.2
                    Case 1  'F10T
                        dat = 1.5
                    Case 2  'F11T
                        dat = 1.6
                End Select
            End If
        Else
            If blt_n = 1 Then
                dat = bolt_si(0)    'SS400
            Else
                Select Case htb_mat
                    Case 0  'F8T
                        dat = bolt_si(1)
                    Case 1  'F10T
                        dat = bolt_si(2)
                    Case 2  'F11T
                        dat = bolt_si(3)
                End Select
            End If
            dat = CSng(0.01 * dat)
        End If
        '-----
        dia = blt_r(blt_d)
        ' Stress times bolt area. Example: M20 (2.0 cm) with F10T 1.5 gives 1.5 · π · 4 / 4 =
        ' 4.71.
        dat = CSng(dat * PI * dia * dia / 4)
        ' blt_p > 0 doubles the value, giving 9.42 in the example.
        If blt_p > 0 Then
            dat = CSng(2 * dat)
        End If
        qa = dat
    End Sub
    '----------------------------------------------------------------------
    Public Sub bx_ai(ByVal sp() As Single, ByRef ai() As Single)
        '   角形鋼管の断面諸係数
        '   正確な曲線で計算 ( box form )
        Dim bo, ho, bf, hf, a, b, c, t, t1, r As Single
        ' Box section: sp(0) is the width, sp(1) the depth, sp(2) the wall thickness and sp(3) the
        ' outer corner radius, all mm → cm. r is the inner corner radius.
        bo = 0.1 * sp(0)
        t1 = 0.1 * sp(2)
        r = 0.1 * sp(3) - t1
        t = 0.1 * sp(3)
        bf = bo - 2 * t
        hf = bo - 2 * t1
        ho = 0.1 * sp(1)
        a = ho - 2 * t
        b = ho - 2 * t1
        ' With a corner radius, the four quarter rings add up to one full ring of area π(t² − r²).
        ' Its centroid lies 4(t² + rt + r²) / (3π(r + t)) from the corner centres; only this
        ' parallel-axis term is added, not the rings' own inertia.
        If t > EP Then
            ai(0) = 2 * (bf + a) * t1 + (t * t - r * r) * PI     ' A
            c = 4 * (t * t + r * t + r * r) / (3 * PI * (r + t)) + bf / 2
            ai(1) = (a * (bo * bo * bo - hf * hf * hf) + 2 * t1 * bf * bf * bf) / 12 + PI * (t * t - r * r) * c * c
            c = 4 * (t * t + r * t + r * r) / (3 * PI * (r + t)) + a / 2
            ai(2) = (bf * (ho * ho * ho - b * b * b) + 2 * t1 * a * a * a) / 12 + PI * (t * t - r * r) * c * c
            ' ai(5) is the area inside the wall: (bf + 2r)(a + 2r) − (4 − π)r², i.e. the flat
            ' parts plus the rounded inner corners.
            ai(5) = bf * a + 2 * r * (bf + a) + PI * r * r
        Else
            ' sp(3) zero means sharp corners: outer rectangle minus inner rectangle.
            ai(0) = bo * ho - hf * b
            ai(1) = (ho * bo * bo * bo - b * hf * hf * hf) / 12
            ai(2) = (bo * ho * ho * ho - hf * b * b * b) / 12
            ai(5) = hf * b
        End If
        ' ai(6) is not set by this routine.
        ai(3) = ai(1) / (bo / 2)
        ai(4) = ai(2) / (ho / 2)
    End Sub
    '-----------------------------------------------------------------------
    Public Sub ct_ai(ByVal sp() As Single, ByRef ai() As Single)
        '   CTの断面諸係数
        Dim a, b, c As Single
        Dim d, t, wt, y1 As Single
        ' T section: sp(0) is the depth, sp(1) the flange width, sp(2) the web and sp(3) the
        ' flange thickness; d is the stem below the flange.
        a = 0.1 * sp(0)
        b = 0.1 * sp(1)
        t = 0.1 * sp(2)
        wt = 0.1 * sp(3)
        d = a - wt
        ai(0) = b * wt + d * t              ' A
        ' y1 is the centroid depth measured from the flange outer face. Example: a 10, b 10, t 1,
        ' wt 1 gives A = 19 and y1 = (5 + 9·5.5)/19 = 2.87.
        y1 = (b * wt * wt / 2 + d * t * (wt + d / 2)) / ai(0)
        ai(1) = b * wt * wt * wt / 12 + t * d * d * d / 12
        c = y1 - wt / 2
        ai(1) = ai(1) + (b * wt * c * c)
        c = y1 - wt - d / 2
        ai(1) = ai(1) + (d * t * c * c)   ' Iy
        ai(2) = wt * b * b * b / 12 + d * t * t * t / 12    ' Ix
        ' ai(3) uses the distance to the stem tip, which is the larger of the two distances for a
        ' T.
        ai(3) = ai(1) / (a - y1)    ' Zy
        ai(4) = ai(2) / (0.5 * b)   ' Zx
        ' Here ai(5) holds y1, not a radius of gyration as in the other section routines.
        ai(5) = y1
        ai(6) = ai(0)
    End Sub
    '-----------------------------------------------------------------------
    Public Sub hp_ai(ByVal sp() As Single, ByRef ai() As Single)
        '   Ｈパイプの断面諸係数
        If sp(4) < EP Then
            bh_ai(sp, ai)
            Exit Sub
        End If
        Dim bf, tf, t, h, a As Single
        Dim y1, y2, y3, y4 As Single
        Dim d As Single
        bf = 0.1 * sp(0)
        tf = 0.1 * sp(1)
        t = 0.1 * sp(2)
        h = 0.1 * sp(3)
        y4 = 0.1 * sp(4)
        a = bf - 2 * h
        ' Each fillet is the area between a square of side r and its quarter circle, (1 − π/4)r²,
        ' so four give (4 − π)r² = 0.8584 r². Its centroid lies 0.2234 r from each straight edge,
        ' hence the offsets y1 and y2.
        y1 = 0.5 * bf - h - 0.2234 * y4
        y2 = 0.2234 * y4 + 0.5 * t
        ' The fillets add only their parallel-axis terms to ai(1) and ai(2).
        ai(0) = tf * h * 2 + a * t + 0.8584 * y4 * y4       ' A
        ai(1) = (tf * bf * bf * bf - (tf - t) * a * a * a) / 12 + 0.8584 * y4 * y4 * y1 * y1   ' Iy
        ai(2) = (h * tf * tf * tf) / 6 + a * t * t * t / 12 + 0.8584 * y4 * y4 * y2 * y2      ' Ix
        ai(3) = ai(1) / (bf / 2)
        ai(4) = ai(2) / (tf / 2)
        a = bf / 6 - h
        ' y3 is the area of the flange, the web strip within depth/6, and two of the four fillets
        ' (half of 0.8584 r²).
        y3 = tf * h + a * t + 0.8584072589874268 * y4 * y4 / 2
        d = h * tf * tf * tf / 12 + a * t * t * t / 12
        d = d + 0.0364 * y4 * y4 * y4 * y4 + 0.0959 * t * y4 * y4 * y4 + 0.1073 * t * t * y4 * y4
        ai(5) = Math.Sqrt(d / y3)
        ai(6) = ai(0)  'Ap
    End Sub
    '------------------------------------------------------------------------
    Public Sub pi_ai(ByVal sp() As Single, ByRef ai() As Single)
        '   ＰＩの断面諸係数
        Dim a, b As Single
        ' sp(0) is the outer diameter and sp(1) the wall thickness, mm → cm.
        a = 0.1 * sp(0)
        b = 0.1 * (sp(0) - 2 * sp(1))
        ai(0) = (a * a - b * b) * PI / 4
        ai(1) = (a * a * a * a - b * b * b * b) * PI / 64
        ai(3) = ai(1) / (a / 2)
        ' ai(5) is the hollow area inside the pipe; ai(6) is not set.
        ai(5) = PI * b * b / 4
        ai(2) = ai(1)
        ai(4) = ai(3)
    End Sub
    '-----------------------------------------------------------------------
    Public Sub sh_zp(ByVal sp() As Single, ByRef z As Single)
        '   作用せん断力用の断面一次モーメントを求める
        Dim bf, tf, t, h, y4, a As Single
        bf = 0.1 * sp(0)
        tf = 0.1 * sp(1)
        t = 0.1 * sp(2)
        h = 0.1 * sp(3)
        y4 = 0.1 * sp(4)
        a = bf - 2 * h
        ' Every term is twice the first moment of half the section about the neutral axis. The
        ' flange gives tf·h·(bf − h)/2, the half web (a/2)·t·(a/4), and two fillets 0.4292 r² at
        ' arm a/2 − 0.2234 r. z is therefore 2 × that moment.
        z = tf * h * (bf - h) + a * a * t / 4 + 0.4292 * y4 * y4 * (a - 0.4467 * y4)
    End Sub
    '-----------------------------------------------------------------------
    Public Sub shp_get(ByVal n As Integer, ByRef c() As Integer)
        '   集計表用型鋼データ
        Dim i As Integer
        ' new_jis is set to 1 at startup, so the rows 1..73 below are used only when new_jis is
        ' not 1.
        If 1 <= n And n <= MAX_H_LIST And new_jis = 1 Then
            shp_new(n, c)
        Else
            Select Case n
                ' Row 0 gives the list bounds. c(0) and c(1) are the H numbers get_shape_num uses
                ' to grade a match, c(2)..c(5) the last number of each kind including user shapes,
                ' and c(6)..c(8) the first numbers.
                Case 0
                    c(0) = 23
                    c(1) = 48
                    c(2) = MAX_H_LIST
                    c(3) = W_LIST_END + w_pat
                    c(4) = C_LIST_END + c_pat
                    c(5) = L_LIST_END + l_pat
                    c(6) = W_LIST_START
                    c(7) = C_LIST_START
                    c(8) = L_LIST_START
                    c(9) = 0
                Case 1
                    c(0) = 100
                    c(1) = 50
                    c(2) = 50
                    c(3) = 708
                    c(4) = 1185
                    c(5) = 187
                    c(6) = 15
                    c(7) = -375
                    c(8) = -59
                    c(9) = 131
                Case 2
                    c(0) = 125
                    c(1) = 60
                    c(2) = 60
                    c(3) = 809
                    c(4) = 1684
                    c(5) = 413
                    c(6) = 29
                    c(7) = -661
                    c(8) = -97
                    c(9) = 157
                Case 3
                    c(0) = 150
                    c(1) = 75
                    c(2) = 50
                    c(3) = 708
                    c(4) = 1785
                    c(5) = 666
                    c(6) = 50
                    c(7) = -888
                    c(8) = -132
                    c(9) = 196
                Case 4
                    c(0) = 175
                    c(1) = 90
                    c(2) = 50
                    c(3) = 809
                    c(4) = 2304
                    c(5) = 1210
                    c(6) = 98
                    c(7) = 139
                    c(8) = -217
                    c(9) = 238
                Case 5
                    c(0) = 198
                    c(1) = 99
                    c(2) = 45
                    c(3) = 711
                    c(4) = 2318
                    c(5) = 1580
                    c(6) = 114
                    c(7) = 160
                    c(8) = -230
                    c(9) = 257
                Case 6
                    c(0) = 200
                    c(1) = 100
                    c(2) = 55
                    c(3) = 811
                    c(4) = 2716
                    c(5) = 1840
                    c(6) = 134
                    c(7) = 184
                    c(8) = -268
                    c(9) = 260
                Case 7
                    c(0) = 248
                    c(1) = 124
                    c(2) = 50
                    c(3) = 812
                    c(4) = 3268
                    c(5) = 3540
                    c(6) = 255
                    c(7) = 285
                    c(8) = -411
                    c(9) = 323
                Case 8
                    c(0) = 250
                    c(1) = 125
                    c(2) = 60
                    c(3) = 912
                    c(4) = 3766
                    c(5) = 4050
                    c(6) = 294
                    c(7) = 324
                    c(8) = -470
                    c(9) = 326
                Case 9
                    c(0) = 298
                    c(1) = 149
                    c(2) = 55
                    c(3) = 813
                    c(4) = 4080
                    c(5) = 6320
                    c(6) = 442
                    c(7) = 424
                    c(8) = -593
                    c(9) = 385
                Case 10
                    c(0) = 300
                    c(1) = 150
                    c(2) = 65
                    c(3) = 913
                    c(4) = 4678
                    c(5) = 7210
                    c(6) = 508
                    c(7) = 481
                    c(8) = -677
                    c(9) = 387
                Case 11
                    c(0) = 346
                    c(1) = 174
                    c(2) = 60
                    c(3) = 914
                    c(4) = 5268
                    c(5) = -111
                    c(6) = 792
                    c(7) = 641
                    c(8) = -910
                    c(9) = 451
                Case 12
                    c(0) = 350
                    c(1) = 175
                    c(2) = 70
                    c(3) = 1114
                    c(4) = 6314
                    c(5) = -136
                    c(6) = 984
                    c(7) = 775
                    c(8) = 112
                    c(9) = 458
                Case 13
                    c(0) = 396
                    c(1) = 199
                    c(2) = 70
                    c(3) = 1116
                    c(4) = 7216
                    c(5) = -200
                    c(6) = 1450
                    c(7) = 1010
                    c(8) = 145
                    c(9) = 519
                Case 14
                    c(0) = 400
                    c(1) = 200
                    c(2) = 80
                    c(3) = 1316
                    c(4) = 8412
                    c(5) = -237
                    c(6) = 1740
                    c(7) = 1190
                    c(8) = 174
                    c(9) = 526
                Case 15
                    c(0) = 446
                    c(1) = 199
                    c(2) = 80
                    c(3) = 1218
                    c(4) = 8430
                    c(5) = -287
                    c(6) = 1580
                    c(7) = 1290
                    c(8) = 159
                    c(9) = 511
                Case 16
                    c(0) = 450
                    c(1) = 200
                    c(2) = 90
                    c(3) = 1418
                    c(4) = 9676
                    c(5) = -335
                    c(6) = 1870
                    c(7) = 1490
                    c(8) = 187
                    c(9) = 518
                Case 17
                    c(0) = 496
                    c(1) = 199
                    c(2) = 90
                    c(3) = 1420
                    c(4) = -1013
                    c(5) = -419
                    c(6) = 1840
                    c(7) = 1690
                    c(8) = 185
                    c(9) = 508
                Case 18
                    c(0) = 500
                    c(1) = 200
                    c(2) = 100
                    c(3) = 1620
                    c(4) = -1142
                    c(5) = -478
                    c(6) = 2140
                    c(7) = 1910
                    c(8) = 214
                    c(9) = 514
                Case 19
                    c(0) = 506
                    c(1) = 201
                    c(2) = 110
                    c(3) = 1922
                    c(4) = -1313
                    c(5) = -565
                    c(6) = 2580
                    c(7) = 2230
                    c(8) = 257
                    c(9) = 523
                Case 20
                    c(0) = 596
                    c(1) = 199
                    c(2) = 100
                    c(3) = 1522
                    c(4) = -1205
                    c(5) = -687
                    c(6) = 1980
                    c(7) = 2310
                    c(8) = 199
                    c(9) = 495
                Case 21
                    c(0) = 600
                    c(1) = 200
                    c(2) = 110
                    c(3) = 1722
                    c(4) = -1344
                    c(5) = -776
                    c(6) = 2280
                    c(7) = 2590
                    c(8) = 228
                    c(9) = 501
                Case 22
                    c(0) = 606
                    c(1) = 201
                    c(2) = 120
                    c(3) = 2022
                    c(4) = -1525
                    c(5) = -904
                    c(6) = 2720
                    c(7) = 2980
                    c(8) = 271
                    c(9) = 511
                Case 23
                    c(0) = 612
                    c(1) = 202
                    c(2) = 130
                    c(3) = 2322
                    c(4) = -1707
                    c(5) = -1030
                    c(6) = 3180
                    c(7) = 3380
                    c(8) = 314
                    c(9) = 519
                Case 24
                    c(0) = 148
                    c(1) = 100
                    c(2) = 60
                    c(3) = 911
                    c(4) = 2684
                    c(5) = 1020
                    c(6) = 151
                    c(7) = 138
                    c(8) = -301
                    c(9) = 268
                Case 25
                    c(0) = 194
                    c(1) = 150
                    c(2) = 60
                    c(3) = 913
                    c(4) = 3901
                    c(5) = 2690
                    c(6) = 507
                    c(7) = 277
                    c(8) = -676
                    c(9) = 403
                Case 26
                    c(0) = 244
                    c(1) = 175
                    c(2) = 70
                    c(3) = 1116
                    c(4) = 5624
                    c(5) = 6120
                    c(6) = 984
                    c(7) = 502
                    c(8) = 113
                    c(9) = 468
                Case 27
                    c(0) = 294
                    c(1) = 200
                    c(2) = 80
                    c(3) = 1218
                    c(4) = 7238
                    c(5) = -113
                    c(6) = 1600
                    c(7) = 771
                    c(8) = 160
                    c(9) = 532
                Case 28
                    c(0) = 298
                    c(1) = 201
                    c(2) = 90
                    c(3) = 1418
                    c(4) = 8336
                    c(5) = -133
                    c(6) = 1900
                    c(7) = 893
                    c(8) = 189
                    c(9) = 538
                Case 29
                    c(0) = 336
                    c(1) = 249
                    c(2) = 80
                    c(3) = 1220
                    c(4) = 8815
                    c(5) = -185
                    c(6) = 3090
                    c(7) = 1100
                    c(8) = 248
                    c(9) = 663
                Case 30
                    c(0) = 340
                    c(1) = 250
                    c(2) = 90
                    c(3) = 1420
                    c(4) = -1015
                    c(5) = -217
                    c(6) = 3650
                    c(7) = 1280
                    c(8) = 292
                    c(9) = 671
                Case 31
                    c(0) = 386
                    c(1) = 299
                    c(2) = 90
                    c(3) = 1422
                    c(4) = -1201
                    c(5) = -337
                    c(6) = 6240
                    c(7) = 1740
                    c(8) = 418
                    c(9) = 802
                Case 32
                    c(0) = 390
                    c(1) = 300
                    c(2) = 100
                    c(3) = 1622
                    c(4) = -1360
                    c(5) = -387
                    c(6) = 7210
                    c(7) = 1980
                    c(8) = 481
                    c(9) = 810
                Case 33
                    c(0) = 434
                    c(1) = 299
                    c(2) = 100
                    c(3) = 1524
                    c(4) = -1350
                    c(5) = -468
                    c(6) = 6690
                    c(7) = 2160
                    c(8) = 448
                    c(9) = 794
                Case 34
                    c(0) = 440
                    c(1) = 300
                    c(2) = 110
                    c(3) = 1824
                    c(4) = -1574
                    c(5) = -561
                    c(6) = 8110
                    c(7) = 2550
                    c(8) = 541
                    c(9) = 805
                Case 35
                    c(0) = 482
                    c(1) = 300
                    c(2) = 110
                    c(3) = 1526
                    c(4) = -1455
                    c(5) = -604
                    c(6) = 6760
                    c(7) = 2500
                    c(8) = 451
                    c(9) = 783
                Case 36
                    c(0) = 488
                    c(1) = 300
                    c(2) = 110
                    c(3) = 1826
                    c(4) = -1635
                    c(5) = -710
                    c(6) = 8110
                    c(7) = 2910
                    c(8) = 541
                    c(9) = 797
                Case 37
                    c(0) = 582
                    c(1) = 300
                    c(2) = 120
                    c(3) = 1728
                    c(4) = -1745
                    c(5) = -1030
                    c(6) = 7670
                    c(7) = 3530
                    c(8) = 511
                    c(9) = 774
                Case 38
                    c(0) = 588
                    c(1) = 300
                    c(2) = 120
                    c(3) = 2028
                    c(4) = -1925
                    c(5) = -1180
                    c(6) = 9020
                    c(7) = 4020
                    c(8) = 601
                    c(9) = 787
                Case 39
                    c(0) = 594
                    c(1) = 302
                    c(2) = 140
                    c(3) = 2328
                    c(4) = -2224
                    c(5) = -1370
                    c(6) = -106
                    c(7) = 4620
                    c(8) = 701
                    c(9) = 796
                Case 40
                    c(0) = 692
                    c(1) = 300
                    c(2) = 130
                    c(3) = 2028
                    c(4) = -2115
                    c(5) = -1720
                    c(6) = 9020
                    c(7) = 4980
                    c(8) = 602
                    c(9) = 771
                Case 41
                    c(0) = 700
                    c(1) = 300
                    c(2) = 130
                    c(3) = 2428
                    c(4) = -2355
                    c(5) = -2010
                    c(6) = -108
                    c(7) = 5760
                    c(8) = 722
                    c(9) = 787
                Case 42
                    c(0) = 708
                    c(1) = 302
                    c(2) = 150
                    c(3) = 2828
                    c(4) = -2736
                    c(5) = -2370
                    c(6) = -129
                    c(7) = 6700
                    c(8) = 853
                    c(9) = 797
                Case 43
                    c(0) = 792
                    c(1) = 300
                    c(2) = 140
                    c(3) = 2228
                    c(4) = -2434
                    c(5) = -2540
                    c(6) = 9930
                    c(7) = 6410
                    c(8) = 662
                    c(9) = 765
                Case 44
                    c(0) = 800
                    c(1) = 300
                    c(2) = 140
                    c(3) = 2628
                    c(4) = -2674
                    c(5) = -2920
                    c(6) = -117
                    c(7) = 7290
                    c(8) = 782
                    c(9) = 780
                Case 45
                    c(0) = 808
                    c(1) = 302
                    c(2) = 160
                    c(3) = 3028
                    c(4) = -3076
                    c(5) = -3390
                    c(6) = -138
                    c(7) = 8400
                    c(8) = 915
                    c(9) = 789
                Case 46
                    c(0) = 890
                    c(1) = 299
                    c(2) = 150
                    c(3) = 2328
                    c(4) = -2709
                    c(5) = -3450
                    c(6) = -103
                    c(7) = 7760
                    c(8) = 688
                    c(9) = 751
                Case 47
                    c(0) = 900
                    c(1) = 300
                    c(2) = 160
                    c(3) = 2828
                    c(4) = -3098
                    c(5) = -4110
                    c(6) = -126
                    c(7) = 9140
                    c(8) = 843
                    c(9) = 768
                Case 48
                    c(0) = 912
                    c(1) = 302
                    c(2) = 180
                    c(3) = 3428
                    c(4) = -3640
                    c(5) = -4980
                    c(6) = -157
                    c(7) = 10900
                    c(8) = 1040
                    c(9) = 784
                Case 49
                    c(0) = 100
                    c(1) = 100
                    c(2) = 60
                    c(3) = 810
                    c(4) = 2190
                    c(5) = 383
                    c(6) = 134
                    c(7) = -765
                    c(8) = -267
                    c(9) = 273
                Case 50
                    c(0) = 125
                    c(1) = 125
                    c(2) = 65
                    c(3) = 910
                    c(4) = 3031
                    c(5) = 847
                    c(6) = 293
                    c(7) = 136
                    c(8) = -470
                    c(9) = 343
                Case 51
                    c(0) = 150
                    c(1) = 150
                    c(2) = 70
                    c(3) = 1011
                    c(4) = 4014
                    c(5) = 1640
                    c(6) = 563
                    c(7) = 219
                    c(8) = -751
                    c(9) = 412
                Case 52
                    c(0) = 175
                    c(1) = 175
                    c(2) = 75
                    c(3) = 1112
                    c(4) = 5121
                    c(5) = 2880
                    c(6) = 984
                    c(7) = 330
                    c(8) = 112
                    c(9) = 481

                Case 53
                    c(0) = 200
                    c(1) = 200
                    c(2) = 80
                    c(3) = 1213
                    c(4) = 6353
                    c(5) = 4720
                    c(6) = 1600
                    c(7) = 472
                    c(8) = 160
                    c(9) = 550

                Case 54
                    c(0) = 200
                    c(1) = 204
                    c(2) = 120
                    c(3) = 1213
                    c(4) = 7153
                    c(5) = 4980
                    c(6) = 1700
                    c(7) = 498
                    c(8) = 167
                    c(9) = 553

                Case 55
                    c(0) = 208
                    c(1) = 202
                    c(2) = 100
                    c(3) = 1613
                    c(4) = 8369
                    c(5) = 6530
                    c(6) = 2200
                    c(7) = 628
                    c(8) = 218
                    c(9) = 561

                Case 56
                    c(0) = 244
                    c(1) = 252
                    c(2) = 110
                    c(3) = 1116
                    c(4) = 8206
                    c(5) = 8790
                    c(6) = 2940
                    c(7) = 720
                    c(8) = 233
                    c(9) = 676

                Case 57
                    c(0) = 248
                    c(1) = 249
                    c(2) = 80
                    c(3) = 1316
                    c(4) = 8470
                    c(5) = 9930
                    c(6) = 3350
                    c(7) = 801
                    c(8) = 269
                    c(9) = 684

                Case 58
                    c(0) = 250
                    c(1) = 250
                    c(2) = 90
                    c(3) = 1416
                    c(4) = 9218
                    c(5) = -108
                    c(6) = 3650
                    c(7) = 867
                    c(8) = 292
                    c(9) = 687

                Case 59
                    c(0) = 250
                    c(1) = 255
                    c(2) = 140
                    c(3) = 1416
                    c(4) = -1047
                    c(5) = -115
                    c(6) = 3880
                    c(7) = 919
                    c(8) = 304
                    c(9) = 690

                Case 60
                    c(0) = 294
                    c(1) = 302
                    c(2) = 120
                    c(3) = 1218
                    c(4) = -1077
                    c(5) = -169
                    c(6) = 5520
                    c(7) = 1150
                    c(8) = 365
                    c(9) = 809

                Case 61
                    c(0) = 298
                    c(1) = 299
                    c(2) = 90
                    c(3) = 1418
                    c(4) = -1108
                    c(5) = -188
                    c(6) = 6240
                    c(7) = 1270
                    c(8) = 417
                    c(9) = 819

                Case 62
                    c(0) = 300
                    c(1) = 300
                    c(2) = 100
                    c(3) = 1518
                    c(4) = -1198
                    c(5) = -204
                    c(6) = 6750
                    c(7) = 1360
                    c(8) = 450
                    c(9) = 823

                Case 63
                    c(0) = 300
                    c(1) = 305
                    c(2) = 150
                    c(3) = 1518
                    c(4) = -1348
                    c(5) = -215
                    c(6) = 7100
                    c(7) = 1440
                    c(8) = 466
                    c(9) = 823

                Case 64
                    c(0) = 338
                    c(1) = 351
                    c(2) = 130
                    c(3) = 1320
                    c(4) = -1353
                    c(5) = -282
                    c(6) = 9380
                    c(7) = 1670
                    c(8) = 534
                    c(9) = 941

                Case 65
                    c(0) = 344
                    c(1) = 348
                    c(2) = 100
                    c(3) = 1620
                    c(4) = -1460
                    c(5) = -333
                    c(6) = -112
                    c(7) = 1940
                    c(8) = 646
                    c(9) = 956

                Case 66
                    c(0) = 344
                    c(1) = 354
                    c(2) = 160
                    c(3) = 1620
                    c(4) = -1666
                    c(5) = -353
                    c(6) = -118
                    c(7) = 2050
                    c(8) = 669
                    c(9) = 954

                Case 67
                    c(0) = 350
                    c(1) = 350
                    c(2) = 120
                    c(3) = 1920
                    c(4) = -1739
                    c(5) = -403
                    c(6) = -136
                    c(7) = 2300
                    c(8) = 776
                    c(9) = 965

                Case 68
                    c(0) = 350
                    c(1) = 357
                    c(2) = 190
                    c(3) = 1920
                    c(4) = -1984
                    c(5) = -428
                    c(6) = -144
                    c(7) = 2450
                    c(8) = 809
                    c(9) = 968

                Case 69
                    c(0) = 388
                    c(1) = 402
                    c(2) = 150
                    c(3) = 1522
                    c(4) = -1785
                    c(5) = -490
                    c(6) = -163
                    c(7) = 2520
                    c(8) = 809
                    c(9) = 1080

                Case 70
                    c(0) = 394
                    c(1) = 398
                    c(2) = 110
                    c(3) = 1822
                    c(4) = -1868
                    c(5) = -561
                    c(6) = -189
                    c(7) = 2850
                    c(8) = 951
                    c(9) = 1090
                Case 71
                    c(0) = 394
                    c(1) = 405
                    c(2) = 180
                    c(3) = 1822
                    c(4) = -2144
                    c(5) = -597
                    c(6) = -200
                    c(7) = 3030
                    c(8) = 985
                    c(9) = 1100
                Case 72
                    c(0) = 400
                    c(1) = 400
                    c(2) = 130
                    c(3) = 2122
                    c(4) = -2187
                    c(5) = -666
                    c(6) = -224
                    c(7) = 3330
                    c(8) = 1120
                    c(9) = 1110
                Case 73
                    c(0) = 400
                    c(1) = 408
                    c(2) = 210
                    c(3) = 2122
                    c(4) = -2507
                    c(5) = -709
                    c(6) = -238
                    c(7) = 3540
                    c(8) = 1170
                    c(9) = 1110
                Case 74
                    c(0) = 75
                    c(1) = 40
                    c(2) = 50
                    c(3) = 70
                    c(4) = 882
                    c(5) = -7530
                    c(6) = -1220
                    c(7) = -2010
                    c(8) = -447
                    c(9) = 128
                Case 75
                    c(0) = 100
                    c(1) = 50
                    c(2) = 50
                    c(3) = 75
                    c(4) = 1192
                    c(5) = 188
                    c(6) = -2600
                    c(7) = -3760
                    c(8) = -752
                    c(9) = 154
                Case 76
                    c(0) = 125
                    c(1) = 65
                    c(2) = 60
                    c(3) = 80
                    c(4) = 1711
                    c(5) = 424
                    c(6) = -6180
                    c(7) = -6780
                    c(8) = -1340
                    c(9) = 190
                Case 77
                    c(0) = 150
                    c(1) = 75
                    c(2) = 65
                    c(3) = 100
                    c(4) = 2371
                    c(5) = 861
                    c(6) = 117
                    c(7) = 115
                    c(8) = -2240
                    c(9) = 228
                Case 78
                    c(0) = 150
                    c(1) = 75
                    c(2) = 90
                    c(3) = 125
                    c(4) = 3059
                    c(5) = 1050
                    c(6) = 147
                    c(7) = 140
                    c(8) = -2830
                    c(9) = 231
                Case 79
                    c(0) = 180
                    c(1) = 75
                    c(2) = 70
                    c(3) = 105
                    c(4) = 2720
                    c(5) = 1380
                    c(6) = 131
                    c(7) = 153
                    c(8) = -2430
                    c(9) = 213
                Case 80
                    c(0) = 200
                    c(1) = 80
                    c(2) = 75
                    c(3) = 110
                    c(4) = 3133
                    c(5) = 1950
                    c(6) = 168
                    c(7) = 195
                    c(8) = -2910
                    c(9) = 221
                Case 81
                    c(0) = 200
                    c(1) = 90
                    c(2) = 80
                    c(3) = 135
                    c(4) = 3865
                    c(5) = 2490
                    c(6) = 277
                    c(7) = 249
                    c(8) = -4420
                    c(9) = 274
                Case 82
                    c(0) = 250
                    c(1) = 90
                    c(2) = 90
                    c(3) = 130
                    c(4) = 4407
                    c(5) = 4180
                    c(6) = 294
                    c(7) = 334
                    c(8) = -4450
                    c(9) = 240
                Case 83
                    c(0) = 250
                    c(1) = 90
                    c(2) = 110
                    c(3) = 145
                    c(4) = 5117
                    c(5) = 4680
                    c(6) = 329
                    c(7) = 374
                    c(8) = -4990
                    c(9) = 240
                Case 84
                    c(0) = 300
                    c(1) = 90
                    c(2) = 90
                    c(3) = 130
                    c(4) = 4857
                    c(5) = 6440
                    c(6) = 309
                    c(7) = 429
                    c(8) = -4570
                    c(9) = 222
                Case 85
                    c(0) = 300
                    c(1) = 90
                    c(2) = 100
                    c(3) = 155
                    c(4) = 5574
                    c(5) = 7410
                    c(6) = 360
                    c(7) = 494
                    c(8) = -5410
                    c(9) = 234
                Case 96
                    c(0) = 60
                    c(1) = 30
                    c(2) = 100
                    c(3) = 16
                    c(4) = 207
                    c(5) = -1160
                    c(6) = -256
                    c(7) = -388
                    c(8) = -132
                    c(9) = 106
                Case 97
                    c(0) = 60
                    c(1) = 30
                    c(2) = 100
                    c(3) = 23
                    c(4) = 287
                    c(5) = -1560
                    c(6) = -332
                    c(7) = -520
                    c(8) = -171
                    c(9) = 106
                Case 98
                    c(0) = 75
                    c(1) = 45
                    c(2) = 150
                    c(3) = 16
                    c(4) = 295
                    c(5) = -2710
                    c(6) = -871
                    c(7) = -724
                    c(8) = -313
                    c(9) = 172
                Case 99
                    c(0) = 75
                    c(1) = 45
                    c(2) = 150
                    c(3) = 23
                    c(4) = 414
                    c(5) = -3710
                    c(6) = -1180
                    c(7) = -990
                    c(8) = -424
                    c(9) = 172
                Case 100
                    c(0) = 90
                    c(1) = 45
                    c(2) = 200
                    c(3) = 23
                    c(4) = 471
                    c(5) = -5860
                    c(6) = -1420
                    c(7) = -1300
                    c(8) = -514
                    c(9) = 173
                Case 101
                    c(0) = 100
                    c(1) = 50
                    c(2) = 200
                    c(3) = 16
                    c(4) = 367
                    c(5) = -5840
                    c(6) = -1400
                    c(7) = -1170
                    c(8) = -447
                    c(9) = 187
                Case 102
                    c(0) = 100
                    c(1) = 50
                    c(2) = 200
                    c(3) = 23
                    c(4) = 517
                    c(5) = -8070
                    c(6) = -1900
                    c(7) = -1610
                    c(8) = -606
                    c(9) = 186
                Case 103
                    c(0) = 100
                    c(1) = 50
                    c(2) = 200
                    c(3) = 32
                    c(4) = 701
                    c(5) = 107
                    c(6) = -2450
                    c(7) = -2130
                    c(8) = -781
                    c(9) = 186
                Case 104
                    c(0) = 125
                    c(1) = 50
                    c(2) = 200
                    c(3) = 23
                    c(4) = 575
                    c(5) = 137
                    c(6) = -2060
                    c(7) = -2190
                    c(8) = -622
                    c(9) = 169
                Case 105
                    c(0) = 125
                    c(1) = 50
                    c(2) = 200
                    c(3) = 32
                    c(4) = 781
                    c(5) = 181
                    c(6) = -2660
                    c(7) = -2900
                    c(8) = -802
                    c(9) = 168
                Case 106
                    c(0) = 150
                    c(1) = 50
                    c(2) = 200
                    c(3) = 32
                    c(4) = 861
                    c(5) = 280
                    c(6) = -2830
                    c(7) = -3740
                    c(8) = -819
                    c(9) = 154
                Case 107
                    c(0) = 150
                    c(1) = 65
                    c(2) = 200
                    c(3) = 32
                    c(4) = 957
                    c(5) = 332
                    c(6) = -5380
                    c(7) = -4430
                    c(8) = -1220
                    c(9) = 211
                Case 108
                    c(0) = 150
                    c(1) = 65
                    c(2) = 200
                    c(3) = 40
                    c(4) = 1175
                    c(5) = 401
                    c(6) = -6370
                    c(7) = -5350
                    c(8) = -1450
                    c(9) = 211
                Case 109
                    c(0) = 150
                    c(1) = 75
                    c(2) = 200
                    c(3) = 32
                    c(4) = 1021
                    c(5) = 366
                    c(6) = -7640
                    c(7) = -4890
                    c(8) = -1530
                    c(9) = 251
                Case 110
                    c(0) = 150
                    c(1) = 75
                    c(2) = 200
                    c(3) = 40
                    c(4) = 1255
                    c(5) = 445
                    c(6) = -9100
                    c(7) = -5930
                    c(8) = -1820
                    c(9) = 251
                Case 111
                    c(0) = 150
                    c(1) = 75
                    c(2) = 200
                    c(3) = 45
                    c(4) = 1397
                    c(5) = 489
                    c(6) = -9920
                    c(7) = -6520
                    c(8) = -1980
                    c(9) = 250
                Case 112
                    c(0) = 200
                    c(1) = 75
                    c(2) = 200
                    c(3) = 32
                    c(4) = 1181
                    c(5) = 716
                    c(6) = -8410
                    c(7) = -7160
                    c(8) = -1580
                    c(9) = 219
                Case 113
                    c(0) = 200
                    c(1) = 75
                    c(2) = 200
                    c(3) = 40
                    c(4) = 1455
                    c(5) = 871
                    c(6) = 100
                    c(7) = -8710
                    c(8) = -1890
                    c(9) = 219
                Case 114
                    c(0) = 200
                    c(1) = 75
                    c(2) = 200
                    c(3) = 45
                    c(4) = 1622
                    c(5) = 963
                    c(6) = 109
                    c(7) = -9630
                    c(8) = -2060
                    c(9) = 219
                Case 125
                    c(0) = 50
                    c(1) = 50
                    c(2) = 6
                    c(3) = 0
                    c(4) = 5644
                    c(5) = -126
                    c(6) = -200
                    c(7) = -523
                    c(8) = -355
                    c(9) = 144
                Case 126
                    c(0) = 50
                    c(1) = 50
                    c(2) = 8
                    c(3) = 0
                    c(4) = 7364
                    c(5) = -161
                    c(6) = -254
                    c(7) = -678
                    c(8) = -462
                    c(9) = 152
                Case 127
                    c(0) = 65
                    c(1) = 65
                    c(2) = 6
                    c(3) = 0
                    c(4) = 7527
                    c(5) = -294
                    c(6) = -466
                    c(7) = -1220
                    c(8) = -627
                    c(9) = 181
                Case 128
                    c(0) = 65
                    c(1) = 65
                    c(2) = 8
                    c(3) = 0
                    c(4) = 9761
                    c(5) = -368
                    c(6) = -583
                    c(7) = -1530
                    c(8) = -797
                    c(9) = 188
                Case 129
                    c(0) = 75
                    c(1) = 75
                    c(2) = 6
                    c(3) = 0
                    c(4) = 8727
                    c(5) = -461
                    c(6) = -732
                    c(7) = -1900
                    c(8) = -847
                    c(9) = 206
                Case 130
                    c(0) = 75
                    c(1) = 75
                    c(2) = 9
                    c(3) = 0
                    c(4) = -1269
                    c(5) = -644
                    c(6) = -1020
                    c(7) = -2670
                    c(8) = -1210
                    c(9) = 217
                Case 131
                    c(0) = 75
                    c(1) = 75
                    c(2) = 12
                    c(3) = 0
                    c(4) = -1656
                    c(5) = -819
                    c(6) = -1290
                    c(7) = -3450
                    c(8) = -1570
                    c(9) = 229
                Case 132
                    c(0) = 90
                    c(1) = 90
                    c(2) = 6
                    c(3) = 0
                    c(4) = -1055
                    c(5) = -807
                    c(6) = -1280
                    c(7) = -3340
                    c(8) = -1230
                    c(9) = 242
                Case 133
                    c(0) = 90
                    c(1) = 90
                    c(2) = 7
                    c(3) = 0
                    c(4) = -1222
                    c(5) = -930
                    c(6) = -1480
                    c(7) = -3830
                    c(8) = -1420
                    c(9) = 246
                Case 134
                    c(0) = 90
                    c(1) = 90
                    c(2) = 10
                    c(3) = 0
                    c(4) = -1700
                    c(5) = -1250
                    c(6) = -1990
                    c(7) = -5170
                    c(8) = -1950
                    c(9) = 257
                Case 135
                    c(0) = 90
                    c(1) = 90
                    c(2) = 13
                    c(3) = 0
                    c(4) = -2171
                    c(5) = -1560
                    c(6) = -2480
                    c(7) = -6530
                    c(8) = -2480
                    c(9) = 269
                Case 136
                    c(0) = 100
                    c(1) = 100
                    c(2) = 7
                    c(3) = 0
                    c(4) = -1362
                    c(5) = -1290
                    c(6) = -2050
                    c(7) = -5320
                    c(8) = -1770
                    c(9) = 271
                Case 137
                    c(0) = 100
                    c(1) = 100
                    c(2) = 10
                    c(3) = 0
                    c(4) = -1900
                    c(5) = -1750
                    c(6) = -2780
                    c(7) = -7190
                    c(8) = -2440
                    c(9) = 282
                Case 138
                    c(0) = 100
                    c(1) = 100
                    c(2) = 13
                    c(3) = 0
                    c(4) = -2431
                    c(5) = -2200
                    c(6) = -3480
                    c(7) = -9110
                    c(8) = -3110
                    c(9) = 294
                Case 139
                    c(0) = 120
                    c(1) = 120
                    c(2) = 8
                    c(3) = 0
                    c(4) = -1876
                    c(5) = -2580
                    c(6) = -4100
                    c(7) = 106
                    c(8) = -2950
                    c(9) = 324
                Case 140
                    c(0) = 130
                    c(1) = 130
                    c(2) = 9
                    c(3) = 0
                    c(4) = -2274
                    c(5) = -3660
                    c(6) = -5830
                    c(7) = 150
                    c(8) = -3870
                    c(9) = 353
                Case 141
                    c(0) = 130
                    c(1) = 130
                    c(2) = 12
                    c(3) = 0
                    c(4) = -2976
                    c(5) = -4670
                    c(6) = -7430
                    c(7) = 192
                    c(8) = -4990
                    c(9) = 364
                ' Numbers outside the built-in rows are looked up among the user shapes: the row
                ' of other_shape whose column 10 equals n. No match leaves all ten values 0.
                Case Else
                    For i = 0 To 9
                        c(i) = 0
                    Next i
                    Dim k As Integer
                    Dim n1 As Integer
                    ' other_shape must have rows 1..w_pat + c_pat + l_pat and columns 0..10; this
                    ' routine does not load it.
                    n1 = w_pat + c_pat + l_pat
                    For k = 1 To n1
                        If other_shape(k, 10) = n Then
                            For i = 0 To 9
                                c(i) = other_shape(k, i)
                            Next i
                            Exit For
                        End If
                    Next k
            End Select
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub stl_def()
        '   材料の「基準強度F値」,「材料」を設定する
        '   stl_f(),stl_c()
        If unit_si = 0 Or unit_conv = 0 Then    'Ver.3.5.30021
            '                          kgf/mm2[cm2]             N/mm2
            stl_f(0) = 2.4    '            2.4            23.52
            stl_f(1) = 2.4    '            2.4            23.52
            stl_f(2) = 3.3    '            3.3            32.34
            stl_f(3) = 3.3    '            3.3            32.34
            stl_f(4) = 3.6    '            3.6            35.28
            stl_f(5) = 4.5    '            4.5            44.1

            stl_40(0) = 2.2   '            2.2            21.56
            stl_40(1) = 2.2   '            2.2            21.56
            stl_40(2) = 3.0   '            3.0            29.4
            stl_40(3) = 3.0   '            3.0            29.4
            stl_40(4) = 3.4   '            3.4            33.32
            stl_40(5) = 4.5   '            4.5            44.1

        Else
            ' SI values are steel_si and steel40_si × 0.01 (235 → 2.35). Indices 0,1 and 2,3 share
            ' a value, and the names set below follow the same indices.
            stl_f(0) = 0.01 * steel_si(0)
            stl_f(1) = 0.01 * steel_si(0)
            stl_f(2) = 0.01 * steel_si(1)
            stl_f(3) = 0.01 * steel_si(1)
            stl_f(4) = 0.01 * steel_si(2)
            stl_f(5) = 0.01 * steel_si(3)
            stl_40(0) = 0.01 * steel40_si(0)
            stl_40(1) = 0.01 * steel40_si(0)
            stl_40(2) = 0.01 * steel40_si(1)
            stl_40(3) = 0.01 * steel40_si(1)
            stl_40(4) = 0.01 * steel40_si(2)
            stl_40(5) = 0.01 * steel40_si(3)

        End If
        stl_c(0) = "SS400"
        stl_c(1) = "SN400"
        stl_c(2) = "SM490"
        stl_c(3) = "SN490"
        stl_c(4) = "SM520"
        stl_c(5) = "SA440"
        '-----
        blt_r(0) = 1.2
        blt_r(1) = 1.6
        blt_r(2) = 2.0
        blt_r(3) = 2.2
        blt_r(4) = 2.4
        blt_c(0) = "M12"
        blt_c(1) = "M16"
        blt_c(2) = "M20"
        blt_c(3) = "M22"
        blt_c(4) = "M24"
        htb_c(0) = "F8T "
        htb_c(1) = "F10T"
        htb_c(2) = "F11T"
    End Sub
    '-----------------------------------------------------------------------
    Public Sub stl_def_add()
        '   材料の「基準強度F値」,「材料」の追加設定
        stl_c(6) = "BCP235"
        stl_c(7) = "BCP325"
        stl_c(8) = "BCR295"
        ' Entries 6..8 extend the arrays filled by stl_def; in SI they are set directly rather
        ' than from steel_si.
        If unit_si = 0 Or unit_conv = 0 Then    'Ver.3.5.30021
            '        kgf/mm2[cm2]  N/mm2
            stl_f(6) = 2.4   '23.52
            stl_f(7) = 3.3   '32.34
            stl_f(8) = 3.0   '29.40
            stl_40(6) = 2.4
            stl_40(7) = 3.3
            stl_40(8) = 3.0
        Else
            '            N/mm2
            stl_f(6) = 2.35
            stl_f(7) = 3.25
            stl_f(8) = 2.95
            '----- Ver5.02.20 -----
            stl_40(6) = 2.35
            stl_40(7) = 3.25
            stl_40(8) = 2.95
            '-----
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub stl_shp(ByVal snum As Integer, ByRef sp() As Single, ByRef ai() As Single)
        '   鉄骨の断面形状、断面性能を設定する
        '   sp(): 寸法(HパイプのＲを含む)
        '   ai(): 断面性能
        Dim i_list1(9) As Integer
        Dim data1(9) As Integer
        Dim i As Integer
        Dim rm As Single
        ' Row 0 supplies the range ends that decide how each packed value is scaled: i_list1(2) is
        ' the last H number and i_list1(4) the last C number.
        shp_get(0, i_list1)
        shp_get(snum, data1)
        sp(0) = data1(0)
        sp(1) = data1(1)
        sp(4) = 0   ' Ver.3.5.3009
        ' For H shapes the fourth value packs flange thickness and fillet radius as thickness·100
        ' + radius. Example: 913 gives sp(3) = 9 and rm = 13, and a web of 65 gives 6.5.
        If snum <= i_list1(2) Then
            sp(2) = data1(2) / 10
            sp(3) = data1(3) \ 100
            rm = data1(3) Mod 100
        ElseIf snum <= i_list1(4) Then
            sp(2) = data1(2) / 10
            sp(3) = data1(3) / 10
        Else
            sp(2) = data1(2)
            sp(3) = 0
        End If
        ' A negative table value means one decimal less. For H, W and C areas, 4678 → 46.78 and
        ' −1013 → 101.3; other shapes divide by 1000 and 100 instead.
        If snum <= i_list1(4) Then
            If data1(4) > 0 Then
                ai(0) = data1(4) / 100      'A
            Else
                ai(0) = (0 - data1(4)) / 10
            End If
        Else
            If data1(4) > 0 Then
                ai(0) = data1(4) / 1000
            Else
                ai(0) = (0 - data1(4)) / 100
            End If
        End If
        ' Inertia and modulus values that are positive are used as they are. Negative ones are
        ' ×100 for H inertia (−111 → 11100), /10 for H modulus, and /100 for W and C.
        If snum <= i_list1(4) Then
            For i = 0 To 1
                If data1(5 + i) > 0 Then
                    ai(1 + i) = data1(5 + i)    'Ix,Iy
                ElseIf snum <= i_list1(2) Then
                    ai(1 + i) = -100 * data1(5 + i)
                Else
                    ai(1 + i) = (0 - data1(5 + i)) / 100
                End If
                If data1(7 + i) > 0 Then
                    ai(3 + i) = data1(7 + i)    'Zx,Zy
                ElseIf snum <= i_list1(2) Then
                    ai(3 + i) = (0 - data1(7 + i)) / 10
                Else
                    ai(3 + i) = (0 - data1(7 + i)) / 100
                End If
            Next i
        Else
            ' Other shapes: negative inertia is /10 and negative modulus /100.
            For i = 0 To 1
                If data1(5 + i) > 0 Then
                    ai(1 + i) = data1(5 + i)    'Ix,Iy
                Else
                    '                        ↓Ver.3.5.3009
                    ai(1 + i) = (0 - data1(5 + i)) / 10
                End If
                If data1(7 + i) > 0 Then
                    ai(3 + i) = data1(7 + i)    'Zx,Zy
                Else
                    ai(3 + i) = (0 - data1(7 + i)) / 100
                End If
            Next i
        End If
        ' The last value is the radius of gyration ×100: 387 → 3.87.
        ai(5) = data1(9) / 100      'ix
        ai(6) = ai(0)               'Ap
        ' sp(4) receives rm for H shapes only; other shapes keep the 0 set above.
        If snum <= i_list1(2) Then
            sp(4) = rm              'Ver.3.5.3009
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub mem_str(ByVal shp As String, ByVal sp() As Single, ByRef mem As String)
        Dim s As String
        Dim i, m As Integer
        mem = shp & "- "
        s = Trim(shp)
        ' Angles show three dimensions and other shapes four; the list stops at the first
        ' dimension that prints empty.
        If s = "L" Or s = "2L" Then
            m = 2
        Else
            m = 3
        End If
        For i = 0 To m
            s = float_to_str(sp(i), 0)
            If s = "" Then
                Exit For
            End If
            mem = mem & s
            If i < m Then
                mem = mem & " x "
            End If
        Next i
    End Sub
    '-----------------------------------------------------------------------
    Public Sub shp_new(ByVal n As Integer, ByRef c() As Integer)
        '   Ｈ形鋼(新)のデータ
        Select Case n
            ' The H rows used when new_jis is 1, packed the same way as in shp_get and decoded by
            ' stl_shp.
            Case 1
                c(0) = 100
                c(1) = 50
                c(2) = 50
                c(3) = 708
                c(4) = 1185
                c(5) = 187
                c(6) = 15
                c(7) = -375
                c(8) = -59
                c(9) = 131
            Case 2
                c(0) = 125
                c(1) = 60
                c(2) = 60
                c(3) = 808
                c(4) = 1669
                c(5) = 409
                c(6) = 29
                c(7) = -655
                c(8) = -97
                c(9) = 157
            Case 3
                c(0) = 150
                c(1) = 75
                c(2) = 50
                c(3) = 708
                c(4) = 1785
                c(5) = 666
                c(6) = 50
                c(7) = -888
                c(8) = -132
                c(9) = 196
            Case 4
                c(0) = 175
                c(1) = 90
                c(2) = 50
                c(3) = 808
                c(4) = 2290
                c(5) = 1210
                c(6) = 98
                c(7) = 138
                c(8) = -217
                c(9) = 239
            Case 5
                c(0) = 198
                c(1) = 99
                c(2) = 45
                c(3) = 708
                c(4) = 2269
                c(5) = 1540
                c(6) = 113
                c(7) = 156
                c(8) = -229
                c(9) = 260
            Case 6
                c(0) = 200
                c(1) = 100
                c(2) = 55
                c(3) = 808
                c(4) = 2667
                c(5) = 1810
                c(6) = 134
                c(7) = 181
                c(8) = -267
                c(9) = 263
            Case 7
                c(0) = 248
                c(1) = 124
                c(2) = 50
                c(3) = 808
                c(4) = 3199
                c(5) = 3450
                c(6) = 255
                c(7) = 278
                c(8) = -411
                c(9) = 327
            Case 8
                c(0) = 250
                c(1) = 125
                c(2) = 60
                c(3) = 908
                c(4) = 3697
                c(5) = 3960
                c(6) = 294
                c(7) = 317
                c(8) = -470
                c(9) = 330
            Case 9
                c(0) = 298
                c(1) = 149
                c(2) = 55
                c(3) = 813
                c(4) = 4080
                c(5) = 6320
                c(6) = 442
                c(7) = 424
                c(8) = -593
                c(9) = 385
            Case 10
                c(0) = 300
                c(1) = 150
                c(2) = 65
                c(3) = 913
                c(4) = 4678
                c(5) = 7210
                c(6) = 508
                c(7) = 481
                c(8) = -677
                c(9) = 387
            Case 11
                c(0) = 346
                c(1) = 174
                c(2) = 60
                c(3) = 913
                c(4) = 5245
                c(5) = -110
                c(6) = 791
                c(7) = 638
                c(8) = -910
                c(9) = 453
            Case 12
                c(0) = 350
                c(1) = 175
                c(2) = 70
                c(3) = 1113
                c(4) = 6291
                c(5) = -135
                c(6) = 984
                c(7) = 771
                c(8) = 112
                c(9) = 460
            Case 13
                c(0) = 396
                c(1) = 199
                c(2) = 70
                c(3) = 1113
                c(4) = 7141
                c(5) = -198
                c(6) = 1450
                c(7) = 990
                c(8) = 145
                c(9) = 523
            Case 14
                c(0) = 400
                c(1) = 200
                c(2) = 80
                c(3) = 1313
                c(4) = 8337
                c(5) = -235
                c(6) = 1740
                c(7) = 1170
                c(8) = 174
                c(9) = 529
            Case 15
                c(0) = 446
                c(1) = 199
                c(2) = 80
                c(3) = 1213
                c(4) = 8297
                c(5) = -281
                c(6) = 1580
                c(7) = 1260
                c(8) = 159
                c(9) = 516
            Case 16
                c(0) = 450
                c(1) = 200
                c(2) = 90
                c(3) = 1413
                c(4) = 9543
                c(5) = -329
                c(6) = 1870
                c(7) = 1460
                c(8) = 187
                c(9) = 523
            Case 17
                c(0) = 496
                c(1) = 199
                c(2) = 90
                c(3) = 1413
                c(4) = 9929
                c(5) = -408
                c(6) = 1840
                c(7) = 1650
                c(8) = 185
                c(9) = 514
            Case 18
                c(0) = 500
                c(1) = 200
                c(2) = 100
                c(3) = 1613
                c(4) = -1122
                c(5) = -468
                c(6) = 2140
                c(7) = 1870
                c(8) = 214
                c(9) = 520
            Case 19
                c(0) = 506
                c(1) = 201
                c(2) = 110
                c(3) = 1913
                c(4) = -1293
                c(5) = -555
                c(6) = 2580
                c(7) = 2190
                c(8) = 256
                c(9) = 528
            Case 20
                c(0) = 596
                c(1) = 199
                c(2) = 100
                c(3) = 1513
                c(4) = -1178
                c(5) = -666
                c(6) = 1980
                c(7) = 2240
                c(8) = 199
                c(9) = 503
            Case 21
                c(0) = 600
                c(1) = 200
                c(2) = 110
                c(3) = 1713
                c(4) = -1317
                c(5) = -756
                c(6) = 2270
                c(7) = 2520
                c(8) = 227
                c(9) = 509
            Case 22
                c(0) = 606
                c(1) = 201
                c(2) = 120
                c(3) = 2013
                c(4) = -1498
                c(5) = -883
                c(6) = 2720
                c(7) = 2910
                c(8) = 270
                c(9) = 517
            Case 23
                c(0) = 612
                c(1) = 202
                c(2) = 130
                c(3) = 2313
                c(4) = -1680
                c(5) = -1014
                c(6) = 3170
                c(7) = 3310
                c(8) = 314
                c(9) = 525
            Case 24
                c(0) = 148
                c(1) = 100
                c(2) = 60
                c(3) = 908
                c(4) = 2635
                c(5) = 1000
                c(6) = 150
                c(7) = 135
                c(8) = -301
                c(9) = 271
            Case 25
                c(0) = 194
                c(1) = 150
                c(2) = 60
                c(3) = 908
                c(4) = 3811
                c(5) = 2630
                c(6) = 507
                c(7) = 271
                c(8) = -676
                c(9) = 409
            Case 26
                c(0) = 244
                c(1) = 175
                c(2) = 70
                c(3) = 1113
                c(4) = 5549
                c(5) = 6040
                c(6) = 984
                c(7) = 495
                c(8) = 112
                c(9) = 472
            Case 27
                c(0) = 294
                c(1) = 200
                c(2) = 80
                c(3) = 1213
                c(4) = 7105
                c(5) = -111
                c(6) = 1600
                c(7) = 756
                c(8) = 160
                c(9) = 538
            Case 28
                c(0) = 298
                c(1) = 201
                c(2) = 90
                c(3) = 1413
                c(4) = 8203
                c(5) = -131
                c(6) = 1900
                c(7) = 878
                c(8) = 189
                c(9) = 544
            Case 29
                c(0) = 336
                c(1) = 249
                c(2) = 80
                c(3) = 1213
                c(4) = 8617
                c(5) = -181
                c(6) = 3090
                c(7) = 1070
                c(8) = 248
                c(9) = 673
            Case 30
                c(0) = 340
                c(1) = 250
                c(2) = 90
                c(3) = 1413
                c(4) = 9953
                c(5) = -212
                c(6) = 3650
                c(7) = 1250
                c(8) = 292
                c(9) = 679
            Case 31
                c(0) = 386
                c(1) = 299
                c(2) = 90
                c(3) = 1413
                c(4) = -1174
                c(5) = -329
                c(6) = 6240
                c(7) = 1700
                c(8) = 417
                c(9) = 814
            Case 32
                c(0) = 390
                c(1) = 300
                c(2) = 100
                c(3) = 1613
                c(4) = -1332
                c(5) = -379
                c(6) = 7200
                c(7) = 1940
                c(8) = 480
                c(9) = 819
            Case 33
                c(0) = 434
                c(1) = 299
                c(2) = 100
                c(3) = 1513
                c(4) = -1316
                c(5) = -455
                c(6) = 6690
                c(7) = 2090
                c(8) = 447
                c(9) = 807
            Case 34
                c(0) = 440
                c(1) = 300
                c(2) = 110
                c(3) = 1813
                c(4) = -1539
                c(5) = -547
                c(6) = 8110
                c(7) = 2490
                c(8) = 540
                c(9) = 816
            Case 35
                c(0) = 482
                c(1) = 300
                c(2) = 110
                c(3) = 1513
                c(4) = -1412
                c(5) = -583
                c(6) = 6760
                c(7) = 2420
                c(8) = 450
                c(9) = 799
            Case 36
                c(0) = 488
                c(1) = 300
                c(2) = 110
                c(3) = 1813
                c(4) = -1592
                c(5) = -689
                c(6) = 8110
                c(7) = 2820
                c(8) = 540
                c(9) = 810
            Case 37
                c(0) = 582
                c(1) = 300
                c(2) = 120
                c(3) = 1713
                c(4) = -1692
                c(5) = -989
                c(6) = 7660
                c(7) = 3400
                c(8) = 511
                c(9) = 790
            Case 38
                c(0) = 588
                c(1) = 300
                c(2) = 120
                c(3) = 2013
                c(4) = -1872
                c(5) = -1140
                c(6) = 9010
                c(7) = 3890
                c(8) = 601
                c(9) = 801
            Case 39
                c(0) = 594
                c(1) = 302
                c(2) = 140
                c(3) = 2313
                c(4) = -2171
                c(5) = -1340
                c(6) = -106
                c(7) = 4500
                c(8) = 700
                c(9) = 808
            Case 40
                c(0) = 692
                c(1) = 300
                c(2) = 130
                c(3) = 2018
                c(4) = -2075
                c(5) = -1680
                c(6) = 9020
                c(7) = 4870
                c(8) = 601
                c(9) = 781
            Case 41
                c(0) = 700
                c(1) = 300
                c(2) = 130
                c(3) = 2418
                c(4) = -2315
                c(5) = -1970
                c(6) = -108
                c(7) = 5640
                c(8) = 721
                c(9) = 795
            Case 42
                c(0) = 708
                c(1) = 302
                c(2) = 150
                c(3) = 2818
                c(4) = -2697
                c(5) = -2330
                c(6) = -129
                c(7) = 6590
                c(8) = 853
                c(9) = 804
            Case 43
                c(0) = 792
                c(1) = 300
                c(2) = 140
                c(3) = 2218
                c(4) = -2395
                c(5) = -2480
                c(6) = 9920
                c(7) = 6270
                c(8) = 661
                c(9) = 774
            Case 44
                c(0) = 800
                c(1) = 300
                c(2) = 140
                c(3) = 2618
                c(4) = -2635
                c(5) = -2860
                c(6) = -117
                c(7) = 7160
                c(8) = 781
                c(9) = 787
            Case 45
                c(0) = 808
                c(1) = 302
                c(2) = 160
                c(3) = 3018
                c(4) = -3037
                c(5) = -3340
                c(6) = -138
                c(7) = 8270
                c(8) = 914
                c(9) = 796
            Case 46
                c(0) = 890
                c(1) = 299
                c(2) = 150
                c(3) = 2318
                c(4) = -2669
                c(5) = -3390
                c(6) = -103
                c(7) = 7610
                c(8) = 687
                c(9) = 759
            Case 47
                c(0) = 900
                c(1) = 300
                c(2) = 160
                c(3) = 2818
                c(4) = -3058
                c(5) = -4040
                c(6) = -126
                c(7) = 8990
                c(8) = 842
                c(9) = 775
            Case 48
                c(0) = 912
                c(1) = 302
                c(2) = 180
                c(3) = 3418
                c(4) = -3601
                c(5) = -4910
                c(6) = -157
                c(7) = 10800
                c(8) = 1040
                c(9) = 790
            Case 49
                c(0) = 100
                c(1) = 100
                c(2) = 60
                c(3) = 808
                c(4) = 2159
                c(5) = 378
                c(6) = 134
                c(7) = -756
                c(8) = -267
                c(9) = 275
            Case 50
                c(0) = 125
                c(1) = 125
                c(2) = 65
                c(3) = 908
                c(4) = 3000
                c(5) = 839
                c(6) = 293
                c(7) = 134
                c(8) = -469
                c(9) = 345
            Case 51
                c(0) = 150
                c(1) = 150
                c(2) = 70
                c(3) = 1008
                c(4) = 3965
                c(5) = 1620
                c(6) = 563
                c(7) = 216
                c(8) = -751
                c(9) = 415
            Case 52
                c(0) = 175
                c(1) = 175
                c(2) = 75
                c(3) = 1113
                c(4) = 5142
                c(5) = 2900
                c(6) = 984
                c(7) = 331
                c(8) = 112
                c(9) = 480

            Case 53
                c(0) = 200
                c(1) = 200
                c(2) = 80
                c(3) = 1213
                c(4) = 6353
                c(5) = 4720
                c(6) = 1600
                c(7) = 472
                c(8) = 160
                c(9) = 550

            Case 54
                c(0) = 200
                c(1) = 204
                c(2) = 120
                c(3) = 1213
                c(4) = 7153
                c(5) = 4980
                c(6) = 1700
                c(7) = 498
                c(8) = 167
                c(9) = 553

            Case 55
                c(0) = 208
                c(1) = 202
                c(2) = 100
                c(3) = 1613
                c(4) = 8369
                c(5) = 6530
                c(6) = 2200
                c(7) = 628
                c(8) = 218
                c(9) = 561

            Case 56
                c(0) = 244
                c(1) = 252
                c(2) = 110
                c(3) = 1113
                c(4) = 8131
                c(5) = 8700
                c(6) = 2940
                c(7) = 713
                c(8) = 233
                c(9) = 680

            Case 57
                c(0) = 248
                c(1) = 249
                c(2) = 80
                c(3) = 1313
                c(4) = 8395
                c(5) = 9850
                c(6) = 3350
                c(7) = 794
                c(8) = 269
                c(9) = 688

            Case 58
                c(0) = 250
                c(1) = 250
                c(2) = 90
                c(3) = 1413
                c(4) = 9143
                c(5) = -107
                c(6) = 3650
                c(7) = 860
                c(8) = 292
                c(9) = 691

            Case 59
                c(0) = 250
                c(1) = 255
                c(2) = 140
                c(3) = 1413
                c(4) = -1039
                c(5) = -114
                c(6) = 3880
                c(7) = 912
                c(8) = 304
                c(9) = 693

            Case 60
                c(0) = 294
                c(1) = 302
                c(2) = 120
                c(3) = 1213
                c(4) = -1063
                c(5) = -166
                c(6) = 5510
                c(7) = 1130
                c(8) = 365
                c(9) = 816

            Case 61
                c(0) = 298
                c(1) = 299
                c(2) = 90
                c(3) = 1413
                c(4) = -1095
                c(5) = -186
                c(6) = 6240
                c(7) = 1250
                c(8) = 417
                c(9) = 825

            Case 62
                c(0) = 300
                c(1) = 300
                c(2) = 100
                c(3) = 1513
                c(4) = -1184
                c(5) = -202
                c(6) = 6750
                c(7) = 1350
                c(8) = 450
                c(9) = 828

            Case 63
                c(0) = 300
                c(1) = 305
                c(2) = 150
                c(3) = 1513
                c(4) = -1334
                c(5) = -213
                c(6) = 7100
                c(7) = 1420
                c(8) = 466
                c(9) = 828

            Case 64
                c(0) = 338
                c(1) = 351
                c(2) = 130
                c(3) = 1313
                c(4) = -1333
                c(5) = -277
                c(6) = 9380
                c(7) = 1640
                c(8) = 534
                c(9) = 949

            Case 65
                c(0) = 344
                c(1) = 348
                c(2) = 100
                c(3) = 1613
                c(4) = -1440
                c(5) = -328
                c(6) = -112
                c(7) = 1910
                c(8) = 646
                c(9) = 964

            Case 66
                c(0) = 344
                c(1) = 354
                c(2) = 160
                c(3) = 1613
                c(4) = -1647
                c(5) = -349
                c(6) = -118
                c(7) = 2030
                c(8) = 669
                c(9) = 962

            Case 67
                c(0) = 350
                c(1) = 350
                c(2) = 120
                c(3) = 1913
                c(4) = -1719
                c(5) = -398
                c(6) = -136
                c(7) = 2280
                c(8) = 776
                c(9) = 971

            Case 68
                c(0) = 350
                c(1) = 357
                c(2) = 190
                c(3) = 1913
                c(4) = -1964
                c(5) = -423
                c(6) = -144
                c(7) = 2420
                c(8) = 808
                c(9) = 974

            Case 69
                c(0) = 388
                c(1) = 402
                c(2) = 150
                c(3) = 1522
                c(4) = -1785
                c(5) = -490
                c(6) = -163
                c(7) = 2520
                c(8) = 809
                c(9) = 1080

            Case 70
                c(0) = 394
                c(1) = 398
                c(2) = 110
                c(3) = 1822
                c(4) = -1868
                c(5) = -561
                c(6) = -189
                c(7) = 2850
                c(8) = 951
                c(9) = 1090
            Case 71
                c(0) = 394
                c(1) = 405
                c(2) = 180
                c(3) = 1822
                c(4) = -2144
                c(5) = -597
                c(6) = -200
                c(7) = 3030
                c(8) = 985
                c(9) = 1100
            Case 72
                c(0) = 400
                c(1) = 400
                c(2) = 130
                c(3) = 2122
                c(4) = -2187
                c(5) = -666
                c(6) = -224
                c(7) = 3330
                c(8) = 1120
                c(9) = 1110

            Case 73
                c(0) = 400
                c(1) = 408
                c(2) = 210
                c(3) = 2122
                c(4) = -2507
                c(5) = -709
                c(6) = -238
                c(7) = 3540
                c(8) = 1170
                c(9) = 1110

        End Select
    End Sub
    '-----------------------------------------------------------------------
    Public Sub set_h_list()
        '   Ｈ型鋼の一覧表を作成する
        '       shp_list()
        '       shp_num()   1)H-新 2)H- 3)H-下 4)H-新下 5)H-特下 6)H-特殊下
        Dim sp(4) As Single
        Dim xs(6) As Single
        Dim i, j, k As Integer
        ' Fixed start numbers for the list sections named in the header comment.
        shp_num(0) = 1
        shp_num(1) = 24
        shp_num(2) = 49
        shp_num(3) = 0
        shp_num(4) = 1
        shp_num(5) = 1
        shp_num(6) = W_LIST_START
#If SHAPE_2C Then
        ' The 2C members of 030 and 049: the lipped channels come between the H rows and the user
        ' H shapes, and a 2C member is stored as shp_num(4) + list index - 1, its C number.
        shp_num(4) = C_LIST_START
        shp_num(6) = W_LIST_START + C_LIST_END - C_LIST_START + 1 + c_pat
#End If
        ' Entry 0 is "(指定なし)", entries 1..73 are the built-in H shapes, then one entry per user H
        ' shape. Example: h_pat 2 gives indices 0..76, with entries 74 and 75 used.
        ReDim shp_list(shp_num(6) + h_pat)
        shp_list(0) = "(指定なし) "
        For i = 1 To MAX_H_LIST
            stl_shp(i, sp, xs)
            shp_list(i) = "H- " & float_to_str(sp(0)) & " x " & float_to_str(sp(1))
            shp_list(i) = shp_list(i) & " x " & float_to_str(sp(2)) & " x " & float_to_str(sp(3))
        Next i
        j = MAX_H_LIST
#If SHAPE_2C Then
        For i = C_LIST_START To C_LIST_END + c_pat
            stl_shp(i, sp, xs)
            j = j + 1
            shp_list(j) = "C- " & float_to_str(sp(0)) & " x " & float_to_str(sp(1))
            shp_list(j) = shp_list(j) & " x " & float_to_str(sp(2)) & " x " & float_to_str(sp(3))
        Next i
#End If
        ' Row 0 is unused; rows 1..h_pat hold the five Singles of each user H shape.
        ReDim hp_shape(h_pat + 1, 4)
        If h_pat > 0 Then
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read)
            Dim wrk As Single
            For i = 1 To h_pat
                For k = 0 To 4
                    ' Only the first value is read at POS_H_PAT; the rest follow in sequence, five
                    ' per shape.
                    If i = 1 And k = 0 Then
                        FileGet(1, wrk, POS_H_PAT)
                    Else
                        FileGet(1, wrk)
                    End If
                    sp(k) = wrk
                    hp_shape(i, k) = wrk
                Next k
                j = j + 1
                ' The list text uses the first four values; the fifth is kept only in hp_shape.
                shp_list(j) = "H- " & float_to_str(sp(0)) & " x " & float_to_str(sp(1))
                shp_list(j) = shp_list(j) & " x " & float_to_str(sp(2)) & " x " & float_to_str(sp(3))
            Next i
            FileClose(1)
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub set_hp_shape()
        '   Ｈ型鋼の形状テーブルを読み込みhp_shape()に格納する
        ReDim hp_shape(h_pat + 1, 4)
        If h_pat > 0 Then
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read)
            Dim wrk As Single
            Dim i, k As Integer
            For i = 1 To h_pat
                For k = 0 To 4
                    If i = 1 And k = 0 Then
                        FileGet(1, wrk, POS_H_PAT)
                    Else
                        FileGet(1, wrk)
                    End If
                    hp_shape(i, k) = wrk
                Next k
            Next i
            FileClose(1)
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Function get_shape_num(ByVal shape() As Single, _
            ByRef memb_num As Integer) As Integer
        '-----------------------------------------------------------------------
        '   Ｈ型鋼の形状番号を得る
        '   	-1: Ｈ型鋼の形状が不正常
        '   	 0: Ｈ型鋼の範囲外（Ｈ-新以下）
        '   	 1: Ｈ型鋼の範囲（Ｈ-新）：Ｈ-新サイズ番号
        '   	 2: Ｈ型鋼の範囲（Ｈ-新以外）
        'H- 894 x 299 x 14 x 23    0.2745200E+04
        '----- Ver3.5.3009 m.k.s 単位系対応 -----
        Dim k(3) As Integer
        Dim i_list(9) As Integer
        Dim mh_start, mh_end, status As Integer
        Dim mh_num1, mh_num2 As Integer
        ' Adding 0.1 before Int absorbs Single rounding, e.g. 8.9999 → 9. The web is compared ×10
        ' (6.5 → 65) because the table stores it that way.
        k(0) = CInt(Int(shape(0) + 0.1))
        k(1) = CInt(Int(shape(1) + 0.1))
        k(2) = CInt(Int(CONV_SI10 * shape(2) + 0.1))  'Ver.3.5.3009
        k(3) = CInt(Int(shape(3) + 0.1))
        '-----
        shp_get(0, i_list)
        mh_start = i_list(0)
        mh_end = i_list(1)
        mh_num2 = i_list(2)
        status = -1
        memb_num = -1
        For mh_num1 = 1 To MAX_H_LIST
            shp_get(mh_num1, i_list)
            ' The table packs flange thickness and fillet radius together; \ 100 keeps only the
            ' thickness.
            i_list(3) = i_list(3) \ 100
            If i_list(0) = k(0) And _
                i_list(1) = k(1) And _
                i_list(2) = k(2) And _
                i_list(3) = k(3) Then
                memb_num = mh_num1
                ' With row 0 bounds 23 and 48, numbers below 23 give 0, 23..47 give 1 and 48..73
                ' give 2. No match returns −1 with memb_num −1.
                If mh_num1 < mh_start Then
                    status = 0
                ElseIf mh_num1 < mh_end Then
                    status = 1
                Else
                    status = 2
                End If
                Exit For
            End If
        Next mh_num1
        get_shape_num = status
    End Function
    '-----------------------------------------------------------------------
    Public Function num_out_f(ByVal s As Single) As String
        Dim w As String
        ' s is a ratio printed as a percentage with one decimal. Example: 0.456 → " 45.6". Above
        ' 0.99 only the first three characters are kept: 1.234 → "123.4" → "123", and 0.995 → "
        ' 99.5" → " 99".
        num_out_31(100 * s, w)
        If s > 0.99 Then
            w = Microsoft.VisualBasic.Left(w, 3)
        End If
        num_out_f = w
    End Function
    '-----------------------------------------------------------------------
    Public Sub prn_stl(ByVal snum As Integer, ByVal sp() As Single, ByVal mat As Integer, _
            ByRef buf As String)
        '   鉄骨の断面形状の印刷用文字列を返す
        Dim s As String
        Dim abt As String
        Dim i As Integer
        ' Unlisted snum values leave abt empty.
        Select Case snum
            Case 0, 1, 2, 15
                abt = "  H-"
            Case 3
                abt = " BH-"
            Case 4
                abt = "  [-"
            Case 5
                abt = "  C-"
            Case 6
                abt = "  L-"
            Case 7
                abt = " CT-"
            Case 8
                abt = " 2[-"
            Case 9
                abt = " 2C-"
            Case 10
                abt = " 2L-"
            Case 11
                abt = "2CT-"
            Case 12
                abt = " PL-"
            Case 13
                abt = " □-"
            Case 14
                abt = " ○-"
            Case 16
                abt = " BT-"
        End Select
        ' Shapes below 11 other than 3 and 7 carry their dimensions in sp(4..7), and these are
        ' moved to sp(0..3). sp is passed ByVal, but because it is an array the caller's elements
        ' are overwritten.
        If snum <> 3 And snum <> 7 And snum < 11 Then
            For i = 0 To 3
                sp(i) = sp(i + 4)
            Next i
        End If
        If snum = 13 Or snum = 14 Then
            s = float_to_str(sp(0))
            abt = abt & s & "x"
            If snum = 14 Then
                abt = abt & float_to_str(sp(1))
            Else
                abt = abt & float_to_str(sp(1)) & "x"
                abt = abt & float_to_str(sp(2))
                ' The fourth box dimension is printed only when it is not zero.
                If sp(3) > EP Then
                    abt = abt & "x" & float_to_str(sp(3))
                End If
            End If
        Else
            If snum <> 12 Then
                For i = 0 To 1
                    abt = abt & float_to_str(sp(i)) & "x"
                Next i
                abt = abt & float_to_str(sp(2))
                If snum <> 6 And snum <> 10 Then
                    abt = abt & "x" & float_to_str(sp(3))
                End If
            Else
                abt = abt & float_to_str(sp(0)) & "x"
                abt = abt & float_to_str(sp(1))
            End If
        End If
        ' A negative mat prints no material. For □ and ○, mat 0 and 2 print tube grades instead of
        ' the name stored at that index.
        If mat >= 0 Then 'ユーザー登録部材 Ver5.04.00
            If snum = 13 And (mat = 0 Or mat = 2) Then  '□-SRC8.17
                If mat = 0 Then
                    s = "STKR400"
                Else
                    s = "STKR490"
                End If
            ElseIf snum = 14 And (mat = 0 Or mat = 2) Then  'STK or STKR
                If mat = 0 Then
                    s = "STK400"
                Else
                    s = "STK490"
                End If
            Else
                s = stl_c(mat)
            End If
            abt = abt & "(" & s & ")"
        End If 'Ver5.04.00
        buf = abt
    End Sub
    '-----------------------------------------------------------------------
    Public Sub prn_arg(ByVal id As Integer, ByRef buf As String)
        '   応力度検討区分の印刷用文字列を返す
        Select Case id
            ' An id outside 0..6 leaves buf unchanged.
            Case 0
                buf = "σb/fb ="                         'モーメントの場合
            Case 1
                buf = "σb/fb+σc/fc ="
            Case 2
                buf = "σb/ft-σc/ft ="                   '2005.11.18
            Case 3
                buf = "σb/ft+σt/ft ="
            Case 4
                buf = "σb/fb-σt/fb ="                   'SRA8.16
            Case 5
                buf = "σc/fc ="
            Case 6
                buf = "σt/ft ="
        End Select
    End Sub
    '-----------------------------------------------------------------------
    Public Sub line_to_val(ByVal strLine As String, ByVal nIndex As Integer, ByRef r() As Single)
        '   行文字列から数値に変換する(strLine,r(nIndex))
        Dim i As Integer 'SRC3.7.3
        Dim strLine1, strVal, strVal1 As String
        Dim i1 As Integer
        For i = 0 To nIndex
            r(i) = 0
        Next i
        strLine1 = Trim(strLine)
        ' Commas count as separators, and runs of spaces collapse because each remainder is
        ' trimmed. Values that are missing stay 0.
        strLine1 = strLine1.Replace(",", " ")
        For i = 0 To nIndex
            get_sub_string(strLine1, " ", strVal, strVal1, i1)
            r(i) = str_to_float(strVal)
            strLine1 = strVal1
            If i1 < 0 Then Exit For
        Next i
    End Sub
    '-----------------------------------------------------------------------
    Public Function get_list_index(ByVal strVal As String, ByVal strList() As String, _
        ByVal nList As Integer) As Integer
        '   リスト中で strVal と一致する位置を求める
        Dim i, n As Integer
        n = 0
        ' Returns 0 both for a match at entry 0 and for no match. strVal is compared as given
        ' against trimmed entries.
        For i = 0 To nList
            If Trim(strList(i)) = strVal Then
                n = i
                Exit For
            End If
        Next
        Return n
    End Function
    '-----------------------------------------------------------------------
    Public Sub get_sub_string(ByVal strVal As String, ByVal strKey As String, _
        ByRef strVal1 As String, ByRef strVal2 As String, ByRef nPos As Integer)
        '   strKey の前後に分割する
        '   先頭、末尾のスペースを消す
        strVal1 = ""
        strVal2 = ""
        ' Splits at the first occurrence only. strKey must be a single character, since the
        ' remainder starts at nPos + 1; nPos is 0-based, or −1 when the key is not found.
        nPos = strVal.IndexOf(strKey)
        If nPos = -1 Then
            strVal1 = strVal
        Else
            strVal1 = strVal.Substring(0, nPos)
            strVal2 = strVal.Substring(nPos + 1)
        End If
        strVal1 = Trim(strVal1)
        strVal2 = Trim(strVal2)
    End Sub
    '-----------------------------------------------------------------------
    Public Sub get_bar_data1(ByVal strBar As String, ByVal strList() As String, ByVal nList As Integer, _
        ByRef n1 As Integer, ByRef n2 As Integer, ByRef nBar As Integer)
        ' 8 -D13
        ' 2/1-D13
        n1 = 0
        n2 = 0
        nBar = 0
        Dim n As Integer
        Dim strVal, strVal1, strVal2 As String
        strBar = Trim(strBar)
        ' A "-" that is missing or in the first position returns all zeros. Example: "8 -D13"
        ' gives n1 8 and nBar the index of "D13"; "2/1-D13" gives n1 2 and n2 1.
        get_sub_string(strBar, "-", strVal1, strVal2, n)
        If n < 1 Then Exit Sub
        nBar = get_list_index(strVal2, strList, nList)
        strVal = strVal1
        get_sub_string(strVal, "/", strVal1, strVal2, n)
        If n > 0 Then
            n1 = str_to_int(strVal1)
            n2 = str_to_int(strVal2)
        Else
            n1 = str_to_int(strVal)
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub get_bar_data2(ByVal strBar As String, ByVal strList() As String, ByVal nList As Integer, _
        ByRef n1 As Integer, ByRef nBar As Integer, ByRef nPitch As Integer)
        ' 0 -D10@100
        ' D10@100
        n1 = 0
        nBar = 0
        nPitch = 0
        Dim n As Integer
        Dim strVal, strVal1, strVal2 As String
        strBar = Trim(strBar)
        get_sub_string(strBar, "-", strVal1, strVal2, n)
        ' Without a count before "-" the count is taken as 0, so "D10@100" and "0 -D10@100" read
        ' the same, both with nPitch 100.
        If n < 1 Then
            strVal1 = "0"
            strVal2 = strBar
        End If
        n1 = str_to_int(strVal1)
        strVal = strVal2
        get_sub_string(strVal, "@", strVal1, strVal2, n)
        If n < 1 Then Exit Sub
        nBar = get_list_index(strVal1, strList, nList)
        nPitch = str_to_int(strVal2)
    End Sub
    '-----------------------------------------------------------------------
    Public Sub get_concrete_data(ByVal strConcrete As String, ByRef nKind As Integer, ByRef fc As Single)
        ' Fc24 or Lc18
        nKind = 0
        Dim strVal1, strVal2 As String
        ' Needs at least two characters, since Substring throws on a shorter string. Any prefix
        ' other than "Lc" gives nKind 0.
        strVal1 = strConcrete.Substring(0, 2)
        strVal2 = strConcrete.Substring(2)
        If strVal1 = "Lc" Then nKind = 1
        fc = str_to_float(strVal2)
    End Sub
    '-----------------------------------------------------------------------
    Public Sub get_stl_memb(ByVal strVal As String, ByRef nShape As Integer, ByRef nMemb As Integer, _
        ByRef dats() As Single, _
        Optional ByVal flag As Integer = 0)
        'H-300x150x6.5x9 or BH-300x300x9x12 or 2[-125x65x6x8 ...
        Dim multi As Single = CONV_SI10
        Dim sp(3) As Single                '実寸法
        Dim data1(3) As Integer
        Dim i_list1(9) As Integer
        Dim strVal1, strVal2 As String
        Dim i, n As Integer
        nShape = 0
        nMemb = 0
        For i = 0 To 3
            sp(i) = 0
        Next
        get_sub_string(strVal, "-", strVal1, strVal2, n)
        If n < 1 Then Exit Sub
        ' An unrecognised prefix leaves nShape 0, so it is looked up like "H".
        Select Case strVal1
            Case "H"
                nShape = 0
            Case "BH"
                nShape = 3
            Case "["
                nShape = 4
            Case "C"
                nShape = 5
            Case "L"
                nShape = 6
            Case "CT"
                nShape = 7
            Case "2["
                nShape = 8
            Case "2C"
                nShape = 9
            Case "2L"
                nShape = 10
            Case "2CT"
                nShape = 11
            Case "PL"
                nShape = 12
            Case "□"
                nShape = 13
            Case "○"
                nShape = 14
            Case "BT"
                nShape = 16
        End Select
        Dim strVal0 As String
        strVal0 = strVal2
        n = 0
        Do
            get_sub_string(strVal0, "x", strVal1, strVal2, i)
            sp(n) = str_to_float(strVal1)
            ' At most four dimensions are read, split only on lowercase "x"; any further parts are
            ' ignored.
            If n = 3 Or i < 0 Then Exit Do
            n = n + 1
            strVal0 = strVal2
        Loop
        ' flag 1 returns the parsed dimensions in dats(0..3) without any table lookup.
        If flag = 1 Then
            For i = 0 To 3
                dats(i) = sp(i)
            Next i
            Exit Sub
        End If
        If nShape = 0 Then
            nShape = get_shape_num(sp, nMemb)
            ' An H size not found in the table is treated as a built-up H (nShape 3) with member
            ' number 0.
            If nShape = -1 Or nMemb = -1 Then   '該当なし
                nShape = 3
                nMemb = 0
            End If
        ElseIf nShape = 4 Or nShape = 8 Then
            ' Thicknesses are compared ×10 because the channel and C rows store them that way; the
            ' 0.1 absorbs Single rounding.
            data1(0) = CInt(Int(sp(0) + 0.1))               'H
            data1(1) = CInt(Int(sp(1) + 0.1))               'B
            data1(2) = CInt(Int(multi * sp(2) + 0.1)) 'Ver.3.5.3009
            data1(3) = CInt(Int(multi * sp(3) + 0.1)) 'Ver.3.5.3009
            For i = W_LIST_START To W_LIST_END
                shp_get(i, i_list1)
                If i_list1(0) = data1(0) And _
                   i_list1(1) = data1(1) And _
                   i_list1(2) = data1(2) And _
                   i_list1(3) = data1(3) Then
                    nMemb = i
                    Exit For
                End If
            Next i
        ElseIf nShape = 5 Or nShape = 9 Then
            data1(0) = CInt(Int(sp(0) + 0.1))
            data1(1) = CInt(Int(sp(1) + 0.1))
            data1(2) = CInt(Int(multi * sp(2) + 0.1)) 'Ver.3.5.3009
            data1(3) = CInt(Int(multi * sp(3) + 0.1)) 'Ver.3.5.3009
            For i = C_LIST_START To C_LIST_END
                shp_get(i, i_list1)
                If i_list1(0) = data1(0) And _
                   i_list1(1) = data1(1) And _
                   i_list1(2) = data1(2) And _
                   i_list1(3) = data1(3) Then
                    nMemb = i
                    Exit For
                End If
            Next i
        ElseIf nShape = 6 Or nShape = 10 Then
            data1(0) = CInt(Int(sp(0) + 0.1))
            data1(1) = CInt(Int(sp(1) + 0.1))
            ' Angle thickness is stored without scaling, so there is no ×10 here.
            data1(2) = CInt(Int(sp(2) + 0.1))
            For i = L_LIST_START To L_LIST_END
                shp_get(i, i_list1)
                If i_list1(0) = data1(0) And _
                   i_list1(1) = data1(1) And _
                   i_list1(2) = data1(2) Then
                    nMemb = i
                    Exit For
                End If
            Next i
        End If
        ' Shapes that keep their own dimensions use dats(0..3); all other shapes use dats(4..7).
        If nShape = 3 Or nShape = 12 Or nShape = 13 Or nShape = 14 Or nShape = 16 Then
            For i = 0 To 3
                dats(i) = sp(i)
            Next i
        Else
            For i = 0 To 3
                dats(4 + i) = sp(i)
            Next i
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub Nline(ByRef g As System.Drawing.Graphics, ByVal x1 As Single, _
            ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, _
            Optional ByVal nCol As Integer = 0, Optional ByVal nStyle As Integer = 0, _
            Optional ByVal nWidth As Integer = 1)
        Dim iColor As Integer
        Dim pPen As Pen
        ' QBColor accepts 0..15 and returns a Win32 BGR value, which is converted here to a Color.
        iColor = QBColor(nCol)
        pPen = New Pen(ColorTranslator.FromWin32(iColor))
        If nStyle = 1 Then
            pPen.DashStyle = Drawing2D.DashStyle.Dash
        ElseIf nStyle = 2 Then
            pPen.DashStyle = Drawing.Drawing2D.DashStyle.Dot
        End If
        pPen.Width = nWidth
        ' All drawing coordinates are multiplied by PicScale, which must be set before drawing.
        g.DrawLine(pPen, PicScale * x1, PicScale * y1, PicScale * x2, PicScale * y2)
        pPen.Dispose()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub Nbox(ByRef g As System.Drawing.Graphics, ByVal x1 As Single, _
            ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, _
            Optional ByVal nCol As Integer = 0)
        '----- Ver.3.7.3006 -----
        Dim w, h As Single
        '-----
        Dim iColor As Integer
        Dim pPen As Pen
        iColor = QBColor(nCol)
        pPen = New Pen(ColorTranslator.FromWin32(iColor))
        w = PicScale * Math.Abs(x2 - x1)
        h = PicScale * Math.Abs(y2 - y1)
        g.DrawRectangle(pPen, PicScale * x1, PicScale * y1, w, h)
        pPen.Dispose()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub NboxFill(ByRef g As System.Drawing.Graphics, ByVal x1 As Single, _
            ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, _
            Optional ByVal nCol As Integer = 15)
        '----- Ver.3.7.3006 -----
        Dim w, h As Single
        '-----
        Dim iColor As Integer
        Dim pBrush As SolidBrush
        iColor = QBColor(nCol)
        pBrush = New SolidBrush(ColorTranslator.FromWin32(iColor))
        w = PicScale * Math.Abs(x2 - x1)
        h = PicScale * Math.Abs(y2 - y1)
        g.FillRectangle(pBrush, PicScale * x1, PicScale * y1, w, h)
        pBrush.Dispose()
    End Sub
    '------------------------------------------------------------------------------
    Public Sub Ncircle(ByRef g As System.Drawing.Graphics, ByVal x0 As Single, _
            ByVal y0 As Single, ByVal r As Single, _
            Optional ByVal nCol As Integer = 0)
        Dim iColor As Integer
        Dim pPen As Pen
        iColor = QBColor(nCol)
        pPen = New Pen(ColorTranslator.FromWin32(iColor))
        '----- Ver.3.7.3006 -----
        Dim x1, y1, w, h As Single
        x1 = PicScale * (x0 - r)
        y1 = PicScale * (y0 - r)
        w = PicScale * 2 * r
        h = w
        g.DrawEllipse(pPen, x1, y1, w, h)
        '-----
        pPen.Dispose()
    End Sub
    '------------------------------------------------------------------------------
    Public Sub NcircleFill(ByRef g As System.Drawing.Graphics, ByVal x0 As Single, _
            ByVal y0 As Single, ByVal r As Single, _
            Optional ByVal nCol As Integer = 0)
        Dim iColor As Integer
        Dim pBrush As SolidBrush
        iColor = QBColor(nCol)
        pBrush = New SolidBrush(ColorTranslator.FromWin32(iColor))
        '----- Ver.3.7.3006 -----
        Dim x1, y1, w, h As Single
        x1 = PicScale * (x0 - r)
        y1 = PicScale * (y0 - r)
        w = PicScale * 2 * r
        h = w
        g.FillEllipse(pBrush, x1, y1, w, h)
        '-----
        pBrush.Dispose()
    End Sub
    '---------------------------------------------------------------------------
    Public Sub Narc(ByRef g As System.Drawing.Graphics, ByVal x0 As Single, _
            ByVal y0 As Single, ByVal r As Single, _
            ByVal angle1 As Single, ByVal angle2 As Single, _
            Optional ByVal nCol As Integer = 0)
        '   円弧
        '       発生点： x = Hr * Cos(Deg * pi / 180)
        '                y = Vr * Sin(Deg * pi / 180)
        '       角度は反時計廻りが正
        Dim iColor As Integer
        Dim pPen As Pen
        iColor = QBColor(nCol)
        pPen = New Pen(ColorTranslator.FromWin32(iColor))
        '----- Ver.3.7.3006 -----
        Dim w, h As Single
        w = PicScale * 2 * r
        h = PicScale * 2 * r
        ' DrawArc takes angle2 as the sweep from angle1, in degrees measured clockwise on screen.
        g.DrawArc(pPen, PicScale * (x0 - r), PicScale * (y0 - r), w, h, angle1, angle2)
        '-----
        pPen.Dispose()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub Nprint(ByRef g As System.Drawing.Graphics, ByVal x1 As Single, _
        ByVal y1 As Single, ByVal buf As String, Optional ByVal nCol As Integer = 0)
        Dim iColor As Integer
        Dim pBrush As SolidBrush
        Dim theFont As Font
        iColor = QBColor(nCol)
        pBrush = New SolidBrush(ColorTranslator.FromWin32(iColor))
        ' Nprint always uses 9-point MS UI Gothic; Nprint0 takes its font from the caller.
        theFont = New Font("MS UI Gothic", 9)
        g.DrawString(buf, theFont, pBrush, _
            PicScale * x1, PicScale * y1)
        pBrush.Dispose()
        theFont.Dispose()
    End Sub
    Public Sub Nprint0(ByRef g As System.Drawing.Graphics, ByVal theFont As Font, ByVal x1 As Single, _
        ByVal y1 As Single, ByVal buf As String, Optional ByVal nCol As Integer = 0)
        Dim iColor As Integer
        Dim pBrush As SolidBrush
        iColor = QBColor(nCol)
        pBrush = New SolidBrush(ColorTranslator.FromWin32(iColor))
        g.DrawString(buf, theFont, pBrush, _
            PicScale * x1, PicScale * y1)
        pBrush.Dispose()
    End Sub

    '-----------------------------------------------------------------------
    'Version 4.1.00
    '-----------------------------------------------------------------------
    ' 印刷用共通
    '-----------------------------------------------------------------------
    Public Sub pr_get_style(ByRef pr_fname As Integer, ByRef pr_fsize1 As Integer, _
            ByRef pr_fsize2 As Integer, ByRef left_margin As Integer, _
            ByRef right_margin As Integer, ByRef top_margin As Integer, _
            ByRef bottom_margin As Integer, ByRef centering As Integer, _
            ByRef section_style As Integer, ByRef section_space As Integer, _
            ByRef page_print As Integer, ByRef page_pos As Integer, _
            ByRef line_space As Integer, ByRef caption_style As Integer, _
            ByRef line_width As Integer)
        '   印刷スタイルを取得する
        Dim reg As RegistryKey
        Try
            ' A missing Printer key makes OpenSubKey return Nothing; the Catch then supplies the
            ' same defaults that GetValue would.
            reg = Registry.CurrentUser.OpenSubKey(KEY_PRINTER, True)
            pr_fname = reg.GetValue("FontName", 0)
            pr_fsize1 = reg.GetValue("FontSize1", 1)
            pr_fsize2 = reg.GetValue("FontSize2", 1)
            left_margin = reg.GetValue("LeftMargin", 15)
            right_margin = reg.GetValue("RightMargin", 15)
            top_margin = reg.GetValue("TopMargin", 15)
            bottom_margin = reg.GetValue("BottomMargin", 15)
            centering = reg.GetValue("Centering", 0)
            section_style = reg.GetValue("SectionStyle", 0)
            section_space = reg.GetValue("SectionSpace", 10)
            page_print = reg.GetValue("PagePrint", 1)
            page_pos = reg.GetValue("PagePos", 0)
            ' pr_page handles only positions 0..3, so anything higher falls back to 0.
            If page_pos > 3 Then page_pos = 0
            line_space = reg.GetValue("LineSpace", 1)
            caption_style = reg.GetValue("CaptionStyle", 1)
            line_width = reg.GetValue("LineWidth", 1)
            reg.Close()
        Catch
            pr_fname = 0
            pr_fsize1 = 1
            pr_fsize2 = 1
            left_margin = 15
            right_margin = 15
            top_margin = 15
            bottom_margin = 15
            centering = 0
            section_style = 0
            section_space = 10
            page_print = 1
            page_pos = 0
            line_space = 1
            caption_style = 1
            line_width = 1
        End Try
        ' These three are also kept globally for pr_page and the caption routines.
        pr_page_print = page_print
        pr_page_pos = page_pos
        pr_caption_style = caption_style
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_put_style(ByVal pr_fname As Integer, ByVal pr_fsize1 As Integer, _
            ByVal pr_fsize2 As Integer, ByVal left_margin As Integer, _
            ByVal right_margin As Integer, ByVal top_margin As Integer, _
            ByVal bottom_margin As Integer, ByVal centering As Integer, _
            ByVal section_style As Integer, ByVal section_space As Integer, _
            ByVal page_print As Integer, ByVal page_pos As Integer, _
            ByVal line_space As Integer, ByVal caption_style As Integer, _
            ByVal line_width As Integer)
        '   印刷スタイルを登録する
        Dim reg As RegistryKey
        ' CreateSubKey opens the key or creates it, so the first save works without an existing
        ' key.
        reg = Registry.CurrentUser.CreateSubKey(KEY_PRINTER)
        reg.SetValue("FontName", pr_fname)
        reg.SetValue("FontSize1", pr_fsize1)
        reg.SetValue("FontSize2", pr_fsize2)
        reg.SetValue("LineSpace", line_space)
        reg.SetValue("LeftMargin", left_margin)
        reg.SetValue("RightMargin", right_margin)
        reg.SetValue("TopMargin", top_margin)
        reg.SetValue("BottomMargin", bottom_margin)
        reg.SetValue("Centering", centering)
        reg.SetValue("SectionStyle", section_style)
        reg.SetValue("SectionSpace", section_space)
        reg.SetValue("PagePrint", page_print)
        reg.SetValue("PagePos", page_pos)
        reg.SetValue("CaptionStyle", caption_style)
        reg.SetValue("LineWidth", line_width)
        reg.Close()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_init(ByRef g As System.Drawing.Graphics, ByVal page_width As Single, ByVal page_height As Single)
        '   改頁および各種設定を行う
        ' Input:    pr_xw - 印刷幅(文字数)
        '           pr_yw - 印刷長(行数)
        '           pr_xn - 分割数
        '           pr_yn - 分割数
        '           caption - 標題
        '       pr_font_size1   - 標題文字の大きさ
        '       pr_font_size2   - 文章文字の大きさ
        '       pr_font_name    - フォント名
        '       pr_page_print   - ページ番号印刷区分
        '       pr_page_pos     - ページ番号位置
        '       origin_left     - 左の余白(in)
        '       origin_top      - 上の余白(in)
        '       line_width      - 罫線幅
        '       line_style      - 行間
        '       origin_height   - 印刷可能領域の高さ(in)
        '       origin_witdh    - 印刷可能領域の幅(in)
        '       line_h    - 行間隔(in)
        '       origin_x  - 左上の位置(in)
        '       origin_y  - 左上の位置(in)
        '       section_x - 2列目左上の位置(in)
        ' Output:   cur_x,cur_y - 現在の位置(inch)
        ' chrx - 一字の幅(inch)
        ' chry - 一行の幅(inch)
        '-----------------------------------------------------------------------
        _pdf = 0
        Dim margin2 As Single
        Dim xn, yn As Integer
        xn = 0
        yn = 0
        pr_xn = 0
        pr_yn = 0
        Dim pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, line_width As Integer
        Dim centering, section_style, section_space, line_style, page_print, page_pos, caption_style As Integer
        Dim margin As Single
        Dim theFont As Font
        pr_get_style(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, centering, _
            section_style, section_space, page_print, page_pos, line_style, caption_style, line_width)
        If pr_fname = 0 Then
            pr_font_name = PR_MINCHO
        Else
            pr_font_name = PR_GOTHIC
        End If
        ' Size settings are offsets, so setting 1 gives an 9-point title font and 7-point text.
        pr_font_size1 = pr_fsize1 + 8
        pr_font_size2 = pr_fsize2 + 6
        theFont = New Font(pr_font_name, pr_font_size1)
        '----- Ver5.02.21 -----
        chry = theFont.GetHeight(g)
        chrx = chry / 2
        If line_style = 0 Then
            line_h = chry
        ElseIf line_style = 1 Then
            line_h = 1.25 * chry
        Else
            line_h = 1.5 * chry
        End If
        '-----
        If line_width = 0 Then
            pr_line_width = 0.2
        ElseIf line_width = 1 Then
            pr_line_width = 0.5
        Else
            pr_line_width = 1.0
        End If
        origin_width = page_width
        origin_height = page_height
        ' The section gap in hundredths of an inch: 10 mm → 39.37.
        margin2 = MM_TO_INCH * section_space
        ' Centering fits one column, or two plus the gap, and centres the result. Example: width
        ' 800, 40 characters at chrx 8 = 320 per column; two columns need 640 + 39.37, so origin_x
        ' = (800 − 679.37)/2 = 60.3.
        If centering = 1 Then
            If origin_width < (pr_xw * chrx) Then
                err_200("印刷領域が確保できません。文字サイズ・左の余白等を小さくして下さい。", 0)
                Exit Sub
            ElseIf origin_width < 2 * pr_xw * chrx + margin2 Then
                xn = 1
                origin_x = (origin_width - pr_xw * chrx) / 2
            Else
                xn = 2
                origin_x = (origin_width - (2 * pr_xw * chrx + margin2)) / 2
            End If
        Else
            origin_x = MM_TO_INCH * left_margin
            If origin_width < pr_xw * chrx + origin_x Then
                err_200("印刷領域が確保できません。文字サイズまたは左余白を小さくして下さい。", 0)
            ElseIf origin_width < (2 * pr_xw * chrx) + margin2 + origin_x Then
                xn = 1
            Else
                xn = 2
            End If
        End If
        ' SectionStyle 0 forces one column even where two would fit.
        If section_style = 0 Then   '1列
            xn = 1
        ElseIf xn = 1 Then  '2列
        End If
        If xn = 2 Then  '2列
            ' The second column starts one column width plus the gap to the right.
            section_x = origin_x + pr_xw * chrx + margin2
        End If
        origin_y = MM_TO_INCH * top_margin
        cur_x = origin_x
        cur_y = origin_y
        margin = MM_TO_INCH * bottom_margin
        If origin_height < pr_yw * line_h + margin Then
            err_200("印刷領域が確保できません。文字サイズ・行間・上の余白等を小さくして下さい。", 0)
            Exit Sub
        Else
            '----- Ver.3.7.3007 -----
            yn = Int((origin_height - origin_y - margin - (4 * chry)) / (pr_yw * line_h))
            '-----
            If Int(origin_height) - yn * pr_yw * line_h < 2 Then
                yn = yn - 1
            End If
        End If
        pr_xn = xn
        pr_yn = yn
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_set_info(ByVal xn As Integer, ByVal yn As Integer)
        '   xn列目 yn行目の位置にカレントを移す
        '       cur_x - xカレント位置(inch)
        '       cur_y - yカレント位置(inch)
        If xn = 0 And yn = 0 Then
            ' (0, 0) resets only cur_y; cur_x keeps its last value.
            cur_y = origin_y
        Else
            If yn = 0 Then
                cur_y = origin_y
            Else
                ' Moves one block down from the current position, so blocks must be visited in
                ' order, one call per step.
                cur_y = cur_y + pr_yw * line_h
            End If
            If xn = 0 Then
                cur_x = origin_x
            Else
                cur_x = section_x
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_print1(ByRef g As System.Drawing.Graphics, ByVal fnt As Font, ByVal y As Single, ByVal x1 As Single, _
        ByVal buf As String)
        '-----------------------------------------------------------------------
        ' (x1,y) に１項目 buf を印刷する
        If _pdf = 0 Then
            ' y counts lines of line_h and x1 counts characters of chrx from the current origin.
            g.DrawString(buf, fnt, Brushes.Black, _
                cur_x + x1 * chrx, cur_y + y * line_h)
        Else
            ' For PDF the text goes into _rcpdf, whose size comes from pdf_init; only its corner
            ' moves here.
            _rcpdf.X = cur_x + x1 * chrx
            _rcpdf.Y = cur_y + y * line_h
            _c1pdf.DrawString(buf, fnt, Brushes.Black, _rcpdf)
        End If
    End Sub

    Public Sub pr_print2(ByRef g As System.Drawing.Graphics, ByVal fnt As Font, ByVal y As Single, ByVal x1 As Single, _
        ByVal buf1 As String, ByVal x2 As Single, ByVal buf2 As String)
        '   (x1, y), (x2, y) に２項目リスト buf1, buf2 を印刷する
        pr_print1(g, fnt, y, x1, buf1)
        pr_print1(g, fnt, y, x2, buf2)
    End Sub

    Public Sub pr_print3(ByRef g As System.Drawing.Graphics, ByVal fnt As Font, ByVal y As Single, ByVal x1 As Single, _
        ByVal buf1 As String, ByVal x2 As Single, ByVal buf2 As String, ByVal x3 As Single, ByVal buf3 As String)
        '   (x1,y), (x2,y), (x3,y) に３項目リスト buf1, buf2, buf3 を印刷する
        pr_print1(g, fnt, y, x1, buf1)
        pr_print1(g, fnt, y, x2, buf2)
        pr_print1(g, fnt, y, x3, buf3)
    End Sub

    Public Sub pr_print4(ByRef g As System.Drawing.Graphics, ByVal fnt As Font, ByVal y As Single, ByVal x1 As Single, _
        ByVal buf1 As String, ByVal x2 As Single, ByVal buf2 As String, ByVal x3 As Single, _
        ByVal buf3 As String, ByVal x4 As Single, ByVal buf4 As String)
        '   (x1,y), (x2,y), (x3,y), (x4,y) に４項目リスト buf1,,,buf4 を印刷する
        pr_print1(g, fnt, y, x1, buf1)
        pr_print1(g, fnt, y, x2, buf2)
        pr_print1(g, fnt, y, x3, buf3)
        pr_print1(g, fnt, y, x4, buf4)
    End Sub

    Public Sub pr_print5(ByRef g As System.Drawing.Graphics, ByVal fnt As Font, ByVal y As Single, ByVal x1 As Single, _
        ByVal buf1 As String, ByVal x2 As Single, ByVal buf2 As String, ByVal x3 As Single, _
        ByVal buf3 As String, ByVal x4 As Single, ByVal buf4 As String, ByVal x5 As Single, ByVal buf5 As String)
        '   (x1,y), .., (x5,y) に５項目リスト buf1,,,buf5 を印刷する
        pr_print1(g, fnt, y, x1, buf1)
        pr_print1(g, fnt, y, x2, buf2)
        pr_print1(g, fnt, y, x3, buf3)
        pr_print1(g, fnt, y, x4, buf4)
        pr_print1(g, fnt, y, x5, buf5)
    End Sub

    Public Sub pr_print0(ByRef g As System.Drawing.Graphics, ByVal fnt As Font, ByVal x As Single, ByVal y As Single, _
        ByVal buf As String)
        '-----------------------------------------------------------------------
        ' (x,y) に buf を印字する
        If _pdf = 0 Then
            ' pr_print0 takes coordinates scaled by pr_scale_x and pr_scale_y instead of character
            ' and line counts.
            g.DrawString(buf, fnt, Brushes.Black, _
                cur_x + pr_scale_x * x, cur_y + pr_scale_y * y)
        Else
            _rcpdf.X = cur_x + pr_scale_x * x
            _rcpdf.Y = cur_y + pr_scale_y * y
            _c1pdf.DrawString(buf, fnt, Brushes.Black, _rcpdf)
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_box(ByRef g As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, _
            ByVal x2 As Single, ByVal y2 As Single, Optional ByVal nWidth As Integer = 1)
        '   (x1,y1)-(x2,y2) の矩形
        Dim w, h As Single
        Dim pPen As Pen
        pPen = New Pen(Color.Black)
        w = pr_scale_x * Math.Abs(x2 - x1)
        h = pr_scale_y * Math.Abs(y2 - y1)
        ' nWidth is a multiple of the width chosen in pr_init or pdf_init.
        pPen.Width = nWidth * pr_line_width
        If _pdf = 0 Then
            g.DrawRectangle(pPen, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, w, h)
        Else
            _c1pdf.DrawRectangle(pPen, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, w, h)
        End If
        pPen.Dispose()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_line(ByRef g As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, _
            ByVal x2 As Single, ByVal y2 As Single, Optional ByVal nStyle As Integer = 0, _
            Optional ByVal nWidth As Integer = 1)
        '   (x1,y1)-(x2,y2) の直線
        '       nStyle 0 - 実線, 1 - ダッシュ, 2 - 点線
        Dim pPen As Pen
        pPen = New Pen(Color.Black)
        If nStyle = 1 Then
            pPen.DashStyle = Drawing2D.DashStyle.Dash
        ElseIf nStyle = 2 Then
            pPen.DashStyle = Drawing.Drawing2D.DashStyle.Dot
        End If
        pPen.Width = nWidth * pr_line_width
        If _pdf = 0 Then
            g.DrawLine(pPen, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, _
                cur_x + pr_scale_x * x2, cur_y + pr_scale_y * y2)
        Else
            _c1pdf.DrawLine(pPen, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, _
                cur_x + pr_scale_x * x2, cur_y + pr_scale_y * y2)
        End If
        pPen.Dispose()
    End Sub
    '---------------------------------------------------------------------------
    Public Sub pr_circle(ByRef g As System.Drawing.Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal r As Single, _
            Optional ByVal nWidth As Integer = 1)
        '   円
        Dim x1, y1, w, h As Single
        Dim pPen As Pen
        pPen = New Pen(Color.Black)
        x1 = pr_scale_x * (x0 - r)
        y1 = pr_scale_y * (y0 - r)
        w = pr_scale_x * 2 * r
        h = w
        pPen.Width = nWidth * pr_line_width
        If _pdf = 0 Then
            g.DrawEllipse(pPen, cur_x + x1, cur_y + y1, w, h)
        Else
            _c1pdf.DrawEllipse(pPen, cur_x + x1, cur_y + y1, w, h)
        End If
        pPen.Dispose()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_circle_fill(ByRef g As System.Drawing.Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal r As Single)
        '   円 塗りつぶし
        Dim x1, y1, w, h As Single
        Dim pBrush As SolidBrush
        pBrush = New SolidBrush(Color.Black)
        x1 = pr_scale_x * (x0 - r)
        y1 = pr_scale_y * (y0 - r)
        w = pr_scale_x * 2 * r
        h = w
        If _pdf = 0 Then
            g.FillEllipse(pBrush, cur_x + x1, cur_y + y1, w, h)
        Else
            _c1pdf.FillEllipse(pBrush, cur_x + x1, cur_y + y1, w, h)
        End If
        pBrush.Dispose()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_page(ByRef g As System.Drawing.Graphics, ByVal page_num As Integer)
        '   ページ数を印刷する
        Dim x1, y1 As Single
        Dim buf As String
        Dim n, margin_x, nlen As Integer
        Dim theFont As Font
        ' n is the page number's distance from the edge in mm for the printer; margin_x is the PDF
        ' offset in page units.
        n = 10
        margin_x = 20
        theFont = New Font(pr_font_name, 9)
        If pr_page_print = 0 Then Exit Sub
        ' pr_page_num is the number of the first page, and read_data resets it to 1. Example:
        ' pr_page_num 5 and page_num 2 print "(6)".
        buf = "(" & CStr(pr_page_num + page_num - 1) & ")"
        If _pdf = 0 Then
            nlen = Len(buf) + 1
            ' pr_page_pos: 0 top right, 1 bottom right, 2 top centre, 3 bottom centre.
            If pr_page_pos = 0 Or pr_page_pos = 2 Then  '上
                y1 = n * MM_TO_INCH
            Else
                y1 = origin_height - n * MM_TO_INCH - chry
            End If
            If pr_page_pos = 0 Or pr_page_pos = 1 Then
                x1 = origin_width - n * MM_TO_INCH - nlen * chrx
            Else
                x1 = origin_width / 2 - nlen * chrx / 2
            End If
            g.DrawString(buf, theFont, Brushes.Black, x1, y1)
        Else
            Dim rc As RectangleF
            ' For PDF the number is aligned inside a strip 10 units high, spanning the page width
            ' less 20 on each side.
            rc.X = margin_x
            rc.Width = origin_width - 2 * margin_x
            rc.Height = 10
            Dim fmt As StringFormat
            fmt = New StringFormat
            If pr_page_pos = 0 Or pr_page_pos = 2 Then  '上
                rc.Y = margin_x
            Else
                rc.Y = origin_height - margin_x - 10
            End If
            If pr_page_pos = 0 Or pr_page_pos = 1 Then
                fmt.Alignment = StringAlignment.Far
                fmt.LineAlignment = StringAlignment.Far
            Else
                fmt.Alignment = StringAlignment.Center
                fmt.LineAlignment = StringAlignment.Center
            End If
            _c1pdf.DrawString(buf, theFont, Brushes.Black, rc, fmt)
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_caption_print(ByVal g As System.Drawing.Graphics)
        '   標題を印刷する
        If Trim(pr_caption) = "" Then Exit Sub
        If pr_caption_style = 0 Then
            pr_print1(g, New Font(pr_font_name, pr_font_size1), 0, 0, Trim(pr_caption))
        Else
            pr_print1(g, New Font(PR_GOTHIC, pr_font_size1), 0, 0, Trim(pr_caption))
        End If
        ' The caption takes two title-line heights, moving everything after it down.
        cur_y = cur_y + 2 * chry
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pr_title_print(ByVal g As System.Drawing.Graphics, ByVal title As String, Optional y As Integer = 1)
        '   標題を印刷する
        If pr_caption_style = 0 Then
            pr_print1(g, New Font(pr_font_name, pr_font_size1), y, 2, title)
        Else
            pr_print1(g, New Font(PR_GOTHIC, pr_font_size1), y, 2, title)
        End If
    End Sub
    '-----------------------------------------------------------------------
    Public Sub pdf_init()
        '   改頁および各種設定を行う
        ' Input:    pr_xw - 印刷幅(文字数)
        '           pr_yw - 印刷長(行数)
        '           pr_xn - 分割数
        '           pr_yn - 分割数
        '           caption - 標題
        '       pr_font_size1   - 標題文字の大きさ
        '       pr_font_size2   - 文章文字の大きさ
        '       pr_font_name    - フォント名
        '       pr_page_print   - ページ番号印刷区分
        '       pr_page_pos     - ページ番号位置
        '       origin_left     - 左の余白(in)
        '       origin_top      - 上の余白(in)
        '       line_width      - 罫線幅
        '       line_style      - 行間
        '       origin_height   - 印刷可能領域の高さ(in)
        '       origin_witdh    - 印刷可能領域の幅(in)
        '       line_h    - 行間隔(in)
        '       origin_x  - 左上の位置(in)
        '       origin_y  - 左上の位置(in)
        '       section_x - 2列目左上の位置(in)
        ' Output:   cur_x,cur_y - 現在の位置(inch)
        ' chrx - 一字の幅(inch)
        ' chry - 一行の幅(inch)
        '-----------------------------------------------------------------------
        _pdf = 1
        Dim xn, yn As Integer
        xn = 0
        yn = 0
        pr_xn = 0
        pr_yn = 0
        Dim pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, line_width As Integer
        Dim centering, section_style, section_space, line_style, page_print, page_pos, caption_style As Integer
        Dim margin As Single
        Dim theFont As Font
        Dim rc As RectangleF
        pr_get_style(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, centering, _
            section_style, section_space, page_print, page_pos, line_style, caption_style, line_width)
        If pr_fname = 0 Then
            pr_font_name = PR_MINCHO
        Else
            pr_font_name = PR_GOTHIC
        End If
        pr_font_size1 = pr_fsize1 + 8
        pr_font_size2 = pr_fsize2 + 6
        theFont = New Font(pr_font_name, pr_font_size1)
        ' Without a Graphics object, the line height is estimated as 1.05 times the title font
        ' size.
        chry = 1.05 * pr_font_size1
        chrx = chry / 2
        If line_style = 0 Then
            line_h = chry
        ElseIf line_style = 1 Then
            line_h = 1.25 * chry
        Else
            line_h = 1.5 * chry
        End If
        If line_width = 0 Then
            ' PDF uses its own widths, thinner than pr_init's 0.2, 0.5 and 1.0.
            pr_line_width = 0.1
        ElseIf line_width = 1 Then
            pr_line_width = 0.3
        Else
            pr_line_width = 0.8
        End If
        ' The paper size is set before PageRectangle is read, so width and height are those of A4.
        _c1pdf.PaperKind = Drawing.Printing.PaperKind.A4
        rc = _c1pdf.PageRectangle
        origin_width = rc.Width
        origin_height = rc.Height
        ' The inset rectangle only sizes _rcpdf below; its position is not used.
        rc.Inflate(-50, -50)
        xn = 1
        ' Margins are scaled so that the default 15 mm maps to 50 units; 30 mm gives 100.
        origin_x = 50 * left_margin / 15
        origin_y = 50 * top_margin / 15
        ' PDF output always uses a single column.
        If centering = 1 Then
            If origin_width < (pr_xw * chrx) Then
                err_200("印刷領域が確保できません。文字サイズ・左の余白等を小さくして下さい。", 0)
                Exit Sub
            Else
                origin_x = (origin_width - pr_xw * chrx) / 2
            End If
        Else
            If origin_width < pr_xw * chrx + origin_x Then
                err_200("印刷領域が確保できません。文字サイズまたは左余白を小さくして下さい。", 0)
            End If
        End If
        cur_x = origin_x
        cur_y = origin_y
        margin = 50 * bottom_margin / 15
        ' The same block count as in pr_init, computed before the fit check.
        yn = Int((origin_height - origin_y - margin - (4 * chry)) / (pr_yw * line_h))
        If origin_height < pr_yw * line_h + margin Then
            err_200("印刷領域が確保できません。文字サイズ・行間・上の余白等を小さくして下さい。", 0)
            Exit Sub
        Else
            If Int(origin_height) - yn * pr_yw * line_h < 2 Then
                yn = yn - 1
            End If
        End If
        pr_xn = xn
        pr_yn = yn
        ' エリア
        _rcpdf.X = origin_x
        ' _rcpdf starts at the print origin with the inset page size; pr_print1 and pr_print0 move
        ' its corner for each string.
        _rcpdf.Y = origin_y
        _rcpdf.Width = rc.Width
        _rcpdf.Height = rc.Height
        ' Clears content left in the shared document from an earlier output.
        _c1pdf.Clear()
    End Sub
    '-----------------------------------------------------------------------
    Public Function get_kei_num(ByVal n As Integer) As Integer
        ' Maps list kinds onto fewer groups: 1 → 0, 2 and 3 → 1, 4 and 5 → 2, 6 → 3, 7 → 4, 8 → 5;
        ' anything else → 0.
        Select Case n
            Case 1              'H-細幅
                Return 0        'H-細幅
            Case 2, 3           'H-中幅   H-広幅
                Return 1        'H-広幅
            Case 4, 5           '昇  形    降 形
                Return 2        '昇  形
            Case 6              'H-特殊下
                Return 3        'H-特殊下
            Case 7              '[         COLD
                Return 4		'[
            Case 8      		'2[
                Return 5		'2[
            Case Else
                Return 0
        End Select
    End Function
    '----- Ver5.08.10 -----
    '-----------------------------------------------------------------------
    Public Function QueryZip(ByVal strFileName As String) As Boolean
        ' Path.GetExtension returns "" when there is no extension, so such paths are never treated
        ' as archives. ToUpper makes the test case-insensitive.
        If Path.GetExtension(strFileName).ToUpper = ".ZIP" Then
            Return True
        Else
            Return False
        End If
    End Function

#If STEEL Then
    '----- 鋼構造 (S) -----
    ''' <summary>
    ''' Header ids of the two later record layouts of a steel file (write_data's new_id 1 and 2;
    ''' read_data returns 2 and 3 for them). Set by get_file_name with data_id.
    ''' </summary>
    Public data_id_r2, data_id_r3 As Short
    ''' <summary>read_data's results for the two older record layouts, which the caller converts.</summary>
    Public Const DEF_READ_MODE1 As Integer = 1
    Public Const DEF_READ_MODE2 As Integer = 2
    ''' <summary>
    ''' The allowable bending stress formula of stl_fb: 1 the 2005 steel design standard's λb form,
    ''' 0 the earlier one. frmMatJis sets it; 新規作成 sets it back to 1.
    ''' </summary>
    Public new_fb As Integer = 1
    ''' <summary>The user's own SC7USR.TBL while a case list's shape list stands in for it.</summary>
    Private usr_tbl As String
    ''' <summary>mode of the data form (frm_caption: （新規）/（追加）); the update form sets 1.</summary>
    Public Enum KMODE
        u_mode = 0
    End Enum
    ''' <summary>Height of the printable area (in), as pr_init and pdf_init set it.</summary>
    Public ReadOnly Property output_height() As Single
        Get
            Return origin_height
        End Get
    End Property
    '-----------------------------------------------------------------------
    Public Function num_out_str(ByVal s As Single) As String
        '   数値の文字列化(整数部5桁-小数部1桁)
        Dim w As String = ""
        num_out_51(s, w)
        Return w
    End Function
    '-----------------------------------------------------------------------
    Public Function tcm_to_nm(ByVal s As Single) As Single
        '   t・cm を N・m に変換する: 1 t・cm = t_to_kn(1) kN × 0.01 m
        Return 10 * t_to_kn(s)
    End Function
    '-----------------------------------------------------------------------
    Public Function get_command_line_new(ByRef strPath As String) As Boolean
        '   起動パラメータのデータファイル (書庫の中のものは FilTmp に解凍する)
        Dim ret As Boolean = False
        Dim ii As Integer
        strPath = Trim(VB.Command)
        ii = strPath.Length
        If ii > 3 Then
            strPath = strPath.Substring(4, ii - 3 - 1)
            If Not QueryZip(Path.GetDirectoryName(strPath)) Then
                If File.Exists(strPath) Then
                    cur_path = strPath
                    cur_name = Path.GetFileNameWithoutExtension(cur_path)
                    cur_dir = Path.GetDirectoryName(cur_path)
                    ret = True
                End If
            Else
                Dim frmFile As New frmReadZip
                If frmFile.ExtractZipFile(strPath) Then
                    cur_path = frmFile.strZip
                    cur_name = Path.GetFileNameWithoutExtension(frmFile.strFile)
                    cur_dir = Path.GetDirectoryName(cur_path)
                    strPath = FilTmp
                    ret = True
                End If
                frmFile.Dispose()
            End If
        End If
        Return ret
    End Function
    '-----------------------------------------------------------------------
    Public Function get_command_line_xml(ByRef strPath As String) As Boolean
        '   起動パラメータが XML ファイルのとき True (読込みは呼び出し側)
        Dim ii As Integer
        strPath = Trim(VB.Command)
        ii = strPath.Length
        If ii > 3 Then
            strPath = strPath.Substring(4, ii - 3 - 1)
            If File.Exists(strPath) Then
                Return Path.GetExtension(strPath).ToUpper = ".XML"
            End If
        End If
        Return False
    End Function
    '-----------------------------------------------------------------------
    Public Function get_short_str(ByVal strBuf As String, ByVal MaxByte As Integer) As String
        '   半角1バイト・全角2バイトで数えて MaxByte を越える場合は ".." を付加して返す
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim strShort As String = ""
        Dim nCount As Integer = 0
        Dim i As Integer
        If sjis.GetByteCount(strBuf) <= MaxByte Then Return strBuf
        For i = 0 To strBuf.Length - 1
            nCount = nCount + sjis.GetByteCount(strBuf.Substring(i, 1))
            If nCount >= MaxByte - 2 Then Exit For
            strShort = strShort & strBuf.Substring(i, 1)
        Next
        Return strShort & ".."
    End Function
    '-----------------------------------------------------------------------
    Public Sub read_user_shape()
        '   ユーザー登録形鋼 (SC7USR.TBL) の件数と溝形・リップ溝形・山形鋼を読み込む
        ' Also ends the use of a case list's own shape list (read_data).
        If usr_tbl IsNot Nothing Then
            sc_usr = usr_tbl
            usr_tbl = Nothing
        End If
        get_shape_count()
    End Sub
    '-----------------------------------------------------------------------
    Private Sub get_shape_count()
        ' The table's header is four Shorts: the counts of user H, channel, lipped channel and
        ' angle shapes. Without a table all four are 0.
        Dim n As Short
        h_pat = 0 : w_pat = 0 : c_pat = 0 : l_pat = 0
        If sc_usr <> "" Then
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read)
            FileGet(1, n, 1) : h_pat = n
            FileGet(1, n) : w_pat = n
            FileGet(1, n) : c_pat = n
            FileGet(1, n) : l_pat = n
            FileClose(1)
        End If
        set_other_shape()
    End Sub
    '-----------------------------------------------------------------------
    Public Sub set_other_shape()
        '   ユーザー登録の溝形・リップ溝形・山形鋼を other_shape() に格納する
        ' Row k holds the ten packed values of a shp_get row (023 writes them as Shorts, ten to a
        ' shape, from POS_W_PAT, POS_C_PAT and POS_L_PAT) and in column 10 its shape number:
        ' W_LIST_END + i, C_LIST_END + i or L_LIST_END + i for the i-th shape of its kind.
        Dim pos() As Integer = {POS_W_PAT, POS_C_PAT, POS_L_PAT}
        Dim last() As Integer = {W_LIST_END, C_LIST_END, L_LIST_END}
        Dim cnt() As Integer = {w_pat, c_pat, l_pat}
        Dim i, j, k, m As Integer
        Dim v As Short
        ReDim other_shape(w_pat + c_pat + l_pat, 10)
        If w_pat + c_pat + l_pat = 0 Then Exit Sub
        FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read)
        m = 0
        For k = 0 To 2
            For i = 1 To cnt(k)
                m = m + 1
                For j = 0 To 9
                    FileGet(1, v, pos(k) + 20 * (i - 1) + 2 * j)
                    other_shape(m, j) = v
                Next j
                other_shape(m, 10) = last(k) + i
            Next i
        Next k
        FileClose(1)
    End Sub
    '-----------------------------------------------------------------------
    '   鋼構造設計規準 (日本建築学会) による許容応力度
    '   Stresses are in stl_f's units: t/cm2, where t is 10 kN in the SI units (unit_si 1 and
    '   unit_conv 1: F 235 N/mm2 is 2.35) and a ton-force otherwise (stl_def's first branch: 2.4).
    '-----------------------------------------------------------------------
    Public Sub set_young(ByRef e As Single)
        '   ヤング係数 E: 2.05×10^5 N/mm2 (= 1000 × steel_mat), 2100 t/cm2 in the older units
        If unit_si = 0 Or unit_conv = 0 Then
            e = 2100
        Else
            e = 1000 * steel_mat
        End If
    End Sub
    '-----------------------------------------------------------------------
    Private Function stl_fy(ByVal t As Single) As Single
        '   基準強度 F of the program's stl_mat; a plate over 40 mm takes stl_40
        If t > 40 Then Return stl_40(stl_mat)
        Return stl_f(stl_mat)
    End Function
    '-----------------------------------------------------------------------
    Private Function stl_fc(ByVal lam As Single, ByVal f As Single) As Single
        '   許容圧縮応力度 (長期): Λ = √(π²E / 0.6F), ν = 3/2 + 2/3·(λ/Λ)²
        '   λ ≤ Λ: fc = {1 − 0.4(λ/Λ)²}F/ν,  λ > Λ: fc = 0.277F / (λ/Λ)²
        Dim e, r As Single
        set_young(e)
        r = CSng(lam / Math.Sqrt(PI * PI * e / (0.6 * f)))
        If r <= 1 Then
            Return CSng((1 - 0.4 * r * r) * f / (1.5 + 2 / 3 * r * r))
        End If
        Return CSng(0.277 * f / (r * r))
    End Function
    '-----------------------------------------------------------------------
    Public Sub stl_fc1(ByVal ns As Integer, ByVal ai() As Single, ByVal t As Single, _
            ByVal lkx As Single, ByVal lky As Single, ByRef fc As Single, ByRef lam() As Single)
        '   単一圧縮材の許容圧縮応力度
        ' ai: A, Ix, Iy (cm); t: plate thickness (mm); lkx, lky: buckling lengths (cm) about x and
        ' y. lam returns λx = lkx/ix and λy = lky/iy; the larger gives fc.
        lam(0) = CSng(lkx / Math.Sqrt(ai(1) / ai(0)))
        lam(1) = CSng(lky / Math.Sqrt(ai(2) / ai(0)))
        fc = stl_fc(Math.Max(lam(0), lam(1)), stl_fy(t))
    End Sub
    '-----------------------------------------------------------------------
    Public Sub stl_fc2(ByVal ns As Integer, ByVal ai() As Single, ByVal lkx As Single, ByVal lky As Single, _
            ByVal t1 As Single, ByVal t2 As Single, ByRef fc As Single, ByRef lam() As Single)
        '   組立圧縮材の許容圧縮応力度
        ' Two members (ai of one: A, Ix, Iy and in ai(5) the centroid's distance from its back, cm)
        ' back to back t2 cm apart, joined every t1 cm. x crosses the material: λx = lkx/ix. About y
        ' the effective slenderness is λye = √(λy² + m/2·λ1²) with m = 2 and λ1 = t1 / iy of one
        ' member, or λy when λ1 ≤ 20. lam returns λx, λye and λ1.
        Dim d As Single = ai(5) + t2 / 2
        lam(0) = CSng(lkx / Math.Sqrt(ai(1) / ai(0)))
        lam(1) = CSng(lky / Math.Sqrt((ai(2) + ai(0) * d * d) / ai(0)))
        lam(2) = CSng(t1 / Math.Sqrt(ai(2) / ai(0)))
        If lam(2) > 20 Then
            lam(1) = CSng(Math.Sqrt(lam(1) * lam(1) + lam(2) * lam(2)))
        End If
        fc = stl_fc(Math.Max(lam(0), lam(1)), stl_f(stl_mat))
    End Sub
    '-----------------------------------------------------------------------
    Public Sub stl_fb(ByVal ns As Integer, ByVal sp() As Single, ByVal ai() As Single, ByVal lb As Single, _
            ByVal x As Single, ByRef c As Single, ByRef fb As Single, ByRef ratio As Single)
        '   許容曲げ応力度 (長期, 強軸まわり)
        ' ns: shape number as prn_stl; sp: H, B, tw, tf (mm; an angle's thickness is sp(2)); ai: A,
        ' Ix, Iy, Zx, Zy and, for H, i of the compression flange with a sixth of the web (cm); lb:
        ' length between lateral supports (cm); x: gap of a double member (cm); c: the factor
        ' 1.75 − 1.05r + 0.3r² (1 to 2.3) of r = ratio, the smaller over the larger end moment of
        ' the length, positive in single curvature. Box, pipe and plate, and lb 0, give ft.
        Dim f, ft, e, h, tf, af, i, fb1, fb2, ei, eiw, gj As Single
        Dim l, lbd, plb, elb, nu As Double
        f = stl_fy(If(ns = 6 Or ns = 10, sp(2), sp(3)))
        ft = f / 1.5
        fb = ft
        If ns >= 12 And ns <= 14 Or lb < EP Then Exit Sub
        set_young(e)
        If new_fb = 1 And (ns <= 3 Or ns = 15) Then
            ' 2005: λb = √(My/Me), My = F·Zx, Me = C√(π⁴·EIy·EIw/lb⁴ + π²·EIy·GJ/lb²) (stl_nejiri,
            ' N and mm; F in N/mm2 is F·205000/E). pλb = 0.6 + 0.3·M2/M1 with M2/M1 positive in
            ' double curvature, that is −ratio; eλb = 1/√0.6; ν = 3/2 + 2/3·(λb/eλb)².
            stl_nejiri(0, sp, ai, ei, eiw, gj)
            l = 10 * lb
            lbd = Math.Sqrt(f * 205000 / e * 1000 * ai(3) / (c * Math.Sqrt(PI ^ 4 * ei * eiw / l ^ 4 + PI ^ 2 * ei * gj / l ^ 2)))
            plb = 0.6 - 0.3 * ratio
            elb = 1 / Math.Sqrt(0.6)
            nu = 1.5 + 2 / 3 * (lbd / elb) ^ 2
            If lbd <= plb Then
                fb = CSng(f / nu)
            ElseIf lbd <= elb Then
                fb = CSng((1 - 0.4 * (lbd - plb) / (elb - plb)) * f / nu)
            Else
                fb = CSng(f / (2.17 * lbd * lbd))
            End If
            Exit Sub
        End If
        ' Earlier form: the larger of fb1 = {1 − 0.4(lb/i)² / (CΛ²)}ft and fb2 = 89000/(lb·h/Af)
        ' N/mm2 (900 t/cm2 in the older units), at most ft. Channels, angles and tees have only
        ' fb2; a double channel (x apart, webs inside) takes i of its two flanges and web sixths.
        h = 0.1 * sp(0)
        tf = 0.1 * If(ns = 6 Or ns = 10, sp(2), sp(3))
        af = 0.1 * sp(1) * tf
        fb1 = 0
        i = 0
        If ns <= 3 Or ns = 15 Then
            i = ai(5)
        ElseIf ns = 8 Or ns = 9 Then
            Dim b As Single = 0.1 * sp(1), tw As Single = 0.1 * sp(2), a As Single = h / 6 - tf, g As Single = x / 2
            i = CSng(Math.Sqrt((tf * ((g + b) ^ 3 - g ^ 3) + a * ((g + tw) ^ 3 - g ^ 3)) / 3 / (b * tf + a * tw)))
            af = 2 * af
        End If
        If i > 0 Then
            fb1 = CSng((1 - 0.4 * (lb / i) ^ 2 / (c * PI * PI * e / (0.6 * f))) * ft)
        End If
        fb2 = If(unit_si = 0 Or unit_conv = 0, 900.0F, 890.0F) * af / (lb * h)
        fb = Math.Min(Math.Max(fb1, fb2), ft)
    End Sub
    '-----------------------------------------------------------------------
    Public Sub stl_nejiri(ByVal n As Integer, ByVal sp() As Single, ByVal ai() As Single, _
            ByRef ei As Single, ByRef eiw As Single, ByRef gj As Single)
        '   H形断面の曲げ・そり・ねじり剛性 (N, mm): E = 205000, G = 79000 N/mm2
        ' ei = E·Iy (Iy = ai(2) cm4), eiw = E·Iw with Iw = Iy·(H − tf)²/4, gj = G·J with
        ' J = {2B·tf³ + (H − 2tf)·tw³}/3. sp: H, B, tw, tf (mm).
        ei = CSng(205000.0# * 10000.0# * ai(2))
        eiw = CSng(ei * (sp(0) - sp(3)) ^ 2 / 4)
        gj = CSng(79000.0# * (2 * sp(1) * sp(3) ^ 3 + (sp(0) - 2 * sp(3)) * sp(2) ^ 3) / 3)
    End Sub
#End If
End Module
