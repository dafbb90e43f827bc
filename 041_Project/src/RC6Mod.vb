' Holds the shared state and helper routines of the RC calculation programs. These cover start-up
' validation from registry settings, the product table and the user material table, and binary
' data files whose header is checked and whose records are copied to and from a temporary work
' file. They also cover allowable-stress, unit and number-formatting helpers, and screen, printer
' and PDF drawing on a character grid. Nearly everything passes through public module fields
' rather than parameters, so call order matters: get_user_info fills paths, unit flags, bar_si and
' _c1pdf, and get_file_name fixes FilWrk, FilTmp and the data ids that read_data, write_data,
' delete_data and get_title rely on. pr_init or pdf_init must set origin, chrx, chry, line_h and
' _pdf before any pr_ drawing routine runs. File channels 1 and 2 are shared by many routines, so
' none of them may run while another has a channel open.
Option Explicit On 
Imports System
Imports System.IO
Imports Microsoft.Win32
Imports System.Text
Imports C1.C1Pdf
Imports System.Drawing.Printing
''' <summary>
''' Being a Module, every Public member here is reachable without qualification, so callers
''' elsewhere read and set these fields directly instead of passing them as arguments.
''' </summary>
Module RC6Mod
    '    RC-Suite Plus Series 共通 Module -------------------------------------------------
    Public Const KEY_START As String = "Software\Structure\RCS7\Startup3"
    ''' <summary>
    ''' Registry path for print layout settings, written by pr_put_style and read back by
    ''' pr_get_style under the same value names.
    ''' </summary>
    Public Const KEY_PRINTER As String = "Software\Structure\RCS7\Printer"
#If CHART Then
    ''' <summary>
    ''' The CHART build keeps its recent-file list under its own key, so the two builds never
    ''' overwrite each other's File1..File15 entries.
    ''' </summary>
    Public Const KEY_FILES As String = "Software\Structure\ChartPrint\RecentFiles"
#Else
    Public Const KEY_FILES As String = "Software\Structure\RCS7\RecentFiles"
#End If
    ''' <summary>
    ''' Upper bound on the File1..FileN entries that put_recent_file keeps; once the list holds this
    ''' many other paths, the oldest entry at File1 is dropped to make room.
    ''' </summary>
    Public Const MAX_RECENT_FILES As Integer = 15
    ''' <summary>
    ''' Folder name that get_user_info appends to the program table folder to form xsl_path.
    ''' </summary>
    Public Const XSL_SAMPLE As String = "Sample\xsl"
    Public Const SAMPLE_XSL_NAME As String = "Sample_R"
    ''' <summary>
    ''' These are job_id values. get_file_name derives the work-file names ("R" plus job_id in two
    ''' digits) and the header ids 1700, 1800 and 1900 plus job_id from them, and get_ext_name
    ''' derives the dialog pattern; JOB_BEAM (2) therefore gives data_id 1702 and the pattern
    ''' "*.R02".
    ''' </summary>
    Public Const JOB_SLAB As Integer = 1    ' スラブ
    Public Const JOB_BEAM As Integer = 2    ' 梁[4]
    Public Const JOB_COL As Integer = 3     ' 柱[3]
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
    Public Const JOB_BEAM_R As Integer = 17  '梁保有水平耐力[2]
    Public Const JOB_PANEL As Integer = 18   'パネル[3]
    Public Const JOB_BEAM_F As Integer = 19  '梁[5]
    Public Const JOB_BEAM_GEN As Integer = 20 '梁汎用断面[3]
    Public Const JOB_COL_GEN As Integer = 21 '柱汎用断面[3]
    Public Const JOB_SWALL_GEN As Integer = 22 '耐震壁汎用断面[3]
    Public Const JOB_B_WALL As Integer = 23 '地下外壁[1]
    Public Const JOB_C_WALL As Integer = 24  '更新壁[4]

    ' ＲＣ配筋リスト[RC-N]
    Public Const JOB_BEAM_S As Integer = 1  '２－６　厚鉄板補強筋コンクリート梁
    Public Const JOB_COL_S As Integer = 2   '２－８　厚鉄板補強筋コンクリート柱
    Public Const JOB_BEAM_T As Integer = 3  '２－２　ホールダウン筋コンクリート梁
    Public Const JOB_DOH As Integer = 4     '３－３　　　土台付き補強筋コンクリート柱
    Public Const JOB_BEAM_N As Integer = 5  '１－６　通し補強筋コンクリート梁
    Public Const JOB_BEAM_G As Integer = 6  '１－８　スタッド補強筋コンクリート梁
    Public Const JOB_COL_N As Integer = 7   '１－７　袖壁型補強筋コンクリート柱
    Public Const JOB_BASE_S As Integer = 8  '１－１０断面計算　ベースコンクリート
    Public Const JOB_DECK As Integer = 9    ' デッキプレートスラブ
    Public Const JOB_HOGO As Integer = 10   ' 保護層に関わる照査
    Public Const JOB_SIG As Integer = 11    ' 応力度表示
    Public Const JOB_SETSU As Integer = 12  ' 接線剛性表示
    Public Const JOB_BASE_N As Integer = 13  ' ベース筋
    Public Const JOB_PANEL_S As Integer = 14 ' ２－１０　パネル
    Public Const JOB_BASE_U As Integer = 15  ' 突起梁付ベース筋
    Public Const JOB_BRACE As Integer = 16    ' ブレース付筋コンクリ梁 (Ver6.1.1)
    '   & 旧荷重タイプ用のタイトル
    Public Const JOB_BEAM_N_GEN As Integer = 17 ' 梁汎用断面の計算　1-7
    Public Const JOB_COL_N_GEN As Integer = 18 ' 柱汎用断面の計算　1-7
    Public Const JOB_PANEL_S_GEN As Integer = 19 ' パネル汎用断面の計算　2-11

    ' ＲＣ−ＳＲ [RC-SR]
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

    ''' <summary>
    ''' Generic header id. write_data stores it instead of the job id whenever its flag is non-zero,
    ''' and read_data accepts it alongside data_id (offset by 1000 * RC_S in the CHART build) and
    ''' returns version 1 for it.
    ''' </summary>
    Public Const VERSION_ID As Short = 1610
    ''' <summary>
    ''' Dialog pattern prefix; get_ext_name appends job_id in two digits.
    ''' </summary>
    Private Const EXT_NAME As String = "*.R"
    ''' <summary>
    ''' Terminator written after every text field in the binary files; readers cut the text at its
    ''' first occurrence, so a stored name or title cannot itself contain a backslash.
    ''' </summary>
    Private Const NAME_END As String = "\"
    ''' <summary>
    ''' Family switch. get_user_info resets it to 0, get_title takes its per-record temp-file path
    ''' only when it is 0 with job 17, and in the CHART build read_data hands off to read_data_steel
    ''' when it is 1.
    ''' </summary>
    Public RC_S As Integer

    ''' <summary>
    ''' Master table looked up in the program folder; start-up fails with code -3 if it is absent,
    ''' and it is copied to become the user table when no user table exists yet.
    ''' </summary>
    Private Const FILE_TBL As String = "RC7W.TBL"
    ''' <summary>
    ''' Older location of the user table in the program folder; an existing copy there is copied
    ''' once into the user folder, and from then on only rc_usr is read and written.
    ''' </summary>
    Private Const FILE_USR As String = "RC7USR.TBL"
    ''' <summary>
    ''' Subfolder created under the user's Documents folder when the registry gives no UserFolder
    ''' value.
    ''' </summary>
    Private Const FILE_USR_FOLDER As String = "RC-S-Chart"
    ''' <summary>
    ''' get_user_info clears help_file to an empty string when this file is absent, so callers can
    ''' test help_file for "".
    ''' </summary>
    Private Const FILE_HELP As String = "RCS7.CHM"  'ヘルプファイル
    ''' <summary>
    ''' Product table whose first two Integers, the model and the file type, get_user_info checks
    ''' before start-up may continue.
    ''' </summary>
    Private Const FILE_PRODUCT As String = "PRODUCT.TBL"
    Private Const TBL_HEAD As Integer = 5757
    Private Const USR_HEAD_BAR As Integer = 5770
    ''' <summary>
    ''' These are one-based byte positions for Binary-mode FileGet and FilePut. The material block
    ''' at 5818 is an Integer flag, six Integer bar values and four Single concrete values, 4 + 24 +
    ''' 16 = 44 bytes, so it ends exactly where the high-strength bar block begins at 5862.
    ''' </summary>
    Private Const USR_HEAD_MAT As Integer = 5818
    Private Const USR_HEAD_HIBAR As Integer = 5862

    ''' <summary>
    ''' Full paths of the master table and the user table, set by get_user_info; rc_usr is the file
    ''' that put_user_mat and put_hi_bar rewrite.
    ''' </summary>
    Public rc_tbl As String
    Public rc_usr As String
    ''' <summary>
    ''' Work file holding the confirmed records back to back, counter records of datsize bytes each.
    ''' read_data fills it with everything after the data-file header, and write_data copies it back
    ''' behind a fresh header; get_file_name must have named it first.
    ''' </summary>
    Public FilWrk As String
    ''' <summary>
    ''' Scratch file sharing FilWrk's stem; delete_data shifts records through it, and
    ''' get_command_line reads an extracted archive entry from it.
    ''' </summary>
    Public FilTmp As String
    ''' <summary>
    ''' Taken from the Short at the start of a data file and written back as a Short, so it must
    ''' stay within the Short range.
    ''' </summary>
    Public counter As Integer   ' 確定数
    ''' <summary>
    ''' frm_caption reads this to choose between the new/add and update captions.
    ''' </summary>
    Public mode As Integer      ' 0:新規計算 1:既存項目更新
    Public current As Integer   ' 更新するデータ番号
    Public r_mode As Integer    ' 0:通常の処理 1:印刷処理
    Public job_id As Integer
    ''' <summary>
    ''' Cleared by both read_data and write_data.
    ''' </summary>
    Public t_count As Integer
    '   Ver.5.1.2 中のデータか否かのフラグ
    Public job_name As String
    ''' <summary>
    ''' Window position from the registry; get_user_info resets both to 50 when either is zero or
    ''' negative, and put_win_pos writes them back.
    ''' </summary>
    Public cur_left As Integer
    Public cur_top As Integer
    Public frm_act As Integer   ' 0:不活性 1:活性
    Public job_flg As Integer
    ''' <summary>
    ''' File name without extension and full path of the open data file, set by the command-line
    ''' routines; for an archive source cur_path comes from the extractor's strZip.
    ''' </summary>
    Public cur_name As String
    Public cur_path As String
    Public onoff() As Integer   '印刷のオン(1)オフ(0)　(0到10)
    '   load0   読み込み対象番号(0:荷重リスト 1:検討列)
    Public load0 As Integer
    '       現行機能のデータ番号(1)
    '   load1   読み込み対象番号(0:部材リスト 1:「梁」)
    '   (旧)荷重データの部材指定用
    Public load1 As Integer
    Public ver_old As Integer 'Beam.verの内部起動時の値　前のバージョン
    Public user_name1 As String
    Public user_name2 As String
    '   部材追加計算である時に呼び出し元へ知らせる　ver. JV-5
    '       旧荷重タイプ　計算書印刷用
    Public datsize As Integer
    Public datsize_old As Integer
    '   印刷関連
    Public FilPrn As String
    '   XSLファイル用
    Public xsl_path As String
    '   データID
    Public data_id As Short
    ''' <summary>
    ''' First page number printed: pr_page prints pr_page_num + page_num - 1, and read_data resets
    ''' it to 1.
    ''' </summary>
    Public pr_page_num As Integer = 1
    Public pr_page_print As Integer = 1
    Public pr_page_pos As Integer
    ''' <summary>
    ''' Factors by which pr_print0, pr_box, pr_line and pr_circle multiply drawing coordinates
    ''' before adding cur_x and cur_y.
    ''' </summary>
    Public pr_scale_x As Single = 1
    Public pr_scale_y As Single = 1
    ''' <summary>
    ''' Width in characters and height in lines of one print block; pr_init and pdf_init divide the
    ''' page by them, so they must be set before either is called.
    ''' </summary>
    Public pr_xw As Integer
    Public pr_yw As Integer
    ''' <summary>
    ''' Character cell size set by pr_init or pdf_init; both make chrx half of chry.
    ''' </summary>
    Public chrx As Single
    Public chry As Single
    Public pr_caption As String
    Public pr_font_size1 As Integer
    Public pr_font_size2 As Integer
    Public pr_font_name As String
    Public origin_left As Single
    Public origin_top As Single
    ''' <summary>
    ''' Page size and top-left corner of the first print block, set by pr_init or pdf_init; cur_x
    ''' and cur_y start there and are moved by pr_set_info and pr_caption_print.
    ''' </summary>
    Public origin_height As Single
    Public origin_width As Single
    ''' <summary>
    ''' Line pitch: chry times 1, 1.25 or 1.5, depending on the line-spacing setting.
    ''' </summary>
    Public line_h As Single
    Public origin_x As Single
    Public origin_y As Single
    ''' <summary>
    ''' Left edge of the second column, used by pr_set_info when xn is non-zero; pr_init sets it
    ''' only when two columns fit.
    ''' </summary>
    Public section_x As Single
    Public cur_x As Single
    Public cur_y As Single
    ''' <summary>
    ''' Layout results: blocks across (1 or 2) and block rows down each page. Both stay 0 when
    ''' pr_init or pdf_init returns early.
    ''' </summary>
    Public pr_xn As Integer
    Public pr_yn As Integer
    ''' <summary>
    ''' 0 prints captions and titles in the chosen print font; any other value uses the gothic font.
    ''' </summary>
    Public pr_caption_style As Integer
    ''' <summary>
    ''' Base pen width; the drawing routines multiply it by their nWidth argument.
    ''' </summary>
    Public pr_line_width As Single
    Public pr_page_count As Integer
    Public pr_data_count As Integer
    Public max_page As Integer
    Public pr_some_data As Integer
    '
    Public Const PI As Single = 3.1415927!
    ''' <summary>
    ''' Converts millimetres to hundredths of an inch (100 / 25.4 ≈ 3.937), so the default 15 mm
    ''' margin becomes about 59.1 units.
    ''' </summary>
    Public Const MM_TO_INCH As Single = 3.937!
    ''' <summary>
    ''' Tolerance: the num_out_ routines print nothing for values smaller than this in magnitude,
    ''' and con_name adds it to the unit-weight threshold.
    ''' </summary>
    Public Const EP As Single = 0.001!
    Public Const PR_MINCHO As String = "ＭＳ 明朝"
    Public Const PR_GOTHIC As String = "ＭＳ ゴシック"
    ''' <summary>
    ''' 0 uses the built-in strength formulas and tables, and 1 uses the values in user_bar and
    ''' user_con; read_data sets it from the units digit of the header flag byte.
    ''' </summary>
    Public user_mat As Integer
    Public user_mat_def As Integer   ' compatible
    ''' <summary>
    ''' Only indices 0 to 5 of user_bar and 0 to 3 of user_con are read or written; con_fs takes
    ''' user_con(0) and (1), and con_fa takes user_con(2) and (3).
    ''' </summary>
    Public user_bar(6) As Integer
    Public user_con(4) As Single
    '   MainForm default size
    Public MainFormWidth As Integer
    Public MainFormHeight As Integer
    '   文字の長さ
    Public Const TITLE_LEN_OLD As Integer = 21
    Public Const TITLE_LEN As Integer = 51
    ''' <summary>
    ''' Default field width for name_fil: four characters of text plus the terminator position.
    ''' </summary>
    Public Const NAME_LEN As Integer = 5
    Public Const SEPARATOR As String = ":"
    Private Const KEY_LEN As Integer = 3
    ''' <summary>
    ''' Both are set to 1 at start-up; read_data overwrites unit_si from the tens digit of the
    ''' header flag byte but never touches unit_conv.
    ''' </summary>
    Public unit_si As Integer
    Public unit_conv As Integer
    ''' <summary>
    ''' Standard gravity, used to divide or multiply values when unit_conv is 0; CONV_SI10 is the
    ''' rounded factor used when unit_conv is not 0.
    ''' </summary>
    Public Const CONV_SI As Single = 9.80665!
    Public Const CONV_SI10 As Single = 10!
    ''' <summary>
    ''' read_data sets hi_bar to 1 when the header flag byte is 100 or more; hi_bar_def is the flag
    ''' read from the user table at 5862.
    ''' </summary>
    Public hi_bar As Integer        '0: 高い強度の鉄筋は未使用、1:使用
    Public hi_bar_def As Integer    '0: 高い強度の鉄筋定義なし、>0: 鉄筋数
    ''' <summary>
    ''' Data files store all eight values, while the user table stores only indices 0 to 5.
    ''' </summary>
    Public hi_bar_data(7) As Single
    Public hi_bar_name As String
    '   鉄筋リスト
    Public Const MAX_BAR_LIST As Integer = 10
    ''' <summary>
    ''' Matches the eight-position field bar_name_fil uses for hi_bar_name.
    ''' </summary>
    Public Const BAR_NAME_LEN As Integer = 8
    ''' <summary>
    ''' get_user_info fills the eleven entries and multiplies each by 10, so 295 becomes 2950;
    ''' set_bar_ft1 copies these scaled values into its table.
    ''' </summary>
    Public bar_si(10) As Integer
    '   体験版
    Public bTrial As Boolean
    Public cur_dir As String
    '   選択した図形
    Public PicScale As Single
    '   スタイル版以前の互換用
    Public Const MNU_NAME_OLD As String = "旧版の形式で保存(&L)..."
    Public help_file As String  ' ヘルプファイル　名称
    '   pdf関連　
    Public _c1pdf As C1PdfDocument
    Public _rcpdf As RectangleF
    Public _pdf As Integer
    Public PdfFileName As String
    Public Const NO_COMMENT As String = "-"
    '   副タイトルのデータID 
    Public data_id_r2 As Short
    '   タイトル長　
    Public Const COMMENT_LEN As Integer = 21

    Public bTaskBar As Boolean  '起動時に表示するしないフラグ
    '<--Ver.6.4.8　追加
    '   副タイトルのデータID 
    Public data_id_r3 As Short
    '-->
    Public Const VAL_BAR_MAT As String = "BarMat1"
    '<--Ver.7.0　追加
    Public Const VAL_PRN_CURVE As String = "MomentCurve"
    ''' <summary>
    ''' Read at start-up and written back by put_win_pos only when its flag2 argument is positive.
    ''' </summary>
    Public prn_moment_curve As Integer
    '<--
    Public btn_stat(6) As Integer
#If NO_CON_USE Then
    ' a program whose module keeps no concrete strength of its own
    Private con_use As Single, con_mat As Integer
#End If
    ''' <summary>
    ''' Fills fa(0) and fa(1); with built-in material the second is always 1.5 times the first. Flag
    ''' 0 uses con_use / 10 capped at 13.5 + 0.04 * con_use, and flag 1 uses con_use / 15 capped at
    ''' 9 + 0.0267 * con_use. For con_use 240 with flag 0, 24 exceeds 23.1, so fa(0) = 23.1 and
    ''' fa(1) = 34.65; for 210, 21 is below 21.9 and stays. User material takes user_con(2) and (3),
    ''' times 10 when unit_si is not 0. fa needs at least two elements.
    ''' </summary>
    Public Sub con_fa(ByRef fa() As Single, Optional ByVal flag As Integer = 0)
        '   flag:0 : 設計基準強度　 1:構造体強度
        If user_mat = 0 Then
            If flag = 0 Then
                fa(0) = CType(con_use / 10.0#, Single)
                If fa(0) > 13.5 + 0.04 * con_use Then
                    fa(0) = CType(13.5 + 0.04 * con_use, Single)
                End If
            Else
                fa(0) = CType(con_use / 15.0#, Single)
                If fa(0) > 9.0 + 0.0267 * con_use Then
                    fa(0) = CType(9.0 + 0.0267 * con_use, Single)
                End If
            End If
            fa(1) = 1.5! * fa(0)
        Else
            If unit_si = 0 Then
                fa(0) = user_con(2)
                fa(1) = user_con(3)
            Else
                fa(0) = 10.0! * user_con(2)
                fa(1) = 10.0! * user_con(3)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills fs(0) and fs(1) in the same way as con_fa. Built-in values are con_use / 30 capped at
    ''' 4.9 + con_use / 100, reduced by 10 % when con_mat is 1, with fs(1) = 1.5 * fs(0). For
    ''' con_use 240, 8 exceeds 7.3, so fs(0) = 7.3 (6.57 with con_mat 1); for 210 both terms are
    ''' 7.0. User material copies user_con(0) and (1), times 10 when unit_si is not 0.
    ''' </summary>
    Public Sub con_fs(ByRef fs() As Single)
        If user_mat = 0 Then
            fs(0) = CType(con_use / 30.0#, Single)
            If fs(0) > 4.9 + con_use / 100.0# Then
                fs(0) = CType(4.9 + con_use / 100.0#, Single)
            End If
            If con_mat = 1 Then
                fs(0) = CType(fs(0) * 0.9, Single)
            End If
            fs(1) = 1.5! * fs(0)
        Else
            If unit_si = 0 Then
                fs(0) = user_con(0)
                fs(1) = user_con(1)
            Else
                fs(0) = 10.0! * user_con(0)
                fs(1) = 10.0! * user_con(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns "Fc" or "Lc" followed by fc with no decimals or leading zeros; "Fc" is chosen only
    ''' when gamma exceeds the threshold (2.1, or 21 when unit_si is not 0) by more than EP. With
    ''' unit_si 1, fc 240 and gamma 23 give "Fc240", while gamma 18 gives "Lc240". An fc of 0
    ''' formats to nothing, leaving only the prefix. get_concrete_data parses this form back.
    ''' </summary>
    Public Function con_name(ByVal fc As Single, ByVal gamma As Single) As String
        '   コンクリート名称
        Dim ss As String
        Dim gamma23 As Single
        If unit_si = 0 Then
            gamma23 = 2.1!
        Else
            gamma23 = 21.0!
        End If
        If gamma > gamma23 + EP Then
            ss = "Fc" + Format(fc, "####")
        Else
            ss = "Lc" + Format(fc, "####")
        End If
        Return ss
    End Function
    ''' <summary>
    ''' Below fc 360.1 this returns 210 * ((gamma - 0.1) / 2.3)^1.5 * sqrt(fc / 200); otherwise it
    ''' returns 335 * ((gamma - 0.1) / 2.4)^2 * (fc / 600)^0.333. Each factor is 1 at its reference
    ''' point, so gamma 2.4 with fc 200 gives 210, and gamma 2.5 with fc 600 gives 335.
    ''' </summary>
    Public Function con_e(ByVal fc As Single, ByVal gamma As Single) As Single
        If fc < 360.1 Then
            Return CType(210.0# * (((gamma - 0.1) / 2.3) ^ 1.5) * Math.Sqrt(fc / 200.0#), Single)
        End If
        Return CType(335.0# * (((gamma - 0.1) / 2.4) ^ 2) * ((fc / 600.0#) ^ 0.333), Single)
    End Function
    ''' <summary>
    ''' Shows the fixed message for errno, as a critical box titled エラー when nOpt is 0 and as an
    ''' exclamation box titled 警告 otherwise. Codes without a case show a box of blanks rather than
    ''' failing.
    ''' </summary>
    Public Sub err_100(ByVal errno As Integer, Optional ByVal nOpt As Integer = 0)
        Dim ss As String
        Select Case errno
            Case 1
                ss = " データが不正です "
            Case 2
                ss = " ファイルのオープンに失敗しました "
            Case 3
                ss = " パスの指定が違います "
            Case 4
                ss = " ファイルがありません "
            Case 5
                ss = " ドライブの準備が出来ていません "
            Case 6
                ss = " ファィル名が不正です "
            Case 7
                ss = " 辺長比が適用外です "
            Case 9
                ss = " RC7W.TBLがありません "
            Case 12
                ss = " 確定データがありません "
            Case 13
                ss = " 出力文字列の右桁が印字範囲外です "
            Case 14
                ss = " 出力文字列の下行が印字範囲外です "
            Case 15
                ss = " ディスクの空き容量が不足です "
            Case 16
                ss = " つり合い鉄筋比を超えています "
            Case 29
                ss = " 設計曲げが負（上引張り）になります "
            Case 30
                ss = " e/lの値が1/2を超えています "
            Case 31
                ss = " 「計算」を実行して下さい "
            Case 35
                ss = " 「計算結果」画面から実行して下さい "
            Case 36
                ss = " 「名前をつけて保存」を実行して下さい "
            Case 37
                ss = " データファイルの書式に誤りがあります "
            Case 38
                ss = " Ver.6より以前のデータを読込むことはできません "
            Case 50
                ss = " 使用可能なプリンタがインストールされていません "
            Case 60
                ss = " 入力データに誤りがあるため描画できません "
            Case 70
                ss = " 高強度せん断補強筋が使用可能になっていません "
            Case 80
                ss = " 読込み可能なデータがありません "
            Case 81
                ss = " XML文書の読み込み中にエラーが発生しました "
            Case 82
                ss = " ファイルの読み込み中にエラーが発生しました "
            Case 83
                ss = " ファイルの書き込み中にエラーが発生しました "
            Case 98
                ss = " ここでマウスのホイール機能を使うことはできません "
            Case 99
                ss = " 体験版ではこの機能は使用できません "
            Case Else
                ss = "                          "
        End Select
        If nOpt = 0 Then
            MsgBox(ss, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "エラー")
        Else
            MsgBox(ss, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "警告")
        End If
    End Sub
    ''' <summary>
    ''' Same two box styles as err_100, but with caller-supplied text.
    ''' </summary>
    Public Sub err_200(ByVal message As String, Optional ByVal nOpt As Integer = 0)
        If nOpt = 0 Then
            MsgBox(message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "エラー")
        Else
            MsgBox(message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "警告")
        End If
    End Sub
    ''' <summary>
    ''' Wraps one field name in brackets with the "value is wrong" text, always as a critical box.
    ''' </summary>
    Public Sub err_300(ByVal message As String)
        MsgBox(" [ " + message + " ] の値が誤っています ", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "エラー")
    End Sub
    ''' <summary>
    ''' Same as err_300, for a pair of field names.
    ''' </summary>
    Public Sub err_400(ByVal mes1 As String, ByVal mes2 As String)
        MsgBox(" [ " + mes1 + " ] または [ " + mes2 + " ] の値が誤っています ", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "エラー")
    End Sub
    ''' <summary>
    ''' Asks the numbered question and returns 1 for Yes and 0 otherwise; an unlisted msgno leaves
    ''' ss unset and shows a blank question. Code 9 is three-way: OkCancel (1) Or AbortRetryIgnore
    ''' (2) gives button value 3, the Yes/No/Cancel set, with No as the default button. Yes then
    ''' returns 1, No returns 0 and Cancel returns -1.
    ''' </summary>
    Public Function inf_100(ByVal msgno As Integer) As Integer
        Dim result As Integer
        Dim ss As String
        Select Case msgno
            Case 1
                ss = " 同名のファイルがあります 上書きしてよろしいですか？"
            Case 2
                ss = " 直前の確定データを抹消します よろしいですか？"
            Case 3
                ss = " 全ての確定データを抹消します よろしいですか？"
            Case 6
                ss = " 表示中のデータを抹消します よろしいですか？"
            Case 9
                ss = " データの保存を行わずに終了してもよろしいですか？"
            Case 10
                ss = " 現在の確定データが失われます よろしいですか？"
            Case 11
                ss = " この荷重形を削除してもよろしいですか？"
        End Select
        If msgno <> 9 Then
            result = MsgBox(ss, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "確認")
            If result = MsgBoxResult.Yes Then
                inf_100 = 1
            Else
                inf_100 = 0
            End If
        Else
            result = MsgBox(ss, MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2 _
                Or MsgBoxStyle.AbortRetryIgnore, "確認")
            If result = MsgBoxResult.Yes Then
                Return 1
            ElseIf result = MsgBoxResult.No Then
                Return 0
            Else
                Return -1
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns 1 only for Yes; every other answer gives 0.
    ''' </summary>
    Public Function inf_200(ByVal message As String) As Integer
        Dim result As Integer
        result = MsgBox(message, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "確認")
        If result = MsgBoxResult.Yes Then
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Acts as the start-up gate. It returns False after a fatal message coded -1 to -9 whenever
    ''' the launch switch, registry key, master table, product table or start-up codes are wrong. On
    ''' success it has set the folder and file paths, window position, trial flag, user material
    ''' data, unit flags and bar_si, and has created _c1pdf. A failure while reading the user table
    ''' only shows message 82 and does not stop start-up.
    ''' </summary>
    Public Function get_user_info() As Boolean
        Dim ss As String
        Dim str1 As String
        Dim key32 As Integer    'ユーザーキー
        Dim keydw As Integer
        Dim i As Integer
        Dim regkey As RegistryKey
        Dim ix As Integer
        Dim curdate As DateTime
        Dim startdate As DateTime
        Dim day_cnt As Integer
        Dim key6 As Integer
        Dim ver6 As Integer
        Dim str_tbl As String
        Dim str_usr As String
        Dim str_product As String
        Dim ftype As Integer
        '<-Ver.2.3.4
        Dim int_mode As String
        Dim int_modenew As String
        Dim trial_mode As String
        '<--

        RC_S = 0

        '<--Ver.2.3.4　体験版の識別
        int_mode = "-mr"
        trial_mode = "-mt"
        int_modenew = Strings.Trim(Command)
        int_modenew = Mid(Strings.Trim(int_modenew), 1, 3)
        If int_modenew <> int_mode And int_modenew <> trial_mode Then
            MsgBox("起動情報に誤りがあります(-1)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End If

        If int_modenew = trial_mode Then
            bTrial = True
        Else
            bTrial = False
        End If
        '<--
        bTaskBar = False
        ' OpenSubKey returns Nothing when the key is missing, so the first GetValue throws and the
        ' Catch reports code -2.
        Try
            regkey = Registry.CurrentUser.OpenSubKey(KEY_START, True)
            str_tbl = CType(regkey.GetValue("RC7", ""), String)
            str_usr = CType(regkey.GetValue("UserFolder", ""), String)
            cur_left = CType(regkey.GetValue("Left", 50), Integer)
            cur_top = CType(regkey.GetValue("Top", 50), Integer)
            '   Ver. 5.2.0 (Windowsタスクバー表示設定)
            i = CType(regkey.GetValue("TaskBar", 0), Integer)
            If i = 1 Then bTaskBar = True
            key6 = CType(regkey.GetValue("Code6", 0), Integer)
            key32 = CType(regkey.GetValue("Code3", 0), Integer)
            prn_moment_curve = CType(regkey.GetValue(VAL_PRN_CURVE, 0), Integer)
            regkey.Close()
        Catch ex As Exception
            MsgBox("起動情報に誤りがあります(-2)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End Try
        ' A saved position of zero or below on either axis resets both coordinates to 50.
        If cur_left <= 0 Or cur_top <= 0 Then
            cur_left = 50
            cur_top = 50
        End If
        ' With no RC7 value the program's own folder is used; a trailing backslash is added
        ' because file names are appended by plain concatenation.
        If str_tbl = "" Then
            str_tbl = System.Windows.Forms.Application.ExecutablePath
            str_tbl = System.IO.Path.GetDirectoryName(str_tbl)
        End If
        If Strings.Right(str_tbl, 1) <> "\" Then
            str_tbl = str_tbl + "\"
        End If
        ' With no UserFolder value, a RC-S-Chart subfolder of Documents is used and created if
        ' missing; a UserFolder taken from the registry is used as given and is not created.
        If str_usr = "" Then
            str_usr = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
            If Strings.Right(str_usr, 1) <> "\" Then
                str_usr = str_usr + "\"
            End If
            str_usr += RC6Mod.FILE_USR_FOLDER
            If System.IO.Directory.Exists(str_usr) = False Then
                System.IO.Directory.CreateDirectory(str_usr)
            End If
        End If
        ' rc_usr always lives in the user folder; str1 is the older user-table location in the
        ' program folder, consulted only for the one-time copy below.
        rc_tbl = str_tbl + FILE_TBL
        str1 = str_tbl + FILE_USR
        rc_usr = str_usr + "\" + "RC7USR.TBL"
        '   ヘルプファイル名称
        help_file = str_tbl + FILE_HELP
        If File.Exists(help_file) = False Then
            help_file = ""
        End If

        If File.Exists(rc_tbl) = False Then
            MsgBox("起動情報に誤りがあります(-3)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End If

        '   製品タイプ
        str_product = str_tbl + FILE_PRODUCT
        If File.Exists(str_product) = False Then
            MsgBox("起動情報に誤りがあります(-5)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End If

        ' PRODUCT.TBL starts with two Integers, the model (6 or 7) and a file type; the file type
        ' must be 1 for model 6 and 3 for model 7.
        FileOpen(1, str_product, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, ver6)    '   型式　６:Ver.6 7:Ver.7
        FileGet(1, ftype)   '   ファイルタイプ
        FileClose(1)

        If ver6 <> 6 And ver6 <> 7 Then
            MsgBox("起動情報に誤りがあります(-6)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
            Return False
        End If

        ' Model 6 also requires the registry value Code6 to equal today's day count from a fixed
        ' base date, and Code3 to equal a value derived from Code6; either mismatch ends start-up.
        If ver6 = 6 Then
            If ftype <> 1 Then
                MsgBox("起動情報に誤りがあります(-7)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
                Return False
            End If
            curdate = Now
            startdate = New Date(1899, 12, 30, 0, 0, 0)
            day_cnt = CType(DateDiff(DateInterval.Day, startdate, curdate), Integer)
            If day_cnt <> key6 Then
                MsgBox("起動情報に誤りがあります(-8)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
                Return False
            End If
            keydw = key6 Mod 10000
            keydw = CType(key6 + 3 * keydw - 1, Integer)
            If keydw <> key32 Then
                MsgBox("起動情報に誤りがあります(-9)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
                Return False
            End If
        Else
            If ftype <> 3 Then
                MsgBox("起動情報に誤りがあります(-7)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "致命的エラー")
                Return False
            End If
        End If

        '   ユーザー　マトリックスのコピー
        If File.Exists(rc_usr) = False And _
            File.Exists(str1) = False Then
            FileCopy(rc_tbl, rc_usr)
        Else
            'Ver.6.3:旧ファイルがある時
            If File.Exists(rc_usr) = False And _
                File.Exists(str1) = True Then
                FileCopy(str1, rc_usr)
            End If
            Try
                ' Each block is read only when its leading Integer flag is positive; the bar name
                ' is read as 50 characters and cut at the first backslash, matching what
                ' put_hi_bar writes.
                FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read)
                FileGet(1, user_mat_def, 5818)
                If user_mat_def > 0 Then
                    For i = 0 To 5
                        FileGet(1, user_bar(i))
                    Next i
                    For i = 0 To 3
                        FileGet(1, user_con(i))
                    Next i

                End If
                FileGet(1, hi_bar_def, 5862)
                If hi_bar_def > 0 Then
                    For i = 0 To 5
                        FileGet(1, hi_bar_data(i))
                    Next i

                    '   Ver. 6.2
                    ss = New String(" "c, 50)
                    FileGet(1, ss)
                    ix = Strings.InStr(ss, NAME_END)
                    If ix > 0 Then
                        ss = Strings.Left(ss, ix - 1)
                    End If
                    hi_bar_name = ss
                End If

                FileClose(1)
            Catch
                ' A read failure closes the channel, and start-up still succeeds with whatever
                ' values were read before it.
                err_100(82)
                FileClose(1)
            End Try
        End If


        '   XSLファイル
        xsl_path = str_tbl + XSL_SAMPLE

        ' Units are fixed to the SI and kN settings until read_data loads a file; unit_conv stays
        ' 1 even then.
        unit_si = 1
        unit_conv = 1
        '   鉄筋リスト
        bar_si(0) = 195     ' D10
        bar_si(1) = 295     ' D13
        bar_si(2) = 215     ' D16
        bar_si(3) = 345     ' D19
        bar_si(4) = 215     ' D22
        bar_si(5) = 390     ' D25
        bar_si(6) = 195     ' 195A 鋼板
        bar_si(7) = 195     ' SR195
        bar_si(8) = 295     ' SR295
        bar_si(9) = 215     ' SD295
        bar_si(10) = 490    '   SD490

        ' Each base value is scaled by 10, so 295 becomes 2950 and 490 becomes 4900; set_bar_ft1
        ' uses these scaled values directly.
        For i = 0 To 10
            bar_si(i) = CType(10 * bar_si(i), Integer)
        Next i
        ' The PDF document is created once here and reused; pdf_init clears it (in the CHART build
        ' only on the first global page).
        _c1pdf = New C1PdfDocument
        Return True
    End Function
    ''' <summary>
    ''' Opens the file named on the command line after the launch switch and reads it into the work
    ''' file. The path is everything after the first four characters: "-mr C:\d\a.R02" has length
    ''' 14, and Substring(4, 10) gives "C:\d\a.R02". It returns True only when read_data reports a
    ''' version above 0; a command line of three characters or fewer opens nothing.
    ''' </summary>
    Public Function get_command_line() As Boolean
        '   起動パラメータの処理
        '   open recent-file として実行された場合
        Dim ret As Boolean
        Dim result As Integer
        Dim ii As Integer
        Dim str_cmd As String

        ret = False

        str_cmd = Command()
        str_cmd = Trim(str_cmd)
        ii = str_cmd.Length
        If ii > 3 Then
            str_cmd = str_cmd.Substring(4, ii - 3 - 1)
            'ファイルをZipかどうかを確認してから解凍するかを判断する
            If QueryZip(System.IO.Path.GetDirectoryName(str_cmd)) = False Then
                If File.Exists(str_cmd) = True Then
                    cur_path = str_cmd
                    cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                    cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                    result = read_data(str_cmd)
                    If result > 0 Then
                        ret = True
                    End If
                End If
            Else
                Dim frmFile As New frmReadZip
                ' After a successful extraction the data are read from FilTmp, so get_file_name
                ' must already have named FilTmp; FilTmp is deleted once read_data returns,
                ' whatever version it reported.
                If frmFile.ExtractZipFile(str_cmd) = True Then
                    cur_path = frmFile.strZip
                    cur_name = System.IO.Path.GetFileNameWithoutExtension(frmFile.strFile)
                    cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                    result = read_data(FilTmp)
                    If result > 0 Then
                        ret = True
                    End If
                    File.Delete(FilTmp)
                End If
                frmFile.Dispose()
            End If
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Uses the same path parsing and archive check as get_command_line, but reads nothing. strPath
    ''' returns the file to load, which for an archive entry is FilTmp, and this routine neither
    ''' reads nor deletes FilTmp; True means a loadable path was found.
    ''' </summary>
    Public Function get_command_line_new(ByRef strPath As String) As Boolean
        Dim ret As Boolean
        Dim ii As Integer

        ret = False
        '   起動パラメータの処理
        '   open recent-file として実行された場合
        strPath = Command()
        strPath = Trim(strPath)
        ii = strPath.Length
        If ii > 3 Then
            strPath = strPath.Substring(4, ii - 3 - 1)
            'ファイルをZipかどうかを確認してから解凍するかを判断する
            If QueryZip(System.IO.Path.GetDirectoryName(strPath)) = False Then
                If File.Exists(strPath) = True Then
                    cur_path = strPath
                    cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                    cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                    ret = True
                End If
            Else
                Dim frmFile As New frmReadZip
                If frmFile.ExtractZipFile(strPath) = True Then
                    cur_path = frmFile.strZip
                    cur_name = System.IO.Path.GetFileNameWithoutExtension(frmFile.strFile)
                    cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                    strPath = FilTmp
                    ret = True
                End If
                frmFile.Dispose()
            End If
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Accepts the command-line path only if the file exists and its extension is .XML in any
    ''' letter case; it sets none of cur_path, cur_name or cur_dir.
    ''' </summary>
    Public Function get_command_line_xml(ByRef strPath As String) As Boolean
        '   起動パラメータの処理
        '   open recent-file として実行された場合
        Dim ret As Boolean
        Dim ii As Integer
        Dim strCmd As String
        ret = False

        strPath = Trim(Command)
        ii = strPath.Length
        If ii > 3 Then
            strPath = strPath.Substring(4, ii - 3 - 1)
            If File.Exists(strPath) = True Then
                strCmd = System.IO.Path.GetExtension(strPath)
                If strCmd.ToUpper = ".XML" Then
                    ret = True
                End If

            End If
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Builds per-session names in the temp folder from job_id and the seconds since midnight. For
    ''' job_id 2 at 10 h 0 min 5 s, secs is 36005, and the names end R0236005.WRK, R0236005.TMP and
    ''' R0236005.R02. The data ids become 1702, 1802 and 1902.
    ''' </summary>
    Public Sub get_file_name()
        Dim ss As String
        Dim cur_time As DateTime
        Dim secs As Integer

        ss = System.IO.Path.GetTempPath
        If Strings.Right(ss, 1) <> "\" Then
            ss += "\"
        End If
        ss = ss + "R" + Format(job_id, "00")

        cur_time = Now
        secs = CType(3600.0# * Val(Hour(cur_time)) + 60.0# * Val(Minute(cur_time)) + Val(Second(cur_time)), Integer)

        '   ワークファイル
        FilWrk = ss + CType(secs, String) + ".WRK"
        '   一時ファイル
        FilTmp = ss + CType(secs, String) + ".TMP"
        FilPrn = ss + CType(secs, String) + ".R" + Format(job_id, "00")
        data_id = CType(1700 + job_id, Short)
        '   ＲＣ７−２ ver.4.0
        data_id_r2 = CType(1800 + job_id, Short)
        '<--Ver.6.4.8　追加
        '   副タイトルのデータID 
        data_id_r3 = CType(1900 + job_id, Short)
#If CHART Then
        ' Chart Print reads every family: the steel ids are 1000 and the SRC ids 2000 above the RC ones
        data_id += 1000 * RC_S : data_id_r2 += 1000 * RC_S : data_id_r3 += 1000 * RC_S
#End If
        '-->
    End Sub
    ''' <summary>
    ''' Builds a file-dialog Filter of label|pattern pairs. For job_id 2 the first pair is job_name
    ''' + "(*.R02)" with pattern *.R02, followed by the archive pair and the all-files pair.
    ''' </summary>
    Public Function get_ext_name() As String
        Dim ss As String
        ss = EXT_NAME + Format(job_id, "00")
        ss = job_name + "(" + ss + ")|" + ss + "|"
        ss += "Zipファイル(*.Zip)|*.Zip|"
        ss += "すべてのファイル(*.*)|*.*"
        Return ss
    End Function
    ''' <summary>
    ''' mode 0 gives the new caption, or the add caption with the file name once cur_name is set;
    ''' any other mode gives the update caption, with the name when one is known.
    ''' </summary>
    Public Function frm_caption() As String
        Dim ss As String
        If mode = 0 Then
            If cur_name = "" Then
                ss = job_name + "（新規）"
            Else
                ss = job_name + "（追加） - " + cur_name
            End If
        Else
            If cur_name = "" Then
                ss = job_name + "（更新）"
            Else
                ss = job_name + "（更新） - " + cur_name
            End If
        End If
        Return ss
    End Function
    ''' <summary>
    ''' Fills kei_mat(0..10), so the array needs eleven elements; the defaults are 0 for the first
    ''' three and 1 for the rest. The registry string replaces them only if it has exactly eleven
    ''' characters, each 0 to 3. Parsing goes into kei_mat2 first, so a bad character part-way
    ''' leaves the defaults intact. A missing key raises an exception that the empty Catch absorbs,
    ''' keeping the defaults.
    ''' </summary>
    Public Sub get_kei_mat(ByRef kei_mat() As Integer)
        '   KEY_START
        Dim ss As String
        Dim s1 As String
        Dim i As Integer
        Dim regkey As RegistryKey
        Dim kei_mat2(10) As Integer
        '   初期設定
        For i = 0 To 10
            If i < 3 Then
                kei_mat(i) = 0  'SD295
            Else
                kei_mat(i) = 1  'SD345
            End If
        Next i
        Try
            regkey = Registry.CurrentUser.OpenSubKey(KEY_START, True)
            ss = CType(regkey.GetValue(VAL_BAR_MAT, ""), String)
            regkey.Close()
            If ss.Length <> 11 Then Return
            For i = 0 To 10
                s1 = ss.Substring(i, 1)
                If s1 <> "0" And s1 <> "1" And s1 <> "2" And s1 <> "3" Then Return
                kei_mat2(i) = CType(s1, Integer)
            Next i
            For i = 0 To 10
                kei_mat(i) = kei_mat2(i)
            Next i
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Writes the eleven entries as concatenated digits. An entry above 9 would lengthen the
    ''' string, and any entry above 3 would make get_kei_mat reject the whole value. CreateSubKey
    ''' makes the key if it does not exist.
    ''' </summary>
    Public Sub put_kei_mat(ByVal kei_mat() As Integer)
        Dim ss As String
        Dim i As Integer
        Dim regkey As RegistryKey
        ss = ""
        For i = 0 To 10
            ss += CType(kei_mat(i), String)
        Next i
        regkey = Registry.CurrentUser.CreateSubKey(KEY_START)
        regkey.SetValue(VAL_BAR_MAT, ss)
        regkey.Close()
    End Sub
    ''' <summary>
    ''' Rewrites the material block of the user table in place: flag 1 at 5818, then six Integers
    ''' and four Singles, the layout get_user_info reads back. user_bar is stored as Integers here
    ''' but as Shorts in data files.
    ''' </summary>
    Public Sub put_user_mat()
        Dim i As Integer
        Try
            FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, 1, USR_HEAD_MAT)
            For i = 0 To 5
                FilePut(1, user_bar(i))
            Next i
            For i = 0 To 3
                FilePut(1, user_con(i))
            Next i
            FileClose(1)
        Catch
            err_100(83)
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the high-strength bar block: flag 1 at 5862, values 0 to 5, then the trimmed name
    ''' with its backslash terminator, where get_user_info cuts the 50 characters it reads.
    ''' </summary>
    Public Sub put_hi_bar()
        Dim i As Integer
        Try
            FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)
            FilePut(1, 1, USR_HEAD_HIBAR)
            For i = 0 To 5
                FilePut(1, hi_bar_data(i))
            Next i
            '   Ver. 6.2
            FilePut(1, Trim(hi_bar_name) + NAME_END)
            FileClose(1)
        Catch
            err_100(83)
        End Try
    End Sub
    ''' <summary>
    ''' Reads or writes a title in the fixed 51-position field on channel 1; io 0 writes, any other
    ''' value reads, and a negative head means the current position. Writing puts the text plus a
    ''' backslash at head and another backslash at head + 50, so "Beam A" takes seven positions and
    ''' the field always ends at the same place. Reading takes 50 characters, cuts at the first
    ''' backslash, then reads the final position so the pointer ends just past the field.
    ''' </summary>
    Public Sub title_fil(ByRef title As String, ByVal io As Integer, ByVal head As Integer)
        Dim ss As String
        ' s1 holds one character because FileGet fills a string with as many characters as it
        ' currently holds.
        Dim s1 As String = "1"  'Ver.6.4.8
        If head < 0 Then
            head = CType(Seek(1), Integer)
        End If
        If io = 0 Then
            ss = Trim(title) + NAME_END
            FilePut(1, ss, head)
            FilePut(1, NAME_END, head + TITLE_LEN - 1)
        Else
            ss = New String(" "c, 50)
            FileGet(1, ss, head)
            Dim ix As Integer = Strings.InStr(ss, NAME_END)
            If ix > 0 Then
                ss = Left(ss, ix - 1)
            End If
            FileGet(1, s1, head + TITLE_LEN - 1)
            title = ss
        End If
    End Sub

    ''' <summary>
    ''' Uses the same field logic as title_fil with width nLen, always at the current position of
    ''' channel 1, and reads nLen - 1 characters. With the default width of 5 a name has room for
    ''' four characters; a five-character name is read back as its first four, because the
    ''' terminator written at head + 4 replaces the fifth.
    ''' </summary>
    Public Sub name_fil(ByRef str_name As String, ByVal io As Integer, _
        Optional ByVal nLen As Integer = NAME_LEN)
        Dim ss As String
        Dim s1 As String = "1"  'Ver.6.4.8
        Dim head As Integer
        head = CType(Seek(1), Integer)
        If io = 0 Then
            ss = Trim(str_name) + NAME_END
            FilePut(1, ss, head)
            FilePut(1, NAME_END, head + nLen - 1)
        Else
            ss = New String(" "c, nLen - 1)
            FileGet(1, ss, head)
            Dim ix As Integer = Strings.InStr(ss, NAME_END)
            If ix > 0 Then
                ss = Left(ss, ix - 1)
            End If
            FileGet(1, s1, head + nLen - 1)
            str_name = ss
        End If
    End Sub
    ''' <summary>
    ''' Val reads the leading numeric part and ignores the rest, so "12.5kN" gives 12.5, "1,000"
    ''' gives 1, and text without a leading number gives 0; blank input skips Val and returns 0.
    ''' </summary>
    Public Function str_to_float(ByVal buf As String) As Single
        Dim n1 As Single
        n1 = 0.0#
        buf = Trim(buf)
        If buf <> "" Then
            Try
                n1 = CType(Val(buf), Single)
            Catch
                n1 = 0.0#
            End Try
        End If 
        Return n1
    End Function
    ''' <summary>
    ''' Parses the text as a Single, then converts it to Integer with CType's rounding, so "2.6"
    ''' gives 3. With flag 0 any result outside ±32767 becomes 0 to keep it within Short range:
    ''' "40000" gives 0, while flag 1 returns 40000.
    ''' </summary>
    Public Function str_to_int(ByVal buf As String, Optional ByVal flag As Integer = 0) As Integer
        Dim i1 As Integer
        Dim n1 As Single
        n1 = 0.0#
        buf = Trim(buf)
        If buf <> "" Then
            Try
                n1 = CType(Val(buf), Single)
            Catch
                n1 = 0.0#
            End Try
        End If
        Try
            i1 = CType(n1, Integer)
        Catch
            i1 = 0
        End Try
        If flag = 0 Then
            If i1 > 32767 Or i1 < -32767 Then
                i1 = 0
            End If
        End If
        Return i1
    End Function
    ''' <summary>
    ''' DBNull becomes 0; any other value is converted to text and parsed by str_to_float, so
    ''' numeric and text columns are handled alike.
    ''' </summary>
    Public Function db_to_float(ByVal obj As Object) As Single
        'Ver.6.4.0 DBから読んだ時にNULLであればゼロとする
        Dim ret As Single
        If IsDBNull(obj) = True Then
            ret = 0.0#
        Else
            Dim s1 As String
            s1 = CType(obj, String)
            ret = str_to_float(s1)
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Same as db_to_float for integers, passing flag on to str_to_int.
    ''' </summary>
    Public Function db_to_int(ByVal obj As Object, Optional ByVal flag As Integer = 0) As Integer
        'Ver.6.4.0 DBから読んだ時にNULLであればゼロとする
        Dim ret As Integer
        If IsDBNull(obj) = True Then
            ret = 0
        Else
            Dim s1 As String
            s1 = CType(obj, String)
            ret = str_to_int(s1, flag)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Returns s unchanged when unit_si is 0; otherwise it divides by 9.80665 when unit_conv is 0
    ''' and by 10 when it is not. So 98.0665 becomes 10 with unit_conv 0 and about 9.81 with
    ''' unit_conv 1.
    ''' </summary>
    Public Function kn_to_t(ByVal s As Single) As Single
        Dim s1 As Single
        If unit_si = 0 Then
            s1 = s
        ElseIf unit_conv = 0 Then
            s1 = s / CONV_SI
        Else
            s1 = s / CONV_SI10
        End If
        Return s1
    End Function
    ''' <summary>
    ''' Exact inverse of kn_to_t with the same three cases: 10 becomes 98.0665 with unit_conv 0 and
    ''' 100 with unit_conv 1.
    ''' </summary>
    Public Function t_to_kn(ByVal s As Single) As Single
        Dim s1 As Single
        If unit_si = 0 Then
            s1 = s
        ElseIf unit_conv = 0 Then
            s1 = s * CONV_SI
        Else
            s1 = s * CONV_SI10
        End If
        Return s1
    End Function
    ''' <summary>
    ''' With unit_si not 0 the value goes through t_to_kn and is then divided by 100, so 300 becomes
    ''' 30 with unit_conv 1, or about 29.42 with unit_conv 0.
    ''' </summary>
    Public Function kgcm2_to_nmm2(ByVal s As Single) As Single
        Dim s1 As Single
        If unit_si = 0 Then
            s1 = s
        Else
            s1 = t_to_kn(s) / 100.0#
        End If
        Return s1
    End Function
    ''' <summary>
    ''' A value within EP of zero gives an empty string; any other value is rounded to the nearest
    ''' integer and converted to text, so 12.7 gives "13".
    ''' </summary>
    Public Sub num_out_00(ByVal n As Single, ByRef num As String)
        '   n  table_outに渡すための文字列
        If Math.Abs(n) < EP Then
            num = ""
        Else
            num = CType(n, Integer)
            Return
        End If
    End Sub
    ''' <summary>
    ''' The num_out_ routines share one pattern: an empty string for values within EP of zero, a
    ''' fixed clamp string beyond the range, and otherwise a formatted value padded with leading
    ''' spaces to the field width. Here the width is 4 with one decimal: 3.4 gives " 3.4", 150 gives
    ''' "99.9" and -12 gives "-9.9". A value just under 100, such as 99.97, formats as "100.0" and
    ''' stays at five characters, because the padding loop then runs zero times.
    ''' </summary>
    Public Sub num_out_21(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 100.0# Then
                num = "99.9"
            ElseIf n < -10.0# Then
                num = "-9.9"
            Else
                num = Format(n, "#0.0")
                For i As Integer = 1 To 4 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 5 with two decimals: 1.5 gives " 1.50", and values above 100 or below -10 print as
    ''' "99.99" and "-9.99".
    ''' </summary>
    Public Sub num_out_22(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 100.0# Then
                num = "99.99"
            ElseIf n < -10.0# Then
                num = "-9.99"
            Else
                num = Format(n, "#0.00")
                For i As Integer = 1 To 5 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 6 with three decimals. Values above 100 are not clamped but formatted with "000.00",
    ''' so 123.456 prints as "123.46"; values below -10 print "-9.999".
    ''' </summary>
    Public Sub num_out_23(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 100.0# Then
                num = Format(n, "000.00")
            ElseIf n < -10.0# Then
                num = "-9.999"
            Else
                num = Format(n, "#0.000")
                For i As Integer = 1 To 6 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Integer field of width 3: zero and negatives print blank, values above 999 print "999", and
    ''' smaller values are right-aligned, so 7 gives "  7" and 42 gives " 42".
    ''' </summary>
    Public Sub num_out_30(ByVal n As Integer, ByRef num As String)
        If n <= 0 Then
            num = ""
        Else
            If n > 999 Then
                num = "999"
            ElseIf n < 10 Then
                num = "  " + Format(n, "0")
            ElseIf n < 100 Then
                num = " " + Format(n, "00")
            Else
                num = Format(n, "000")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 5 with one decimal, clamped to "999.9" above 1000 and "-99.9" below -100; 12.34 gives
    ''' " 12.3".
    ''' </summary>
    Public Sub num_out_31(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 1000.0# Then
                num = "999.9"
            ElseIf n < -100.0# Then
                num = "-99.9"
            Else
                num = Format(n, "##0.0")
                For i As Integer = 1 To 5 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 6 with two decimals and the same thousand and minus-hundred clamps; 12.5 gives "
    ''' 12.50".
    ''' </summary>
    Public Sub num_out_32(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 1000.0# Then
                num = "999.99"
            ElseIf n < -100.0# Then
                num = "-99.99"
            Else
                num = Format(n, "##0.00")
                For i As Integer = 1 To 6 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 7 with three decimals and the same clamps; 1.5 gives "  1.500".
    ''' </summary>
    Public Sub num_out_33(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 1000.0# Then
                num = "999.999"
            ElseIf n < -100.0# Then
                num = "-99.999"
            Else
                num = Format(n, "##0.000")
                For i As Integer = 1 To 7 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 6 with one decimal, clamped to "9999.9" above 10000 and "-999.9" below -1000; 250
    ''' gives " 250.0".
    ''' </summary>
    Public Sub num_out_41(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 10000.0# Then
                num = "9999.9"
            ElseIf n < -1000.0# Then
                num = "-999.9"
            Else
                num = Format(n, "###0.0")
                For i As Integer = 1 To 6 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 7 with two decimals and the same clamps as num_out_41; 250 gives " 250.00".
    ''' </summary>
    Public Sub num_out_42(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 10000.0# Then
                num = "9999.99"
            ElseIf n < -1000.0# Then
                num = "-999.99"
            Else
                num = Format(n, "###0.00")
                For i As Integer = 1 To 7 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 7 with one decimal, clamped to "99999.9" above 100000 and "-9999.9" below -10000.
    ''' </summary>
    Public Sub num_out_51(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 100000.0# Then
                num = "99999.9"
            ElseIf n < -10000.0# Then
                num = "-9999.9"
            Else
                num = Format(n, "####0.0")
                For i As Integer = 1 To 7 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 5 integer field built by float_to_int_to_str, so 1234.6 gives " 1235". A value between
    ''' EP and 0.01 in magnitude gets an empty string from float_to_int_to_str, which the loop then
    ''' pads to five blanks.
    ''' </summary>
    Public Sub num_out_50(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 99999.0# Then
                num = "99999"
            ElseIf n < -9999.0# Then
                num = "-9999"
            Else
                num = float_to_int_to_str(n)
                For i As Integer = 1 To 5 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 6 version of num_out_50, clamped to "999999" and "-99999".
    ''' </summary>
    Public Sub num_out_60(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 999999.0# Then
                num = "999999"
            ElseIf n < -99999.0# Then
                num = "-99999"
            Else
                num = float_to_int_to_str(n)
                For i As Integer = 1 To 6 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Width 8 with one decimal, clamped to "999999.9" and "-99999.9"; 1234.5 gives "  1234.5".
    ''' </summary>
    Public Sub num_out_61(ByVal n As Single, ByRef num As String)
        If Math.Abs(n) < EP Then
            num = ""
        Else
            If n > 1000000.0# Then
                num = "999999.9"
            ElseIf n < -100000.0# Then
                num = "-99999.9"
            Else
                num = Format(n, "#####0.0")
                For i As Integer = 1 To 8 - Len(num)
                    num = " " + num
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rounds to an integer string when the magnitude exceeds 0.01 and returns an empty string
    ''' otherwise, so a value such as 0.3 prints "0".
    ''' </summary>
    Public Function float_to_int_to_str(ByVal f As Single) As String
        '   Ver. 5.1.3
        If f > 0.01 Or f < -0.01 Then
            Return CType(f, Integer)
        End If
        Return ""
    End Function
    ''' <summary>
    ''' nOpt 1 defers to float_to_int_to_str. Otherwise the number of decimals depends on the value
    ''' in thousandths: 3 gives n = 3000 and "3", 2.5 gives 2500 and "2.5", 1.25 gives 1250 and
    ''' "1.25", and 1.234 keeps three decimals. Values within 0.001 of zero return "0" when nOpt is
    ''' 2 and an empty string otherwise.
    ''' </summary>
    Public Function float_to_str(ByVal f As Single, Optional ByVal nOpt As Integer = 0) As String
        '   Ver. 5.1.3
        Dim ss As String = ""
        If nOpt = 1 Then
            Return float_to_int_to_str(f)
        ElseIf f > 0.001 Or f < -0.001 Then
            Dim n As Integer = CType(1000.0# * f, Integer)
            If n Mod 1000 = 0 Then
                ss = Format(f, "########0")
            ElseIf n Mod 100 = 0 Then
                ss = Format(f, "########0.0")
            ElseIf n Mod 10 = 0 Then
                ss = Format(f, "########0.00")
            Else
                ss = Format(f, "########0.000")
            End If
        ElseIf nOpt = 2 Then
            Return "0"
        End If
        Return ss
    End Function
    ''' <summary>
    ''' Any non-zero value, including a negative one, counts as True; bool_to_int maps back to 1 and
    ''' 0 only.
    ''' </summary>
    Public Function int_to_bool(ByVal n As Integer) As Boolean
        '   Ver. 5.1.3
        If n = 0 Then
            Return False
        End If
        Return True
    End Function
    Public Function bool_to_int(ByVal b As Boolean) As Integer
        If b = True Then
            Return 1
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Fills rows 0 to 2 of ft with two values each from one of three sources, and row 3 always
    ''' from bar_si(9) and bar_si(10), so ft must be at least 4 by 2. Built-in material uses fixed
    ''' values of 2000 to 4000 when unit_si or unit_conv is 0, and the scaled bar_si entries 0 to 5
    ''' otherwise. User material copies user_bar, multiplied by 9.80665 or 10 under SI units. flag 1
    ''' then divides every entry by 10, so 2950 becomes 295.
    ''' </summary>
    Public Sub set_bar_ft1(ByRef ft(,) As Single, Optional ByVal flag As Integer = 0)
        If user_mat = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                ft(0, 0) = 2000.0#
                ft(0, 1) = 3000.0#
                ft(1, 0) = 2200.0#
                ft(1, 1) = 3500.0#
                ft(2, 0) = 2200.0#
                ft(2, 1) = 4000.0#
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
                ft(0, 0) = user_bar(0)
                ft(0, 1) = user_bar(1)
                ft(1, 0) = user_bar(2)
                ft(1, 1) = user_bar(3)
                ft(2, 0) = user_bar(4)
                ft(2, 1) = user_bar(5)
            Else
                Dim c As Single
                If unit_conv = 0 Then
                    c = CONV_SI
                Else
                    c = CONV_SI10
                End If
                ft(0, 0) = c * user_bar(0)
                ft(0, 1) = c * user_bar(1)
                ft(1, 0) = c * user_bar(2)
                ft(1, 1) = c * user_bar(3)
                ft(2, 0) = c * user_bar(4)
                ft(2, 1) = c * user_bar(5)
            End If
        End If
        ft(3, 0) = bar_si(9)
        ft(3, 1) = bar_si(10)
        If flag = 1 Then
            For i As Integer = 0 To 3
                For j As Integer = 0 To 1
                    ft(i, j) = CType(0.1 * ft(i, j), Single)
                Next j
            Next i
        End If
    End Sub
    '   データ読み込み
    Public Function read_data(ByVal data_name As String, Optional ByVal new_id As Integer = 0) As Integer
        Dim data As Byte
        Dim i As Integer
        Dim count As Short
        Dim dataid As Short
        Dim str_len As Integer
        Dim ver As Integer
        Dim dat As Short
        ver = 1     'Ver.7.1 R1
#If CHART Then
        If RC_S = 1 Then Return read_data_steel(data_name)
#End If
        FileOpen(1, data_name, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, count)
        FileGet(1, dataid)
        ' An id equal to data_id_r2 or data_id_r3 gives version 2 or 3. Any other id must be
        ' VERSION_ID or data_id to give version 1; the CHART build compares against VERSION_ID
        ' offset by 1000 * RC_S and also accepts one fixed id when RC_S is 2.
        If dataid = data_id_r2 Then
            ver = 2
        ElseIf dataid = data_id_r3 Then
            ver = 3
#If CHART Then
        ElseIf dataid <> VERSION_ID + 1000 * RC_S And dataid <> data_id And Not (RC_S = 2 And dataid = 3510) Then
#Else
        ElseIf dataid <> VERSION_ID And dataid <> data_id Then
#End If
            err_100(38, 0)
            FileClose(1)
            Return 0
        End If
        ' The flag byte packs user_mat + 10 * unit_si + 100 * hi_bar, so 111 means user material,
        ' SI and high-strength bars, and 11 means only the first two. For values of 100 or more
        ' the hundreds digit is dropped before the tens digit is taken.
        FileGet(1, data)
        ' str_len counts the header bytes already read, starting with the 5 of count, id and flag.
        ' User material adds 12 + 16 and the eight bar values add 32, so with both on the name
        ' field starts at byte 66.
        str_len = 5
        user_mat = data Mod 10
        '   示方書 unit_si  0:旧基準 1:S490追加
        '   単位    unit_conv  0:t 1:kN
        '<-Ver.2.3.4　高強度せん断補強筋対応
        If data < 100 Then
            unit_si = data \ 10
            hi_bar = 0
        Else
            unit_si = (data Mod 100) \ 10
            hi_bar = 1
        End If
        If user_mat = 1 Then
            For i = 0 To 5
                '   ユーザ設定鉄筋データを上書き
                FileGet(1, dat)
                user_bar(i) = dat
                str_len += 2
            Next i
            For i = 0 To 3
                FileGet(1, user_con(i))
                str_len += 4
            Next i
        End If
        ' Because bar_name_fil reads the last position of its eight-position field explicitly, the
        ' file pointer ends just past the name, where the record bytes begin.
        If hi_bar = 1 Then
            '<--Ver.2.3.4　高強度せん断補強筋対応
            For i = 0 To 7
                FileGet(1, hi_bar_data(i))
                str_len += 4
            Next i
            '   Ver. 6.2
            bar_name_fil(1, str_len + 1)

        End If
        ' Loading resets the record count, the current record and the page numbering.
        counter = count
        t_count = 0
        current = 0
        pr_page_num = 1
        ' The rest of the data file, copied byte by byte, becomes FilWrk's content starting at its
        ' first byte.
        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Write)
        While (EOF(1) = False)
            FileGet(1, data)
            FilePut(2, data)
        End While
        FileClose(1)
        FileClose(2)
        Return ver
    End Function
    '   データ書き込み
    Public Sub write_data(ByVal data_name As String, Optional ByVal flag As Integer = 0, Optional ByVal new_id As Integer = 0)
        If bTrial = True Then
            err_100(99, 1)
            t_count = 0
            Return
        End If
        If File.Exists(data_name) Then
            File.Delete(data_name)
        End If
        Dim data As Byte
        Dim i As Integer, j As Integer
        Dim count As Short
        Dim dataid As Short
        Dim dat As Short
        Dim ver_id As Short
        If flag = 0 Then
            If new_id = 1 Then
                ver_id = data_id_r2
            ElseIf new_id = 2 Then
                ver_id = data_id_r3
            Else
                ver_id = data_id
            End If
        Else
            ver_id = VERSION_ID
        End If
        ' The header mirrors what read_data expects; counter and every user_bar value must fit in
        ' a Short, because the CType conversions to Short throw otherwise.
        data = CType(user_mat + 10 * unit_si + 100 * hi_bar, Byte)

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        FileOpen(2, data_name, OpenMode.Binary, OpenAccess.Write)
        count = CType(counter, Short)
        FilePut(2, count)
        dataid = ver_id
        FilePut(2, dataid)
        FilePut(2, data)
        Dim str_len As Integer = 5
        If user_mat = 1 Then
            For i = 0 To 5
                dat = CType(user_bar(i), Short)
                FilePut(2, dat)
                str_len += 2
            Next i
            For i = 0 To 3
                FilePut(2, user_con(i))
                str_len += 4
            Next i
        End If
        If hi_bar = 1 Then
            For i = 0 To 7
                FilePut(2, hi_bar_data(i))
                str_len += 4
            Next i
            '   Ver. 6.2
            bar_name_fil(0, str_len + 1)
        End If
        If flag <> 2 Then
            While (EOF(1) = False)
                FileGet(1, data)
                FilePut(2, data)
            End While
        Else
            For i = 1 To counter
                For j = 1 To datsize
                    FileGet(1, data)
                    If j <= datsize_old Then
                        FilePut(2, data)
                    End If
                Next j
            Next i
        End If
        FileClose(1)
        FileClose(2)
        t_count = 0
    End Sub
    ''' <summary>
    ''' Reads or writes hi_bar_name in an eight-position field. io 0 writes through channel 2, the
    ''' output channel of write_data, and any other value reads through channel 1, the input channel
    ''' of read_data. At most seven characters survive, with the terminator at head + 7.
    ''' </summary>
    Public Sub bar_name_fil(ByVal io As Integer, ByVal head As Integer)
        Dim ss As String
        Dim s1 As String = "1"
        If io = 0 Then
            ss = Trim(hi_bar_name) + NAME_END
            FilePut(2, ss, head)
            FilePut(2, NAME_END, head + 8 - 1)
        Else
            ss = New String(" "c, 7)
            FileGet(1, ss, head)
            Dim ix As Integer = Strings.InStr(ss, NAME_END)
            If ix > 0 Then
                ss = Left(ss, ix - 1)
            End If
            FileGet(1, s1, head + 8 - 1)
            hi_bar_name = ss

        End If
    End Sub
    ''' <summary>
    ''' Removes record n from FilWrk by shifting all later records down one slot through FilTmp;
    ''' removing the last record (n = counter) returns at once without touching the file. With
    ''' datsize 100, n = 2 and four records, bytes 201 to 400 are copied out and written back at 101
    ''' to 300. FilWrk keeps its length, so the old final record remains after the shifted data. The
    ''' result is always 1.
    ''' </summary>
    Public Function delete_data(ByVal n As Integer) As Integer
        Dim data As Byte
        If n = counter Then
            Return 1
        End If
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        FileOpen(2, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        FileGet(1, data, n * datsize + 1)
        FilePut(2, data)
        While (EOF(1) = False)
            FileGet(1, data)
            FilePut(2, data)
        End While
        FileGet(2, data, 1)
        FilePut(1, data, (n - 1) * datsize + 1)
        While (EOF(2) = False)
            FileGet(2, data)
            FilePut(1, data)
        End While
        FileClose(1)        '確定データ記憶領域
        FileClose(2)        '一時ファイル記憶領域
        File.Delete(FilTmp)
        Return 1
    End Function
    ''' <summary>
    ''' Removes the work file, then stores the window position. The key is opened rather than
    ''' created, so it must already exist, as get_user_info required at start-up. CmqStyle is
    ''' written only when flag1 is positive and the moment-curve flag only when flag2 is positive,
    ''' so this routine never stores zero for either.
    ''' </summary>
    Public Sub put_win_pos(ByVal win_left As Integer, ByVal win_top As Integer, Optional ByVal flag1 As Integer = 0, Optional ByVal flag2 As Integer = 0)
        Dim regkey As RegistryKey
        If File.Exists(FilWrk) Then
            File.Delete(FilWrk)
        End If
        regkey = Registry.CurrentUser.OpenSubKey(KEY_START, True)
        regkey.SetValue("Left", win_left)
        regkey.SetValue("Top", win_top)
        If flag1 > 0 Then
            '   Ver. 5.1.4
            regkey.SetValue("CmqStyle", flag1)
        End If
        If flag2 > 0 Then
            '  Ver.7.0
            regkey.SetValue(VAL_PRN_CURVE, prn_moment_curve)
        End If
        regkey.Close()
    End Sub
    ''' <summary>
    ''' Adds the current file to the recent-file list as its newest, highest-numbered entry.
    ''' Existing File1..File15 values are read up to the first empty one, dropping any exact match
    ''' of the current path, and if fifteen others remain the oldest is shifted out. With File1 = A,
    ''' File2 = B, File3 = C and current file B, the list becomes A, C, B. A missing key raises an
    ''' exception, and the Catch creates the key holding File1 only.
    ''' </summary>
    Public Sub put_recent_file()
        '   最近使ったファイル
        Dim files(MAX_RECENT_FILES + 1) As String
        Dim regkey As RegistryKey
        Dim ss As String
        Dim str As String
        Dim i As Integer
        Dim cnt As Integer
        Try
            regkey = Registry.CurrentUser.OpenSubKey(KEY_FILES, True)
            cnt = 0
#If CHART Then
            str = strCurFilePath
#Else
            str = cur_path
#End If
            ' For a file taken from an archive, the stored entry is the archive path, a backslash,
            ' cur_name and ".Rnn" (unless the path already ends in those three characters), for
            ' example C:\d\x.zip\a.R02.
            If QueryZip(str) Then
                str = str + "\" + cur_name
                ss = "R" + Format(job_id, "00")
                If Strings.Right(str, 3) <> ss Then
                    str = str + "." + ss
                End If
            End If
            For i = 1 To MAX_RECENT_FILES
                ss = "File" + CType(i, String)
                ss = CType(regkey.GetValue(ss, ""), String)
                If ss = "" Then Exit For
                If str <> ss Then
                    cnt += 1
                    files(cnt) = ss
                End If
            Next
            If cnt = MAX_RECENT_FILES Then
                For i = 1 To cnt - 1
                    files(i) = files(i + 1)
                Next i
            Else
                cnt = cnt + 1
            End If
            files(cnt) = str
            For i = 1 To cnt
                ss = "File" + CType(i, String)
                regkey.SetValue(ss, files(i))
            Next i
            regkey.Close()
        Catch
            regkey = Registry.CurrentUser.CreateSubKey(KEY_FILES)
            ss = "File1"
            regkey.SetValue(ss, str)
            regkey.Close()
        End Try
        files = Nothing
    End Sub
    ''' <summary>
    ''' Returns 15 whenever unit_si is 0. Otherwise the value steps down with fc: up to 270 gives
    ''' 15, up to 360 gives 13, up to 480 gives 11, and anything higher gives 9, so fc 300 gives 13.
    ''' The 0.1 margins keep exact values such as 270 in the lower band.
    ''' </summary>
    Public Function get_n(ByVal fc As Single) As Single
        Dim a As Single

        If unit_si = 0 Then
            a = 15.0#
        Else
            If fc < 270.1 Then
                a = 15.0#
            ElseIf fc < 360.1 Then
                a = 13.0#
            ElseIf fc < 480.1 Then
                a = 11.0#
            Else
                a = 9.0#
            End If
        End If
        Return a
    End Function
    ''' <summary>
    ''' Replaces the last three characters of FilWrk, its WRK extension, with n, so
    ''' "...R1736005.WRK" with n = 3 becomes "...R1736005.3".
    ''' </summary>
    Public Function get_temp_name(ByVal n As Integer) As String
        Dim ss As String
        ss = Strings.Left(FilWrk, Len(FilWrk) - 3) + CType(n, String)
        Return ss
    End Function
    ''' <summary>
    ''' For RC_S 0 and job 17, each record lives in its own temp file named by get_temp_name, with
    ''' its title at byte 49. Otherwise the title starts record n in FilWrk, for example at byte
    ''' 1001 for n = 3 and datsize 500. Both paths use channel 1.
    ''' </summary>
    Public Function get_title(ByVal n As Integer) As String
        Dim ss As String
        Dim s1 As String
        If RC_S = 0 And job_id = 17 Then
            s1 = get_temp_name(n)
            FileOpen(1, s1, OpenMode.Binary, OpenAccess.Read)
            title_fil(ss, 1, 49)
            FileClose(1)
        Else
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
            title_fil(ss, 1, (n - 1) * datsize + 1)
            FileClose(1)
        End If
        Return ss
    End Function
    ''' <summary>
    ''' Splits strLine into up to nIndex + 1 numbers separated by spaces or commas, zeroing r first
    ''' so that missing values read as 0; r needs nIndex + 1 elements. get_sub_string trims each
    ''' remainder, so runs of spaces collapse: "10, 20 30" with nIndex 3 gives 10, 20, 30, 0. Values
    ''' beyond nIndex + 1 are ignored.
    ''' </summary>
    Public Sub line_to_val(ByVal strLine As String, ByVal nIndex As Integer, ByRef r() As Single)
        Dim i As Integer
        Dim ss As String
        Dim s1 As String
        Dim s2 As String
        Dim nPos As Integer
        For i = 0 To nIndex
            r(i) = 0.0#
        Next i
        ss = Strings.Trim(strLine)
        ss = ss.Replace(",", " ")
        For i = 0 To nIndex
            get_sub_string(ss, " ", s1, s2, nPos)
            r(i) = str_to_float(s1)
            ss = s2
            If nPos < 0 Then Exit For
        Next i
    End Sub
    ''' <summary>
    ''' Returns the first index in 0..nList whose trimmed entry equals strVal exactly, or 0 when
    ''' none matches, so a miss cannot be told apart from a match at index 0; strList needs nList +
    ''' 1 elements.
    ''' </summary>
    Public Function get_list_index(ByVal strVal As String, ByVal strList() As String, ByVal nList As Integer) As Integer
        Dim i As Integer
        Dim k As Integer
        k = 0
        For i = 0 To nList
            If Trim(strList(i)) = strVal Then
                k = i
                Exit For
            End If
        Next i
        Return k
    End Function
    ''' <summary>
    ''' Splits at the first occurrence of strKey into the trimmed text before and after it, skipping
    ''' one character, so strKey is expected to be a single character. nPos is the zero-based
    ''' position, or -1 with everything placed in strVal1: ("4/2-D22", "-") gives "4/2", "D22" and
    ''' 3.
    ''' </summary>
    Public Sub get_sub_string(ByVal strVal As String, ByVal strKey As String, ByRef strVal1 As String, ByRef strVal2 As String, ByRef nPos As Integer)
        Dim ival As Integer
        '
        strVal1 = ""
        strVal2 = ""
        ival = strVal.IndexOf(strKey)
        nPos = ival
        If ival = -1 Then
            strVal1 = strVal
        Else
            strVal1 = strVal.Substring(0, ival)
            strVal2 = strVal.Substring(ival + 1)
        End If
        strVal1 = Strings.Trim(strVal1)
        strVal2 = Strings.Trim(strVal2)
    End Sub
    ''' <summary>
    ''' Parses "n1/n2-bar" or "n1-bar": "4/2-D22" gives 4, 2 and the list index of D22, and "4-D22"
    ''' gives 4 and 0. Without a dash after the first character all three outputs stay 0, and a
    ''' slash in the first position is treated as no slash.
    ''' </summary>
    Public Sub get_bar_data1(ByVal strBar As String, ByVal strList() As String, ByVal nList As Integer, ByRef n1 As Integer, ByRef n2 As Integer, ByRef nBar As Integer)
        Dim ss1 As String
        Dim ss2 As String
        Dim ss3 As String
        Dim nPos As Integer

        n1 = 0
        n2 = 0
        nBar = 0
        strBar = Strings.Trim(strBar)
        get_sub_string(strBar, "-", ss1, ss2, nPos)
        If nPos < 1 Then Return
        '   鉄筋の種類
        nBar = get_list_index(ss2, strList, nList)

        ss3 = ss1
        get_sub_string(ss3, "/", ss1, ss2, nPos)
        If nPos > 0 Then
            n1 = str_to_int(ss1)
            n2 = str_to_int(ss2)
        Else
            n1 = str_to_int(ss3)
        End If
    End Sub
    ''' <summary>
    ''' Parses "n1-bar@pitch" or "bar@pitch": "2-D13@200" gives 2, the index of D13 and 200, while
    ''' "D10@150" gives a count of 0 and a pitch of 150. Without an @ after the first character, the
    ''' bar index and pitch stay 0.
    ''' </summary>
    Public Sub get_bar_data2(ByVal strBar As String, ByVal strList() As String, ByVal nList As Integer, ByRef n1 As Integer, ByRef nBar As Integer, ByRef nPitch As Integer)
        Dim ss1 As String
        Dim ss2 As String
        Dim ss3 As String
        Dim nPos As Integer
        n1 = 0
        nBar = 0
        nPitch = 0
        strBar = Strings.Trim(strBar)
        get_sub_string(strBar, "-", ss1, ss2, nPos)
        If nPos < 1 Then
            ss1 = "0"
            ss2 = strBar
        End If
        n1 = str_to_int(ss1)


        '   鉄筋の種類
        ss3 = ss2
        get_sub_string(ss3, "@", ss1, ss2, nPos)
        If nPos < 1 Then Return
        nBar = get_list_index(ss1, strList, nList)
        nPitch = str_to_int(ss2)
    End Sub
    ''' <summary>
    ''' Reverses con_name: "Lc240" gives kind 1 and 240, and any other prefix gives kind 0. The
    ''' string needs at least two characters, because Substring(0, 2) throws otherwise.
    ''' </summary>
    Public Sub get_concrete_data(ByVal strConcrete As String, ByRef nKind As Integer, ByRef fc As Single)
        Dim ss1 As String
        Dim ss2 As String
        nKind = 0
        ss1 = strConcrete.Substring(0, 2)
        ss2 = strConcrete.Substring(2)
        If ss1 = "Lc" Then
            nKind = 1
        End If
        fc = str_to_float(ss2)
    End Sub
    ''' <summary>
    ''' The N helpers draw on screen in PicScale-scaled coordinates, taking the colour from QBColor
    ''' by palette index (0 to 15) and converting it from the Win32 value. Here nStyle 1 draws
    ''' dashed, 2 dotted and any other value solid; the pen is disposed after each line.
    ''' </summary>
    Public Sub Nline(ByRef g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, Optional ByVal nCol As Integer = 0, Optional ByVal nStyle As Integer = 0, Optional ByVal nWidth As Integer = 1)
        Dim intClr As Integer
        intClr = QBColor(nCol)
        Dim pen1 As Pen = New Pen(ColorTranslator.FromWin32(intClr))
        If nStyle = 1 Then
            pen1.DashStyle = Drawing2D.DashStyle.Dash
        ElseIf nStyle = 2 Then
            pen1.DashStyle = Drawing2D.DashStyle.Dot
        End If
        pen1.Width = nWidth
        g.DrawLine(pen1, PicScale * x1, PicScale * y1, PicScale * x2, PicScale * y2)
        pen1.Dispose()
    End Sub
    ''' <summary>
    ''' Width and height use absolute differences, but the corner is always x1, y1, so for x1 = 10
    ''' and x2 = 5 the box spans 10 to 15, not 5 to 10; pass the upper-left corner first.
    ''' </summary>
    Public Sub Nbox(ByRef g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, Optional ByVal nCol As Integer = 0)
        Dim intClr As Integer
        intClr = QBColor(nCol)
        Dim pen1 As Pen = New Pen(ColorTranslator.FromWin32(intClr))
        Dim width As Single
        Dim height As Single
        width = PicScale * Math.Abs(x2 - x1)
        height = PicScale * Math.Abs(y2 - y1)
        g.DrawRectangle(pen1, PicScale * x1, PicScale * y1, width, height)
        pen1.Dispose()
    End Sub
    ''' <summary>
    ''' Filled version of Nbox with the same corner rule; the default colour index 15 is white in
    ''' the QBColor palette.
    ''' </summary>
    Public Sub NboxFill(ByRef g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, Optional ByVal nCol As Integer = 15)
        Dim intClr As Integer
        intClr = QBColor(nCol)
        Dim sbBrush As SolidBrush = New SolidBrush(ColorTranslator.FromWin32(intClr))
        Dim width As Single
        Dim height As Single
        width = PicScale * Math.Abs(x2 - x1)
        height = PicScale * Math.Abs(y2 - y1)
        g.FillRectangle(sbBrush, PicScale * x1, PicScale * y1, width, height)
        sbBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Converts the centre and radius into the bounding square that DrawEllipse expects.
    ''' </summary>
    Public Sub Ncircle(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal r As Single, Optional ByVal nCol As Integer = 0)
        Dim intClr As Integer
        intClr = QBColor(nCol)
        Dim pen1 As Pen = New Pen(ColorTranslator.FromWin32(intClr))
        Dim topLeft_X As Single = PicScale * (x0 - r)
        Dim topLeft_Y As Single = PicScale * (y0 - r)
        Dim width As Single = PicScale * 2.0! * r
        Dim height As Single = width
        g.DrawEllipse(pen1, topLeft_X, topLeft_Y, width, height)
        pen1.Dispose()
    End Sub
    ''' <summary>
    ''' angle1 is the start angle and angle2 the sweep, both in degrees clockwise from the x axis,
    ''' as DrawArc defines them.
    ''' </summary>
    Public Sub Narc(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal r As Single, ByVal angle1 As Single, ByVal angle2 As Single, Optional ByVal nCol As Integer = 0)
        Dim intClr As Integer
        intClr = QBColor(nCol)
        Dim pen1 As Pen = New Pen(ColorTranslator.FromWin32(intClr))
        Dim left As Single = PicScale * (x0 - r)
        Dim top As Single = PicScale * (y0 - r)
        Dim width As Single = PicScale * 2.0! * r
        Dim height As Single = PicScale * 2.0! * r
        g.DrawArc(pen1, left, top, width, height, angle1, angle2)
        pen1.Dispose()
    End Sub
    ''' <summary>
    ''' Always uses 9-point MS UI Gothic; only the position is scaled by PicScale, not the font.
    ''' </summary>
    Public Sub Nprint(ByRef g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal buf As String, Optional ByVal nCol As Integer = 0)
        Dim intClr As Integer
        intClr = QBColor(nCol)
        Dim sb As SolidBrush = New SolidBrush(ColorTranslator.FromWin32(intClr))
        Dim sFont As Font = New Font("MS UI Gothic", 9)
        g.DrawString(buf, sFont, sb, PicScale * x1, PicScale * y1)
        sb.Dispose()
        sFont.Dispose()
    End Sub
    ''' <summary>
    ''' Returns the fifteen print settings through ByRef arguments and copies page printing, page
    ''' position and caption style into the module fields the print routines read. In the CHART
    ''' build a non-empty pr_style array takes precedence over the registry. A page position above 3
    ''' is reset to 0, and a missing key yields the same defaults that GetValue supplies for missing
    ''' values.
    ''' </summary>
    Public Sub pr_get_style(ByRef pr_fname As Integer, ByRef pr_fsize1 As Integer, _
                            ByRef pr_fsize2 As Integer, ByRef left_margin As Integer, _
                            ByRef right_margin As Integer, ByRef top_margin As Integer, _
                            ByRef bottom_margin As Integer, ByRef centering As Integer, _
                            ByRef section_style As Integer, ByRef section_space As Integer, _
                            ByRef page_print As Integer, ByRef page_pos As Integer, _
                            ByRef line_space As Integer, ByRef caption_style As Integer, _
                            ByRef line_width As Integer)
        Dim regkey As RegistryKey
#If CHART Then
        If pr_style IsNot Nothing Then
            pr_fname = pr_style(0) : pr_fsize1 = pr_style(1) : pr_fsize2 = pr_style(2) : left_margin = pr_style(3)
            right_margin = pr_style(4) : top_margin = pr_style(5) : bottom_margin = pr_style(6) : centering = pr_style(7)
            section_style = pr_style(8) : section_space = pr_style(9) : page_print = pr_style(10) : page_pos = pr_style(11)
            line_space = pr_style(12) : caption_style = pr_style(13) : line_width = pr_style(14)
            pr_page_print = page_print : pr_page_pos = page_pos : pr_caption_style = caption_style
            Return
        End If
#End If
        Try
            regkey = Registry.CurrentUser.OpenSubKey(KEY_PRINTER, True)
            pr_fname = CType(regkey.GetValue("FontName", 0), Integer)
            pr_fsize1 = CType(regkey.GetValue("FontSize1", 1), Integer)
            pr_fsize2 = CType(regkey.GetValue("FontSize2", 1), Integer)
            left_margin = CType(regkey.GetValue("LeftMargin", 15), Integer)
            right_margin = CType(regkey.GetValue("RightMargin", 15), Integer)
            top_margin = CType(regkey.GetValue("TopMargin", 15), Integer)
            bottom_margin = CType(regkey.GetValue("BottomMargin", 15), Integer)
            centering = CType(regkey.GetValue("Centering", 0), Integer)    'default は０（中心に寄せない）
            section_style = CType(regkey.GetValue("SectionStyle", 0), Integer)
            section_space = CType(regkey.GetValue("SectionSpace", 10), Integer)  'ver.3:15 -> 10
            page_print = CType(regkey.GetValue("PagePrint", 1), Integer)
            page_pos = CType(regkey.GetValue("PagePos", 0), Integer)
            If page_pos > 3 Then
                page_pos = 0
            End If
            line_space = CType(regkey.GetValue("LineSpace", 1), Integer)
            caption_style = CType(regkey.GetValue("CaptionStyle", 1), Integer)
            line_width = CType(regkey.GetValue("LineWidth", 1), Integer)

            regkey.Close()

        Catch

            pr_fname = 0    '   font name
            pr_fsize1 = 1   '   font size1
            pr_fsize2 = 1   '   font size2
            left_margin = 15    '   mm
            right_margin = 15    '   mm
            top_margin = 15    '   mm
            bottom_margin = 15    '   mm
            centering = 0
            section_style = 0
            section_space = 10  'Ver.3:15 -> 10
            page_print = 1
            page_pos = 0
            line_space = 1
            caption_style = 1
            line_width = 1
        End Try
        pr_page_print = page_print
        pr_page_pos = page_pos
        pr_caption_style = caption_style
    End Sub
    ''' <summary>
    ''' Writes each setting under the value name pr_get_style reads; CreateSubKey makes the key on
    ''' first use.
    ''' </summary>
    Public Sub pr_put_style(ByVal pr_fname As Integer, ByVal pr_fsize1 As Integer, _
                            ByVal pr_fsize2 As Integer, ByVal left_margin As Integer, _
                            ByVal right_margin As Integer, ByVal top_margin As Integer, _
                            ByVal bottom_margin As Integer, ByVal centering As Integer, _
                            ByVal section_style As Integer, ByVal section_space As Integer, _
                            ByVal page_print As Integer, ByVal page_pos As Integer, _
                            ByVal line_space As Integer, ByVal caption_style As Integer, _
                            ByVal line_width As Integer)
        Dim regkey As RegistryKey

        regkey = Registry.CurrentUser.CreateSubKey(KEY_PRINTER)
        regkey.SetValue("FontName", pr_fname)
        regkey.SetValue("FontSize1", pr_fsize1)
        regkey.SetValue("FontSize2", pr_fsize2)
        regkey.SetValue("LineSpace", line_space)
        regkey.SetValue("LeftMargin", left_margin)
        regkey.SetValue("RightMargin", right_margin)
        regkey.SetValue("TopMargin", top_margin)
        regkey.SetValue("BottomMargin", bottom_margin)
        regkey.SetValue("Centering", centering)
        regkey.SetValue("SectionStyle", section_style)
        regkey.SetValue("SectionSpace", section_space)
        regkey.SetValue("PagePrint", page_print)
        regkey.SetValue("PagePos", page_pos)
        regkey.SetValue("CaptionStyle", caption_style)
        regkey.SetValue("LineWidth", line_width)
        regkey.Close()

    End Sub
    ''' <summary>
    ''' Lays out printed pages for the Graphics target. The font size is the setting plus 8 points
    ''' (9 by default), capped at 11 when opt1 is 1, which also fixes 1.25 line spacing; chry is
    ''' measured from that font on g. Blocks of pr_xw by pr_yw go into one or two columns (pr_xn)
    ''' and pr_yn rows per page. When the layout cannot fit, a message is shown and the routine may
    ''' return before setting them.
    ''' </summary>
    Public Sub pr_init(ByRef g As Graphics, ByVal page_width As Single, ByVal page_height As Single, Optional ByVal opt1 As Integer = 0)
        _pdf = 0
        Dim pr_actpr As Integer
        Dim pr_centering As Integer
        Dim pr_data0 As Integer
        Dim pr_data1 As Integer
        Dim pr_data2 As Integer
        Dim pr_sec_space As Integer
        Dim pr_sec_style As Integer
        Dim pr_pos As Integer
        Dim pr_kaigyo As Integer
        Dim pr_cap_style As Integer
        Dim pr_lwidth As Integer
        Dim pr_lmarg As Integer
        Dim pr_rmarg As Integer
        Dim pr_tmarg As Integer
        Dim pr_bmarg As Integer
        Dim sFont As Font
        Dim margin As Single
        Dim k1 As Integer
        Dim k2 As Integer
        k1 = 0
        k2 = 0
        pr_xn = 0
        pr_yn = 0
        ' Arguments line up by position with pr_get_style's parameters, so pr_actpr receives the
        ' page-print setting and pr_kaigyo the line spacing.
        pr_get_style(pr_data0, pr_data1, pr_data2, pr_lmarg, pr_rmarg, pr_tmarg, pr_bmarg, pr_centering, _
            pr_sec_style, pr_sec_space, pr_actpr, pr_pos, pr_kaigyo, pr_cap_style, pr_lwidth)
        If pr_data0 = 0 Then
            pr_font_name = PR_MINCHO
        Else
            pr_font_name = PR_GOTHIC
        End If
        pr_font_size1 = pr_data1 + 8
        pr_font_size2 = pr_data2 + 6
        If opt1 = 1 And pr_font_size1 > 11 Then pr_font_size1 = 11   '  8-11point
        sFont = New Font(pr_font_name, pr_font_size1)
        chry = sFont.GetHeight(g)

        chrx = chry / 2.0!
        If opt1 = 1 Then
            line_h = 1.25! * chry
        Else
            If pr_kaigyo = 0 Then
                line_h = chry
            ElseIf pr_kaigyo = 1 Then
                line_h = 1.25! * chry
            Else
                line_h = 1.5! * chry
            End If
        End If
        ' Settings 0, 1 and anything else give pen widths 0.2, 0.5 and 1.0; pdf_init uses thinner
        ' values.
        If pr_lwidth = 0 Then
            pr_line_width = 0.2!
        ElseIf pr_lwidth = 1 Then
            pr_line_width = 0.5!
        Else
            pr_line_width = 1.0!
        End If
        origin_width = page_width
        origin_height = page_height
        margin = pr_sec_space * MM_TO_INCH
        ' The centred layout checks that one block fits, then centres either one block or the pair
        ' of blocks plus the section gap as a unit. For width 800, chrx 7.5, pr_xw 40 and a 10 mm
        ' gap (39.37), two blocks need 639.37 and fit, so origin_x is about 80.3.
        If pr_centering = 1 Then
            If origin_width < pr_xw * chrx Then
                err_200("印刷領域が確保できません。文字サイズ・左の余白等を小さくして下さい。")
                Return
            End If
            If origin_width < 2 * pr_xw * chrx + margin Then
                k1 = 1
                origin_x = (origin_width - pr_xw * chrx) / 2.0!
            Else
                k1 = 2
                origin_x = (origin_width - (2 * pr_xw * chrx + margin)) / 2.0!
            End If
        Else
            ' The left-aligned layout starts at the left margin and adds a second column only if
            ' two blocks and the gap still fit after it; if not even one block fits, the message
            ' is shown but layout continues.
            origin_x = MM_TO_INCH * pr_lmarg
            If origin_width < pr_xw * chrx + origin_x Then
                err_200("印刷領域が確保できません。文字サイズまたは左余白を小さくして下さい。")
            Else
                If origin_width < (2 * pr_xw * chrx + margin + origin_x) Then
                    k1 = 1
                Else
                    k1 = 2
                End If
            End If
        End If
        ' A section style of 0 forces a single column whatever would fit.
        If pr_sec_style = 0 Then
            k1 = 1
        ElseIf k1 = 1 Then

        End If
        ' The second column starts one block width plus the gap to the right of origin_x.
        If k1 = 2 Then
            section_x = origin_x + pr_xw * chrx + margin
        End If
        origin_y = MM_TO_INCH * pr_tmarg
        cur_x = origin_x
        cur_y = origin_y
        margin = MM_TO_INCH * pr_bmarg
        If origin_height < (pr_yw * line_h + margin) Then
            err_200("印刷領域が確保できません。文字サイズ・行間・上の余白等を小さくして下さい。")
            Return
        End If
        ' Rows per page leave the top and bottom margins and four character heights free. With
        ' height 1100, 15 mm margins (59.055 each), chry 15, pr_yw 20 and line_h 18.75, (1100 -
        ' 118.11 - 60) / 375 truncates to 2; the check below drops a row only if fewer than 2
        ' units would remain.
        k2 = CType(Int((origin_height - origin_y - margin - 4.0! * chry) / (pr_yw * line_h)), Integer)
        If Int(origin_height) - k2 * pr_yw * line_h < 2.0! Then
            k2 = k2 - 1
        End If
        pr_xn = k1
        pr_yn = k2

    End Sub

    ''' <summary>
    ''' Moves cur_x and cur_y to column xn of the next block row. A non-zero yn adds one block
    ''' height to the current cur_y, so rows must be visited in order down the page, and yn 0
    ''' returns to the top. The call with both arguments 0 resets only cur_y and leaves cur_x
    ''' unchanged.
    ''' </summary>
    Public Sub pr_set_info(ByVal xn As Integer, ByVal yn As Integer)
        '**** y position
        If xn = 0 And yn = 0 Then
            cur_y = origin_y
            Return
        End If
        If yn = 0 Then
            cur_y = origin_y
        Else
            cur_y = cur_y + pr_yw * line_h
        End If
        If xn = 0 Then
            cur_x = origin_x
        Else
            cur_x = section_x
        End If
    End Sub
    ''' <summary>
    ''' Draws buf at x1 character widths and y lines from the current block origin, on g or on
    ''' _c1pdf depending on _pdf. With chrx 7.5 and line_h 18.75, x1 = 10 and y = 2 place it 75
    ''' units right and 37.5 down. The PDF path moves _rcpdf and keeps the size pdf_init gave it.
    ''' </summary>
    Public Sub pr_print1(ByRef g As Graphics, ByVal fnt As Font, ByVal y As Single, ByVal x1 As Single, _
        ByVal buf As String)
        If _pdf = 0 Then
            g.DrawString(buf, fnt, Brushes.Black, cur_x + x1 * chrx, cur_y + y * line_h)
        Else
            _rcpdf.X = cur_x + x1 * chrx
            _rcpdf.Y = cur_y + y * line_h
            _c1pdf.DrawString(buf, fnt, Brushes.Black, _rcpdf)

        End If

    End Sub
    ''' <summary>
    ''' pr_print2 to pr_print5 put several strings on the same line by calling pr_print1 repeatedly,
    ''' in argument order.
    ''' </summary>
    Public Sub pr_print2(ByRef g As Graphics, ByVal fnt As Font, ByVal y As Single, _
        ByVal x1 As Single, ByVal buf1 As String, _
        ByVal x2 As Single, ByVal buf2 As String)
        pr_print1(g, fnt, y, x1, buf1)
        pr_print1(g, fnt, y, x2, buf2)
    End Sub
    Public Sub pr_print3(ByRef g As Graphics, ByVal fnt As Font, ByVal y As Single, _
        ByVal x1 As Single, ByVal buf1 As String, _
        ByVal x2 As Single, ByVal buf2 As String, _
        ByVal x3 As Single, ByVal buf3 As String)
        pr_print1(g, fnt, y, x1, buf1)
        pr_print1(g, fnt, y, x2, buf2)
        pr_print1(g, fnt, y, x3, buf3)
    End Sub
    Public Sub pr_print4(ByRef g As Graphics, ByVal fnt As Font, ByVal y As Single, _
        ByVal x1 As Single, ByVal buf1 As String, _
        ByVal x2 As Single, ByVal buf2 As String, _
        ByVal x3 As Single, ByVal buf3 As String, _
        ByVal x4 As Single, ByVal buf4 As String)
        pr_print1(g, fnt, y, x1, buf1)
        pr_print1(g, fnt, y, x2, buf2)
        pr_print1(g, fnt, y, x3, buf3)
        pr_print1(g, fnt, y, x4, buf4)
    End Sub
    Public Sub pr_print5(ByRef g As Graphics, ByVal fnt As Font, ByVal y As Single, _
        ByVal x1 As Single, ByVal buf1 As String, _
        ByVal x2 As Single, ByVal buf2 As String, _
        ByVal x3 As Single, ByVal buf3 As String, _
        ByVal x4 As Single, ByVal buf4 As String, _
        ByVal x5 As Single, ByVal buf5 As String)
        pr_print1(g, fnt, y, x1, buf1)
        pr_print1(g, fnt, y, x2, buf2)
        pr_print1(g, fnt, y, x3, buf3)
        pr_print1(g, fnt, y, x4, buf4)
        pr_print1(g, fnt, y, x5, buf5)
    End Sub
    ''' <summary>
    ''' Unlike pr_print1, x and y are drawing units multiplied by pr_scale_x and pr_scale_y rather
    ''' than character cells; pr_box, pr_line and pr_circle share this coordinate system.
    ''' </summary>
    Public Sub pr_print0(ByRef g As Graphics, ByVal fnt As Font, ByVal x As Single, ByVal y As Single, ByVal buf As String)
        If _pdf = 0 Then
            g.DrawString(buf, fnt, Brushes.Black, cur_x + pr_scale_x * x, cur_y + pr_scale_y * y)
        Else
            _rcpdf.X = cur_x + pr_scale_x * x
            _rcpdf.Y = cur_y + pr_scale_y * y
            _c1pdf.DrawString(buf, fnt, Brushes.Black, _rcpdf)

        End If
    End Sub
    ''' <summary>
    ''' Draws a box with its upper-left corner at x1, y1 and an absolute-difference size, as in
    ''' Nbox. The pen is nWidth times pr_line_width, so 2 with the 0.5 setting gives 1.0.
    ''' </summary>
    Public Sub pr_box(ByRef g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, Optional ByVal nWidth As Integer = 1)
        Dim width As Single
        Dim height As Single
        Dim pen1 As Pen = New Pen(Color.Black)
        width = pr_scale_x * Math.Abs(x2 - x1)
        height = pr_scale_y * Math.Abs(y2 - y1)
        pen1.Width = nWidth * pr_line_width
        If _pdf = 0 Then
            g.DrawRectangle(pen1, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, width, height)
        Else
            _c1pdf.DrawRectangle(pen1, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, width, height)

        End If
        pen1.Dispose()
    End Sub
    ''' <summary>
    ''' Uses the same scaling and pen rule as pr_box; nStyle 1 draws dashed and 2 dotted.
    ''' </summary>
    Public Sub pr_line(ByRef g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, Optional ByVal nStyle As Integer = 0, Optional ByVal nWidth As Integer = 1)
        Dim pen1 As Pen = New Pen(Color.Black)
        If nStyle = 1 Then
            pen1.DashStyle = Drawing2D.DashStyle.Dash
        ElseIf nStyle = 2 Then
            pen1.DashStyle = Drawing2D.DashStyle.Dot
        End If
        pen1.Width = nWidth * pr_line_width
        If _pdf = 0 Then
            g.DrawLine(pen1, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, _
                        cur_x + pr_scale_x * x2, cur_y + pr_scale_y * y2)
        Else
            _c1pdf.DrawLine(pen1, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, _
                        cur_x + pr_scale_x * x2, cur_y + pr_scale_y * y2)
        End If
        pen1.Dispose()
    End Sub
    ''' <summary>
    ''' The bounding square uses pr_scale_x for both width and height, so the circle stays round
    ''' even when pr_scale_y differs, while its top edge is placed with pr_scale_y.
    ''' </summary>
    Public Sub pr_circle(ByRef g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal r As Single, Optional ByVal nWidth As Integer = 1)
        Dim width As Single
        Dim height As Single
        Dim pen1 As Pen = New Pen(Color.Black)
        Dim topLeft_X As Single = pr_scale_x * (x0 - r)
        Dim topLeft_Y As Single = pr_scale_y * (y0 - r)

        width = pr_scale_x * 2.0! * r
        height = width
        pen1.Width = nWidth * pr_line_width
        If _pdf = 0 Then
            g.DrawEllipse(pen1, cur_x + topLeft_X, cur_y + topLeft_Y, width, height)
        Else
            _c1pdf.DrawEllipse(pen1, cur_x + topLeft_X, cur_y + topLeft_Y, width, height)
        End If
        pen1.Dispose()
    End Sub
    ''' <summary>
    ''' Prints "(n)" with n = pr_page_num + page_num - 1, so a start of 5 on page 3 gives "(7)".
    ''' pr_page_pos 0 and 2 print at the top and 1 and 3 at the bottom, while 0 and 1 align right
    ''' and 2 and 3 centre. The Graphics path sits 10 mm inside the page edge and reserves one
    ''' character more than the text. The PDF path aligns within a 10-unit strip 20 units inside the
    ''' page. In the CHART build the number comes from pr_global_page, and pr_head_foot runs before
    ''' the on/off check.
    ''' </summary>
    Public Sub pr_page(ByRef g As Graphics, ByVal page_num As Integer)
        Dim y1 As Single
        Dim x1 As Single
        Dim sFont As Font
        Dim pr_margin As Integer = 10
        Dim margin_x As Integer = 20
        Dim str_page As String
        Dim spc As Integer

        sFont = New Font(pr_font_name, 9)
#If CHART Then
        page_num = pr_global_page
        pr_head_foot(g)
#End If
        If pr_page_print = 0 Then Return

        str_page = "(" + CType(pr_page_num + page_num - 1, String) + ")"
        If _pdf = 0 Then
            spc = Len(str_page) + 1
            If pr_page_pos = 0 Or pr_page_pos = 2 Then
                y1 = pr_margin * MM_TO_INCH
            Else
                y1 = origin_height - pr_margin * MM_TO_INCH - chry
            End If
            If pr_page_pos = 0 Or pr_page_pos = 1 Then
                x1 = origin_width - pr_margin * MM_TO_INCH - spc * chrx
            Else
                x1 = origin_width / 2.0! - spc * chrx / 2.0!
            End If
            g.DrawString(str_page, sFont, Brushes.Black, x1, y1)
        Else
            Dim r As RectangleF
            Dim sf As StringFormat
            r.X = margin_x
            r.Width = origin_width - 2 * margin_x
            r.Height = 10
            sf = New StringFormat()
            If pr_page_pos = 0 Or pr_page_pos = 2 Then
                r.Y = margin_x
            Else
                r.Y = origin_height - margin_x - 10
            End If
            If pr_page_pos = 0 Or pr_page_pos = 1 Then
                sf.Alignment = StringAlignment.Far
                sf.LineAlignment = StringAlignment.Far
            Else
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
            End If
            _c1pdf.DrawString(str_page, sFont, Brushes.Black, r, sf)
        End If

    End Sub
    '   梁計算のタイトルおよびコメント(20桁)の印刷
    Public Sub pr_caption_print(ByVal g As Graphics)
        ' Prints nothing for a blank caption; otherwise it draws the caption at the block origin
        ' and moves cur_y down two character heights, so following output starts below it.
        If Trim(pr_caption) = "" Then Return
        If pr_caption_style = 0 Then
            pr_print1(g, New Font(pr_font_name, pr_font_size1), 0, 0, Trim(pr_caption))
        Else
            pr_print1(g, New Font(PR_GOTHIC, pr_font_size1), 0, 0, Trim(pr_caption))
        End If
        cur_y = cur_y + 2.0! * chry
    End Sub
    '   梁計算のタイトルおよび連番タイトルの印刷
    Public Sub pr_title_print(ByVal g As Graphics, ByVal title As String, Optional ByVal y As Integer = 1)
        ' Draws the title two character widths in, on line y (default 1), in the chosen print font
        ' when the caption style is 0 and in the gothic font otherwise.
        If pr_caption_style = 0 Then
            pr_print1(g, New Font(pr_font_name, pr_font_size1), y, 2, title)
        Else
            pr_print1(g, New Font(PR_GOTHIC, pr_font_size1), y, 2, title)
        End If

    End Sub
    '   PrintView用
    Public Sub pdf_init()
        ' Lays out A4 pages for the PDF document instead of a Graphics and sets _pdf to 1. chry is
        ' estimated as 1.05 times the font size because there is no Graphics to measure, so 9
        ' points gives 9.45. Margins scale 15 mm to 50 units, so 10 mm gives about 33.3. Output is
        ' always one column, and _rcpdf takes the page rectangle shrunk by 50 on each side as its
        ' size. The document is cleared for new output, in the CHART build only on global page 1.
        _pdf = 1
        Dim pr_actpr As Integer
        Dim pr_centering As Integer
        Dim pr_data0 As Integer
        Dim pr_data1 As Integer
        Dim pr_data2 As Integer
        Dim pr_sec_space As Integer
        Dim pr_sec_style As Integer
        Dim pr_pos As Integer
        Dim pr_kaigyo As Integer
        Dim pr_cap_style As Integer
        Dim pr_lwidth As Integer
        Dim pr_lmarg As Integer
        Dim pr_rmarg As Integer
        Dim pr_tmarg As Integer
        Dim pr_bmarg As Integer
        Dim ftrect As RectangleF
        Dim sFont As Font
        Dim margin As Single
        Dim k1 As Integer
        Dim k2 As Integer
        k1 = 0
        k2 = 0
        pr_xn = 0
        pr_yn = 0
        pr_get_style(pr_data0, pr_data1, pr_data2, pr_lmarg, pr_rmarg, pr_tmarg, pr_bmarg, pr_centering, _
                pr_sec_style, pr_sec_space, pr_actpr, pr_pos, pr_kaigyo, pr_cap_style, pr_lwidth)
        If pr_data0 = 0 Then
            pr_font_name = PR_MINCHO
        Else
            pr_font_name = PR_GOTHIC
        End If
        pr_font_size1 = pr_data1 + 8
        pr_font_size2 = pr_data2 + 6
        sFont = New Font(pr_font_name, pr_font_size1)
        chry = CType(1.05 * pr_font_size1, Single)
        chrx = chry / 2.0!

        If pr_kaigyo = 0 Then
            line_h = chry
        ElseIf pr_kaigyo = 1 Then
            line_h = 1.25! * chry
        Else
            line_h = 1.5! * chry
        End If
        If pr_lwidth = 0 Then
            pr_line_width = 0.1!
        ElseIf pr_lwidth = 1 Then
            pr_line_width = 0.3!
        Else
            pr_line_width = 0.8!
        End If
        _c1pdf.PaperKind = PaperKind.A4
        ftrect = _c1pdf.PageRectangle
        origin_width = ftrect.Width
        origin_height = ftrect.Height
        ftrect.Inflate(-50.0!, -50.0!)

        k1 = 1
        origin_x = CType(50 * pr_lmarg / 15.0#, Single)
        origin_y = CType(50 * pr_tmarg / 15.0#, Single)
        If pr_centering = 1 Then
            If origin_width < pr_xw * chrx Then
                err_200("印刷領域が確保できません。文字サイズ・左の余白等を小さくして下さい。")
                Return
            End If
            origin_x = (origin_width - pr_xw * chrx) / 2.0!
        Else
            If origin_width < pr_xw * chrx + origin_x Then
                err_200("印刷領域が確保できません。文字サイズまたは左余白を小さくして下さい。")
            End If
        End If
        cur_x = origin_x
        cur_y = origin_y

        margin = CType(50 * pr_bmarg / 15.0#, Single)
        ' Rows are computed as in pr_init, but before the height check; when that check fails the
        ' routine returns before storing them, so pr_yn stays 0.
        k2 = CType(Int((origin_height - origin_y - margin - 4.0! * chry) / (pr_yw * line_h)), Integer)
        If origin_height < (pr_yw * line_h + margin) Then
            err_200("印刷領域が確保できません。文字サイズ・行間・上の余白等を小さくして下さい。")
            Return


        End If
        If Int(origin_height) - k2 * pr_yw * line_h < 2.0! Then
            k2 = k2 - 1
        End If
        pr_xn = k1
        pr_yn = k2

        '   PDFは原点が左上

        _rcpdf.X = origin_x
        _rcpdf.Y = origin_y
        _rcpdf.Width = ftrect.Width
        _rcpdf.Height = ftrect.Height
#If CHART Then
        If pr_global_page = 1 Then _c1pdf.Clear()
#Else
        _c1pdf.Clear()
#End If

    End Sub

    ''' <summary>
    ''' Shortens text to fit MaxByte bytes in Shift_JIS, where ASCII characters count one byte and
    ''' full-width characters two. Characters are kept while the running count stays below MaxByte -
    ''' 2, and then ".." is appended. With MaxByte 10, "ABCDEFGHIJKL" gives "ABCDEFG.." (9 bytes),
    ''' and six full-width characters (12 bytes) give three of them plus "..". Text already within
    ''' MaxByte is returned unchanged.
    ''' </summary>
    Public Function get_short_str(ByVal strBuf As String, ByVal MaxByte As Integer) As String
        '   半角２バイトとしてカウント　MaxByteを越える場合 .....を付加して返す
        Dim strPrint As String
        Dim strShort As String
        Dim strTemp As String
        Dim nByte As Integer
        Dim sjisenc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim i As Integer

        strPrint = strBuf
        nByte = sjisenc.GetByteCount(strBuf)
        If nByte <= MaxByte Then Return strBuf
        Dim nCount As Integer = 0
        strShort = ""
        For i = 0 To strBuf.Length - 1
            strTemp = strBuf.Substring(i, 1)
            nCount = nCount + sjisenc.GetByteCount(strTemp)
            If nCount >= MaxByte - 2 Then
                Exit For
            End If
            strShort = strShort + strTemp
        Next
        strPrint = strShort + ".."
        Return strPrint
    End Function
    ''' <summary>
    ''' Limits each of the eleven entries to at most 2, so a 3 accepted by get_kei_mat becomes 2.
    ''' </summary>
    Public Sub conv_sd490(ByRef mat() As Integer)
        Dim i As Integer
        For i = 0 To 10
            If mat(i) > 2 Then mat(i) = 2
        Next
    End Sub
    ''' <summary>
    ''' Pads s1 on the left with n1 - length + 1 spaces, so the result is one character longer than
    ''' n1: "ab" with 5 gets four spaces and has six characters. Strings longer than n1 come back
    ''' unchanged.
    ''' </summary>
    Public Function set_str_len(ByVal s1 As String, ByVal n1 As Integer) As String
        Dim s2 As String
        Dim i As Integer
        Dim nLen As Integer
        nLen = s1.Length
        If nLen > n1 Then Return s1
        s2 = s1
        For i = nLen To n1
            s2 = " " + s2
        Next
        Return s2

    End Function
    ''' <summary>
    ''' Maps 1 to 8 onto 0, 1, 1, 2, 2, 3, 4, 5, pairing 2 with 3 and 4 with 5; any other n gives 0,
    ''' the same result as 1.
    ''' </summary>
    Public Function get_kei_num(ByVal n As Integer) As Integer
        '   sigema_tc_ay
        Select Case n
            Case 1
                Return 0
            Case 2
                Return 1
            Case 3
                Return 1
            Case 4
                Return 2
            Case 5
                Return 2
            Case 6
                Return 3
            Case 7
                Return 4
            Case 8
                Return 5
            Case Else
                Return 0
        End Select

    End Function
    ''' <summary>
    ''' Compares the extension case-insensitively, so "a.Zip" and "A.ZIP" both count.
    ''' get_command_line applies it to a directory path, where it detects a path leading into an
    ''' archive.
    ''' </summary>
    Public Function QueryZip(ByVal strFileName As String) As Boolean
        '   Ver. 6.4.6
        Dim s1 As String
        Dim ss As String
        s1 = System.IO.Path.GetExtension(strFileName)
        ss = s1.ToUpper
        If ss = ".ZIP" Then Return True
        Return False
    End Function
End Module
