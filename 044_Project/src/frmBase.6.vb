' Event handlers for the form's picture-mode radios, checkboxes, combo boxes and print page. Most
' handlers return at once while frm_act is nonzero, so changes made then start no recalculation.
' Picture mode is kept in pic_flag, which decides whether picShape is repainted after pic_clear.
' Printing needs pr_page_count and pr_data_count both nonzero, and base_c_180 reports how much
' data remains after each page.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
#If UNBOUND_DESIGNS = 0 Then
#End If
Imports System.Drawing.Printing

Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

    Private Sub radPic0_CheckedChanged( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles radPic0.CheckedChanged, radPic1.CheckedChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        ' Both radios share this handler, so it reads radPic0 rather than sender; mode 1 also
        ' calls get_val before the picture is cleared.
        If radPic0.Checked = True Then
            pic_flag = 0
        Else
            pic_flag = 1
            get_val()
        End If
        pic_clear()
        picShape.Refresh()
    End Sub

    Private Sub chkHenshin_CheckedChanged(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles chkHenshin.CheckedChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        set_ctr()
    End Sub

    Private Sub cboBar0_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cboBar0.SelectedIndexChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        If chkXY.Checked Then
            ' While chkXY is checked, the second bar combo follows the first one's index.
            cboBar1.SelectedIndex = cboBar0.SelectedIndex
        End If
    End Sub

    Private Sub chkXY_CheckedChanged( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles chkXY.CheckedChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        set_ctr()
    End Sub
    Private Sub txtDatf9_LostFocus( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles txtDatf9.LostFocus
        ' Copies txtDatf9 into txtDatf10 only when txtDatf10 is blank, so a value already there is
        ' kept.
        If txtDatf9.Text <> "" And txtDatf10.Text = "" Then
            txtDatf10.Text = txtDatf9.Text
        End If
    End Sub

    Private Sub cboPile_SelectedIndexChanged( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles cboPile.SelectedIndexChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        set_ctr()
        pic_clear()
        ' In mode 1 the picture is cleared but not repainted here.
        If pic_flag = 0 Then
            picShape.Refresh()
        End If
    End Sub

    Private Sub cboPile_DrawItem( _
ByVal sender As Object, _
ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboPile.DrawItem

        ' Index is -1 when there is no item to draw.
        If e.Index < 0 Then Return
        e.DrawBackground()
        Dim b As Brush = Brushes.Black
        ImageListPile.Draw(e.Graphics, e.Bounds.X, e.Bounds.Y, e.Index)

        ' The text starts 40 pixels to the right of the image, which is drawn at the item's left
        ' edge.
        e.Graphics.DrawString(cboPile.Items(e.Index), e.Font, b, e.Bounds.X + 40, e.Bounds.Y + 8)
        e.DrawFocusRectangle()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If
        If pr_page_count = 1 Then
            'init
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 1)
            ' A zero pr_xn or pr_yn ends the job and zeroes both counters, so later calls exit at
            ' the first check.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
PaintPage180:
        '============
        pr_data_count = base_c_180(e.Graphics)
        '============
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else

            ' Moving pr_page_count past 1 keeps pr_init from running again on later pages.
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If

    End Sub
End Class
