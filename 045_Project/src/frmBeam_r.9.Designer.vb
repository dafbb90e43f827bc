Partial Public Class frmBeam_r
    Inherits System.Windows.Forms.Form

    ' The property blocks that frmBeam_r's designer lost and frmBeam_r0 keeps (the same controls
    ' in the same places): everything that Part1, Part4 and Part5 do not set.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeam_r))
        '
        'Label4
        '
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "軸名称 （左端から順次入力 ・ 省略可）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(147, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "（片持梁は1スパンとして算入）"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "梁の種別"
        '
        'cboSpan
        '
        Me.cboSpan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpan.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cboSpan.Location = New System.Drawing.Point(72, 8)
        Me.cboSpan.Name = "cboSpan"
        Me.cboSpan.Size = New System.Drawing.Size(48, 20)
        Me.cboSpan.TabIndex = 1
        '
        'lblCanti
        '
        Me.lblCanti.Location = New System.Drawing.Point(12, 84)
        Me.lblCanti.Name = "lblCanti"
        Me.lblCanti.Size = New System.Drawing.Size(96, 16)
        Me.lblCanti.TabIndex = 5
        Me.lblCanti.Text = "片持梁の取り付き"
        '
        'cboStat
        '
        Me.cboStat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStat.Items.AddRange(New Object() {"連続梁（片持梁を含む）", "単一の片持梁"})
        Me.cboStat.Location = New System.Drawing.Point(72, 56)
        Me.cboStat.Name = "cboStat"
        Me.cboStat.Size = New System.Drawing.Size(152, 20)
        Me.cboStat.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "スパン数"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(676, 287)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "計算の条件"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkSection)
        Me.GroupBox3.Controls.Add(Me.chkAlpha)
        Me.GroupBox3.Controls.Add(Me.chkMc)
        Me.GroupBox3.Controls.Add(Me.chkQcr)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.txtDatiSt1)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.txtDatiSt0)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.cboBar2)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.cboBar1)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.cboCenter)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.cboLoad)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Location = New System.Drawing.Point(260, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(408, 168)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "断面計算"
        '
        'chkSection
        '
        Me.chkSection.AutoSize = True
        Me.chkSection.Location = New System.Drawing.Point(12, 20)
        Me.chkSection.Name = "chkSection"
        Me.chkSection.Size = New System.Drawing.Size(110, 16)
        Me.chkSection.TabIndex = 0
        Me.chkSection.Text = "断面計算を行なう"
        Me.chkSection.UseVisualStyleBackColor = True
        '
        'chkAlpha
        '
        Me.chkAlpha.AutoSize = True
        Me.chkAlpha.Location = New System.Drawing.Point(200, 92)
        Me.chkAlpha.Name = "chkAlpha"
        Me.chkAlpha.Size = New System.Drawing.Size(165, 16)
        Me.chkAlpha.TabIndex = 7
        Me.chkAlpha.Text = "許容せん断力にαを考慮する"
        Me.chkAlpha.UseVisualStyleBackColor = True
        '
        'chkMc
        '
        Me.chkMc.AutoSize = True
        Me.chkMc.Location = New System.Drawing.Point(12, 72)
        Me.chkMc.Name = "chkMc"
        Me.chkMc.Size = New System.Drawing.Size(183, 16)
        Me.chkMc.TabIndex = 5
        Me.chkMc.Text = "ひび割れモーメントの計算を行なう"
        Me.chkMc.UseVisualStyleBackColor = True
        '
        'chkQcr
        '
        Me.chkQcr.AutoSize = True
        Me.chkQcr.Location = New System.Drawing.Point(200, 72)
        Me.chkQcr.Name = "chkQcr"
        Me.chkQcr.Size = New System.Drawing.Size(195, 16)
        Me.chkQcr.TabIndex = 6
        Me.chkQcr.Text = "長期のせん断ひび割れを許容しない"
        Me.chkQcr.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Purple
        Me.Label36.Location = New System.Drawing.Point(372, 120)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(23, 12)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "mm"
        '
        'txtDatiSt1
        '
        Me.txtDatiSt1.Location = New System.Drawing.Point(320, 136)
        Me.txtDatiSt1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDatiSt1.Name = "txtDatiSt1"
        Me.txtDatiSt1.Size = New System.Drawing.Size(48, 19)
        Me.txtDatiSt1.TabIndex = 18
        Me.txtDatiSt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(284, 140)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 12)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "最大"
        '
        'txtDatiSt0
        '
        Me.txtDatiSt0.Location = New System.Drawing.Point(320, 116)
        Me.txtDatiSt0.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDatiSt0.Name = "txtDatiSt0"
        Me.txtDatiSt0.Size = New System.Drawing.Size(48, 19)
        Me.txtDatiSt0.TabIndex = 15
        Me.txtDatiSt0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(284, 120)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 12)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "最小"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(200, 120)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 12)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "スタラップの間隔"
        '
        'cboBar2
        '
        Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar2.Location = New System.Drawing.Point(140, 140)
        Me.cboBar2.Name = "cboBar2"
        Me.cboBar2.Size = New System.Drawing.Size(52, 20)
        Me.cboBar2.TabIndex = 13
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(104, 144)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 12)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "ST."
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Location = New System.Drawing.Point(140, 116)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(52, 20)
        Me.cboBar1.TabIndex = 10
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(104, 120)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 12)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "主筋"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 120)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(87, 12)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "鉄筋径の初期値"
        '
        'cboCenter
        '
        Me.cboCenter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCenter.Items.AddRange(New Object() {"M = at・ft・j で計算", "長方形梁として計算"})
        Me.cboCenter.Location = New System.Drawing.Point(244, 44)
        Me.cboCenter.Name = "cboCenter"
        Me.cboCenter.Size = New System.Drawing.Size(136, 20)
        Me.cboCenter.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(160, 48)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 12)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "中央部の計算"
        '
        'cboLoad
        '
        Me.cboLoad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoad.Items.AddRange(New Object() {"長期", "短期"})
        Me.cboLoad.Location = New System.Drawing.Point(84, 44)
        Me.cboLoad.Name = "cboLoad"
        Me.cboLoad.Size = New System.Drawing.Size(64, 20)
        Me.cboLoad.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(63, 12)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "荷重の種別"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtFc)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.txtKaburi)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.cboBarMat2)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.cboBarMat1)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.chkCon)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Location = New System.Drawing.Point(260, 184)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(408, 96)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "使用材料"
        '
        'txtFc
        '
        Me.txtFc.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFc.Location = New System.Drawing.Point(116, 20)
        Me.txtFc.Name = "txtFc"
        Me.txtFc.Size = New System.Drawing.Size(52, 20)
        Me.txtFc.TabIndex = 1
        Me.txtFc.Text = "Fc"
        Me.txtFc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.ForeColor = System.Drawing.Color.Purple
        Me.Label43.Location = New System.Drawing.Point(336, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(24, 12)
        Me.Label43.TabIndex = 11
        Me.Label43.Text = "mm"
        '
        'txtKaburi
        '
        Me.txtKaburi.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKaburi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKaburi.Location = New System.Drawing.Point(280, 44)
        Me.txtKaburi.Name = "txtKaburi"
        Me.txtKaburi.Size = New System.Drawing.Size(52, 20)
        Me.txtKaburi.TabIndex = 10
        Me.txtKaburi.Text = "Kaburi"
        Me.txtKaburi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(192, 48)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(79, 12)
        Me.Label42.TabIndex = 9
        Me.Label42.Text = "鉄筋のかぶり厚"
        '
        'cboBarMat2
        '
        Me.cboBarMat2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarMat2.Location = New System.Drawing.Point(116, 68)
        Me.cboBarMat2.Name = "cboBarMat2"
        Me.cboBarMat2.Size = New System.Drawing.Size(64, 20)
        Me.cboBarMat2.TabIndex = 8
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(84, 72)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(21, 12)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "ST."
        '
        'cboBarMat1
        '
        Me.cboBarMat1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarMat1.Location = New System.Drawing.Point(116, 44)
        Me.cboBarMat1.Name = "cboBarMat1"
        Me.cboBarMat1.Size = New System.Drawing.Size(64, 20)
        Me.cboBarMat1.TabIndex = 6
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(80, 48)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(32, 16)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "主筋"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 48)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 12)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "鉄筋材料"
        '
        'chkCon
        '
        Me.chkCon.Location = New System.Drawing.Point(224, 20)
        Me.chkCon.Name = "chkCon"
        Me.chkCon.Size = New System.Drawing.Size(160, 20)
        Me.chkCon.TabIndex = 3
        Me.chkCon.Text = "軽量コンクリートを使用する"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Purple
        Me.Label38.Location = New System.Drawing.Point(172, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(43, 12)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "N/mm2"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(12, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(96, 12)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "コンクリート強度 Fc"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkDefault)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtAdd1)
        Me.GroupBox2.Controls.Add(Me.txtTawami)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 184)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(244, 96)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "変位の計算"
        '
        'LinkDefault
        '
        Me.LinkDefault.Location = New System.Drawing.Point(12, 72)
        Me.LinkDefault.Name = "LinkDefault"
        Me.LinkDefault.Size = New System.Drawing.Size(128, 16)
        Me.LinkDefault.TabIndex = 5
        Me.LinkDefault.TabStop = True
        Me.LinkDefault.Text = "初期設定値を変更する"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Purple
        Me.Label27.Location = New System.Drawing.Point(148, 48)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(87, 12)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "x 10000 N/mm2"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 48)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 12)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "ヤング係数"
        '
        'txtAdd1
        '
        Me.txtAdd1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAdd1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAdd1.Location = New System.Drawing.Point(96, 44)
        Me.txtAdd1.Name = "txtAdd1"
        Me.txtAdd1.Size = New System.Drawing.Size(48, 20)
        Me.txtAdd1.TabIndex = 3
        Me.txtAdd1.Text = "Add1"
        Me.txtAdd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTawami
        '
        Me.txtTawami.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTawami.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTawami.Location = New System.Drawing.Point(96, 20)
        Me.txtTawami.Name = "txtTawami"
        Me.txtTawami.Size = New System.Drawing.Size(48, 20)
        Me.txtTawami.TabIndex = 1
        Me.txtTawami.Text = "Tawami"
        Me.txtTawami.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 12)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "変形増大係数"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.cboM0)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtDatf03)
        Me.GroupBox1.Controls.Add(Me.txtDatf02)
        Me.GroupBox1.Controls.Add(Me.txtDatf01)
        Me.GroupBox1.Controls.Add(Me.txtDatf00)
        Me.GroupBox1.Controls.Add(Me.lblDatf02)
        Me.GroupBox1.Controls.Add(Me.lblDatf01)
        Me.GroupBox1.Controls.Add(Me.lblDatf03)
        Me.GroupBox1.Controls.Add(Me.lblDatf00)
        Me.GroupBox1.Controls.Add(Me.cboMethod)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(244, 168)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "応力計算"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 144)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 12)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "M0の値"
        '
        'cboM0
        '
        Me.cboM0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboM0.Items.AddRange(New Object() {"中央モーメント", "最大モーメントの単純合計"})
        Me.cboM0.Location = New System.Drawing.Point(76, 140)
        Me.cboM0.Name = "cboM0"
        Me.cboM0.Size = New System.Drawing.Size(160, 20)
        Me.cboM0.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Purple
        Me.Label20.Location = New System.Drawing.Point(188, 116)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 12)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "kN・m"
        '
        'txtDatf03
        '
        Me.txtDatf03.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf03.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf03.Location = New System.Drawing.Point(132, 112)
        Me.txtDatf03.Name = "txtDatf03"
        Me.txtDatf03.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf03.TabIndex = 9
        Me.txtDatf03.Text = "Datf03"
        Me.txtDatf03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf02
        '
        Me.txtDatf02.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf02.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf02.Location = New System.Drawing.Point(76, 112)
        Me.txtDatf02.Name = "txtDatf02"
        Me.txtDatf02.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf02.TabIndex = 8
        Me.txtDatf02.Text = "Datf02"
        Me.txtDatf02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf01
        '
        Me.txtDatf01.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf01.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf01.Location = New System.Drawing.Point(132, 88)
        Me.txtDatf01.Name = "txtDatf01"
        Me.txtDatf01.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf01.TabIndex = 6
        Me.txtDatf01.Text = "Datf01"
        Me.txtDatf01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf00
        '
        Me.txtDatf00.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf00.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf00.Location = New System.Drawing.Point(76, 88)
        Me.txtDatf00.Name = "txtDatf00"
        Me.txtDatf00.Size = New System.Drawing.Size(52, 20)
        Me.txtDatf00.TabIndex = 5
        Me.txtDatf00.Text = "Datf00"
        Me.txtDatf00.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatf02
        '
        Me.lblDatf02.AutoSize = True
        Me.lblDatf02.Location = New System.Drawing.Point(144, 68)
        Me.lblDatf02.Name = "lblDatf02"
        Me.lblDatf02.Size = New System.Drawing.Size(29, 12)
        Me.lblDatf02.TabIndex = 3
        Me.lblDatf02.Text = "右端"
        '
        'lblDatf01
        '
        Me.lblDatf01.AutoSize = True
        Me.lblDatf01.Location = New System.Drawing.Point(88, 68)
        Me.lblDatf01.Name = "lblDatf01"
        Me.lblDatf01.Size = New System.Drawing.Size(29, 12)
        Me.lblDatf01.TabIndex = 2
        Me.lblDatf01.Text = "左端"
        '
        'lblDatf03
        '
        Me.lblDatf03.AutoSize = True
        Me.lblDatf03.Location = New System.Drawing.Point(12, 116)
        Me.lblDatf03.Name = "lblDatf03"
        Me.lblDatf03.Size = New System.Drawing.Size(51, 12)
        Me.lblDatf03.TabIndex = 7
        Me.lblDatf03.Text = "作用曲げ"
        '
        'lblDatf00
        '
        Me.lblDatf00.AutoSize = True
        Me.lblDatf00.Location = New System.Drawing.Point(12, 92)
        Me.lblDatf00.Name = "lblDatf00"
        Me.lblDatf00.Size = New System.Drawing.Size(41, 12)
        Me.lblDatf00.TabIndex = 4
        Me.lblDatf00.Text = "固定度"
        '
        'cboMethod
        '
        Me.cboMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethod.Items.AddRange(New Object() {"固定モーメント法", "日本建築学会「RC規準」解説による略算"})
        Me.cboMethod.Location = New System.Drawing.Point(12, 40)
        Me.cboMethod.Name = "cboMethod"
        Me.cboMethod.Size = New System.Drawing.Size(224, 20)
        Me.cboMethod.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 16)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "計算方法"
        '
        'TabStage1
        '
        Me.TabStage1.Controls.Add(Me.LinkCmqShow)
        Me.TabStage1.Controls.Add(Me.GroupBox7)
        Me.TabStage1.Controls.Add(Me.GroupBox6)
        Me.TabStage1.Controls.Add(Me.GroupBox5)
        Me.TabStage1.Controls.Add(Me.PanelPos1)
        Me.TabStage1.Controls.Add(Me.TabCmq)
        Me.TabStage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabStage1.ImageIndex = 1
        Me.TabStage1.Location = New System.Drawing.Point(4, 26)
        Me.TabStage1.Name = "TabStage1"
        Me.TabStage1.Size = New System.Drawing.Size(680, 318)
        Me.TabStage1.TabIndex = 1
        Me.TabStage1.Text = "荷重入力　"
        Me.TabStage1.UseVisualStyleBackColor = True
        Me.TabStage1.Visible = False
        '
        'LinkCmqShow
        '
        Me.LinkCmqShow.Location = New System.Drawing.Point(412, 96)
        Me.LinkCmqShow.Name = "LinkCmqShow"
        Me.LinkCmqShow.Size = New System.Drawing.Size(132, 20)
        Me.LinkCmqShow.TabIndex = 3
        Me.LinkCmqShow.TabStop = True
        Me.LinkCmqShow.Text = "荷重形の一覧を表示する"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblSpan)
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Controls.Add(Me.lblType)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(128, 60)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "この梁の状態"
        '
        'lblSpan
        '
        Me.lblSpan.Location = New System.Drawing.Point(68, 40)
        Me.lblSpan.Name = "lblSpan"
        Me.lblSpan.Size = New System.Drawing.Size(48, 16)
        Me.lblSpan.TabIndex = 3
        Me.lblSpan.Text = "Span"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(8, 40)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(56, 16)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "スパン長 ："
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(8, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(39, 12)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "種別 ："
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(52, 20)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(48, 12)
        Me.lblType.TabIndex = 1
        Me.lblType.Text = "一般梁"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.txtDatf1)
        Me.GroupBox6.Location = New System.Drawing.Point(292, 56)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(108, 60)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "梁の自重"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Purple
        Me.Label45.Location = New System.Drawing.Point(64, 28)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(34, 12)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "kN/m"
        '
        'txtDatf1
        '
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(12, 24)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.Size = New System.Drawing.Size(48, 19)
        Me.txtDatf1.TabIndex = 0
        Me.txtDatf1.Text = "Datf1"
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.radDati10)
        Me.GroupBox5.Controls.Add(Me.radDati11)
        Me.GroupBox5.Location = New System.Drawing.Point(144, 56)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(140, 60)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "荷重の設定方法"
        '
        'radDati10
        '
        Me.radDati10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDati10.Location = New System.Drawing.Point(12, 20)
        Me.radDati10.Name = "radDati10"
        Me.radDati10.Size = New System.Drawing.Size(116, 16)
        Me.radDati10.TabIndex = 0
        Me.radDati10.Text = "新規に入力"
        '
        'radDati11
        '
        Me.radDati11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radDati11.Location = New System.Drawing.Point(12, 40)
        Me.radDati11.Name = "radDati11"
        Me.radDati11.Size = New System.Drawing.Size(120, 16)
        Me.radDati11.TabIndex = 1
        Me.radDati11.Text = "前スパンの梁と同じ"
        '
        'PanelPos1
        '
        Me.PanelPos1.Controls.Add(Me.LinkBeforePos1)
        Me.PanelPos1.Controls.Add(Me.LinkNextPos1)
        Me.PanelPos1.Controls.Add(Me.lblAxis110)
        Me.PanelPos1.Controls.Add(Me.lblAxis19)
        Me.PanelPos1.Controls.Add(Me.lblAxis18)
        Me.PanelPos1.Controls.Add(Me.lblAxis17)
        Me.PanelPos1.Controls.Add(Me.lblAxis16)
        Me.PanelPos1.Controls.Add(Me.lblAxis15)
        Me.PanelPos1.Controls.Add(Me.lblAxis14)
        Me.PanelPos1.Controls.Add(Me.lblAxis13)
        Me.PanelPos1.Controls.Add(Me.lblAxis12)
        Me.PanelPos1.Controls.Add(Me.lblAxis11)
        Me.PanelPos1.Controls.Add(Me.lblAxis10)
        Me.PanelPos1.Controls.Add(Me.radPos19)
        Me.PanelPos1.Controls.Add(Me.radPos18)
        Me.PanelPos1.Controls.Add(Me.radPos17)
        Me.PanelPos1.Controls.Add(Me.radPos16)
        Me.PanelPos1.Controls.Add(Me.radPos15)
        Me.PanelPos1.Controls.Add(Me.radPos14)
        Me.PanelPos1.Controls.Add(Me.radPos13)
        Me.PanelPos1.Controls.Add(Me.radPos12)
        Me.PanelPos1.Controls.Add(Me.radPos11)
        Me.PanelPos1.Controls.Add(Me.radPos10)
        Me.PanelPos1.Controls.Add(Me.LabelPos1)
        Me.PanelPos1.Location = New System.Drawing.Point(8, 4)
        Me.PanelPos1.Name = "PanelPos1"
        Me.PanelPos1.Size = New System.Drawing.Size(632, 44)
        Me.PanelPos1.TabIndex = 5
        '
        'LinkBeforePos1
        '
        Me.LinkBeforePos1.Location = New System.Drawing.Point(104, 8)
        Me.LinkBeforePos1.Name = "LinkBeforePos1"
        Me.LinkBeforePos1.Size = New System.Drawing.Size(40, 16)
        Me.LinkBeforePos1.TabIndex = 2
        Me.LinkBeforePos1.TabStop = True
        Me.LinkBeforePos1.Text = "前の梁"
        Me.LinkBeforePos1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkNextPos1
        '
        Me.LinkNextPos1.Location = New System.Drawing.Point(60, 8)
        Me.LinkNextPos1.Name = "LinkNextPos1"
        Me.LinkNextPos1.Size = New System.Drawing.Size(44, 16)
        Me.LinkNextPos1.TabIndex = 1
        Me.LinkNextPos1.TabStop = True
        Me.LinkNextPos1.Text = "次の梁"
        Me.LinkNextPos1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAxis110
        '
        Me.lblAxis110.ForeColor = System.Drawing.Color.Green
        Me.lblAxis110.Location = New System.Drawing.Point(584, 28)
        Me.lblAxis110.Name = "lblAxis110"
        Me.lblAxis110.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis110.TabIndex = 21
        Me.lblAxis110.Text = "Label56"
        '
        'lblAxis19
        '
        Me.lblAxis19.ForeColor = System.Drawing.Color.Green
        Me.lblAxis19.Location = New System.Drawing.Point(540, 28)
        Me.lblAxis19.Name = "lblAxis19"
        Me.lblAxis19.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis19.TabIndex = 20
        Me.lblAxis19.Text = "Label55"
        '
        'lblAxis18
        '
        Me.lblAxis18.ForeColor = System.Drawing.Color.Green
        Me.lblAxis18.Location = New System.Drawing.Point(496, 28)
        Me.lblAxis18.Name = "lblAxis18"
        Me.lblAxis18.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis18.TabIndex = 19
        Me.lblAxis18.Text = "Label54"
        '
        'lblAxis17
        '
        Me.lblAxis17.ForeColor = System.Drawing.Color.Green
        Me.lblAxis17.Location = New System.Drawing.Point(452, 28)
        Me.lblAxis17.Name = "lblAxis17"
        Me.lblAxis17.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis17.TabIndex = 18
        Me.lblAxis17.Text = "Label53"
        '
        'lblAxis16
        '
        Me.lblAxis16.ForeColor = System.Drawing.Color.Green
        Me.lblAxis16.Location = New System.Drawing.Point(408, 28)
        Me.lblAxis16.Name = "lblAxis16"
        Me.lblAxis16.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis16.TabIndex = 17
        Me.lblAxis16.Text = "Label52"
        '
        'lblAxis15
        '
        Me.lblAxis15.ForeColor = System.Drawing.Color.Green
        Me.lblAxis15.Location = New System.Drawing.Point(364, 28)
        Me.lblAxis15.Name = "lblAxis15"
        Me.lblAxis15.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis15.TabIndex = 16
        Me.lblAxis15.Text = "Label51"
        '
        'lblAxis14
        '
        Me.lblAxis14.ForeColor = System.Drawing.Color.Green
        Me.lblAxis14.Location = New System.Drawing.Point(320, 28)
        Me.lblAxis14.Name = "lblAxis14"
        Me.lblAxis14.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis14.TabIndex = 15
        Me.lblAxis14.Text = "Label50"
        '
        'lblAxis13
        '
        Me.lblAxis13.ForeColor = System.Drawing.Color.Green
        Me.lblAxis13.Location = New System.Drawing.Point(276, 28)
        Me.lblAxis13.Name = "lblAxis13"
        Me.lblAxis13.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis13.TabIndex = 14
        Me.lblAxis13.Text = "Label49"
        '
        'lblAxis12
        '
        Me.lblAxis12.ForeColor = System.Drawing.Color.Green
        Me.lblAxis12.Location = New System.Drawing.Point(232, 28)
        Me.lblAxis12.Name = "lblAxis12"
        Me.lblAxis12.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis12.TabIndex = 13
        Me.lblAxis12.Text = "Label48"
        '
        'lblAxis11
        '
        Me.lblAxis11.ForeColor = System.Drawing.Color.Green
        Me.lblAxis11.Location = New System.Drawing.Point(188, 28)
        Me.lblAxis11.Name = "lblAxis11"
        Me.lblAxis11.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis11.TabIndex = 12
        Me.lblAxis11.Text = "Label47"
        '
        'lblAxis10
        '
        Me.lblAxis10.ForeColor = System.Drawing.Color.Green
        Me.lblAxis10.Location = New System.Drawing.Point(144, 28)
        Me.lblAxis10.Name = "lblAxis10"
        Me.lblAxis10.Size = New System.Drawing.Size(36, 16)
        Me.lblAxis10.TabIndex = 11
        Me.lblAxis10.Text = "Label46"
        '
        'radPos19
        '
        Me.radPos19.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos19.Location = New System.Drawing.Point(548, 8)
        Me.radPos19.Name = "radPos19"
        Me.radPos19.Size = New System.Drawing.Size(40, 16)
        Me.radPos19.TabIndex = 12
        Me.radPos19.Tag = "9"
        '
        'radPos18
        '
        Me.radPos18.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos18.Location = New System.Drawing.Point(504, 8)
        Me.radPos18.Name = "radPos18"
        Me.radPos18.Size = New System.Drawing.Size(40, 16)
        Me.radPos18.TabIndex = 11
        Me.radPos18.Tag = "8"
        '
        'radPos17
        '
        Me.radPos17.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos17.Location = New System.Drawing.Point(460, 8)
        Me.radPos17.Name = "radPos17"
        Me.radPos17.Size = New System.Drawing.Size(40, 16)
        Me.radPos17.TabIndex = 10
        Me.radPos17.Tag = "7"
        '
        'radPos16
        '
        Me.radPos16.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos16.Location = New System.Drawing.Point(416, 8)
        Me.radPos16.Name = "radPos16"
        Me.radPos16.Size = New System.Drawing.Size(40, 16)
        Me.radPos16.TabIndex = 9
        Me.radPos16.Tag = "6"
        '
        'radPos15
        '
        Me.radPos15.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos15.Location = New System.Drawing.Point(372, 8)
        Me.radPos15.Name = "radPos15"
        Me.radPos15.Size = New System.Drawing.Size(40, 16)
        Me.radPos15.TabIndex = 8
        Me.radPos15.Tag = "5"
        '
        'radPos14
        '
        Me.radPos14.Appearance = System.Windows.Forms.Appearance.Button
        '
        'LinkRedraw1
        '
        Me.LinkRedraw1.Location = New System.Drawing.Point(56, 90)
        Me.LinkRedraw1.Name = "LinkRedraw1"
        Me.LinkRedraw1.Size = New System.Drawing.Size(41, 12)
        Me.LinkRedraw1.TabIndex = 19
        Me.LinkRedraw1.TabStop = True
        Me.LinkRedraw1.Tag = "1"
        Me.LinkRedraw1.Text = "再描画"
        '
        'radPic1_1
        '
        Me.radPic1_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic1_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic1_1.Name = "radPic1_1"
        Me.radPic1_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic1_1.TabIndex = 17
        Me.radPic1_1.Tag = "1"
        Me.radPic1_1.Text = "姿図"
        '
        'radPic1_0
        '
        Me.radPic1_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic1_0.Location = New System.Drawing.Point(108, 116)
        Me.radPic1_0.Name = "radPic1_0"
        Me.radPic1_0.Size = New System.Drawing.Size(60, 16)
        Me.radPic1_0.TabIndex = 16
        Me.radPic1_0.Tag = "1"
        Me.radPic1_0.Text = "凡例図"
        '
        'chkDati21
        '
        Me.chkDati21.BackColor = System.Drawing.Color.White
        Me.chkDati21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDati21.Location = New System.Drawing.Point(12, 8)
        Me.chkDati21.Name = "chkDati21"
        Me.chkDati21.Size = New System.Drawing.Size(48, 16)
        Me.chkDati21.TabIndex = 18
        Me.chkDati21.Text = "両側"
        Me.chkDati21.UseVisualStyleBackColor = False
        '
        'cboCmqNum1
        '
        Me.cboCmqNum1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmqNum1.Location = New System.Drawing.Point(4, 112)
        Me.cboCmqNum1.Name = "cboCmqNum1"
        Me.cboCmqNum1.Size = New System.Drawing.Size(100, 20)
        Me.cboCmqNum1.TabIndex = 0
        Me.cboCmqNum1.Tag = "1"
        '
        'lblInp21_4
        '
        Me.lblInp21_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp21_4.ForeColor = System.Drawing.Color.Purple
        Me.lblInp21_4.Location = New System.Drawing.Point(172, 96)
        Me.lblInp21_4.Name = "lblInp21_4"
        Me.lblInp21_4.Size = New System.Drawing.Size(40, 16)
        Me.lblInp21_4.TabIndex = 15
        Me.lblInp21_4.Text = "24"
        '
        'lblInp21_3
        '
        Me.lblInp21_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp21_3.ForeColor = System.Drawing.Color.Purple
        Me.lblInp21_3.Location = New System.Drawing.Point(172, 76)
        Me.lblInp21_3.Name = "lblInp21_3"
        Me.lblInp21_3.Size = New System.Drawing.Size(40, 16)
        Me.lblInp21_3.TabIndex = 12
        Me.lblInp21_3.Text = "23"
        '
        'lblInp21_2
        '
        Me.lblInp21_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp21_2.ForeColor = System.Drawing.Color.Purple
        Me.lblInp21_2.Location = New System.Drawing.Point(172, 56)
        Me.lblInp21_2.Name = "lblInp21_2"
        Me.lblInp21_2.Size = New System.Drawing.Size(40, 16)
        Me.lblInp21_2.TabIndex = 9
        Me.lblInp21_2.Text = "22"
        '
        'lblInp21_1
        '
        Me.lblInp21_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp21_1.ForeColor = System.Drawing.Color.Purple
        Me.lblInp21_1.Location = New System.Drawing.Point(172, 36)
        Me.lblInp21_1.Name = "lblInp21_1"
        Me.lblInp21_1.Size = New System.Drawing.Size(40, 16)
        Me.lblInp21_1.TabIndex = 6
        Me.lblInp21_1.Text = "21"
        '
        'lblInp21_0
        '
        Me.lblInp21_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp21_0.ForeColor = System.Drawing.Color.Purple
        Me.lblInp21_0.Location = New System.Drawing.Point(172, 16)
        Me.lblInp21_0.Name = "lblInp21_0"
        Me.lblInp21_0.Size = New System.Drawing.Size(40, 16)
        Me.lblInp21_0.TabIndex = 3
        Me.lblInp21_0.Text = "20"
        '
        'lblInp11_4
        '
        Me.lblInp11_4.Location = New System.Drawing.Point(104, 92)
        Me.lblInp11_4.Name = "lblInp11_4"
        Me.lblInp11_4.Size = New System.Drawing.Size(20, 16)
        Me.lblInp11_4.TabIndex = 13
        Me.lblInp11_4.Text = "14"
        '
        'lblInp11_3
        '
        Me.lblInp11_3.Location = New System.Drawing.Point(104, 72)
        Me.lblInp11_3.Name = "lblInp11_3"
        Me.lblInp11_3.Size = New System.Drawing.Size(20, 16)
        Me.lblInp11_3.TabIndex = 10
        Me.lblInp11_3.Text = "13"
        '
        'lblInp11_2
        '
        Me.lblInp11_2.Location = New System.Drawing.Point(104, 52)
        Me.lblInp11_2.Name = "lblInp11_2"
        Me.lblInp11_2.Size = New System.Drawing.Size(20, 16)
        Me.lblInp11_2.TabIndex = 7
        Me.lblInp11_2.Text = "12"
        '
        'lblInp11_1
        '
        Me.lblInp11_1.Location = New System.Drawing.Point(104, 32)
        Me.lblInp11_1.Name = "lblInp11_1"
        Me.lblInp11_1.Size = New System.Drawing.Size(20, 16)
        Me.lblInp11_1.TabIndex = 4
        Me.lblInp11_1.Text = "11"
        '
        'lblInp11_0
        '
        Me.lblInp11_0.Location = New System.Drawing.Point(104, 12)
        Me.lblInp11_0.Name = "lblInp11_0"
        Me.lblInp11_0.Size = New System.Drawing.Size(20, 16)
        Me.lblInp11_0.TabIndex = 1
        Me.lblInp11_0.Text = "10"
        '
        'picCmq1
        '
        Me.picCmq1.BackColor = System.Drawing.Color.White
        Me.picCmq1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCmq1.Location = New System.Drawing.Point(4, 4)
        Me.picCmq1.Name = "picCmq1"
        Me.picCmq1.Size = New System.Drawing.Size(96, 104)
        Me.picCmq1.TabIndex = 0
        Me.picCmq1.TabStop = False
        Me.picCmq1.Tag = "1"
        '
        'txtDatf1_0
        '
        Me.txtDatf1_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1_0.Location = New System.Drawing.Point(124, 8)
        Me.txtDatf1_0.Multiline = True
        Me.txtDatf1_0.Name = "txtDatf1_0"
        Me.txtDatf1_0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf1_0.TabIndex = 2
        Me.txtDatf1_0.Text = "Datf0"
        Me.txtDatf1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf1_1
        '
        Me.txtDatf1_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1_1.Location = New System.Drawing.Point(124, 28)
        Me.txtDatf1_1.Multiline = True
        Me.txtDatf1_1.Name = "txtDatf1_1"
        Me.txtDatf1_1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf1_1.TabIndex = 5
        Me.txtDatf1_1.Text = "Datf1"
        Me.txtDatf1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf1_2
        '
        Me.txtDatf1_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1_2.Location = New System.Drawing.Point(124, 48)
        Me.txtDatf1_2.Multiline = True
        Me.txtDatf1_2.Name = "txtDatf1_2"
        Me.txtDatf1_2.Size = New System.Drawing.Size(44, 19)
        Me.txtDatf1_2.TabIndex = 8
        Me.txtDatf1_2.Text = "Datf2"
        Me.txtDatf1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf1_3
        '
        Me.txtDatf1_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1_3.Location = New System.Drawing.Point(124, 68)
        Me.txtDatf1_3.Multiline = True
        Me.txtDatf1_3.Name = "txtDatf1_3"
        Me.txtDatf1_3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf1_3.TabIndex = 11
        Me.txtDatf1_3.Text = "Datf3"
        Me.txtDatf1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf1_4
        '
        Me.txtDatf1_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf1_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1_4.Location = New System.Drawing.Point(124, 88)
        Me.txtDatf1_4.Multiline = True
        Me.txtDatf1_4.Name = "txtDatf1_4"
        Me.txtDatf1_4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf1_4.TabIndex = 14
        Me.txtDatf1_4.Text = "Datf4"
        Me.txtDatf1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelCmq0
        '
        Me.PanelCmq0.Controls.Add(Me.lblName0)
        Me.PanelCmq0.Controls.Add(Me.LinkName0)
        Me.PanelCmq0.Controls.Add(Me.LinkRedraw0)
        Me.PanelCmq0.Controls.Add(Me.radPic0_1)
        Me.PanelCmq0.Controls.Add(Me.radPic0_0)
        Me.PanelCmq0.Controls.Add(Me.chkDati20)
        Me.PanelCmq0.Controls.Add(Me.cboCmqNum0)
        Me.PanelCmq0.Controls.Add(Me.lblInp20_4)
        Me.PanelCmq0.Controls.Add(Me.lblInp20_3)
        Me.PanelCmq0.Controls.Add(Me.lblInp20_2)
        Me.PanelCmq0.Controls.Add(Me.lblInp20_1)
        Me.PanelCmq0.Controls.Add(Me.lblInp20_0)
        Me.PanelCmq0.Controls.Add(Me.lblInp10_4)
        Me.PanelCmq0.Controls.Add(Me.lblInp10_3)
        Me.PanelCmq0.Controls.Add(Me.lblInp10_2)
        Me.PanelCmq0.Controls.Add(Me.lblInp10_1)
        Me.PanelCmq0.Controls.Add(Me.lblInp10_0)
        Me.PanelCmq0.Controls.Add(Me.picCmq0)
        Me.PanelCmq0.Controls.Add(Me.txtDatf0_0)
        Me.PanelCmq0.Controls.Add(Me.txtDatf0_1)
        Me.PanelCmq0.Controls.Add(Me.txtDatf0_2)
        Me.PanelCmq0.Controls.Add(Me.txtDatf0_3)
        Me.PanelCmq0.Controls.Add(Me.txtDatf0_4)
        Me.PanelCmq0.Location = New System.Drawing.Point(4, 4)
        Me.PanelCmq0.Name = "PanelCmq0"
        Me.PanelCmq0.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq0.TabIndex = 0
        '
        'lblName0
        '
        Me.lblName0.AutoEllipsis = True
        Me.lblName0.Location = New System.Drawing.Point(44, 140)
        Me.lblName0.Name = "lblName0"
        Me.lblName0.Size = New System.Drawing.Size(160, 16)
        Me.lblName0.TabIndex = 23
        Me.lblName0.Text = "Name0"
        '
        'LinkName0
        '
        Me.LinkName0.AutoSize = True
        Me.LinkName0.Location = New System.Drawing.Point(8, 140)
        Me.LinkName0.Name = "LinkName0"
        Me.LinkName0.Size = New System.Drawing.Size(29, 12)
        Me.LinkName0.TabIndex = 22
        Me.LinkName0.TabStop = True
        Me.LinkName0.Tag = "0"
        Me.LinkName0.Text = "説明"
        '
        'LinkRedraw0
        '
        Me.LinkRedraw0.AutoSize = True
        Me.LinkRedraw0.BackColor = System.Drawing.Color.White
        Me.LinkRedraw0.Location = New System.Drawing.Point(56, 90)
        Me.LinkRedraw0.Name = "LinkRedraw0"
        Me.LinkRedraw0.Size = New System.Drawing.Size(41, 12)
        Me.LinkRedraw0.TabIndex = 19
        Me.LinkRedraw0.TabStop = True
        Me.LinkRedraw0.Tag = "0"
        Me.LinkRedraw0.Text = "再描画"
        '
        'radPic0_1
        '
        Me.radPic0_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic0_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic0_1.Name = "radPic0_1"
        Me.radPic0_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic0_1.TabIndex = 17
        Me.radPic0_1.Tag = "0"
        Me.radPic0_1.Text = "姿図"
        '
        'radPic0_0
        '
        Me.radPic0_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic0_0.Location = New System.Drawing.Point(108, 116)
        Me.radPic0_0.Name = "radPic0_0"
        Me.radPic0_0.Size = New System.Drawing.Size(60, 16)
        Me.radPic0_0.TabIndex = 16
        Me.radPic0_0.Tag = "0"
        Me.radPic0_0.Text = "凡例図"
        '
        'chkDati20
        '
        Me.chkDati20.BackColor = System.Drawing.Color.White
        Me.chkDati20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDati20.Location = New System.Drawing.Point(12, 8)
        Me.chkDati20.Name = "chkDati20"
        Me.chkDati20.Size = New System.Drawing.Size(48, 16)
        Me.chkDati20.TabIndex = 18
        Me.chkDati20.Text = "両側"
        Me.chkDati20.UseVisualStyleBackColor = False
        '
        'cboCmqNum0
        '
        Me.cboCmqNum0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmqNum0.Location = New System.Drawing.Point(4, 112)
        Me.cboCmqNum0.Name = "cboCmqNum0"
        Me.cboCmqNum0.Size = New System.Drawing.Size(100, 20)
        Me.cboCmqNum0.TabIndex = 0
        Me.cboCmqNum0.Tag = "0"
        '
        'lblInp20_4
        '
        Me.lblInp20_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp20_4.ForeColor = System.Drawing.Color.Purple
        Me.lblInp20_4.Location = New System.Drawing.Point(172, 96)
        Me.lblInp20_4.Name = "lblInp20_4"
        Me.lblInp20_4.Size = New System.Drawing.Size(40, 16)
        Me.lblInp20_4.TabIndex = 15
        Me.lblInp20_4.Text = "24"
        '
        'lblInp20_3
        '
        Me.lblInp20_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp20_3.ForeColor = System.Drawing.Color.Purple
        Me.lblInp20_3.Location = New System.Drawing.Point(172, 76)
        Me.lblInp20_3.Name = "lblInp20_3"
        Me.lblInp20_3.Size = New System.Drawing.Size(40, 16)
        Me.lblInp20_3.TabIndex = 12
        Me.lblInp20_3.Text = "23"
        '
        'lblInp20_2
        '
        Me.lblInp20_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp20_2.ForeColor = System.Drawing.Color.Purple
        Me.lblInp20_2.Location = New System.Drawing.Point(172, 56)
        Me.lblInp20_2.Name = "lblInp20_2"
        Me.lblInp20_2.Size = New System.Drawing.Size(40, 16)
        Me.lblInp20_2.TabIndex = 9
        Me.lblInp20_2.Text = "22"
        '
        'lblInp20_1
        '
        Me.lblInp20_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp20_1.ForeColor = System.Drawing.Color.Purple
        Me.lblInp20_1.Location = New System.Drawing.Point(172, 36)
        Me.lblInp20_1.Name = "lblInp20_1"
        Me.lblInp20_1.Size = New System.Drawing.Size(40, 16)
        Me.lblInp20_1.TabIndex = 6
        Me.lblInp20_1.Text = "21"
        '
        'lblInp20_0
        '
        Me.lblInp20_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp20_0.ForeColor = System.Drawing.Color.Purple
        Me.lblInp20_0.Location = New System.Drawing.Point(172, 16)
        Me.lblInp20_0.Name = "lblInp20_0"
        Me.lblInp20_0.Size = New System.Drawing.Size(40, 16)
        Me.lblInp20_0.TabIndex = 3
        Me.lblInp20_0.Text = "20"
        '
        'lblInp10_4
        '
        Me.lblInp10_4.Location = New System.Drawing.Point(104, 92)
        Me.lblInp10_4.Name = "lblInp10_4"
        Me.lblInp10_4.Size = New System.Drawing.Size(20, 16)
        Me.lblInp10_4.TabIndex = 13
        Me.lblInp10_4.Text = "14"
        '
        'lblInp10_3
        '
        Me.lblInp10_3.Location = New System.Drawing.Point(104, 72)
        Me.lblInp10_3.Name = "lblInp10_3"
        Me.lblInp10_3.Size = New System.Drawing.Size(20, 16)
        Me.lblInp10_3.TabIndex = 10
        Me.lblInp10_3.Text = "13"
        '
        'lblInp10_2
        '
        Me.lblInp10_2.Location = New System.Drawing.Point(104, 52)
        Me.lblInp10_2.Name = "lblInp10_2"
        Me.lblInp10_2.Size = New System.Drawing.Size(20, 16)
        Me.lblInp10_2.TabIndex = 7
        Me.lblInp10_2.Text = "12"
        '
        'lblInp10_1
        '
        Me.lblInp10_1.Location = New System.Drawing.Point(104, 32)
        Me.lblInp10_1.Name = "lblInp10_1"
        Me.lblInp10_1.Size = New System.Drawing.Size(20, 16)
        Me.lblInp10_1.TabIndex = 4
        Me.lblInp10_1.Text = "11"
        '
        'lblInp10_0
        '
        Me.lblInp10_0.Location = New System.Drawing.Point(104, 12)
        Me.lblInp10_0.Name = "lblInp10_0"
        Me.lblInp10_0.Size = New System.Drawing.Size(20, 16)
        Me.lblInp10_0.TabIndex = 1
        Me.lblInp10_0.Text = "10"
        '
        'picCmq0
        '
        Me.picCmq0.BackColor = System.Drawing.Color.White
        Me.picCmq0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCmq0.Location = New System.Drawing.Point(4, 4)
        Me.picCmq0.Name = "picCmq0"
        Me.picCmq0.Size = New System.Drawing.Size(96, 104)
        Me.picCmq0.TabIndex = 0
        Me.picCmq0.TabStop = False
        Me.picCmq0.Tag = "0"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PanelCmq4)
        Me.TabPage2.Controls.Add(Me.PanelCmq3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(664, 167)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "荷重形 4-5 の入力"
        Me.TabPage2.Visible = False
        '
        'PanelCmq4
        '
        Me.PanelCmq4.Controls.Add(Me.lblName4)
        Me.PanelCmq4.Controls.Add(Me.LinkName4)
        Me.PanelCmq4.Controls.Add(Me.LinkRedraw4)
        Me.PanelCmq4.Controls.Add(Me.radPic4_1)
        Me.PanelCmq4.Controls.Add(Me.radPic4_0)
        Me.PanelCmq4.Controls.Add(Me.chkDati24)
        Me.PanelCmq4.Controls.Add(Me.cboCmqNum4)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_4)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_3)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_2)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_1)
        Me.PanelCmq4.Controls.Add(Me.lblInp24_0)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_4)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_3)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_2)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_1)
        Me.PanelCmq4.Controls.Add(Me.lblInp14_0)
        Me.PanelCmq4.Controls.Add(Me.picCmq4)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_0)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_1)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_2)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_3)
        Me.PanelCmq4.Controls.Add(Me.txtDatf4_4)
        Me.PanelCmq4.Location = New System.Drawing.Point(224, 4)
        Me.PanelCmq4.Name = "PanelCmq4"
        Me.PanelCmq4.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq4.TabIndex = 1
        '
        'lblName4
        '
        Me.lblName4.AutoEllipsis = True
        Me.lblName4.Location = New System.Drawing.Point(44, 140)
        Me.lblName4.Name = "lblName4"
        Me.lblName4.Size = New System.Drawing.Size(160, 16)
        Me.lblName4.TabIndex = 23
        Me.lblName4.Text = "Name4"
        '
        'LinkName4
        '
        Me.LinkName4.AutoSize = True
        Me.LinkName4.Location = New System.Drawing.Point(8, 140)
        Me.LinkName4.Name = "LinkName4"
        Me.LinkName4.Size = New System.Drawing.Size(29, 12)
        Me.LinkName4.TabIndex = 22
        Me.LinkName4.TabStop = True
        Me.LinkName4.Tag = "4"
        Me.LinkName4.Text = "説明"
        '
        'LinkRedraw4
        '
        Me.LinkRedraw4.AutoSize = True
        Me.LinkRedraw4.BackColor = System.Drawing.Color.White
        Me.LinkRedraw4.Location = New System.Drawing.Point(56, 90)
        Me.LinkRedraw4.Name = "LinkRedraw4"
        Me.LinkRedraw4.Size = New System.Drawing.Size(41, 12)
        Me.LinkRedraw4.TabIndex = 19
        Me.LinkRedraw4.TabStop = True
        Me.LinkRedraw4.Tag = "4"
        Me.LinkRedraw4.Text = "再描画"
        '
        'radPic4_1
        '
        Me.radPic4_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic4_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic4_1.Name = "radPic4_1"
        Me.radPic4_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic4_1.TabIndex = 17
        Me.radPic4_1.Tag = "4"
        Me.radPic4_1.Text = "姿図"
        '
        'radPic4_0
        '
        Me.radPic4_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic4_0.Location = New System.Drawing.Point(108, 116)
        Me.radPic4_0.Name = "radPic4_0"
        Me.radPic4_0.Size = New System.Drawing.Size(60, 16)
        Me.radPic4_0.TabIndex = 16
        Me.radPic4_0.Tag = "4"
        Me.radPic4_0.Text = "凡例図"
        '
        'chkDati24
        '
        Me.chkDati24.BackColor = System.Drawing.Color.White
        Me.chkDati24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDati24.Location = New System.Drawing.Point(12, 8)
        Me.chkDati24.Name = "chkDati24"
        Me.chkDati24.Size = New System.Drawing.Size(48, 16)
        Me.chkDati24.TabIndex = 18
        Me.chkDati24.Text = "両側"
        Me.chkDati24.UseVisualStyleBackColor = False
        '
        'cboCmqNum4
        '
        Me.cboCmqNum4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmqNum4.Location = New System.Drawing.Point(4, 112)
        Me.cboCmqNum4.Name = "cboCmqNum4"
        Me.cboCmqNum4.Size = New System.Drawing.Size(100, 20)
        Me.cboCmqNum4.TabIndex = 0
        Me.cboCmqNum4.Tag = "4"
        '
        'lblInp24_4
        '
        Me.lblInp24_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_4.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_4.Location = New System.Drawing.Point(172, 96)
        Me.lblInp24_4.Name = "lblInp24_4"
        Me.lblInp24_4.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_4.TabIndex = 15
        Me.lblInp24_4.Text = "24"
        '
        'lblInp24_3
        '
        Me.lblInp24_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_3.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_3.Location = New System.Drawing.Point(172, 76)
        Me.lblInp24_3.Name = "lblInp24_3"
        Me.lblInp24_3.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_3.TabIndex = 12
        Me.lblInp24_3.Text = "23"
        '
        'lblInp24_2
        '
        Me.lblInp24_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_2.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_2.Location = New System.Drawing.Point(172, 56)
        Me.lblInp24_2.Name = "lblInp24_2"
        Me.lblInp24_2.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_2.TabIndex = 9
        Me.lblInp24_2.Text = "22"
        '
        'lblInp24_1
        '
        Me.lblInp24_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_1.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_1.Location = New System.Drawing.Point(172, 36)
        Me.lblInp24_1.Name = "lblInp24_1"
        Me.lblInp24_1.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_1.TabIndex = 6
        Me.lblInp24_1.Text = "21"
        '
        'lblInp24_0
        '
        Me.lblInp24_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp24_0.ForeColor = System.Drawing.Color.Purple
        Me.lblInp24_0.Location = New System.Drawing.Point(172, 16)
        Me.lblInp24_0.Name = "lblInp24_0"
        Me.lblInp24_0.Size = New System.Drawing.Size(40, 16)
        Me.lblInp24_0.TabIndex = 3
        Me.lblInp24_0.Text = "20"
        '
        'lblInp14_4
        '
        Me.lblInp14_4.Location = New System.Drawing.Point(104, 92)
        Me.lblInp14_4.Name = "lblInp14_4"
        Me.lblInp14_4.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_4.TabIndex = 13
        Me.lblInp14_4.Text = "14"
        '
        'lblInp14_3
        '
        Me.lblInp14_3.Location = New System.Drawing.Point(104, 72)
        Me.lblInp14_3.Name = "lblInp14_3"
        Me.lblInp14_3.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_3.TabIndex = 10
        Me.lblInp14_3.Text = "13"
        '
        'lblInp14_2
        '
        Me.lblInp14_2.Location = New System.Drawing.Point(104, 52)
        Me.lblInp14_2.Name = "lblInp14_2"
        Me.lblInp14_2.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_2.TabIndex = 7
        Me.lblInp14_2.Text = "12"
        '
        'lblInp14_1
        '
        Me.lblInp14_1.Location = New System.Drawing.Point(104, 32)
        Me.lblInp14_1.Name = "lblInp14_1"
        Me.lblInp14_1.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_1.TabIndex = 4
        Me.lblInp14_1.Text = "11"
        '
        'lblInp14_0
        '
        Me.lblInp14_0.Location = New System.Drawing.Point(104, 12)
        Me.lblInp14_0.Name = "lblInp14_0"
        Me.lblInp14_0.Size = New System.Drawing.Size(20, 16)
        Me.lblInp14_0.TabIndex = 1
        Me.lblInp14_0.Text = "10"
        '
        'picCmq4
        '
        Me.picCmq4.BackColor = System.Drawing.Color.White
        Me.picCmq4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCmq4.Location = New System.Drawing.Point(4, 4)
        Me.picCmq4.Name = "picCmq4"
        Me.picCmq4.Size = New System.Drawing.Size(96, 104)
        Me.picCmq4.TabIndex = 0
        Me.picCmq4.TabStop = False
        Me.picCmq4.Tag = "4"
        '
        'txtDatf4_0
        '
        Me.txtDatf4_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_0.Location = New System.Drawing.Point(124, 8)
        Me.txtDatf4_0.Multiline = True
        Me.txtDatf4_0.Name = "txtDatf4_0"
        Me.txtDatf4_0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4_0.TabIndex = 2
        Me.txtDatf4_0.Text = "Datf0"
        Me.txtDatf4_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4_1
        '
        Me.txtDatf4_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_1.Location = New System.Drawing.Point(124, 28)
        Me.txtDatf4_1.Multiline = True
        Me.txtDatf4_1.Name = "txtDatf4_1"
        Me.txtDatf4_1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4_1.TabIndex = 5
        Me.txtDatf4_1.Text = "Datf1"
        Me.txtDatf4_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4_2
        '
        Me.txtDatf4_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_2.Location = New System.Drawing.Point(124, 48)
        Me.txtDatf4_2.Multiline = True
        Me.txtDatf4_2.Name = "txtDatf4_2"
        Me.txtDatf4_2.Size = New System.Drawing.Size(44, 19)
        Me.txtDatf4_2.TabIndex = 8
        Me.txtDatf4_2.Text = "Datf2"
        Me.txtDatf4_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4_3
        '
        Me.txtDatf4_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_3.Location = New System.Drawing.Point(124, 68)
        Me.txtDatf4_3.Multiline = True
        Me.txtDatf4_3.Name = "txtDatf4_3"
        Me.txtDatf4_3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4_3.TabIndex = 11
        Me.txtDatf4_3.Text = "Datf3"
        Me.txtDatf4_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf4_4
        '
        Me.txtDatf4_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf4_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4_4.Location = New System.Drawing.Point(124, 88)
        Me.txtDatf4_4.Multiline = True
        Me.txtDatf4_4.Name = "txtDatf4_4"
        Me.txtDatf4_4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf4_4.TabIndex = 14
        Me.txtDatf4_4.Text = "Datf4"
        Me.txtDatf4_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelCmq3
        '
        Me.PanelCmq3.Controls.Add(Me.lblName3)
        Me.PanelCmq3.Controls.Add(Me.LinkName3)
        Me.PanelCmq3.Controls.Add(Me.LinkRedraw3)
        Me.PanelCmq3.Controls.Add(Me.radPic3_1)
        Me.PanelCmq3.Controls.Add(Me.radPic3_0)
        Me.PanelCmq3.Controls.Add(Me.chkDati23)
        Me.PanelCmq3.Controls.Add(Me.cboCmqNum3)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_4)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_3)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_2)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_1)
        Me.PanelCmq3.Controls.Add(Me.lblInp23_0)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_4)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_3)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_2)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_1)
        Me.PanelCmq3.Controls.Add(Me.lblInp13_0)
        Me.PanelCmq3.Controls.Add(Me.picCmq3)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_0)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_1)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_2)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_3)
        Me.PanelCmq3.Controls.Add(Me.txtDatf3_4)
        Me.PanelCmq3.Location = New System.Drawing.Point(4, 4)
        Me.PanelCmq3.Name = "PanelCmq3"
        Me.PanelCmq3.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq3.TabIndex = 0
        '
        'lblName3
        '
        Me.lblName3.AutoEllipsis = True
        Me.lblName3.Location = New System.Drawing.Point(44, 140)
        Me.lblName3.Name = "lblName3"
        Me.lblName3.Size = New System.Drawing.Size(160, 16)
        Me.lblName3.TabIndex = 23
        Me.lblName3.Text = "Name3"
        '
        'LinkName3
        '
        Me.LinkName3.AutoSize = True
        Me.LinkName3.Location = New System.Drawing.Point(8, 140)
        Me.LinkName3.Name = "LinkName3"
        Me.LinkName3.Size = New System.Drawing.Size(29, 12)
        Me.LinkName3.TabIndex = 22
        Me.LinkName3.TabStop = True
        Me.LinkName3.Tag = "3"
        Me.LinkName3.Text = "説明"
        '
        'LinkRedraw3
        '
        Me.LinkRedraw3.AutoSize = True
        Me.LinkRedraw3.BackColor = System.Drawing.Color.White
        Me.LinkRedraw3.Location = New System.Drawing.Point(56, 90)
        Me.LinkRedraw3.Name = "LinkRedraw3"
        Me.LinkRedraw3.Size = New System.Drawing.Size(41, 12)
        Me.LinkRedraw3.TabIndex = 19
        Me.LinkRedraw3.TabStop = True
        Me.LinkRedraw3.Tag = "3"
        Me.LinkRedraw3.Text = "再描画"
        '
        'radPic3_1
        '
        Me.radPic3_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic3_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic3_1.Name = "radPic3_1"
        Me.radPic3_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic3_1.TabIndex = 17
        Me.radPic3_1.Tag = "3"
        Me.radPic3_1.Text = "姿図"
        '
        'radPic3_0
        '
        Me.radPic3_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic3_0.Location = New System.Drawing.Point(108, 116)
        Me.radPic3_0.Name = "radPic3_0"
        Me.radPic3_0.Size = New System.Drawing.Size(60, 16)
        Me.radPic3_0.TabIndex = 16
        Me.radPic3_0.Tag = "3"
        Me.radPic3_0.Text = "凡例図"
        '
        'chkDati23
        '
        Me.chkDati23.BackColor = System.Drawing.Color.White
        Me.chkDati23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDati23.Location = New System.Drawing.Point(12, 8)
        Me.chkDati23.Name = "chkDati23"
        Me.chkDati23.Size = New System.Drawing.Size(48, 16)
        Me.chkDati23.TabIndex = 18
        Me.chkDati23.Text = "両側"
        Me.chkDati23.UseVisualStyleBackColor = False
        '
        'cboCmqNum3
        '
        Me.cboCmqNum3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmqNum3.Location = New System.Drawing.Point(4, 112)
        Me.cboCmqNum3.Name = "cboCmqNum3"
        Me.cboCmqNum3.Size = New System.Drawing.Size(100, 20)
        Me.cboCmqNum3.TabIndex = 0
        Me.cboCmqNum3.Tag = "3"
        '
        'lblInp23_4
        '
        Me.lblInp23_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_4.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_4.Location = New System.Drawing.Point(172, 96)
        Me.lblInp23_4.Name = "lblInp23_4"
        Me.lblInp23_4.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_4.TabIndex = 15
        Me.lblInp23_4.Text = "24"
        '
        'lblInp23_3
        '
        Me.lblInp23_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_3.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_3.Location = New System.Drawing.Point(172, 76)
        Me.lblInp23_3.Name = "lblInp23_3"
        Me.lblInp23_3.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_3.TabIndex = 12
        Me.lblInp23_3.Text = "23"
        '
        'lblInp23_2
        '
        Me.lblInp23_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_2.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_2.Location = New System.Drawing.Point(172, 56)
        Me.lblInp23_2.Name = "lblInp23_2"
        Me.lblInp23_2.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_2.TabIndex = 9
        Me.lblInp23_2.Text = "22"
        '
        'lblInp23_1
        '
        Me.lblInp23_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_1.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_1.Location = New System.Drawing.Point(172, 36)
        Me.lblInp23_1.Name = "lblInp23_1"
        Me.lblInp23_1.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_1.TabIndex = 6
        Me.lblInp23_1.Text = "21"
        '
        'lblInp23_0
        '
        Me.lblInp23_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp23_0.ForeColor = System.Drawing.Color.Purple
        Me.lblInp23_0.Location = New System.Drawing.Point(172, 16)
        Me.lblInp23_0.Name = "lblInp23_0"
        Me.lblInp23_0.Size = New System.Drawing.Size(40, 16)
        Me.lblInp23_0.TabIndex = 3
        Me.lblInp23_0.Text = "20"
        '
        'lblInp13_4
        '
        Me.lblInp13_4.Location = New System.Drawing.Point(104, 92)
        Me.lblInp13_4.Name = "lblInp13_4"
        Me.lblInp13_4.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_4.TabIndex = 13
        Me.lblInp13_4.Text = "14"
        '
        'lblInp13_3
        '
        Me.lblInp13_3.Location = New System.Drawing.Point(104, 72)
        Me.lblInp13_3.Name = "lblInp13_3"
        Me.lblInp13_3.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_3.TabIndex = 10
        Me.lblInp13_3.Text = "13"
        '
        'lblInp13_2
        '
        Me.lblInp13_2.Location = New System.Drawing.Point(104, 52)
        Me.lblInp13_2.Name = "lblInp13_2"
        Me.lblInp13_2.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_2.TabIndex = 7
        Me.lblInp13_2.Text = "12"
        '
        'lblInp13_1
        '
        Me.lblInp13_1.Location = New System.Drawing.Point(104, 32)
        Me.lblInp13_1.Name = "lblInp13_1"
        Me.lblInp13_1.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_1.TabIndex = 4
        Me.lblInp13_1.Text = "11"
        '
        'lblInp13_0
        '
        Me.lblInp13_0.Location = New System.Drawing.Point(104, 12)
        Me.lblInp13_0.Name = "lblInp13_0"
        Me.lblInp13_0.Size = New System.Drawing.Size(20, 16)
        Me.lblInp13_0.TabIndex = 1
        Me.lblInp13_0.Text = "10"
        '
        'picCmq3
        '
        Me.picCmq3.BackColor = System.Drawing.Color.White
        Me.picCmq3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCmq3.Location = New System.Drawing.Point(4, 4)
        Me.picCmq3.Name = "picCmq3"
        Me.picCmq3.Size = New System.Drawing.Size(96, 104)
        Me.picCmq3.TabIndex = 0
        Me.picCmq3.TabStop = False
        Me.picCmq3.Tag = "3"
        '
        'txtDatf3_0
        '
        Me.txtDatf3_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_0.Location = New System.Drawing.Point(124, 8)
        Me.txtDatf3_0.Multiline = True
        Me.txtDatf3_0.Name = "txtDatf3_0"
        Me.txtDatf3_0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3_0.TabIndex = 2
        Me.txtDatf3_0.Text = "Datf0"
        Me.txtDatf3_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3_1
        '
        Me.txtDatf3_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_1.Location = New System.Drawing.Point(124, 28)
        Me.txtDatf3_1.Multiline = True
        Me.txtDatf3_1.Name = "txtDatf3_1"
        Me.txtDatf3_1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3_1.TabIndex = 5
        Me.txtDatf3_1.Text = "Datf1"
        Me.txtDatf3_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3_2
        '
        Me.txtDatf3_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_2.Location = New System.Drawing.Point(124, 48)
        Me.txtDatf3_2.Multiline = True
        Me.txtDatf3_2.Name = "txtDatf3_2"
        Me.txtDatf3_2.Size = New System.Drawing.Size(44, 19)
        Me.txtDatf3_2.TabIndex = 8
        Me.txtDatf3_2.Text = "Datf2"
        Me.txtDatf3_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3_3
        '
        Me.txtDatf3_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_3.Location = New System.Drawing.Point(124, 68)
        Me.txtDatf3_3.Multiline = True
        Me.txtDatf3_3.Name = "txtDatf3_3"
        Me.txtDatf3_3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3_3.TabIndex = 11
        Me.txtDatf3_3.Text = "Datf3"
        Me.txtDatf3_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf3_4
        '
        Me.txtDatf3_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf3_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3_4.Location = New System.Drawing.Point(124, 88)
        Me.txtDatf3_4.Multiline = True
        Me.txtDatf3_4.Name = "txtDatf3_4"
        Me.txtDatf3_4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf3_4.TabIndex = 14
        Me.txtDatf3_4.Text = "Datf4"
        Me.txtDatf3_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabStage2
        '
        Me.TabStage2.Visible = False
        '
        'lblResf11
        '
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(80, 16)
        Me.lblResf11.TabIndex = 22
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf9.Location = New System.Drawing.Point(252, 84)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(80, 16)
        Me.lblResf9.TabIndex = 19
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf7.Location = New System.Drawing.Point(84, 84)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(80, 16)
        Me.lblResf7.TabIndex = 17
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf5.Location = New System.Drawing.Point(168, 64)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(80, 16)
        Me.lblResf5.TabIndex = 13
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf3.Location = New System.Drawing.Point(252, 44)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(80, 16)
        Me.lblResf3.TabIndex = 10
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelQR
        '
        Me.LabelQR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelQR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQR.ForeColor = System.Drawing.Color.Green
        Me.LabelQR.Location = New System.Drawing.Point(52, 104)
        Me.LabelQR.Name = "LabelQR"
        Me.LabelQR.Size = New System.Drawing.Size(28, 16)
        Me.LabelQR.TabIndex = 20
        Me.LabelQR.Text = "Q"
        Me.LabelQR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMR
        '
        Me.LabelMR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMR.ForeColor = System.Drawing.Color.Green
        Me.LabelMR.Location = New System.Drawing.Point(52, 84)
        Me.LabelMR.Name = "LabelMR"
        Me.LabelMR.Size = New System.Drawing.Size(28, 16)
        Me.LabelMR.TabIndex = 16
        Me.LabelMR.Text = "M"
        Me.LabelMR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelKentei
        '
        Me.LabelKentei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelKentei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelKentei.ForeColor = System.Drawing.Color.Green
        Me.LabelKentei.Location = New System.Drawing.Point(4, 84)
        Me.LabelKentei.Name = "LabelKentei"
        Me.LabelKentei.Size = New System.Drawing.Size(44, 36)
        Me.LabelKentei.TabIndex = 15
        Me.LabelKentei.Text = "検定比"
        '
        'LabelBD
        '
        Me.LabelBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBD.ForeColor = System.Drawing.Color.Green
        Me.LabelBD.Location = New System.Drawing.Point(4, 24)
        Me.LabelBD.Name = "LabelBD"
        Me.LabelBD.Size = New System.Drawing.Size(76, 16)
        Me.LabelBD.TabIndex = 4
        Me.LabelBD.Text = "断面  B x D"
        Me.LabelBD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEnd2
        '
        Me.LabelEnd2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelEnd2.ForeColor = System.Drawing.Color.Green
        Me.LabelEnd2.Location = New System.Drawing.Point(252, 4)
        Me.LabelEnd2.Name = "LabelEnd2"
        Me.LabelEnd2.Size = New System.Drawing.Size(80, 16)
        Me.LabelEnd2.TabIndex = 3
        Me.LabelEnd2.Text = "-"
        Me.LabelEnd2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEnd1
        '
        Me.LabelEnd1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelEnd1.ForeColor = System.Drawing.Color.Green
        Me.LabelEnd1.Location = New System.Drawing.Point(168, 4)
        Me.LabelEnd1.Name = "LabelEnd1"
        Me.LabelEnd1.Size = New System.Drawing.Size(80, 16)
        Me.LabelEnd1.TabIndex = 2
        Me.LabelEnd1.Text = "中央"
        Me.LabelEnd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEnd0
        '
        Me.LabelEnd0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelEnd0.ForeColor = System.Drawing.Color.Green
        Me.LabelEnd0.Location = New System.Drawing.Point(84, 4)
        Me.LabelEnd0.Name = "LabelEnd0"
        Me.LabelEnd0.Size = New System.Drawing.Size(80, 16)
        Me.LabelEnd0.TabIndex = 1
        Me.LabelEnd0.Text = "-"
        Me.LabelEnd0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf4.Location = New System.Drawing.Point(84, 64)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(80, 16)
        Me.lblResf4.TabIndex = 12
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf2.Location = New System.Drawing.Point(168, 44)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(80, 16)
        Me.lblResf2.TabIndex = 9
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf1.Location = New System.Drawing.Point(84, 44)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(80, 16)
        Me.lblResf1.TabIndex = 8
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResf0.Location = New System.Drawing.Point(84, 24)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(248, 16)
        Me.lblResf0.TabIndex = 5
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelQ
        '
        Me.LabelQ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQ.ForeColor = System.Drawing.Color.Green
        Me.LabelQ.Location = New System.Drawing.Point(52, 64)
        Me.LabelQ.Name = "LabelQ"
        Me.LabelQ.Size = New System.Drawing.Size(28, 16)
        Me.LabelQ.TabIndex = 11
        Me.LabelQ.Text = "Q"
        Me.LabelQ.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelStress
        '
        Me.LabelStress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelStress.ForeColor = System.Drawing.Color.Green
        Me.LabelStress.Location = New System.Drawing.Point(4, 44)
        Me.LabelStress.Name = "LabelStress"
        Me.LabelStress.Size = New System.Drawing.Size(44, 36)
        Me.LabelStress.TabIndex = 6
        Me.LabelStress.Text = "応力"
        '
        'ImgStage
        '
        Me.ImgStage.ImageStream = CType(resources.GetObject("ImgStage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgStage.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgStage.Images.SetKeyName(0, "Input.bmp")
        Me.ImgStage.Images.SetKeyName(1, "Kaju.bmp")
        Me.ImgStage.Images.SetKeyName(2, "MatInfo.bmp")
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.Text = "-"
        '
        'mnuOpenZip
        '
        Me.mnuOpenZip.Index = 6
        Me.mnuOpenZip.Text = "書庫ファイルを開く(&E)..."
        '
        'mnuSaveZip
        '
        Me.mnuSaveZip.Index = 7
        Me.mnuSaveZip.Text = "書庫ファイルに保存(&Z)..."
    End Sub

    ' The span-and-condition stage that neither designer kept (StageLayout), and the load-shape
    ' pictures.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeam_r))
        Me.ImageListCmq.ImageStream = CType(resources.GetObject("ImageListCmq.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListCmq.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListCmq.Images.SetKeyName(0, "")
        Me.ImageListCmq.Images.SetKeyName(1, "")
        Me.ImageListCmq.Images.SetKeyName(2, "")
        Me.ImageListCmq.Images.SetKeyName(3, "")
        Me.ImageListCmq.Images.SetKeyName(4, "")
        Me.ImageListCmq.Images.SetKeyName(5, "")
        Me.ImageListCmq.Images.SetKeyName(6, "")
        Me.ImageListCmq.Images.SetKeyName(7, "")
        Me.ImageListCmq.Images.SetKeyName(8, "")
        Me.ImageListCmq.Images.SetKeyName(9, "")
        Me.ImageListCmq.Images.SetKeyName(10, "")
        Me.ImageListCmq.Images.SetKeyName(11, "")
        Me.ImageListCmq.Images.SetKeyName(12, "")
        Me.ImageListCmq.Images.SetKeyName(13, "")
        Me.ImageListCmq.Images.SetKeyName(14, "")
        Me.ImageListCmq.Images.SetKeyName(15, "")
        Me.ImageListCmq.Images.SetKeyName(16, "")
        Me.ImageListCmq.Images.SetKeyName(17, "")
        Me.ImageListCmq.Images.SetKeyName(18, "")
        Me.ImageListCmq.Images.SetKeyName(19, "")
        StageLayout.layout_stage0(Me)
    End Sub

End Class
