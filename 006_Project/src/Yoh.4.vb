' Builds and prints an index of output rows. set_pr_index calls yoh_ref for each item 1 to counter
' and records one to four rows per item in pr_index: column 0 holds the item number, column 1 is a
' flag passed on to the drawing routines, and column 2 chooses yoh_184 over yoh_181. yoh_180 draws
' one page starting at row pr_data_count and returns the row to resume from, or 0 when finished or
' when yoh_ref fails. set_pr_index must run first, since yoh_180 reads pr_index and
' pr_index_count.
Option Strict Off
Option Explicit On

Partial Public Module Yoh

    Public Const PitchErr As Short = 11
    Private Const NUM_DETAIL As Short = 19

    Public Sub set_pr_index()

        Dim pr_shape(30) As Single

        Dim ac As Integer

        Dim dia(18) As Integer

        Dim sa(11) As Integer

        Dim ap(10) As Integer

        Const NMAX As Short = 37
        Const MMAX As Short = 5

        Dim pr_total(NMAX) As Single
        Dim pr_tani(MMAX, 3) As Single
        Dim pr_kei(NMAX) As Single
        Dim pr_fig(MMAX, 3) As Single
        Dim sc As String

        ' Rows start at 1 and each item adds at most four, so 6 * counter + 1 rows leave room for
        ' every item.
        ReDim pr_index(6 * counter + 1, 3)
        Dim i = 0
        Dim j = 0
        For i = 0 To 3 * counter
            For j = 0 To 2
                pr_index(i, j) = 0
            Next
        Next i

        pr_index_count = 0
        For ac = 1 To counter
            ' Indexing stops at the first item that yoh_ref rejects, so later items get no rows.
            If yoh_ref(pr_shape, sa, dia, pr_total, pr_tani, pr_kei, pr_fig, sc, ap, ac) <= 0 Then Exit For
            pr_index_count += 1
            pr_index(pr_index_count, 0) = ac

            ' For example, dia(14) = 0, dia(15) = 1 and pr_shape(21) = 0.5 give four rows for the
            ' item: (ac,0,0), (ac,0,1), (ac,1,0) and (ac,1,1).
            If dia(14) = 0 Then
                pr_index_count += 1
                pr_index(pr_index_count, 0) = ac
                pr_index(pr_index_count, 2) = 1
            End If

            If dia(15) <> 0 And pr_shape(21) > 0.001F Then
                pr_index_count += 1
                pr_index(pr_index_count, 0) = ac
                pr_index(pr_index_count, 1) = 1
                If dia(14) = 0 Then
                    pr_index_count += 1
                    pr_index(pr_index_count, 0) = ac
                    pr_index(pr_index_count, 1) = 1
                    pr_index(pr_index_count, 2) = 1
                End If
            End If
        Next ac
    End Sub


    Function yoh_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim pr_shape(30) As Single
        Dim ak, xx As Integer
        Dim dia(18) As Integer
        Dim dd As Integer
        Dim sa(11) As Integer
        Dim ap(10) As Integer
        Const NMAX As Short = 37
        Const MMAX As Short = 5

        Dim pr_total(NMAX) As Single
        Dim pr_tani(MMAX, 3) As Single
        Dim pr_kei(NMAX) As Single
        Dim pr_fig(MMAX, 3) As Single

        Dim pr_page_count As Integer
        Dim pr_first_count As Integer
        Dim an As Integer

        pr_page_count = RC6Mod.pr_page_count
        pr_first_count = pr_data_count

        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, pr_page_count)

        If pr_page_count = 1 Then
            pr_caption_print(g)
        End If

        Dim sc As String
        Dim pr_front As Integer = 0
        Dim pr_line_count As Integer = 0
        ' an is the last row to draw. When pr_some_data = 1, it is the last row whose item has
        ' onoff = 1, or 0 if no item does.
        If (pr_some_data = 0) Then
            an = pr_index_count
        Else
            an = 0
            For xx = 1 To pr_index_count
                If RC6Mod.onoff(pr_index(xx, 0)) = 1 Then
                    an = xx
                End If
            Next
        End If

        Dim onoff As Integer
        dd = 0
        For ak = pr_first_count To an
            onoff = 1
            If pr_some_data = 1 Then
                onoff = RC6Mod.onoff(pr_index(ak, 0))
            End If
            If onoff <> 0 Then
                ' dd holds the item loaded last, so rows that follow for the same item reuse the
                ' arrays from one yoh_ref call.
                If dd <> pr_index(ak, 0) Then
                    If yoh_ref(pr_shape, sa, dia, pr_total, pr_tani, pr_kei, pr_fig, sc, ap, pr_index(ak, 0)) = 0 Then
                        yoh_180 = 0
                        Exit Function
                    End If
                    dd = pr_index(ak, 0)
                End If

                If pr_index(ak, 2) = 0 Then
                    yoh_181(g, pr_shape, sa, dia, pr_total, pr_tani, pr_kei, pr_fig, sc, ap, pr_index(ak, 1))
                Else
                    yoh_184(g, pr_shape, dia, pr_total, pr_kei, pr_index(ak, 1))
                End If

                pr_line_count = pr_line_count + 1

                ' With pr_yn = 10 and pr_xn = 2, rows 1 to 10 are drawn with pr_front = 0 and rows
                ' 11 to 20 with pr_front = 1. The function then returns 21 so the next page
                ' resumes there.
                If ak < an And pr_line_count = pr_yn Then
                    pr_line_count = 0
                    If pr_xn = 1 Or pr_front = 1 Then
                        yoh_180 = ak + 1
                        Exit Function
                    End If
                    pr_front = 1
                End If
                pr_set_info(pr_front, pr_line_count)
            End If
        Next
        yoh_180 = 0
    End Function

End Module
