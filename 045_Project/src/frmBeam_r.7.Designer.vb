Partial Public Class frmBeam_r
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Me.radPos14.Location = New System.Drawing.Point(328, 8)
        Me.radPos14.Name = "radPos14"
        Me.radPos14.Size = New System.Drawing.Size(40, 16)
        Me.radPos14.TabIndex = 7
        Me.radPos14.Tag = "4"
        Me.radPos13.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos13.Location = New System.Drawing.Point(284, 8)
        Me.radPos13.Name = "radPos13"
        Me.radPos13.Size = New System.Drawing.Size(40, 16)
        Me.radPos13.TabIndex = 6
        Me.radPos13.Tag = "3"
        Me.radPos12.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos12.Location = New System.Drawing.Point(240, 8)
        Me.radPos12.Name = "radPos12"
        Me.radPos12.Size = New System.Drawing.Size(40, 16)
        Me.radPos12.TabIndex = 5
        Me.radPos12.Tag = "2"
        Me.radPos11.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos11.Location = New System.Drawing.Point(196, 8)
        Me.radPos11.Name = "radPos11"
        Me.radPos11.Size = New System.Drawing.Size(40, 16)
        Me.radPos11.TabIndex = 4
        Me.radPos11.Tag = "1"
        Me.radPos10.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos10.Location = New System.Drawing.Point(152, 8)
        Me.radPos10.Name = "radPos10"
        Me.radPos10.Size = New System.Drawing.Size(40, 16)
        Me.radPos10.TabIndex = 3
        Me.radPos10.Tag = "0"
        Me.LabelPos1.Location = New System.Drawing.Point(4, 8)
        Me.LabelPos1.Name = "LabelPos1"
        Me.LabelPos1.Size = New System.Drawing.Size(52, 16)
        Me.LabelPos1.TabIndex = 0
        Me.LabelPos1.Text = "梁の位置"
        Me.LabelPos1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabStage2
        '
        Me.TabStage2.Controls.Add(Me.txtDatc1)
        Me.TabStage2.Controls.Add(Me.lblDatc1)
        Me.TabStage2.Controls.Add(Me.chkPrint)
        Me.TabStage2.Controls.Add(Me.LinkCalc1)
        Me.TabStage2.Controls.Add(Me.LinkCalc0)
        Me.TabStage2.Controls.Add(Me.LabelDL)
        Me.TabStage2.Controls.Add(Me.LabelDeltaL)
        Me.TabStage2.Controls.Add(Me.LabelDelta)
        Me.TabStage2.Controls.Add(Me.Label65)
        Me.TabStage2.Controls.Add(Me.LabelMDC)
        Me.TabStage2.Controls.Add(Me.LabelMDL)
        Me.TabStage2.Controls.Add(Me.Label64)
        Me.TabStage2.Controls.Add(Me.Label63)
        Me.TabStage2.Controls.Add(Me.DataGridRes)
        Me.TabStage2.Controls.Add(Me.PanelPos2)
        Me.TabStage2.Controls.Add(Me.PanelResult)
        Me.TabStage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabStage2.ImageIndex = 2
        Me.TabStage2.Location = New System.Drawing.Point(4, 26)
        Me.TabStage2.Name = "TabStage2"
        Me.TabStage2.Size = New System.Drawing.Size(680, 318)
        Me.TabStage2.TabIndex = 2
        Me.TabStage2.Text = "断面計算　"
        Me.TabStage2.UseVisualStyleBackColor = True
        '
        'txtDatc1
        '
        Me.txtDatc1.Location = New System.Drawing.Point(612, 288)
        Me.txtDatc1.Name = "txtDatc1"
        Me.txtDatc1.Size = New System.Drawing.Size(48, 19)
        Me.txtDatc1.TabIndex = 5
        Me.txtDatc1.Text = "Datc1"
        '
        'lblDatc1
        '
        Me.lblDatc1.AutoSize = True
        Me.lblDatc1.Location = New System.Drawing.Point(444, 292)
        Me.lblDatc1.Name = "lblDatc1"
        Me.lblDatc1.Size = New System.Drawing.Size(157, 12)
        Me.lblDatc1.TabIndex = 4
        Me.lblDatc1.Text = "印刷時に表示するこの梁の符号"
        '
        'chkPrint
        '
        Me.chkPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrint.Location = New System.Drawing.Point(444, 268)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(200, 16)
        Me.chkPrint.TabIndex = 3
        Me.chkPrint.Text = "この梁の断面計算結果を印刷する"
        '
        'LinkCalc1
        '
        Me.LinkCalc1.Location = New System.Drawing.Point(368, 292)
        Me.LinkCalc1.Name = "LinkCalc1"
        Me.LinkCalc1.Size = New System.Drawing.Size(60, 16)
        Me.LinkCalc1.TabIndex = 2
        Me.LinkCalc1.TabStop = True
        Me.LinkCalc1.Text = "算定計算"
        '
        'LinkCalc0
        '
        Me.LinkCalc0.Location = New System.Drawing.Point(368, 268)
        Me.LinkCalc0.Name = "LinkCalc0"
        Me.LinkCalc0.Size = New System.Drawing.Size(60, 16)
        Me.LinkCalc0.TabIndex = 1
        Me.LinkCalc0.TabStop = True
        Me.LinkCalc0.Text = "検定計算"
        '
        'LabelDL
        '
        Me.LabelDL.AutoSize = True
        Me.LabelDL.ForeColor = System.Drawing.Color.Green
        Me.LabelDL.Location = New System.Drawing.Point(620, 70)
        Me.LabelDL.Name = "LabelDL"
        Me.LabelDL.Size = New System.Drawing.Size(25, 12)
        Me.LabelDL.TabIndex = 8
        Me.LabelDL.Text = "D/L"
        '
        'LabelDeltaL
        '
        Me.LabelDeltaL.AutoSize = True
        Me.LabelDeltaL.ForeColor = System.Drawing.Color.Green
        Me.LabelDeltaL.Location = New System.Drawing.Point(568, 70)
        Me.LabelDeltaL.Name = "LabelDeltaL"
        Me.LabelDeltaL.Size = New System.Drawing.Size(29, 12)
        Me.LabelDeltaL.TabIndex = 7
        Me.LabelDeltaL.Text = "δ/L"
        '
        'LabelDelta
        '
        Me.LabelDelta.AutoSize = True
        Me.LabelDelta.ForeColor = System.Drawing.Color.Green
        Me.LabelDelta.Location = New System.Drawing.Point(536, 70)
        Me.LabelDelta.Name = "LabelDelta"
        Me.LabelDelta.Size = New System.Drawing.Size(17, 12)
        Me.LabelDelta.TabIndex = 6
        Me.LabelDelta.Text = "δ"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Green
        Me.Label65.Location = New System.Drawing.Point(484, 70)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(38, 12)
        Me.Label65.TabIndex = 5
        Me.Label65.Text = "右端M"
        '
        'LabelMDC
        '
        Me.LabelMDC.AutoSize = True
        Me.LabelMDC.ForeColor = System.Drawing.Color.Green
        Me.LabelMDC.Location = New System.Drawing.Point(444, 70)
        Me.LabelMDC.Name = "LabelMDC"
        Me.LabelMDC.Size = New System.Drawing.Size(38, 12)
        Me.LabelMDC.TabIndex = 4
        Me.LabelMDC.Text = "中央M"
        '
        'LabelMDL
        '
        Me.LabelMDL.AutoSize = True
        Me.LabelMDL.ForeColor = System.Drawing.Color.Green
        Me.LabelMDL.Location = New System.Drawing.Point(404, 70)
        Me.LabelMDL.Name = "LabelMDL"
        Me.LabelMDL.Size = New System.Drawing.Size(38, 12)
        Me.LabelMDL.TabIndex = 3
        Me.LabelMDL.Text = "左端M"
        '
        'Label64
        '
        Me.Label64.ForeColor = System.Drawing.Color.Green
        Me.Label64.Location = New System.Drawing.Point(360, 70)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(44, 16)
        Me.Label64.TabIndex = 2
        Me.Label64.Text = "左軸名"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(360, 52)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(200, 12)
        Me.Label63.TabIndex = 1
        Me.Label63.Text = "設計曲げ（kN・m）と変位量（mm）の表示"
        '
        'DataGridRes
        '
        Me.DataGridRes.AllowSorting = False
        Me.DataGridRes.AlternatingBackColor = System.Drawing.Color.White
        Me.DataGridRes.BackColor = System.Drawing.Color.White
        Me.DataGridRes.BackgroundColor = System.Drawing.Color.White
        Me.DataGridRes.CaptionBackColor = System.Drawing.Color.White
        Me.DataGridRes.CaptionVisible = False
        Me.DataGridRes.ColumnHeadersVisible = False
        Me.DataGridRes.DataMember = ""
        Me.DataGridRes.FlatMode = True
        Me.DataGridRes.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridRes.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridRes.Location = New System.Drawing.Point(360, 88)
        Me.DataGridRes.Name = "DataGridRes"
        Me.DataGridRes.RowHeadersVisible = False
        Me.DataGridRes.Size = New System.Drawing.Size(308, 172)
        Me.DataGridRes.TabIndex = 9
        '
        'PanelPos2
        '
        Me.PanelPos2.Controls.Add(Me.LinkBeforePos2)
        Me.PanelPos2.Controls.Add(Me.LinkNextPos2)
        Me.PanelPos2.Controls.Add(Me.lblAxis210)
        Me.PanelPos2.Controls.Add(Me.lblAxis29)
        Me.PanelPos2.Controls.Add(Me.lblAxis28)
        Me.PanelPos2.Controls.Add(Me.lblAxis27)
        Me.PanelPos2.Controls.Add(Me.lblAxis26)
        Me.PanelPos2.Controls.Add(Me.lblAxis25)
        Me.PanelPos2.Controls.Add(Me.lblAxis24)
        Me.PanelPos2.Controls.Add(Me.lblAxis23)
        Me.PanelPos2.Controls.Add(Me.lblAxis22)
        Me.PanelPos2.Controls.Add(Me.lblAxis21)
        Me.PanelPos2.Controls.Add(Me.lblAxis20)
        Me.PanelPos2.Controls.Add(Me.radPos29)
        Me.PanelPos2.Controls.Add(Me.radPos28)
        Me.PanelPos2.Controls.Add(Me.radPos27)
        Me.PanelPos2.Controls.Add(Me.radPos26)
        Me.PanelPos2.Controls.Add(Me.radPos25)
        Me.PanelPos2.Controls.Add(Me.radPos24)
        Me.PanelPos2.Controls.Add(Me.radPos23)
        Me.PanelPos2.Controls.Add(Me.radPos22)
        Me.PanelPos2.Controls.Add(Me.radPos21)
        Me.PanelPos2.Controls.Add(Me.radPos20)
        Me.PanelPos2.Controls.Add(Me.LabelPos2)
        Me.PanelPos2.Location = New System.Drawing.Point(8, 4)
        Me.PanelPos2.Name = "PanelPos2"
        Me.PanelPos2.Size = New System.Drawing.Size(632, 44)
        Me.PanelPos2.TabIndex = 6
        '
        'LinkBeforePos2
        '
        Me.LinkBeforePos2.Location = New System.Drawing.Point(104, 8)
        Me.LinkBeforePos2.Name = "LinkBeforePos2"
        Me.LinkBeforePos2.Size = New System.Drawing.Size(40, 16)
        Me.LinkBeforePos2.TabIndex = 2
        Me.LinkBeforePos2.TabStop = True
        Me.LinkBeforePos2.Text = "前の梁"
        Me.LinkBeforePos2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkNextPos2
        '
        Me.LinkNextPos2.Location = New System.Drawing.Point(60, 8)
        Me.LinkNextPos2.Name = "LinkNextPos2"
        Me.LinkNextPos2.Size = New System.Drawing.Size(44, 16)
        Me.LinkNextPos2.TabIndex = 1
        Me.LinkNextPos2.TabStop = True
        Me.LinkNextPos2.Text = "次の梁"
        Me.LinkNextPos2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAxis210
        '
        Me.lblAxis210.ForeColor = System.Drawing.Color.Green
        Me.lblAxis210.Location = New System.Drawing.Point(584, 26)
        Me.lblAxis210.Name = "lblAxis210"
        Me.lblAxis210.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis210.TabIndex = 21
        Me.lblAxis210.Text = "Label56"
        '
        'lblAxis29
        '
        Me.lblAxis29.ForeColor = System.Drawing.Color.Green
        Me.lblAxis29.Location = New System.Drawing.Point(540, 26)
        Me.lblAxis29.Name = "lblAxis29"
        Me.lblAxis29.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis29.TabIndex = 20
        Me.lblAxis29.Text = "Label55"
        '
        'lblAxis28
        '
        Me.lblAxis28.ForeColor = System.Drawing.Color.Green
        Me.lblAxis28.Location = New System.Drawing.Point(496, 26)
        Me.lblAxis28.Name = "lblAxis28"
        Me.lblAxis28.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis28.TabIndex = 19
        Me.lblAxis28.Text = "Label54"
        '
        'lblAxis27
        '
        Me.lblAxis27.ForeColor = System.Drawing.Color.Green
        Me.lblAxis27.Location = New System.Drawing.Point(452, 26)
        Me.lblAxis27.Name = "lblAxis27"
        Me.lblAxis27.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis27.TabIndex = 18
        Me.lblAxis27.Text = "Label53"
        '
        'lblAxis26
        '
        Me.lblAxis26.ForeColor = System.Drawing.Color.Green
        Me.lblAxis26.Location = New System.Drawing.Point(408, 26)
        Me.lblAxis26.Name = "lblAxis26"
        Me.lblAxis26.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis26.TabIndex = 17
        Me.lblAxis26.Text = "Label52"
        '
        'lblAxis25
        '
        Me.lblAxis25.ForeColor = System.Drawing.Color.Green
        Me.lblAxis25.Location = New System.Drawing.Point(364, 26)
        Me.lblAxis25.Name = "lblAxis25"
        Me.lblAxis25.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis25.TabIndex = 16
        Me.lblAxis25.Text = "Label51"
        '
        'lblAxis24
        '
        Me.lblAxis24.ForeColor = System.Drawing.Color.Green
        Me.lblAxis24.Location = New System.Drawing.Point(320, 26)
        Me.lblAxis24.Name = "lblAxis24"
        Me.lblAxis24.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis24.TabIndex = 15
        Me.lblAxis24.Text = "Label50"
        '
        'lblAxis23
        '
        Me.lblAxis23.ForeColor = System.Drawing.Color.Green
        Me.lblAxis23.Location = New System.Drawing.Point(276, 26)
        Me.lblAxis23.Name = "lblAxis23"
        Me.lblAxis23.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis23.TabIndex = 14
        Me.lblAxis23.Text = "Label49"
        '
        'lblAxis22
        '
        Me.lblAxis22.ForeColor = System.Drawing.Color.Green
        Me.lblAxis22.Location = New System.Drawing.Point(232, 26)
        Me.lblAxis22.Name = "lblAxis22"
        Me.lblAxis22.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis22.TabIndex = 13
        Me.lblAxis22.Text = "Label48"
        '
        'lblAxis21
        '
        Me.lblAxis21.ForeColor = System.Drawing.Color.Green
        Me.lblAxis21.Location = New System.Drawing.Point(188, 26)
        Me.lblAxis21.Name = "lblAxis21"
        Me.lblAxis21.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis21.TabIndex = 12
        Me.lblAxis21.Text = "Label47"
        '
        'lblAxis20
        '
        Me.lblAxis20.ForeColor = System.Drawing.Color.Green
        Me.lblAxis20.Location = New System.Drawing.Point(144, 26)
        Me.lblAxis20.Name = "lblAxis20"
        Me.lblAxis20.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis20.TabIndex = 11
        Me.lblAxis20.Text = "Label46"
        '
        'radPos29
        '
        Me.radPos29.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos29.Location = New System.Drawing.Point(548, 8)
        Me.radPos29.Name = "radPos29"
        Me.radPos29.Size = New System.Drawing.Size(40, 16)
        Me.radPos29.TabIndex = 12
        Me.radPos29.Tag = "9"
        '
        'radPos28
        '
        Me.radPos28.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos28.Location = New System.Drawing.Point(504, 8)
        Me.radPos28.Name = "radPos28"
        Me.radPos28.Size = New System.Drawing.Size(40, 16)
        Me.radPos28.TabIndex = 11
        Me.radPos28.Tag = "8"
        '
        'radPos27
        '
        Me.radPos27.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos27.Location = New System.Drawing.Point(460, 8)
        Me.radPos27.Name = "radPos27"
        Me.radPos27.Size = New System.Drawing.Size(40, 16)
        Me.radPos27.TabIndex = 10
        Me.radPos27.Tag = "7"
        '
        'radPos26
        '
        Me.radPos26.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos26.Location = New System.Drawing.Point(416, 8)
        Me.radPos26.Name = "radPos26"
        Me.radPos26.Size = New System.Drawing.Size(40, 16)
        Me.radPos26.TabIndex = 9
        Me.radPos26.Tag = "6"
        '
        'radPos25
        '
        Me.radPos25.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos25.Location = New System.Drawing.Point(372, 8)
        Me.radPos25.Name = "radPos25"
        Me.radPos25.Size = New System.Drawing.Size(40, 16)
        Me.radPos25.TabIndex = 8
        Me.radPos25.Tag = "5"
        '
        'radPos24
        '
        Me.radPos24.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos24.Location = New System.Drawing.Point(328, 8)
        Me.radPos24.Name = "radPos24"
        Me.radPos24.Size = New System.Drawing.Size(40, 16)
        Me.radPos24.TabIndex = 7
        Me.radPos24.Tag = "4"
        '
        'radPos23
        '
        Me.radPos23.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos23.Location = New System.Drawing.Point(284, 8)
        Me.radPos23.Name = "radPos23"
        Me.radPos23.Size = New System.Drawing.Size(40, 16)
        Me.radPos23.TabIndex = 6
        Me.radPos23.Tag = "3"
        '
        'radPos22
        '
        Me.radPos22.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos22.Location = New System.Drawing.Point(240, 8)
        Me.radPos22.Name = "radPos22"
        Me.radPos22.Size = New System.Drawing.Size(40, 16)
        Me.radPos22.TabIndex = 5
        Me.radPos22.Tag = "2"
        '
        'radPos21
        '
        Me.radPos21.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos21.Location = New System.Drawing.Point(196, 8)
        Me.radPos21.Name = "radPos21"
        Me.radPos21.Size = New System.Drawing.Size(40, 16)
        Me.radPos21.TabIndex = 4
        Me.radPos21.Tag = "1"
        '
        'radPos20
        '
        Me.radPos20.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos20.Location = New System.Drawing.Point(152, 8)
        Me.radPos20.Name = "radPos20"
        Me.radPos20.Size = New System.Drawing.Size(40, 16)
        Me.radPos20.TabIndex = 3
        Me.radPos20.Tag = "0"
        '
        'LabelPos2
        '
        Me.LabelPos2.Location = New System.Drawing.Point(4, 8)
        Me.LabelPos2.Name = "LabelPos2"
        Me.LabelPos2.Size = New System.Drawing.Size(52, 16)
        Me.LabelPos2.TabIndex = 0
        Me.LabelPos2.Text = "梁の位置"
        Me.LabelPos2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelResult
        '
        Me.PanelResult.BackColor = System.Drawing.SystemColors.Control
        Me.PanelResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelResult.Controls.Add(Me.cboBarUse2)
        Me.PanelResult.Controls.Add(Me.cboBarUse1)
        Me.PanelResult.Controls.Add(Me.Label60)
        Me.PanelResult.Controls.Add(Me.Label61)
        Me.PanelResult.Controls.Add(Me.Label56)
        Me.PanelResult.Controls.Add(Me.Label57)
        Me.PanelResult.Controls.Add(Me.Label58)
        Me.PanelResult.Controls.Add(Me.Label59)
        Me.PanelResult.Controls.Add(Me.Label49)
        Me.PanelResult.Controls.Add(Me.Label50)
        Me.PanelResult.Controls.Add(Me.Label51)
        Me.PanelResult.Controls.Add(Me.Label53)
        Me.PanelResult.Controls.Add(Me.Label54)
        Me.PanelResult.Controls.Add(Me.Label55)
        Me.PanelResult.Controls.Add(Me.txtDati12)
        Me.PanelResult.Controls.Add(Me.txtDati13)
        Me.PanelResult.Controls.Add(Me.txtDati14)
        Me.PanelResult.Controls.Add(Me.txtDati15)
        Me.PanelResult.Controls.Add(Me.txtDati16)
        Me.PanelResult.Controls.Add(Me.txtDati17)
        Me.PanelResult.Controls.Add(Me.txtDati0)
        Me.PanelResult.Controls.Add(Me.txtDati1)
        Me.PanelResult.Controls.Add(Me.txtDati2)
        Me.PanelResult.Controls.Add(Me.txtDati3)
        Me.PanelResult.Controls.Add(Me.txtDati6)
        Me.PanelResult.Controls.Add(Me.txtDati7)
        Me.PanelResult.Controls.Add(Me.txtDati8)
        Me.PanelResult.Controls.Add(Me.txtDati9)
        Me.PanelResult.Controls.Add(Me.txtDati4)
        Me.PanelResult.Controls.Add(Me.txtDati5)
        Me.PanelResult.Controls.Add(Me.txtDati10)
        Me.PanelResult.Controls.Add(Me.txtDati11)
        Me.PanelResult.Controls.Add(Me.Label52)
        Me.PanelResult.Controls.Add(Me.LabelMcr)
        Me.PanelResult.Controls.Add(Me.LabelM)
        Me.PanelResult.Controls.Add(Me.lblResf15)
        Me.PanelResult.Controls.Add(Me.lblResf14)
        Me.PanelResult.Controls.Add(Me.lblResf13)
        Me.PanelResult.Controls.Add(Me.lblResf10)
        Me.PanelResult.Controls.Add(Me.lblResf12)
        Me.PanelResult.Controls.Add(Me.lblResf6)
        Me.PanelResult.Controls.Add(Me.lblResf8)
        Me.PanelResult.Controls.Add(Me.lblResf11)
        Me.PanelResult.Controls.Add(Me.lblResf9)
        Me.PanelResult.Controls.Add(Me.lblResf7)
        Me.PanelResult.Controls.Add(Me.lblResf5)
        Me.PanelResult.Controls.Add(Me.lblResf3)
        Me.PanelResult.Controls.Add(Me.LabelQR)
        Me.PanelResult.Controls.Add(Me.LabelMR)
        Me.PanelResult.Controls.Add(Me.LabelKentei)
        Me.PanelResult.Controls.Add(Me.LabelBD)
        Me.PanelResult.Controls.Add(Me.LabelEnd2)
        Me.PanelResult.Controls.Add(Me.LabelEnd1)
        Me.PanelResult.Controls.Add(Me.LabelEnd0)
        Me.PanelResult.Controls.Add(Me.lblResf4)
        Me.PanelResult.Controls.Add(Me.lblResf2)
        Me.PanelResult.Controls.Add(Me.lblResf1)
        Me.PanelResult.Controls.Add(Me.lblResf0)
        Me.PanelResult.Controls.Add(Me.LabelQ)
        Me.PanelResult.Controls.Add(Me.LabelStress)
        Me.PanelResult.Location = New System.Drawing.Point(8, 48)
        Me.PanelResult.Name = "PanelResult"
        Me.PanelResult.Size = New System.Drawing.Size(344, 268)
        Me.PanelResult.TabIndex = 0
        '
        'cboBarUse2
        '
        Me.cboBarUse2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarUse2.Location = New System.Drawing.Point(8, 236)
        Me.cboBarUse2.Name = "cboBarUse2"
        Me.cboBarUse2.Size = New System.Drawing.Size(52, 20)
        Me.cboBarUse2.TabIndex = 51
        '
        'cboBarUse1
        '
        Me.cboBarUse1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarUse1.Location = New System.Drawing.Point(8, 168)
        Me.cboBarUse1.Name = "cboBarUse1"
        Me.cboBarUse1.Size = New System.Drawing.Size(52, 20)
        Me.cboBarUse1.TabIndex = 29
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(8, 148)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(29, 12)
        Me.Label60.TabIndex = 28
        Me.Label60.Text = "主筋"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(8, 216)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(21, 12)
        Me.Label61.TabIndex = 50
        Me.Label61.Text = "ST."
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(64, 172)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(17, 12)
        Me.Label56.TabIndex = 36
        Me.Label56.Text = "上"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(64, 194)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(17, 12)
        Me.Label57.TabIndex = 37
        Me.Label57.Text = "下"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(88, 216)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(67, 12)
        Me.Label58.TabIndex = 52
        Me.Label58.Text = "本数 - 間隔"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.ForeColor = System.Drawing.Color.Purple
        Me.Label59.Location = New System.Drawing.Point(160, 216)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(23, 12)
        Me.Label59.TabIndex = 53
        Me.Label59.Text = "mm"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(264, 148)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(23, 12)
        Me.Label49.TabIndex = 34
        Me.Label49.Text = "1段"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(300, 148)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(23, 12)
        Me.Label50.TabIndex = 35
        Me.Label50.Text = "2段"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(96, 148)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(23, 12)
        Me.Label51.TabIndex = 30
        Me.Label51.Text = "1段"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(136, 148)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(23, 12)
        Me.Label53.TabIndex = 31
        Me.Label53.Text = "2段"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(180, 148)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(23, 12)
        Me.Label54.TabIndex = 32
        Me.Label54.Text = "1段"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(216, 148)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(23, 12)
        Me.Label55.TabIndex = 33
        Me.Label55.Text = "2段"
        '
        'txtDati12
        '
        Me.txtDati12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati12.Location = New System.Drawing.Point(256, 168)
        Me.txtDati12.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati12.Name = "txtDati12"
        Me.txtDati12.Size = New System.Drawing.Size(36, 20)
        Me.txtDati12.TabIndex = 46
        Me.txtDati12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati13
        '
        Me.txtDati13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati13.Location = New System.Drawing.Point(294, 168)
        Me.txtDati13.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati13.Name = "txtDati13"
        Me.txtDati13.Size = New System.Drawing.Size(36, 20)
        Me.txtDati13.TabIndex = 47
        Me.txtDati13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati14
        '
        Me.txtDati14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati14.Location = New System.Drawing.Point(256, 190)
        Me.txtDati14.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati14.Name = "txtDati14"
        Me.txtDati14.Size = New System.Drawing.Size(36, 20)
        Me.txtDati14.TabIndex = 48
        Me.txtDati14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati15
        '
        Me.txtDati15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati15.Location = New System.Drawing.Point(294, 190)
        Me.txtDati15.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati15.Name = "txtDati15"
        Me.txtDati15.Size = New System.Drawing.Size(36, 20)
        Me.txtDati15.TabIndex = 49
        Me.txtDati15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati16
        '
        Me.txtDati16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati16.Location = New System.Drawing.Point(256, 236)
        Me.txtDati16.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati16.Name = "txtDati16"
        Me.txtDati16.Size = New System.Drawing.Size(32, 20)
        Me.txtDati16.TabIndex = 58
        Me.txtDati16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati16.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati17
        '
        Me.txtDati17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati17.Location = New System.Drawing.Point(290, 236)
        Me.txtDati17.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati17.Name = "txtDati17"
        Me.txtDati17.Size = New System.Drawing.Size(44, 20)
        Me.txtDati17.TabIndex = 59
        Me.txtDati17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati0.Location = New System.Drawing.Point(88, 168)
        Me.txtDati0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(36, 20)
        Me.txtDati0.TabIndex = 38
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(126, 168)
        Me.txtDati1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(36, 20)
        Me.txtDati1.TabIndex = 39
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati2
        '
        Me.txtDati2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati2.Location = New System.Drawing.Point(88, 190)
        Me.txtDati2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.Size = New System.Drawing.Size(36, 20)
        Me.txtDati2.TabIndex = 40
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(126, 190)
        Me.txtDati3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(36, 20)
        Me.txtDati3.TabIndex = 41
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati6
        '
        Me.txtDati6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati6.Location = New System.Drawing.Point(172, 168)
        Me.txtDati6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati6.Name = "txtDati6"
        Me.txtDati6.Size = New System.Drawing.Size(36, 20)
        Me.txtDati6.TabIndex = 42
        Me.txtDati6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati7
        '
        Me.txtDati7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati7.Location = New System.Drawing.Point(210, 168)
        Me.txtDati7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati7.Name = "txtDati7"
        Me.txtDati7.Size = New System.Drawing.Size(36, 20)
        Me.txtDati7.TabIndex = 43
        Me.txtDati7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati8
        '
        Me.txtDati8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati8.Location = New System.Drawing.Point(172, 190)
        Me.txtDati8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati8.Name = "txtDati8"
        Me.txtDati8.Size = New System.Drawing.Size(36, 20)
        Me.txtDati8.TabIndex = 44
        Me.txtDati8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati9
        '
        Me.txtDati9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati9.Location = New System.Drawing.Point(210, 190)
        Me.txtDati9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati9.Name = "txtDati9"
        Me.txtDati9.Size = New System.Drawing.Size(36, 20)
        Me.txtDati9.TabIndex = 45
        Me.txtDati9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati4
        '
        Me.txtDati4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati4.Location = New System.Drawing.Point(88, 236)
        Me.txtDati4.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.Size = New System.Drawing.Size(32, 20)
        Me.txtDati4.TabIndex = 54
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati4.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(122, 236)
        Me.txtDati5.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(44, 20)
        Me.txtDati5.TabIndex = 55
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati10
        '
        Me.txtDati10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati10.Location = New System.Drawing.Point(172, 236)
        Me.txtDati10.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati10.Name = "txtDati10"
        Me.txtDati10.Size = New System.Drawing.Size(32, 20)
        Me.txtDati10.TabIndex = 56
        Me.txtDati10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati10.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati11
        '
        Me.txtDati11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDati11.Location = New System.Drawing.Point(206, 236)
        Me.txtDati11.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati11.Name = "txtDati11"
        Me.txtDati11.Size = New System.Drawing.Size(44, 20)
        Me.txtDati11.TabIndex = 57
        Me.txtDati11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Location = New System.Drawing.Point(4, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(76, 16)
        Me.Label52.TabIndex = 0
        '
        'LabelMcr
        '
        Me.LabelMcr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMcr.ForeColor = System.Drawing.Color.Green
        Me.LabelMcr.Location = New System.Drawing.Point(4, 124)
        Me.LabelMcr.Name = "LabelMcr"
        Me.LabelMcr.Size = New System.Drawing.Size(76, 16)
        Me.LabelMcr.TabIndex = 24
        Me.LabelMcr.Text = "Mcr"
        Me.LabelMcr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelM
        '
        Me.LabelM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM.ForeColor = System.Drawing.Color.Green
        Me.LabelM.Location = New System.Drawing.Point(52, 44)
        Me.LabelM.Name = "LabelM"
        Me.LabelM.Size = New System.Drawing.Size(28, 16)
        Me.LabelM.TabIndex = 7
        Me.LabelM.Text = "M"
        Me.LabelM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.White
        Me.lblResf15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf15.Location = New System.Drawing.Point(252, 124)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(80, 16)
        Me.lblResf15.TabIndex = 27
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.White
        Me.lblResf14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf14.Location = New System.Drawing.Point(168, 124)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(80, 16)
        Me.lblResf14.TabIndex = 26
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.White
        Me.lblResf13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf13.Location = New System.Drawing.Point(84, 124)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(80, 16)
        Me.lblResf13.TabIndex = 25
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf10.Location = New System.Drawing.Point(84, 104)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(80, 16)
        Me.lblResf10.TabIndex = 21
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf12.Location = New System.Drawing.Point(252, 104)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(80, 16)
        Me.lblResf12.TabIndex = 23
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf6.Location = New System.Drawing.Point(252, 64)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(80, 16)
        Me.lblResf6.TabIndex = 14
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf8.Location = New System.Drawing.Point(168, 84)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(80, 16)
        Me.lblResf8.TabIndex = 18
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf11.Location = New System.Drawing.Point(168, 104)
    End Sub

End Class
