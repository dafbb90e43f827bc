' Lets the user pick one section from a list and writes the choice back. On load it copies the svf
' and svi arrays of beam_t into local arrays. dati(0) then picks a range of section numbers, from
' shp_get or from the hp_shape table. When results exist (flg = 1), each candidate is run through
' beam_t_cal to fill two result columns, and rows whose sum exceeds 1 are shown in red. OK writes
' the chosen section and recalculated results back and sets job_flg = 1; double-click does the
' same.
Option Strict Off
Option Explicit On
Partial Public Class frmBeam_t2
    Inherits System.Windows.Forms.Form
#Region "フォーム変数"
    Dim datf(2) As Single
    Dim dats(7) As Single
    ''' <summary>
    ''' Result slots filled by beam_t_cal. Entries 2, 3, 9, 12, 13 and 19 feed the list columns.
    ''' </summary>
    Dim resf(31) As Single
    Dim dati(13) As Integer
    Dim opt(5) As Integer
    ''' <summary>
    ''' `ls` is the first section number listed, so row i is section ls + i. `flg` is 1 when resf(0)
    ''' or resf(10) exceeds 0.001 in size.
    ''' </summary>
    Dim ls, flg As Integer
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmBeam_t2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim wk(9), msc, i, j, wf As Integer
        Dim wp_kind, wp_str, wp_ratio As String
        Dim ck As Integer
        Dim ws(4), a(7) As Single
        Dim wx As Single

        For i = 0 To 2
            datf(i) = beam_t.svf1(i)
        Next i
        For i = 0 To 7
            dats(i) = beam_t.svf2(i)
        Next
        For i = 0 To 31
            resf(i) = beam_t.svf3(i)
        Next
        For i = 0 To 11
            dati(i) = beam_t.svi1(i)
        Next
        For i = 0 To 4
            opt(i) = beam_t.svi2(i)
        Next

        shp_get(0, wk)

        ' Example: when dati(0) = 1, the range runs from wk(0) + 1 to wk(1). Type 10 runs from 1
        ' to h_pat, using hp_shape rows from 0.
        Select Case dati(0)
            Case 0
                wf = 1
                msc = wk(0)
            Case 1, 2
                wf = wk(dati(0) - 1) + 1
                msc = wk(dati(0))
            Case 4, 6
                wf = wk(6)
                msc = wk(3)
            Case 5, 7
                wf = wk(7)
                msc = wk(4)
            Case 10
                wf = 1
                msc = h_pat
        End Select

        Select Case dati(0)
            Case 0, 1, 2, 10
                wp_kind = "  H"
            Case 4
                wp_kind = "  ["
            Case 5
                wp_kind = "  C"
            Case 6
                wp_kind = " 2["
            Case 7
                wp_kind = " 2C"
        End Select
        ls = wf
        If Math.Abs(resf(0)) > 0.001F Or Math.Abs(resf(10)) > 0.001F Then
            flg = 1
        Else
            flg = 0
        End If

        ck = 0
        lvMembList.Items.Clear()
        ' Gives msc - wf + 1 rows, so wf = 5 and msc = 8 list sections 5 through 8.
        For i = 0 To msc - wf
            If dati(0) <> 10 Then
                stl_shp(wf + i, ws, a)
            Else
                For j = 0 To 4
                    ws(j) = hp_shape(i, j)
                Next j
                hp_ai(ws, a)
            End If
            mem_str(wp_kind, ws, wp_str)
            Dim lvItem As New System.Windows.Forms.ListViewItem(wp_str)

            If flg = 1 Then
                beam_t.beam_t_cal(ws, a, datf, dati, opt, resf)

                ' A row turns red when either sum exceeds 1. The ratio column shows the larger of
                ' the two sums.
                If resf(2) + resf(3) > 1 Or resf(12) + resf(13) > 1 Then
                    ck = 1
                Else
                    ck = 0
                End If
                If resf(2) + resf(3) > resf(12) + resf(13) Then
                    wx = resf(2) + resf(3)
                Else
                    wx = resf(12) + resf(13)
                End If

                num_out_22(wx, wp_ratio)
                lvItem.SubItems.Add(wp_ratio)

                ' Takes the smaller of resf(9) and resf(19), ignoring a value below 0.001. It caps
                ' the result at 9999 and keeps the integer part. Example: 450.7 and 0 give
                ' "1/450".
                If resf(9) > 0.001F Or resf(19) > 0.001F Then
                    If resf(9) < 0.001F Then
                        wx = resf(19)
                    ElseIf resf(19) < 0.001F Then
                        wx = resf(9)
                    Else
                        If resf(9) > resf(19) Then
                            wx = resf(19)
                        Else
                            wx = resf(9)
                        End If
                    End If
                    If wx > 9999 Then
                        wp_ratio = "9999"
                    Else
                        wp_ratio = Int(wx)
                    End If
                    wp_ratio = "1/" & wp_ratio
                    lvItem.SubItems.Add(wp_ratio)
                End If
            End If
            lvMembList.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvItem})
            If ck = 1 Then
                ' The list was cleared before the loop, so Items(i) is the item just added.
                lvMembList.Items(i).ForeColor = Color.Red
            Else
                lvMembList.Items(i).ForeColor = Color.Black
            End If
        Next i
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim ws(4), a(7) As Single
        Dim i, ck As Integer

        ck = -1
        ' The first selected row is used. With none selected, the dialog returns Cancel.
        For i = 0 To lvMembList.Items.Count - 1
            If lvMembList.Items(i).Selected Then
                ck = i
                Exit For
            End If
        Next i
        If ck = -1 Then
            DialogResult = DialogResult.Cancel
            Exit Sub
        End If

        ' The section number is rebuilt from the row. Example: ls = 1 and row 2 give section 3,
        ' which maps back to hp_shape row 2 for type 10.
        dati(1) = ls + ck
        dati(5) = dati(0)

        If dati(0) <> 10 Then
            stl_shp(dati(1), ws, a)
            For i = 0 To 3
                ' For steel types, the four dimensions go to dats(4) through dats(7). For type 10,
                ' five values go to dats(0) through dats(4).
                dats(i + 4) = ws(i)
            Next
        Else
            For i = 0 To 4
                ws(i) = hp_shape(dati(1) - 1, i)
                dats(i) = ws(i)
            Next i
            hp_ai(ws, a)
        End If

        If flg = 1 Then
            beam_t.beam_t_cal(ws, a, datf, dati, opt, resf)
        End If

        For i = 0 To 7
            beam_t.svf2(i) = dats(i)
        Next
        For i = 0 To 31
            beam_t.svf3(i) = resf(i)
        Next
        ' Only dati(0) through dati(7) are written back, which covers the updated entries 1 and 5.
        For i = 0 To 7
            beam_t.svi1(i) = dati(i)
        Next
        ' Tells the caller a section was chosen.
        job_flg = 1
        DialogResult = DialogResult.OK
    End Sub

    Private Sub lvMembList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvMembList.DoubleClick
        btnOK_Click(sender, e)
    End Sub

End Class
