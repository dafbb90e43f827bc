Option Strict Off
Option Explicit On
' The steel programs' own globals that S6Mod reads (030 Beam_n.vb:27-44)
Module SteelProgram
    ''' <summary>
    ''' Defs returns the three string arrays declared here after running S6Mod's stl_def or
    ''' stl_def_add.
    ''' </summary>
    Public stl_mat, blt_n, htb_mat, blt_d, blt_p As Integer
    Public stl_f(8), stl_40(8), blt_r(4) As Single
    Public stl_c(8), blt_c(4), htb_c(2) As String
End Module
''' <summary>What Chart Print's printers use of S6Mod (RC6Mod in 002 forwards to these).</summary>
Public Class ChartSteel
    ''' <summary>The file header's unit and job: S6Mod's stl_def and data ids read them.</summary>
    Public Shared Sub SetFile(ByVal unit_si As Integer, ByVal unit_conv As Integer, ByVal job_id As Integer, ByVal filwrk As String)
        ' Copies the file header into S6Mod. The data ids and deck values below are set here too,
        ' so SetFile must run before read_data, Defs and Pats.
        S6Mod.unit_si = unit_si : S6Mod.unit_conv = unit_conv : S6Mod.job_id = job_id : S6Mod.FilWrk = filwrk
        ' The ids are offset from job_id, so job 20 gives 2720, 2820 and 2920.
        S6Mod.data_id = CShort(2700 + job_id) : S6Mod.data_id_r2 = CShort(2800 + job_id) : S6Mod.data_id_r3 = CShort(2900 + job_id)
        ' the deck plates' ft, as a steel program's start check (get_user_info) leaves them
        S6Mod.deck_si(0) = 135 : S6Mod.deck_si(1) = 155
    End Sub
    ''' <summary>
    ''' counter and unit_si are copied out only after the read, so they reflect the file just read.
    ''' </summary>
    Public Shared Function read_data(ByVal data_name As String, ByRef counter As Integer, ByRef unit_si As Integer) As Integer
        read_data = S6Mod.read_data(data_name)
        counter = S6Mod.counter : unit_si = S6Mod.unit_si
    End Function
    ''' <summary>
    ''' The arrays come back in the order stl_c, blt_c, htb_c, and add selects stl_def_add over
    ''' stl_def.
    ''' </summary>
    Public Shared Function Defs(ByVal add As Boolean) As String()()
        If add Then S6Mod.stl_def_add() Else S6Mod.stl_def()
        Return New String()() {stl_c, blt_c, htb_c}
    End Function
    Public Shared Function Pats() As Integer()
        ' The last two entries are the deck values that SetFile sets to 135 and 155.
        Return New Integer() {S6Mod.h_pat, S6Mod.w_pat, S6Mod.c_pat, S6Mod.l_pat, S6Mod.deck_si(0), S6Mod.deck_si(1)}
    End Function
    Public Shared Sub read_user_shape()
        S6Mod.read_user_shape()
    End Sub
    Public Shared Sub set_hp_shape()
        S6Mod.set_hp_shape()
    End Sub
    Public Shared Sub set_other_shape()
        S6Mod.set_other_shape()
    End Sub
    ''' <summary>
    ''' sp and ai are passed ByRef, so S6Mod can replace the arrays as well as fill them.
    ''' </summary>
    Public Shared Sub stl_shp(ByVal snum As Integer, ByRef sp() As Single, ByRef ai() As Single)
        S6Mod.stl_shp(snum, sp, ai)
    End Sub
    Public Shared Sub prn_stl(ByVal snum As Integer, ByVal sp() As Single, ByVal mat As Integer, ByRef buf As String)
        S6Mod.prn_stl(snum, sp, mat, buf)
    End Sub
    Public Shared Sub prn_arg(ByVal id As Integer, ByRef buf As String)
        S6Mod.prn_arg(id, buf)
    End Sub
    Public Shared Function num_out_f(ByVal s As Single) As String
        Return S6Mod.num_out_f(s)
    End Function
    Public Shared Function num_out_str(ByVal s As Single) As String
        Return S6Mod.num_out_str(s)
    End Function
    Public Shared Function tcm_to_nm(ByVal s As Single) As Single
        Return S6Mod.tcm_to_nm(s)
    End Function
    Public Shared Sub num_out_70(ByVal n As Single, ByRef num As String)
        S6Mod.num_out_70(n, num)
    End Sub
End Class
