''' <summary>
''' Lists candidate steel column sections, and the check ratio of each when loads are given, so the
''' user can pick one for the current case. On load it copies the shared arrays svf1, svf2, svf3,
''' svi1 and svi2 into the form's own arrays and asks shp_get for the member-number bounds of each
''' section family. It then fills lvMembList with one row per member of the family in dati(0).
''' Confirming turns the selected row back into a member number, recalculates with col_s_cal and
''' writes the section, results and integer data back to svf2, svf3 and svi1.
''' </summary>
Public Class frmCol_s2
    Inherits System.Windows.Forms.Form

    'input data single precision
    Dim datf(8) As Single

    'input data double precision
    Dim dats(7) As Single

    'result data
    Dim resf(16) As Single

    'input data integer type
    Dim dati(11) As Integer

    Dim opt(5) As Integer

    '一覧表の部材の下限
    Dim ls As Integer

    'over flag
    Dim flg As Integer


    Private Sub frmCol_s2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim ix As Integer
        Dim k As Integer
        Dim max_mem() As Integer
        Dim lU As Integer
        Dim k1 As Integer
        Dim mem_s As String
        Dim ratio_s As String
        Dim sct_name As String
        Dim dbl(4), prp(7) As Single
        Dim lgh As Integer

        'data get saving & reading
        ReDim max_mem(9)

        ReDim dbl(4)

        ReDim prp(7)

        '---------------------------------------------------------------
        'input single data 
        For ix = 0 To 8
            datf(ix) = svf1(ix)
        Next ix

        'input single data 
        For ix = 0 To 7
            dats(ix) = svf2(ix)
        Next ix

        'result single data 
        For ix = 0 To Rn
            resf(ix) = svf3(ix)
        Next ix

        'input integer data 
        For ix = 0 To 9
            dati(ix) = svi1(ix)
        Next ix

        For ix = 0 To 5
            opt(ix) = svi2(ix)
        Next ix


        Call shp_get(0, max_mem)

        Select Case dati(0)

            Case 0
                lgh = 1
                lU = max_mem(0)
            Case 1, 2
                ' max_mem holds the last member number of each group, so a group starts one past
                ' the previous end: with max_mem(0) = 10 and max_mem(1) = 25, dati(0) = 1 lists
                ' members 11 to 25. For types 4 to 10 the start comes from max_mem(6) to
                ' max_mem(8) and the end from max_mem(3) to max_mem(5).
                lgh = max_mem(dati(0) - 1) + 1
                lU = max_mem(dati(0))
            Case 4, 8
                lgh = max_mem(6)
                lU = max_mem(3)
            Case 5, 9
                lgh = max_mem(7)
                lU = max_mem(4)
            Case 6, 10
                lgh = max_mem(8)
                lU = max_mem(5)
            Case 14
                lgh = 1
                ' Type 14 lists rows 1 to h_pat of hp_shape instead of catalogue member numbers.
                lU = h_pat
        End Select

        Select Case dati(0)
            Case 0, 1, 2, 14
                sct_name = "  H"
            Case 4
                sct_name = "  ["
            Case 5
                sct_name = "  C"
            Case 6
                sct_name = " L"
            Case 8
                sct_name = " 2["
            Case 9
                sct_name = " 2C"
            Case 10
                sct_name = " 2L"
        End Select

        ' ls keeps the first member number so btnOK_Click can turn a row index back into a member
        ' number.
        ls = lgh

        ' flg = 1 when any of datf(3), datf(4), |datf(5)| or |resf(0)| exceeds 0.001; with all of
        ' them near zero the list shows section names only and no calculation is run.
        If datf(3) > 0.001F Or datf(4) > 0.001F Or System.Math.Abs(datf(5)) > 0.001F Or System.Math.Abs(resf(0)) > 0.001F Then
            flg = 1
        Else
            flg = 0
        End If

        k = 0
        lvMembList.Items.Clear()

        'チェック部材の一覧
        For i As Integer = 0 To lU - lgh

            ' Type 14 reads dimensions from hp_shape row i (0-based) and derives properties with
            ' hp_ai; other types look up member lgh + i with stl_shp.
            If dati(0) <> 14 Then
                Call stl_shp(lgh + i, dbl, prp)
            Else
                For k1 = 0 To 4
                    dbl(k1) = hp_shape(i, k1)
                Next k1
                Call hp_ai(dbl, prp)
            End If

            Call mem_str(sct_name, dbl, mem_s)

            Dim lvItem As New System.Windows.Forms.ListViewItem(mem_s)

            If flg = 1 Then
                ' col_s_cal overwrites resf for each row, so after loading resf holds the last
                ' row's result; btnOK_Click recalculates for the chosen row.
                Call col_s_cal(svi2(5), dbl, prp, datf, dati, opt, resf)
                ' A row turns red when resf(5) + resf(6) exceeds 1, e.g. 0.7 + 0.4 = 1.1; a sum of
                ' exactly 1 stays black.
                If resf(5) + resf(6) > 1 Then
                    k = 1
                Else
                    k = 0
                End If
                Call num_out_22(resf(5) + resf(6), ratio_s)
                lvItem.SubItems.Add(ratio_s)

                ' With svi2(5) > 0 a third column shows 1/N, N being resf(Rn) truncated by Int and
                ' capped at 9999, e.g. 350.7 gives "1/350".
                If svi2(5) > 0 Then
                    If resf(Rn) > 9999 Then
                        ratio_s = "9999"
                    Else
                        ratio_s = CStr(Int(resf(Rn)))
                    End If
                    ratio_s = "1/" & ratio_s
                    lvItem.SubItems.Add(ratio_s)
                End If
            End If

            lvMembList.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvItem})

            If k = 1 Then
                ' Items(i) is the row just added, because the list was cleared before the loop and
                ' gets exactly one row per pass.
                lvMembList.Items(i).ForeColor = Color.Red
            Else
                lvMembList.Items(i).ForeColor = Color.Black
            End If

        Next i

    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click

        Dim dbl(4), prp(7) As Single
        Dim ix, k1 As Integer
        Dim k As Integer

        ReDim dbl(4)

        ReDim prp(7)

        ' k1 stays −1 when nothing is selected; only the first selected row is used.
        k1 = -1
        For ix = 0 To lvMembList.Items.Count - 1
            If lvMembList.Items(ix).Selected Then
                k1 = ix
                Exit For
            End If
        Next ix

        ' Without a selection the dialog closes with Cancel and the shared arrays are left
        ' untouched.
        If k1 = -1 Then
            DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' Row index back to member number: with ls = 11 and the fourth row (k1 = 3), dati(1) = 14.
        dati(1) = ls + k1
        dati(3) = dati(0)

        '鉄骨の時の断面欄を定義する
        If dati(0) <> 14 Then
            ' Steel sections store four dimensions in dats(4) to dats(7); type 14 stores five in
            ' dats(0) to dats(4) from hp_shape row dati(1) − 1, which equals the row index because
            ' ls is 1 for that type.
            Call stl_shp(dati(1), dbl, prp)
            For k = 0 To 3
                dats(4 + k) = dbl(k)
            Next k
        Else
            For k = 0 To 4
                dbl(k) = hp_shape(dati(1) - 1, k)
                dats(k) = dbl(k)
            Next k
            Call hp_ai(dbl, prp)
        End If

        ' Without loads resf still holds the values copied from svf3 during loading, so svf3 is
        ' written back unchanged.
        If flg = 1 Then
            Call col_s_cal(svi2(5), dbl, prp, datf, dati, opt, resf)
        End If

        'output single data 
        For k = 0 To 7
            svf2(k) = dats(k)
        Next k

        'output result data 
        For k = 0 To Rn
            svf3(k) = resf(k)
        Next k

        'output integer data 
        For k = 0 To 9
            svi1(k) = dati(k)
        Next k

        ' job_flg is set to 1 only on this path, after all shared arrays have been written.
        job_flg = 1

        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub lvMembList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMembList.DoubleClick

        Call btnOK_Click(sender, e)

    End Sub

End Class
