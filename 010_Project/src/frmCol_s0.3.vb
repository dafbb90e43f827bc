' Moves one record at a time between the form's controls and the shared arrays, which Beam_s saves
' to and loads from a record number. get_val copies the controls into datf1, datf2, datf3, dati1,
' dati2, dati3 and opt. do_write saves these as record current, and do_read loads another record
' into them. show_dat copies the arrays back into the controls, then show_res and show_section
' display results from them. Moving between records saves first, loads second, and changes current
' only after both succeed. frm_act is set to 1 while code changes controls and reset to 0
' afterwards.
Partial Public Class frmCol_s0
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Saves the on-screen input as record current. Only a positive return from do_write refreshes
	''' the result labels and section text, adds one to t_count and yields 1. Otherwise the display
	''' is left as it was and 0 is returned.
	''' </summary>
	Private Function do_calc() As Integer

		Call get_val()
		If do_write(current) > 0 Then
			Call show_res()
			Call show_section()
			t_count += 1
			do_calc = 1
		Else
			do_calc = 0
		End If

	End Function

	''' <summary>
	''' Loads record n into the shared arrays and title through Beam_s.col_s_ref. Callers treat a
	''' positive return as success and only then display the arrays.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer

		do_read = Beam_s.col_s_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, n)

	End Function

	Private Function do_write(ByVal n As Integer) As Integer

		do_write = Beam_s.col_s_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, n, 0)

	End Function

    ''' <summary>
    ''' With nStat 0 the title is taken from cboTitle and stored in cur_title; any other value
    ''' reuses cur_title.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        Dim i, k As Integer

        ' 部材長, 座屈長さ
        datf1(0) = str_to_float(txtDatf10.Text)
        datf1(1) = str_to_float(txtDatf11.Text)
        datf1(2) = str_to_float(txtDatf12.Text)
        ' 応力の値: 直接入力 or 自動計算 from the loads
        dati3(10) = bool_to_int(chkStress.Checked)
        ' When unchecked, M and Q are stored as 0, so text left in their disabled boxes never
        ' reaches datf1.
        If chkStress.Checked Then
            datf1(3) = str_to_float(txtDatf13.Text)     '  M
            datf1(4) = str_to_float(txtDatf14.Text)     '  Q
        Else
            datf1(3) = 0
            datf1(4) = 0
        End If
        datf1(5) = str_to_float(txtDatf15.Text)         '  N
        dati3(7) = cboLoad.SelectedIndex()              ' 荷重種別
        dati3(8) = cboSupport.SelectedIndex()           ' 荷重の作用方向
        dati3(11) = cboM0.SelectedIndex()

        ' 部材
        dati3(0) = cboShape.SelectedIndex()
        dati3(2) = CInt(txtDati30.Value)
        opt(4) = cboBolt.SelectedIndex()
        dati3(4) = bool_to_int(Not chkZakutsu.Checked)  ' 0: 端部ボルトの検討を行う
        ' Only these five shapes read datf3(0..3) from the boxes; for any other shape those
        ' elements keep whatever was last read.
        If dati3(0) = 3 Or dati3(0) = 7 Or (11 <= dati3(0) And dati3(0) <= 13) Then
            For i = 0 To 3
                datf3(i) = str_to_float(txtDatf3(i).Text)
            Next i
        End If
        ' 組立材 (2[, 2C, 2L, 2CT)
        datf1(6) = str_to_float(txtSvf13.Text)
        datf1(7) = str_to_float(txtSvf14.Text)

        ' 使用材料
        opt(0) = cboSteelMat.SelectedIndex()
        opt(1) = cboBoltMat.SelectedIndex()
        opt(2) = cboHTB.SelectedIndex()
        opt(3) = cboMasatsu.SelectedIndex()
        datf1(8) = str_to_float(txtSvf10.Text)

        ' 荷重
        For i = 0 To 2
            dati1(i) = 0
            dati2(i) = 0
            For k = 0 To 4
                datf2(i, k) = 0
            Next k
        Next i
        For i = 0 To 2
            ' k first holds the combo index and is then reused as the inner loop counter; the next
            ' pass of the outer loop reloads it.
            k = cboCmqNum(i).SelectedIndex()
            If k > 0 Then
                ' cmq_list turns the combo index into the stored load code, and show_dat maps it
                ' back with get_cmq_index.
                dati1(i) = cmq_list(k)
                dati2(i) = bool_to_int(chkDati2(i).Checked)
                For k = 0 To 4
                    ' For load code 13, the second value is read as an integer, and any result
                    ' below 0.1 becomes 1; for example, 0 becomes 1 and 3 stays 3.
                    If (dati1(i) = 13 And k = 1) Then
                        datf2(i, k) = str_to_int(txtDatf2(i, k).Text, 0)
                        If (datf2(i, k) < 0.1) Then
                            datf2(i, k) = 1
                        End If
                    Else
                        datf2(i, k) = str_to_float(txtDatf2(i, k).Text)
                    End If
                Next k
            End If
        Next i

        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        frm_act = 1
        ' Items are 0-based while records start at 1. If cboTitle has no item at current - 1, the
        ' exception is dropped and only the list entry stays unchanged.
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0

    End Sub

    ''' <summary>
    ''' nStat 0 updates both groups, 1 updates only the shape-dependent boxes, and 3 updates only
    ''' the M and Q boxes; any other value changes nothing.
    ''' </summary>
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)

        Dim i As Integer

        If (nStat = 0 Or nStat = 1) Then
            Select Case cboShape.SelectedIndex()
                Case 3, 7, 11, 12
                    For i = 0 To 3
                        txtDatf3(i).Enabled = True
                    Next
                    If cboShape.SelectedIndex() = 12 Then
                        lblSection.Text = "せい x 幅 x 板厚 x ｒ"
                    Else
                        lblSection.Text = "せい x 幅 x ウェブ厚 x フランジ厚"
                    End If
                    LinkMembShow.Enabled = False
                Case 13
                    For i = 0 To 1
                        txtDatf3(i).Enabled = True
                    Next
                    For i = 2 To 3
                        txtDatf3(i).Enabled = False
                    Next
                    lblSection.Text = "直径 x 板厚"
                    LinkMembShow.Enabled = False
                Case Else
                    For i = 0 To 3
                        txtDatf3(i).Enabled = False
                    Next
                    ' A table shape keeps its current section text when dati3(1) is nonzero,
                    ' because show_section writes that text.
                    If dati3(1) = 0 Then
                        lblSection.Text = "（部材一覧から選択してください）"
                    End If
                    LinkMembShow.Enabled = True
            End Select
            ' l1 and t apply to the built-up members 2[, 2C, 2L and 2CT only.
            Dim enab As Boolean = (8 <= cboShape.SelectedIndex() And cboShape.SelectedIndex() <= 11)
            txtSvf13.Enabled = enab
            txtSvf14.Enabled = enab
        End If
        If (nStat = 0 Or nStat = 3) Then
            txtDatf13.Enabled = chkStress.Checked
            txtDatf14.Enabled = chkStress.Checked
        End If

    End Sub

	''' <summary>
	''' Enables a slot's boxes, check box and radio buttons only when its combo index is not 0.
	''' Within an enabled slot, a box whose lblInp1 label is empty stays disabled and blank, so
	''' show_cmq_label must set the labels first. A disabled slot is emptied, its picture choice is
	''' reset to column 0, and its check box is cleared.
	''' </summary>
	Private Sub set_ctr_cmq()
		Dim b As Boolean
		Dim i As Integer
		For i = 0 To 2
			If cboCmqNum(i).SelectedIndex <> 0 Then
				b = True
			Else
				b = False
			End If
			Dim j As Integer
			For j = 0 To 4
				txtDatf2(i, j).Enabled = b
				chkDati2(i).Enabled = b
				radCmqPic(i, 0).Enabled = b
				radCmqPic(i, 1).Enabled = b
				If b = False Then
					txtDatf2(i, j).Text = ""
					lblInp1(i, j).Text = ""
					lblInp2(i, j).Text = ""
				Else
					If lblInp1(i, j).Text = "" Then
						txtDatf2(i, j).Enabled = False
						txtDatf2(i, j).Text = ""
					End If
				End If
			Next
			If b = False Then
				radCmqPic(i, 0).Checked = True
				chkDati2(i).Checked = False
			End If
		Next
	End Sub

	''' <summary>
	''' For example, with 5 records at record 1 the counter reads "1 / 5" and only the previous
	''' controls are disabled; with a single record, both are disabled.
	''' </summary>
	Private Sub set_stat()

		lblCount.Text = CStr(current) & " / " & CStr(counter)
		ToolBar2.Buttons.Item(1).Enabled = True
		ToolBar2.Buttons.Item(2).Enabled = True
		mnuBefore.Enabled = True
		mnuNext.Enabled = True
		If current = 1 Then
			ToolBar2.Buttons.Item(1).Enabled = False
			mnuBefore.Enabled = False
		End If
		If current = counter Then
			ToolBar2.Buttons.Item(2).Enabled = False
			mnuNext.Enabled = False
		End If

		Me.Text = frm_caption()

	End Sub

	''' <summary>
	''' Saves the current record before loading record current - 1; if either call fails, neither
	''' the screen nor current changes. No lower bound is checked here; set_stat disables the
	''' previous controls at record 1.
	''' </summary>
	Private Sub show_before()

		Call get_val()

		If (do_write(current) > 0) Then
			If (do_read(current - 1) > 0) Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
				Call show_section()
				current = current - 1
				Call set_stat()
			End If
		End If

	End Sub

	''' <summary>
	''' Same sequence as show_before, toward record current + 1; set_stat disables the next controls
	''' at the last record.
	''' </summary>
	Private Sub show_next()

		Call get_val()

		If (do_write(current) > 0) Then
			If (do_read(current + 1) > 0) Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
				Call show_section()
				current = current + 1
				Call set_stat()
			End If
		End If

	End Sub

    ''' <summary>
    ''' Fills every control from the shared arrays. The load slots are filled last because
    ''' show_cmq_label blanks a slot's five boxes before its values are written.
    ''' </summary>
    Private Sub show_dat()

        Dim i As Integer
        Dim k As Integer
        Dim j As Integer

        frm_act = 1
        txtDatf10.Text = float_to_str(datf1(0), 0)
        txtDatf11.Text = float_to_str(datf1(1), 0)
        txtDatf12.Text = float_to_str(datf1(2), 0)
        chkStress.Checked = int_to_bool(dati3(10))
        If dati3(10) > 0 Then
            txtDatf13.Text = float_to_str(datf1(3), 0)  ' M
            txtDatf14.Text = float_to_str(datf1(4), 0)  ' Q
        Else
            txtDatf13.Text = ""
            txtDatf14.Text = ""
        End If
        txtDatf15.Text = float_to_str(datf1(5), 0)      ' N
        cboLoad.SelectedIndex() = dati3(7)
        cboSupport.SelectedIndex() = dati3(8)
        cboM0.SelectedIndex() = dati3(11)

        cboShape.SelectedIndex() = dati3(0)
        shape = dati3(0)
        txtDati30.Value = dati3(2)
        cboBolt.SelectedIndex() = opt(4)
        chkZakutsu.Checked = (dati3(4) = 0)
        If dati3(0) = 3 Or dati3(0) = 7 Or (11 <= dati3(0) And dati3(0) <= 13) Then
            For i = 0 To 3
                txtDatf3(i).Text = float_to_str(datf3(i), 0)
            Next i
        Else
            For i = 0 To 3
                txtDatf3(i).Text = ""
            Next i
        End If
        txtSvf13.Text = float_to_str(datf1(6), 0)
        txtSvf14.Text = float_to_str(datf1(7), 0)

        cboSteelMat.SelectedIndex() = opt(0)
        cboBoltMat.SelectedIndex() = opt(1)
        cboHTB.SelectedIndex() = opt(2)
        cboMasatsu.SelectedIndex() = opt(3)
        txtSvf10.Text = float_to_str(datf1(8), 0)

        ' 荷重データの受渡し
        Call init_cmq()
        ' This runs while every combo is back at index 0, so all three slots are disabled and
        ' emptied before the loop below refills them.
        Call set_ctr_cmq()

        ' init_cmq ends by setting frm_act to 0, so it is raised again before the slots are
        ' refilled.
        frm_act = 1
        For i = 0 To 2
            If (dati1(i) > 0) Then
                k = get_cmq_index(dati1(i))
                ' A load code that is not in the list stops the loop.
                If (k < 0) Then
                    ' Slots after the unknown one stay at index 0, as init_cmq left them.
                    Exit For
                End If
                cboCmqNum(i).SelectedIndex() = k
                chkDati2(i).Checked = int_to_bool(dati2(i))
                Call show_cmq_label(i)
                Call show_cmq_pic(i)
                For j = 0 To 4
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j
                pic_cmq_index(i) = k
            End If
        Next

        cboTitle.Text = title
        cur_title = title
        frm_act = 0

    End Sub

    Private Sub show_res()

        Dim eflag(MAX_RESF) As Integer
        Dim i As Integer

        ' One flag per result line; a nonzero flag shows that line in red.
        Beam_s.col_s_dsp(datf1, dati3, resf, eflag, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = Beam_s.m_dsp(i)
            If eflag(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i

    End Sub

    '----- 断面表示 -----
    Private Sub show_section()

        Dim st As String
        Dim ofs As Integer
        Dim i As Integer

        txtDati30.Value = dati3(2)
        ' The typed shapes keep the label set_ctr gave them.
        If dati3(0) = 3 Or dati3(0) = 7 Or (11 <= dati3(0) And dati3(0) <= 13) Then
            Exit Sub
        End If

        ' When dati3(1) is 0, the label is left unchanged.
        If dati3(1) > 0 Then
            Select Case dati3(0)
                Case 4
                    st = "[ - "
                Case 5
                    st = "C - "
                Case 6
                    st = "L - "
                Case 8
                    st = "2[ - "
                Case 9
                    st = "2C - "
                Case 10
                    st = "2L - "
                Case Else
                    st = "H - "
            End Select
            ' H-特殊 keeps its dimensions in datf3(0..4), the table shapes in datf3(4..7); the text
            ' stops at the first value below 0.001.
            If dati3(0) = 14 Then
                ofs = 0
            Else
                ofs = 4
            End If
            ' Example: shape 6 with datf3(4 to 7) = 65, 65, 6, 0 gives "L - " followed by the
            ' three nonzero values joined by " x ", and the loop exits at the 0.
            st = st & float_to_str(datf3(ofs), 0)
            For i = 1 To 3
                If datf3(ofs + i) < 0.001 Then Exit For
                st = st & " x " & float_to_str(datf3(ofs + i), 0)
            Next i

            lblSection.Text = st
        End If
    End Sub

	''' <summary>
	''' Rebuilds the title list by reading each record's title from FilWrk on file number 1, with
	''' record i starting at byte (i - 1) * datsize + 1. For example, record 3 with a datsize of 100
	''' starts at byte 201. The text shown before the rebuild is put back afterwards.
	''' </summary>
	Private Sub title_set()

		Dim i As Integer
		Dim s As String
		Dim t As String

		frm_act = 1
		t = cboTitle.Text
		cboTitle.Items.Clear()
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		For i = 1 To counter
			Call title_fil(s, 1, (i - 1) * datsize + 1)
			cboTitle.Items.Add(s)
		Next
		FileClose(1)

		cboTitle.Text = t
		frm_act = 0

	End Sub

	''' <summary>
	''' Paints the box white through a temporary Graphics; the paint is not kept, so the next
	''' repaint draws over it.
	''' </summary>
	Private Sub pic_clear(ByVal nTarget As Integer)

		Dim g As System.Drawing.Graphics = picCmq(nTarget).CreateGraphics
		g.Clear(System.Drawing.Color.White)
		g.Dispose()

	End Sub

	''' <summary>
	''' When canti &gt; 0, the combo index is shifted by 16 to reach load_def rows 17 to 20, the
	''' same offset init_cmq uses for the names. load_def(k, 0) gives how many of the five positions
	''' get labels; for example, a count of 2 labels rows 0 and 1 and blanks rows 2 to 4. All five
	''' value boxes are always blanked.
	''' </summary>
	Private Sub show_cmq_label(ByVal nTarget As Integer)

		Dim i As Integer
		Dim k As Integer = cboCmqNum(nTarget).SelectedIndex
		If k = 0 Then Exit Sub
		If canti > 0 Then
			k += 16
		End If
		For i = 1 To 5
			If i <= load_def(k, 0) Then
				lblInp1(nTarget, i - 1).Text = dis_inp1(load_def(k, i))
				lblInp2(nTarget, i - 1).Text = dis_inp2(load_def(k, i))
			Else
				lblInp1(nTarget, i - 1).Text = ""
				lblInp2(nTarget, i - 1).Text = ""
			End If
			txtDatf2(nTarget, i - 1).Text = ""
		Next

	End Sub

	''' <summary>
	''' The redraw link shows only when column 1 of the slot's picture choice is selected, and the
	''' repaint is skipped for an empty slot.
	''' </summary>
	Private Sub show_cmq_pic(ByVal nTarget As Integer)

		If radCmqPic(nTarget, 0).Checked = True Then
			LinkRedraw(nTarget).Visible = False
		Else
			LinkRedraw(nTarget).Visible = True
		End If

		If cboCmqNum(nTarget).SelectedIndex = 0 Then Exit Sub
		Select Case nTarget
			Case 0
				picCmq0.Refresh()
			Case 1
				picCmq1.Refresh()
			Case 2
				picCmq2.Refresh()
		End Select

	End Sub

	''' <summary>
	''' Refills all three combos. Index 0 is cmq_name(0), followed by names 1 to 16 when canti is 0
	''' or names 17 to 20 otherwise, so in the second list combo index i stands for name i + 16.
	''' Each slot is reset to index 0, with its picture cleared and its link hidden.
	''' </summary>
	Private Sub init_cmq()

		Dim i, j As Integer

		frm_act = 1
		For j = 0 To 2
			cboCmqNum(j).Items.Clear()
			cboCmqNum(j).Items.Add(cmq_name(0))
			If canti = 0 Then
				For i = 1 To 16
					cboCmqNum(j).Items.Add(cmq_name(i))
				Next
			Else
				For i = 17 To 20
					cboCmqNum(j).Items.Add(cmq_name(i))
				Next
			End If
			cboCmqNum(j).SelectedIndex = 0
			LinkRedraw(j).Visible = False
			Call pic_clear(j)

			pic_cmq_index(j) = 0
		Next
		frm_act = 0

	End Sub

	''' <summary>
	''' Returns -1 for an empty slot or nothing to draw, 0 when column 0 of the picture choice is
	''' selected, and 1 when the length from txtDatf10 exceeds 0.001 and at least one of the five
	''' values exceeds 0.001 in size. nLoad receives the load_def row, shifted by 16 when canti &gt;
	''' 0, and wk_cmq is filled along the way. For example, length 6000 with values 0, 0, 10, 0, 0
	''' gives n = 1 and a result of 1, while a length of 0 gives -1.
	''' </summary>
	Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer

		Dim i As Integer
		Dim n As Integer

		get_pic_stat = -1
		nLoad = cboCmqNum(nTarget).SelectedIndex
		If nLoad > 0 Then
			If canti > 0 Then
				nLoad += 16
			End If
			If radCmqPic(nTarget, 0).Checked = True Then
				get_pic_stat = 0
			Else
				wk_cmq(0) = str_to_float(txtDatf10.Text)
				If wk_cmq(0) > 0.001F Then
					n = 0
					For i = 0 To 4
						wk_cmq(i + 1) = str_to_float(txtDatf2(nTarget, i).Text)
						If Math.Abs(wk_cmq(i + 1)) > 0.001 Then
							n += 1
						End If
					Next
					If n > 0 Then
						get_pic_stat = 1
					End If
				End If
			End If
		End If

	End Function

End Class
