''' <summary>
''' Shows the print style settings in a dialog and lets the user edit them. On load,
''' `Project.pr_get_style` fills the private fields, which are copied into the controls; then
''' `set_ctr` enables or disables the dependent controls. On OK, the controls are read back into the
''' fields and passed to `Project.pr_put_style`. Several shared `pr_` variables are also updated.
''' The dialog then returns OK.
''' </summary>
Public Class frmPrnStyle

    ''' <summary>
    ''' These are staging values between the `Project` calls and the controls. Checkbox settings are
    ''' stored as integers and converted with `int_to_bool` and `bool_to_int`.
    ''' </summary>
    Private pr_fname As Integer
    Private pr_fsize1 As Integer
    Private pr_fsize2 As Integer
    Private top_margin As Integer
    Private left_margin As Integer
    Private right_margin As Integer
    Private bottom_margin As Integer
    Private section_style As Integer
    Private section_space As Integer
    Private centering As Integer
    Private page_pos As Integer
    Private line_space As Integer
    Private page_num As Integer
    Private page_print As Integer
    Private caption_style As Integer
    Private line_width As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmPrnStyle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The argument order differs from the field declaration order. It must match the
        ' `pr_put_style` call in `btnOK_Click`.
        Call Project.pr_get_style(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, _
              bottom_margin, centering, section_style, section_space, page_print, page_pos, line_space, _
              caption_style, line_width)

        ' Combo settings are stored as list positions. A value outside a list's range makes the
        ' `SelectedIndex` assignment throw.
        cboFontName.SelectedIndex() = pr_fname
        cboFont0.SelectedIndex() = pr_fsize1
        cboFont1.SelectedIndex() = pr_fsize2
        cboLineSpace.SelectedIndex() = line_space
        txtDati0.Value() = left_margin
        txtDati1.Value() = right_margin
        txtDati2.Value() = top_margin
        txtDati3.Value() = bottom_margin
        txtDati4.Value() = section_space
        ' The page number and caption come from shared variables, not from `pr_get_style`.
        txtDati5.Value() = pr_page_num

        chkCentering.Checked() = int_to_bool(centering)
        chkSection.Checked() = int_to_bool(section_style)
        chkPage.Checked() = int_to_bool(page_print)
        cboPagePos.SelectedIndex() = page_pos
        txtCaption.Text() = pr_caption
        chkCapStyle.Checked() = int_to_bool(caption_style)
        cboLineWidth.SelectedIndex() = line_width

        ' The dialog is placed 30 pixels right of and below `cur_left` and `cur_top`.
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30

        ' This runs after all checkboxes are set, so the enabled states match the loaded values.
        Call set_ctr()
    End Sub

    ''' <summary>
    ''' Page controls follow the page checkbox, and section spacing follows the section checkbox.
    ''' The left and right margins are disabled while centering is on.
    ''' </summary>
    Private Sub set_ctr()
        Dim seti As Boolean
        seti = chkPage.Checked()
        lblPage0.Enabled = seti
        lblPage1.Enabled = seti
        txtDati5.Enabled = seti
        cboPagePos.Enabled = seti

        seti = Not chkCentering.Checked()
        lblMargin0.Enabled = seti
        lblMargin1.Enabled = seti
        txtDati0.Enabled = seti
        txtDati1.Enabled = seti

        seti = chkSection.Checked()
        lblMargin4.Enabled = seti
        txtDati4.Enabled = seti
    End Sub

    Private Sub chkCentering_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCentering.CheckedChanged
        Call set_ctr()
    End Sub

    Private Sub chkPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPage.CheckedChanged
        Call set_ctr()
    End Sub

    Private Sub chkSection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSection.CheckedChanged
        Call set_ctr()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        pr_fname = cboFontName.SelectedIndex()
        pr_fsize1 = cboFont0.SelectedIndex()
        pr_fsize2 = cboFont1.SelectedIndex()
        line_space = cboLineSpace.SelectedIndex()
        left_margin = CInt(txtDati0.Value())
        right_margin = CInt(txtDati1.Value())
        top_margin = CInt(txtDati2.Value())
        bottom_margin = CInt(txtDati3.Value())
        centering = bool_to_int(chkCentering.Checked())
        section_style = bool_to_int(chkSection.Checked())
        section_space = CInt(txtDati4.Value())
        page_print = bool_to_int(chkPage.Checked())
        page_pos = cboPagePos.SelectedIndex()
        caption_style = bool_to_int(chkCapStyle.Checked())
        pr_page_num = CInt(txtDati5.Value())
        line_width = cboLineWidth.SelectedIndex()

        ' These shared variables are updated too, so they stay in step with the saved style.
        pr_page_pos = page_pos : pr_page_print = page_print : pr_caption = txtCaption.Text
        pr_caption_style = caption_style

        Call Project.pr_put_style(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, _
              bottom_margin, centering, section_style, section_space, page_print, page_pos, line_space, _
              caption_style, line_width)
        ' Setting `DialogResult` closes a modal dialog and returns OK to `ShowDialog`.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
