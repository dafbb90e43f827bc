''' <summary>
''' Holds the shared state and helpers for a shape-editing Windows Forms program: file-name and
''' registry-key constants, pattern tables sized by fixed bounds, and conversions between numbers
''' and display text. Main starts the form, and any code can read and write the tables and counters
''' directly because they are public module fields.
''' </summary>
Module UserShapeMod

    Public Const FILE_TBL As String = "SC7W.TBL"
    Public Const FILE_USR As String = "SC7USR.TBL"
    Public Const FILE_HELP As String = "RCS7.CHM"

    Public Const KEY_START As String = "Software\Structure\RCS7\Startup"

    Public sc_usr, help_file As String
    Public num_h As Short
    Public job_flg As Integer
    Public cur_sel As Integer

    Public Const EP As Single = 0.01
    Public Const MAX_H_PAT As Integer = 20
    Public Const MAX_OTHER_PAT As Integer = 10
    Public Const POS_H_PAT As Integer = 21
    Public Const POS_W_PAT As Integer = 501
    Public Const POS_C_PAT As Integer = 901
    Public Const POS_L_PAT As Integer = 1301

    ''' <summary>
    ''' VB array bounds are inclusive, so this is 21 rows by 5 columns.
    ''' </summary>
    Public list_h(MAX_H_PAT, 4) As Single
    Public num_other(3) As Short
    Public list_other(3, 10, 9) As Single
    Public temp(10) As Single

    <STAThread()>
    Sub Main()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmUserShape()) ' Run the application with the shape form
    End Sub

    Function float_to_str(ByVal f As Single) As String
        Dim tmp As String
        Dim num As Integer

        tmp = ""
        ' Values within 0.001 of zero return an empty string.
        If f > 0.001 Or f < -0.001 Then
            ' Scaling to thousandths picks the shown decimals, e.g. 2.5 gives 2500, not a multiple
            ' of 1000 but of 100, so "2.5".
            num = 1000.0# * f
            If num Mod 1000 = 0 Then
                tmp = Format(f, "########0")
            ElseIf num Mod 100 = 0 Then
                tmp = Format(f, "########0.0")
            ElseIf num Mod 10 = 0 Then
                tmp = Format(f, "########0.00")
            Else
                tmp = Format(f, "########0.000")
            End If

        End If
        float_to_str = tmp
    End Function

    Function str_to_float(ByVal buf As String) As Single
        Dim f As Single

        f = 0.0#
        buf = Trim(buf)
        If buf <> "" Then
            Try
                ' Val reads only the leading number, so "12abc" gives 12.
                f = Val(buf)
            Catch ex As Exception
                f = 0.0#
            End Try
        End If

        str_to_float = f
    End Function

    Sub err_200(ByVal message As String)
        MsgBox(message, vbCritical, "警告")
    End Sub
End Module
