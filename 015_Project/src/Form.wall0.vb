' Prints pages one PrintPage event at a time: Wall.wall_180 draws each page and returns a count
' that decides whether another page follows. Printing runs only while the shared counters
' pr_page_count and pr_data_count are both nonzero.
Option Explicit On

Imports System
Imports System.Drawing.Printing

Partial Public Class frmWall0
    Inherits System.Windows.Forms.Form

#Region "印刷関連"
    ''' -------------------------------------------------------------------------------
    ''' <summary>
    '''     印刷ＤＯＣ Print イベントハンドラ( PrintPage あり ) </summary>
    ''' -------------------------------------------------------------------------------
    Private Sub PrintDocument1_PrintPage(sender As Object, _
                                         e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        'ページデータ件数が"0"までは処理を実行。
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        '初めての時 ---------------------------------------------------------
        If pr_page_count = 1 Then

            ' 印刷条件の設定処理を行う（ｘ＝０，ｙ＝０によるズレ有り）
            pr_init(e.Graphics, _
                    e.PageBounds.Width, _
                    e.PageBounds.Height)

            ' A zero pr_xn or pr_yn after pr_init clears both counters and ends printing before
            ' anything is drawn.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub

            End If
        End If

        ' A zero return ends the job here, and it also makes any later event exit at the first
        ' check.
        pr_data_count = Wall.wall_180(e.Graphics)
        'データ有り判定。 -------------------------------
        If pr_data_count = 0 Then
            ' エラーではないが処理は終了する。    
            pr_page_count = 0
            e.HasMorePages = False
            Exit Sub
        End If

        ' 次ページのデータありでプレビュー  ---------
        pr_page_count = pr_page_count + 1
        ' pr_page_count grows past 1 here, so pr_init runs on the first page only.
        max_page = max_page + 1
        e.HasMorePages = True
    End Sub
#End Region

End Class
