' Runs a beam calculation form: get_val copies the input controls into the shared arrays datf1,
' datf2, dati1, dati2 and opt, the Beam routines read, write, compute or exchange those arrays,
' and show_dat and show_res copy stored values and results back onto the controls. The Load
' handler must run before anything else, because it binds the designer controls into the indexed
' control arrays that every other method loops over. set_ctr enables only the inputs that the
' current options use, and set_stat and update_stat tie menu and window state to counter. The menu
' handlers move data through plain, ZIP, XML and text files, using FilTmp as a scratch file.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class frmBeam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gathers the inputs, then calls beam_150. A positive status shows the results and returns 1.
    ''' Otherwise all 65 result labels are blanked, and the function returns the Integer default of
    ''' 0.
    ''' </summary>
    Private Function do_calc() As Integer
        Dim i, stat As Integer
        get_val()
        stat = Beam.beam_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat)
        If (stat > 0) Then
            show_res()
            Return 1
        End If
        For i = 0 To 64
            lblResf(i).Text = ""
        Next i
    End Function
    ''' <summary>
    ''' Passes the shared arrays and names to beam_ref together with n, and returns its status
    ''' unchanged.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = Beam.beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, _
        title, l_name, r_name, kei_mat, n)
    End Function
    ''' <summary>
    ''' Passes the same arrays to beam_170 with n and a fixed trailing 0, and returns its status.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = Beam.beam_170(datf1, datf2, dati1, dati2, resf, _
            opt, ud, title, l_name, r_name, kei_mat, n, 0)
    End Function
    ''' <summary>
    ''' Copies every input control into the shared arrays. show_dat does the reverse, so an index
    ''' added here needs its matching line there. The 20 text boxes do not map in order: datf_ind(i)
    ''' gives the datf1 slot for box i.
    ''' </summary>
    Private Sub get_val()
        Dim i As Integer
        For i = 0 To 19
            datf1(Beam.datf_ind(i)) = Str_To_Float(txtDatf(i).Text)
        Next i
        opt(0) = Bool_To_Int(chkHunch.Checked)
        opt(1) = Bool_To_Int(chkTanbu0.Checked)
        ' opt(10) holds 0 for optFace0 and 1 for any other state of the face option pair.
        If (optFace0.Checked) Then
            opt(10) = 0
        Else
            opt(10) = 1
        End If
        opt(8) = Bool_To_Int(chkTanbu1.Checked)
        opt(9) = Bool_To_Int(chkTanbu2.Checked)
        opt(3) = cboBolt.SelectedIndex
        datf1(36) = Str_To_Float(txtSvf10.Text)
        opt(4) = cboSteelMat0.SelectedIndex
        opt(5) = cboSteelMat1.SelectedIndex
        opt(12) = cboBar1.SelectedIndex
        opt(13) = cboBar2.SelectedIndex
        For i = 0 To 17
            dati1(i) = CInt(txtDati(i).Value)
            'POS1対応
            If (i Mod 6) = 4 And (dati1(i) < 2) Then dati1(i) = 2
        Next i
        datf1(30) = Str_To_Float(cboFc.Text)
        datf1(31) = Str_To_Float(txtKaburi.Text)
        opt(2) = Bool_To_Int(chkCon.Checked)
        datf1(34) = Str_To_Float(txtSvf12.Text)
        datf1(35) = Str_To_Float(txtSvf13.Text)
        opt(6) = Bool_To_Int(chkWeb.Checked)
        opt(7) = Bool_To_Int(chkJoint.Checked)
        'ADD START 2005.01.05
        If optQs0.Checked = True Then
            opt(11) = 0
        ElseIf optQs1.Checked = True Then
            opt(11) = 1
        Else
            opt(11) = 2
        End If
        datf1(32) = Str_To_Float(txtQs0.Text)
        'ADD END 2005.01.05
        For i = 0 To 2
            dati2(i) = cboShape(i).SelectedIndex
            ' Stores a global member number: the shape's base shp_num plus the list index minus 1.
            ' Index 0 is the leading shp_list(0) entry that set_memb_list adds. For example, with
            ' shp_num at 24, list index 1 stores 24, and show_dat turns 24 back into index 1.
            dati2(3 + i) = (shp_num(dati2(i)) + _
               cboMem(i).SelectedIndex - 1)
        Next i
        For i = 0 To 2
            Dim j As Integer
            For j = 0 To 4
                ' Rows are zeroed first, so a cantilever row, or a shape other than 3 or 4, leaves
                ' datf2 at zero.
                datf2(i, j) = 0.0#
            Next j
            Dim ii As Integer
            ii = i
            'ADD PIER対応 2005.02.23
            If opt(8) = 1 And i = 2 Then ii = 0
            If opt(9) = 1 And i = 1 Then ii = 0
            If opt(1) = 1 And i = 2 Then
                '片持ちの場合は値を設定しない。
            ElseIf dati2(i) = 3 Then
                For j = 0 To 3
                    datf2(i, j) = Str_To_Float(txtDatf2(ii, j).Text)
                Next j
            ElseIf dati2(i) = 4 Then
                For j = 0 To 4
                    datf2(i, j) = hp_shape(dati2(3 + ii), j)
                Next j
            End If

        Next i
        l_name = cboTanbu0.Text
        r_name = cboTanbu1.Text
        title = txtTitle.Text
    End Sub
    ''' <summary>
    ''' Enables or disables inputs so that only the fields the current options use can be edited. It
    ''' works on a 20-entry mask that starts all True and is cleared by each option.
    ''' </summary>
    Private Sub set_ctr()
        Dim i, j As Integer
        Dim flag As Boolean
        Dim ctr(19) As Boolean
        For i = 0 To 19
            ctr(i) = True
        Next i
        ' Without the hunch option, datf boxes 2 to 5 are disabled.
        If Not chkHunch.Checked Then
            For i = 2 To 5
                ctr(i) = False
            Next i
        End If
        ' chkTanbu0 disables datf boxes 4, 5, 8, 11, 13, 17 and 19. The lines that follow also
        ' disable dati boxes 12 to 17 and the chkTanbu1 box.
        If chkTanbu0.Checked Then
            ctr(4) = False
            ctr(5) = False
            ctr(8) = False
            ctr(11) = False
            ctr(13) = False
            ctr(17) = False
            ctr(19) = False
        End If
        For i = 0 To 19
            txtDatf(i).Enabled = ctr(i)
        Next i
        flag = Not chkTanbu0.Checked
        For i = 12 To 17
            txtDati(i).Enabled = flag
        Next i
        chkTanbu1.Enabled = flag
        For i = 0 To 2
            ' Row 1 is locked by chkTanbu2, and row 2 by chkTanbu1 or chkTanbu0, which are the
            ' rows get_val redirects or leaves blank. Rows 0, 1 and 2 map to opt(9) and opt(8) as
            ' shown in get_val.
            If i = 1 And chkTanbu2.Checked Then
                flag = False
            ElseIf i = 2 And (chkTanbu1.Checked _
               Or chkTanbu0.Checked) Then
                flag = False
            Else
                flag = True
            End If
            cboShape(i).Enabled = flag
            cboMem(i).Enabled = flag
            ' The dimension boxes of a row open only when the row itself is enabled and its shape
            ' is index 3, the one case where get_val reads them.
            If (flag) And (cboShape(i).SelectedIndex <> 3) Then
                flag = False
            End If
            For j = 0 To 3
                txtDatf2(i, j).Enabled = flag
            Next j
        Next i
        ' Bolt and bolt-hole inputs follow the joint check box.
        flag = chkJoint.Checked
        LabelBolt.Enabled = flag
        cboBolt.Enabled = flag
        LabelBoltHole.Enabled = flag
        txtSvf10.Enabled = flag
        'ADD START 2005.01.05
        If optQs2.Checked = True Then
            flag = True
        Else
            flag = False
        End If
        lblQs0.Enabled = flag
        txtQs0.Enabled = flag
        'ADD END 2005.01.05
    End Sub
    ''' <summary>
    ''' With counter at 0, it clears cur_name and disables every file, print and edit menu. It also
    ''' disables buttons 1 to 4 of ToolBar1 and button 1 of ToolBar2, while button 0 of each stays
    ''' active. The caption is rebuilt last, so it reflects the cleared name.
    ''' </summary>
    Private Sub set_stat()
        Dim flag As Boolean
        If counter = 0 Then
            cur_name = ""
            flag = False
        Else
            flag = True
        End If
        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = flag
        mnuCopy2.Enabled = flag
        mnuSort.Enabled = flag
        mnuUpdate.Enabled = flag
        mnuDelete.Enabled = flag
        mnuPrint.Enabled = flag
        mnuDataPrint.Enabled = flag
        mnuPreview.Enabled = flag
        mnuName.Enabled = flag
        mnuSave.Enabled = flag
        mnuSaveZip.Enabled = flag
        'ADD START 2004.12.27
        mnuExpXml.Enabled = flag
        'ADD END 2004.12.27
        mnuNameOld.Enabled = flag
        mnuPdf.Enabled = flag
        ToolBar1.Buttons(1).Enabled = flag
        ToolBar1.Buttons(2).Enabled = flag
        ToolBar1.Buttons(3).Enabled = flag
        ToolBar1.Buttons(4).Enabled = flag
        ToolBar2.Buttons(1).Enabled = flag
        Me.Text = frm_caption()
    End Sub
    ''' <summary>
    ''' Loads the shared arrays onto the controls, mirroring get_val. frm_act is held at 1
    ''' throughout and cleared to 0 at the end.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer
        frm_act = 1
        For i = 0 To 19
            txtDatf(i).Text = Float_To_Str(datf1(datf_ind(i)), 0)
        Next i
        chkHunch.Checked = Int_To_Bool(opt(0))
        chkTanbu0.Checked = Int_To_Bool(opt(1))
        'ADD START 2004.12.06
        If opt(10) = 0 Then
            optFace0.Checked = True
        Else
            optFace1.Checked = True
        End If
        'ADD END 2004.12.06
        chkTanbu1.Checked = Int_To_Bool(opt(8))
        chkTanbu2.Checked = Int_To_Bool(opt(9))
        cboBolt.SelectedIndex = opt(3)
        txtSvf10.Text = Float_To_Str(datf1(36), 0)
        cboSteelMat0.SelectedIndex = opt(4)
        cboSteelMat1.SelectedIndex = opt(5)
        cboBar1.SelectedIndex = opt(12)
        cboBar2.SelectedIndex = opt(13)
        For i = 0 To 17
            ' CDec is needed because the dati controls take a Decimal Value.
            txtDati(i).Value = CDec(dati1(i))
        Next i
        cboFc.Text = Float_To_Str(datf1(30), 0)
        txtKaburi.Text = Float_To_Str(datf1(31), 0)
        chkCon.Checked = Int_To_Bool(opt(2))
        txtSvf12.Text = Float_To_Str(datf1(34), 0)
        txtSvf13.Text = Float_To_Str(datf1(35), 0)
        chkWeb.Checked = Int_To_Bool(opt(6))
        chkJoint.Checked = Int_To_Bool(opt(7))
        'ADD START 2005.01.05
        If opt(11) = 0 Then
            optQs0.Checked = True
        ElseIf opt(11) = 1 Then
            optQs1.Checked = True
        Else
            optQs2.Checked = True
        End If
        txtQs0.Text = Float_To_Str(datf1(32), 0)
        'ADD END 2005.01.05
        For i = 0 To 2
            Dim j As Integer
            'For PLASTER
            If (dati2(i) = 4) And (cboShape(i).Items.Count = 4) Then dati2(i) = 3
            'For PLASTER
            cboShape(i).SelectedIndex = dati2(i)
            ' shape(i) must be set before set_memb_list, which builds the member list from
            ' shape(n). That call resets frm_act to 0, so it is set back to 1.
            shape(i) = dati2(i)
            Call set_memb_list(i)
            frm_act = 1
            If dati2(i) <> 3 Then
                ' Inverts the member encoding in get_val: a stored member equal to shp_num(shape)
                ' + 2 selects list index 3.
                cboMem(i).SelectedIndex = dati2(3 + i) - shp_num(dati2(i)) + 1
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next j
            Else
                ' Shape 3 has no member list, so its row shows the four stored dimensions.
                For j = 0 To 3
                    txtDatf2(i, j).Text = Float_To_Str(datf2(i, j), 0)
                Next j
            End If
        Next i
        cboTanbu0.Text = l_name
        cboTanbu1.Text = r_name
        txtTitle.Text = title

        frm_act = 0
    End Sub
    ''' <summary>
    ''' beam_dsp fills ptn for entries 0 to 64. Each label takes its text from m_dsp(i) and turns
    ''' red where ptn(i) is nonzero, black where it is 0.
    ''' </summary>
    Private Sub show_res()
        Dim ptn(64) As Integer
        Dim i As Integer
        Beam.beam_dsp(resf, ud, ptn, 64)
        For i = 0 To 64
            lblResf(i).Text = m_dsp(i)
            If ptn(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Rebuilds the member list for row n from shape(n). Shape 3 gets one blank item. Other shapes
    ''' get shp_list(0) followed by a shp_list range: 1 to 23 for shape 0, 24 to 48 for 1, 49 to 73
    ''' for 2, and h_pat entries starting at shp_num(6) for 4. Shape 0 thus gives 24 items. It
    ''' always ends with frm_act at 0.
    ''' </summary>
    Private Sub set_memb_list(ByVal n As Integer)
        Dim i, i1, i2 As Integer
        frm_act = 1
        cboMem(n).Items.Clear()
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If
        cboMem(n).Items.Add(shp_list(0))
        Select Case shape(n)
            Case 0
                i1 = 1 : i2 = 23
            Case 1
                i1 = 24 : i2 = 48
            Case 2
                i1 = 49 : i2 = 73
            Case 4
                i1 = shp_num(6) : i2 = i1 + h_pat - 1
        End Select
        For i = i1 To i2
            cboMem(n).Items.Add(shp_list(i))
        Next i
        ' Index 0 is the leading shp_list(0) entry, which get_val encodes as shp_num - 1.
        cboMem(n).SelectedIndex = 0
        frm_act = 0
    End Sub
    ''' <summary>
    ''' Records this form's position in cur_left and cur_top before showing frmUpdate. It uses Show
    ''' while load0 is 0, and otherwise makes the existing window visible and activates it.
    ''' </summary>
    Private Sub show_update()
        cur_left = Me.Left : cur_top = Me.Top
        If (load0 = 0) Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes menus, then hides frmUpdate when no records remain, but only if load0 is nonzero.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If (counter = 0) And (load0 <> 0) Then
            frmUpdate.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Order matters here: job settings and ext_def come first, and every control array must be
    ''' bound before any helper indexes it. Defaults are then set with frm_act at 1, set_ctr applies
    ''' them to the enabled state, and kei_mat and the command line are handled last. A true result
    ''' from get_command_line opens the update window.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        job_id = JOB_BEAM_SR
        mode = 0
        job_name = "SRC梁の設計"
        pr_caption = job_name
        Beam.ext_def()
        set_stat()
        Me.Left = cur_left : Me.Top = cur_top
        Beam.frmMain = Me
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        'ADD START 2003.02.24
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        OpenFileDialog3.Filter = "テクストファイル(*.TXT)|*.TXT|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1
        'ADD E N D 2003.02.24
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"

        SaveFileDialog2.FilterIndex = 1
        '結果ラベルの設定
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7
        lblResf(8) = lblResf8
        lblResf(9) = lblResf9
        lblResf(10) = lblResf10
        lblResf(11) = lblResf11
        lblResf(12) = lblResf12
        lblResf(13) = lblResf13
        lblResf(14) = lblResf14
        lblResf(15) = lblResf15
        lblResf(16) = lblResf16
        lblResf(17) = lblResf17
        'Add Start 2003.04.24  プラスターを結果ラベルに追加表示
        lblResf(18) = lblResf18
        lblResf(19) = lblResf19
        lblResf(20) = lblResf20
        'Add E N D 2003.04.24
        'Add Start 2003.07.05  PC検討ルーチンを追加
        lblResf(21) = lblResf21
        lblResf(22) = lblResf22
        lblResf(23) = lblResf23
        lblResf(24) = lblResf24
        lblResf(25) = lblResf25
        lblResf(26) = lblResf26
        lblResf(27) = lblResf27
        lblResf(28) = lblResf28

        lblResf(29) = lblResf29
        lblResf(30) = lblResf30
        lblResf(31) = lblResf31
        lblResf(32) = lblResf32
        lblResf(33) = lblResf33
        lblResf(34) = lblResf34
        lblResf(35) = lblResf35
        lblResf(36) = lblResf36
        lblResf(37) = lblResf37
        lblResf(38) = lblResf38
        lblResf(39) = lblResf39
        lblResf(40) = lblResf40
        'Add Start 2005.5.20 PC鋼材の段数、位置を追加表示
        lblResf(41) = lblResf41
        lblResf(42) = lblResf42
        lblResf(43) = lblResf43
        lblResf(44) = lblResf44
        lblResf(45) = lblResf45
        lblResf(46) = lblResf46
        lblResf(47) = lblResf47
        lblResf(48) = lblResf48
        lblResf(49) = lblResf49
        lblResf(50) = lblResf50
        lblResf(51) = lblResf51
        lblResf(52) = lblResf52
        lblResf(53) = lblResf53
        lblResf(54) = lblResf54
        lblResf(55) = lblResf55
        lblResf(56) = lblResf56
        'Add End 2005.5.20 PC鋼材の段数、位置を追加表示
        'Add Start 2005.7.26 許容値、検定比追加
        lblResf(57) = lblResf57
        lblResf(58) = lblResf58
        lblResf(59) = lblResf59
        lblResf(60) = lblResf60
        lblResf(61) = lblResf61
        lblResf(62) = lblResf62
        lblResf(63) = lblResf63
        lblResf(64) = lblResf64
        'Add End 2005.7.26 許容値、検定比追加
        Dim i As Integer
        For i = 0 To 64
            lblResf(i).Text = ""
        Next i


        'Add E N D 2003.07.05 PC検討ルーチンを追加

        '入力データの設定
        'For PLASTER
        txtDatf(0) = txtDatf10
        txtDatf(1) = txtDatf11
        txtDatf(2) = txtDatf12
        txtDatf(3) = txtDatf13
        txtDatf(4) = txtDatf14
        txtDatf(5) = txtDatf15
        txtDatf(6) = txtDatf16
        txtDatf(7) = txtDatf17
        txtDatf(8) = txtDatf18
        txtDatf(9) = txtDatf19
        txtDatf(10) = txtDatf110
        txtDatf(11) = txtDatf111
        txtDatf(12) = txtDatf112
        txtDatf(13) = txtDatf113
        txtDatf(14) = txtDatf114
        txtDatf(15) = txtDatf115
        txtDatf(16) = txtDatf116
        txtDatf(17) = txtDatf117
        txtDatf(18) = txtDatf118
        txtDatf(19) = txtDatf119
        For i = 0 To 19
            txtDatf(i).Text = ""
        Next i
        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5
        txtDati(6) = txtDati6
        txtDati(7) = txtDati7
        txtDati(8) = txtDati8
        txtDati(9) = txtDati9
        txtDati(10) = txtDati10
        txtDati(11) = txtDati11
        txtDati(12) = txtDati12
        txtDati(13) = txtDati13
        txtDati(14) = txtDati14
        txtDati(15) = txtDati15
        txtDati(16) = txtDati16
        txtDati(17) = txtDati17
        'END For PLASTER
        txtDatf2(0, 0) = txtDatf20
        txtDatf2(0, 1) = txtDatf21
        txtDatf2(0, 2) = txtDatf22
        txtDatf2(0, 3) = txtDatf23
        txtDatf2(1, 0) = txtDatf24
        txtDatf2(1, 1) = txtDatf25
        txtDatf2(1, 2) = txtDatf26
        txtDatf2(1, 3) = txtDatf27
        txtDatf2(2, 0) = txtDatf28
        txtDatf2(2, 1) = txtDatf29
        txtDatf2(2, 2) = txtDatf210
        txtDatf2(2, 3) = txtDatf211
        For i = 0 To 2
            Dim j As Integer
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i
        cboShape(0) = cboShape0
        cboShape(1) = cboShape1
        cboShape(2) = cboShape2
        cboMem(0) = cboMem0
        cboMem(1) = cboMem1
        cboMem(2) = cboMem2
        For i = 0 To 2
            'MOD START 2003.03.07
            If h_pat > 0 Then
                cboShape(i).Items.Add("H-特殊")
            End If
            'MOD E N D 2003.03.07
        Next i
        ' Five bolt items from blt_c. Later, cboBolt.SelectedIndex = 2 must stay within this
        ' range.
        For i = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next i
        'Tool tip

        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")
        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "長期のせん断力")
        ToolTip1.SetToolTip(lblDatf5, "地震時のせん断力")
        ToolTip1.SetToolTip(lblDatf6, "左右端から断面計算位置までの距離")
        cboTanbu0.Items.Add("両")
        cboTanbu0.Items.Add("全")
        cboTanbu0.Items.Add("外")
        'ADD START 2004.09.29
        cboTanbu0.Items.Add("内")
        cboTanbu0.Items.Add("基")
        'ADD END 2004.09.29
        cboTanbu1.Items.Add("内")
        cboTanbu1.Items.Add("外")
        cboTanbu1.Items.Add("他")
        cboTanbu1.Items.Add("先")
        cboTanbu0.Text = ""
        cboTanbu1.Text = ""
        ''ADD START 2004.09.06
        For i = 0 To 10
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next i


        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        frm_act = 1
        ' Each row starts at shape index 0 and gets its member list. frm_act is set back to 1
        ' because set_memb_list clears it.
        For i = 0 To 2
            cboShape(i).SelectedIndex = 0
            Call set_memb_list(i)
            frm_act = 1
        Next i
        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0
        chkWeb.Checked = True
        chkJoint.Checked = True
        cboSteelMat0.SelectedIndex = 0
        cboSteelMat1.SelectedIndex = 0
        cboBolt.SelectedIndex = 2
        optFace0.Checked = True
        optQs0.Checked = True
        'Changed START 2003.02.24
        txtKaburi.Text = "40"
        txtSvf10.Text = "2"
        txtSvf12.Text = "1"
        txtSvf13.Text = "1"
        'Changed E N D 2003.02.24
        txtQs0.Text = "2"
        ' set_ctr runs after the defaults so that the enabled state matches the initial check
        ' boxes and options.
        set_ctr()
        frm_act = 0
        'Added 2001.05.28
        get_kei_mat(kei_mat)
        If get_command_line() Then
            show_update()
        End If
    End Sub
    ''' <summary>
    ''' Each activation resets mode and refreshes menus and the update window from counter.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        mode = 0
        update_stat()

    End Sub
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Saves this form's position with put_win_pos before frmUpdate is disposed.
        put_win_pos(Me.Left, Me.Top, 0)
        'ADD START 2005.04.23
        frmUpdate.Dispose()
        'ADD E N D 2005.04.23

    End Sub
    ''' <summary>
    ''' With unsaved changes (t_count &gt; 0), it asks through inf_100(9). A result of 0 saves, and
    ''' the close is cancelled if the file is still unnamed afterwards, as when the Save As dialog
    ''' is dismissed. A result of -1 cancels the close. Any other result closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim stat As Integer

        If (t_count > 0) Then
            stat = inf_100(9)
            If (stat = 0) Then
                mnuSave_Click(sender, e)
                If cur_name = "" Then e.Cancel = True
            ElseIf (stat = -1) Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Dim stat As Integer
        If (t_count > 0) Then
            ' A result of 0 from inf_100(10) aborts. Any other result discards the changes by
            ' zeroing t_count.
            stat = inf_100(10)
            If (stat = 0) Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If
        ' Zeroing counter makes update_stat disable the menus and hide the update window.
        current = 0 : counter = 0
        update_stat()
    End Sub
    ''' <summary>
    ''' Asks about unsaved changes as mnuNew does, but leaves t_count as it is. Path, name and
    ''' directory change only when read_data returns a positive status.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim stat As Integer
        If (t_count > 0) Then
            stat = inf_100(10)
            If (stat = 0) Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            stat = read_data(OpenFileDialog1.FileName)
            If stat > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()

                show_update()


            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles both save-as menus. The sender's caption identifies the old-format item, and that
    ''' choice is passed to write_data as 1, with 0 for the normal item.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim stat As Integer = 0
        If sender.text = "旧版の形式で保存(&L)..." Then
            stat = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, stat)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' In trial mode it only reports error 99. Otherwise the dialog opens in the folder of the
        ' previous PDF, if one exists, before beam_pdf runs.
        If bTrial Then
            err_100(99, 1)
        Else
            If PdfFileName <> "" Then
                SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
            End If
            If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PdfFileName = SaveFileDialog2.FileName
                Beam.beam_pdf()
            End If
        End If
    End Sub
    ''' <summary>
    ''' An unnamed document goes through Save As. A document whose cur_path QueryZip reports as a
    ''' ZIP is written to FilTmp first, and frmWriteZip then overwrites the ZIP at cur_path under
    ''' cur_name.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If (cur_name = "") Then

            mnuName_Click(sender, e)
        Else
            If (QueryZip(cur_path) = False) Then
                write_data(cur_path, 0)
            Else
                write_data(FilTmp, 0)

                Dim frm As New frmWriteZip
                frm.OverwriteZipFile(cur_path, cur_name)
                frm.Dispose()
            End If

        End If
    End Sub
    ''' <summary>
    ''' frmReadZip leaves the chosen entry in FilTmp. cur_path becomes the ZIP, while cur_name comes
    ''' from the inner file name. FilTmp is deleted whenever the ZIP step succeeded, even if
    ''' read_data then fails.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If (t_count > 0) Then
            If (inf_100(10) = 0) Then
                Exit Sub
            End If
        End If
        Dim frm As New frmReadZip
        frm.OpenZipFile()
        If frm.nStat > 0 Then
            If (read_data(FilTmp) > 0) Then

                cur_path = frm.strZip
                cur_name = Path.GetFileNameWithoutExtension(frm.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            File.Delete(FilTmp)
        End If
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' The data must be in FilTmp before SaveZipFile runs. Path and name change only when nStat is
    ''' positive.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        write_data(FilTmp, 0)

        Dim frm As New frmWriteZip
        frm.SaveZipFile()
        If frm.nStat > 0 Then
            cur_path = frm.strZip
            cur_name = Path.GetFileNameWithoutExtension(frm.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Exporting needs at least one record; with counter at 0 it reports error 12. beam_190 runs
    ''' only after load_exp_xml returns a positive status.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        Dim stat As Integer

        If (counter = 0) Then
            err_100(12, 0)
            Exit Sub
        End If
        stat = load_exp_xml()
        If stat > 0 Then
            beam_190(datf1, datf2, _
            dati1, dati2, resf, opt, ud, _
            title, l_name, r_name, kei_mat)

        End If

    End Sub
    ''' <summary>
    ''' beam_200 returns the number of records read. cur_name is cleared, so the next Save goes
    ''' through Save As, and current restarts at 0.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim stat As Integer

        If t_count > 0 Then
            stat = inf_100(10)
            If stat = 0 Then Exit Sub
        End If

        If Not XmlFileName = "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            stat = beam_200(datf1, datf2, _
            dati1, dati2, resf, opt, ud, _
            title, l_name, r_name, kei_mat)
            If stat > 0 Then
                counter = stat
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow as the XML import, but beam_300 reads from TxtFileName.
    ''' </summary>
    Private Sub mnuByText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByText.Click
        Dim stat As Integer
        If t_count > 0 Then
            stat = inf_100(10)
            If stat = 0 Then Exit Sub
        End If
        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtFileName = OpenFileDialog3.FileName
            stat = beam_300(datf1, datf2, _
            dati1, dati2, resf, opt, ud, _
            title, l_name, r_name, kei_mat)
            If stat > 0 Then
                counter = stat
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Converts the XML to text in FilTmp by pointing TxtFileName there while XmlToText and
    ''' beam_300 run. The previous TxtFileName is restored and FilTmp deleted whatever the status.
    ''' </summary>
    Private Sub mnuByXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByXml.Click
        Dim stat As Integer
        Dim oldTxtName As String
        If t_count > 0 Then
            stat = inf_100(10)
            If stat = 0 Then Exit Sub
        End If

        If Not XmlFileName = "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            oldTxtName = TxtFileName
            TxtFileName = FilTmp
            XmlFileName = OpenFileDialog2.FileName
            stat = XmlMod.XmlToText(0)
            If stat > 0 Then
                stat = beam_300(datf1, datf2, _
                dati1, dati2, resf, opt, ud, _
                title, l_name, r_name, kei_mat)

                If stat > 0 Then
                    counter = stat
                    cur_name = ""
                    current = 0
                    Me.Text = frm_caption()
                    show_update()
                End If
            End If
            TxtFileName = oldTxtName
            File.Delete(FilTmp)
        End If
    End Sub
End Class
