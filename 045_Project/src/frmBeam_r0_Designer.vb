Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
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
        Me.radPos14.Location = New System.Drawing.Point(328, 8)
        Me.radPos14.Name = "radPos14"
        Me.radPos14.Size = New System.Drawing.Size(40, 16)
        Me.radPos14.TabIndex = 7
        Me.radPos14.Tag = "4"
        '
        'radPos13
        '
        Me.radPos13.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos13.Location = New System.Drawing.Point(284, 8)
        Me.radPos13.Name = "radPos13"
        Me.radPos13.Size = New System.Drawing.Size(40, 16)
        Me.radPos13.TabIndex = 6
        Me.radPos13.Tag = "3"
        '
        'radPos12
        '
        Me.radPos12.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos12.Location = New System.Drawing.Point(240, 8)
        Me.radPos12.Name = "radPos12"
        Me.radPos12.Size = New System.Drawing.Size(40, 16)
        Me.radPos12.TabIndex = 5
        Me.radPos12.Tag = "2"
        '
        'radPos11
        '
        Me.radPos11.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos11.Location = New System.Drawing.Point(196, 8)
        Me.radPos11.Name = "radPos11"
        Me.radPos11.Size = New System.Drawing.Size(40, 16)
        Me.radPos11.TabIndex = 4
        Me.radPos11.Tag = "1"
        '
        'radPos10
        '
        Me.radPos10.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPos10.Location = New System.Drawing.Point(152, 8)
        Me.radPos10.Name = "radPos10"
        Me.radPos10.Size = New System.Drawing.Size(40, 16)
        Me.radPos10.TabIndex = 3
        Me.radPos10.Tag = "0"
        '
        'LabelPos1
        '
        Me.LabelPos1.Location = New System.Drawing.Point(4, 8)
        Me.LabelPos1.Name = "LabelPos1"
        Me.LabelPos1.Size = New System.Drawing.Size(52, 16)
        Me.LabelPos1.TabIndex = 0
        Me.LabelPos1.Text = "梁の位置"
        Me.LabelPos1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabCmq
        '
        Me.TabCmq.Controls.Add(Me.TabPage1)
        Me.TabCmq.Controls.Add(Me.TabPage2)
        Me.TabCmq.Location = New System.Drawing.Point(4, 124)
        Me.TabCmq.Name = "TabCmq"
        Me.TabCmq.SelectedIndex = 0
        Me.TabCmq.Size = New System.Drawing.Size(672, 192)
        Me.TabCmq.TabIndex = 4
        Me.TabCmq.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelCmq2)
        Me.TabPage1.Controls.Add(Me.PanelCmq1)
        Me.TabPage1.Controls.Add(Me.PanelCmq0)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(664, 167)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "荷重形 1-3 の入力"
        '
        'PanelCmq2
        '
        Me.PanelCmq2.Controls.Add(Me.lblName2)
        Me.PanelCmq2.Controls.Add(Me.LinkName2)
        Me.PanelCmq2.Controls.Add(Me.LinkRedraw2)
        Me.PanelCmq2.Controls.Add(Me.radPic2_1)
        Me.PanelCmq2.Controls.Add(Me.radPic2_0)
        Me.PanelCmq2.Controls.Add(Me.chkDati22)
        Me.PanelCmq2.Controls.Add(Me.cboCmqNum2)
        Me.PanelCmq2.Controls.Add(Me.lblInp22_4)
        Me.PanelCmq2.Controls.Add(Me.lblInp22_3)
        Me.PanelCmq2.Controls.Add(Me.lblInp22_2)
        Me.PanelCmq2.Controls.Add(Me.lblInp22_1)
        Me.PanelCmq2.Controls.Add(Me.lblInp22_0)
        Me.PanelCmq2.Controls.Add(Me.lblInp12_4)
        Me.PanelCmq2.Controls.Add(Me.lblInp12_3)
        Me.PanelCmq2.Controls.Add(Me.lblInp12_2)
        Me.PanelCmq2.Controls.Add(Me.lblInp12_1)
        Me.PanelCmq2.Controls.Add(Me.lblInp12_0)
        Me.PanelCmq2.Controls.Add(Me.picCmq2)
        Me.PanelCmq2.Controls.Add(Me.txtDatf2_0)
        Me.PanelCmq2.Controls.Add(Me.txtDatf2_1)
        Me.PanelCmq2.Controls.Add(Me.txtDatf2_2)
        Me.PanelCmq2.Controls.Add(Me.txtDatf2_3)
        Me.PanelCmq2.Controls.Add(Me.txtDatf2_4)
        Me.PanelCmq2.Location = New System.Drawing.Point(444, 4)
        Me.PanelCmq2.Name = "PanelCmq2"
        Me.PanelCmq2.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq2.TabIndex = 2
        '
        'lblName2
        '
        Me.lblName2.AutoEllipsis = True
        Me.lblName2.Location = New System.Drawing.Point(44, 140)
        Me.lblName2.Name = "lblName2"
        Me.lblName2.Size = New System.Drawing.Size(160, 16)
        Me.lblName2.TabIndex = 21
        Me.lblName2.Text = "Name2"
        '
        'LinkName2
        '
        Me.LinkName2.AutoSize = True
        Me.LinkName2.Location = New System.Drawing.Point(8, 140)
        Me.LinkName2.Name = "LinkName2"
        Me.LinkName2.Size = New System.Drawing.Size(29, 12)
        Me.LinkName2.TabIndex = 20
        Me.LinkName2.TabStop = True
        Me.LinkName2.Tag = "2"
        Me.LinkName2.Text = "説明"
        '
        'LinkRedraw2
        '
        Me.LinkRedraw2.AutoSize = True
        Me.LinkRedraw2.BackColor = System.Drawing.Color.White
        Me.LinkRedraw2.Location = New System.Drawing.Point(56, 90)
        Me.LinkRedraw2.Name = "LinkRedraw2"
        Me.LinkRedraw2.Size = New System.Drawing.Size(41, 12)
        Me.LinkRedraw2.TabIndex = 19
        Me.LinkRedraw2.TabStop = True
        Me.LinkRedraw2.Tag = "2"
        Me.LinkRedraw2.Text = "再描画"
        '
        'radPic2_1
        '
        Me.radPic2_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic2_1.Location = New System.Drawing.Point(168, 116)
        Me.radPic2_1.Name = "radPic2_1"
        Me.radPic2_1.Size = New System.Drawing.Size(48, 16)
        Me.radPic2_1.TabIndex = 17
        Me.radPic2_1.Tag = "2"
        Me.radPic2_1.Text = "姿図"
        '
        'radPic2_0
        '
        Me.radPic2_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radPic2_0.Location = New System.Drawing.Point(108, 116)
        Me.radPic2_0.Name = "radPic2_0"
        Me.radPic2_0.Size = New System.Drawing.Size(60, 16)
        Me.radPic2_0.TabIndex = 16
        Me.radPic2_0.Tag = "2"
        Me.radPic2_0.Text = "凡例図"
        '
        'chkDati22
        '
        Me.chkDati22.BackColor = System.Drawing.Color.White
        Me.chkDati22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDati22.Location = New System.Drawing.Point(12, 8)
        Me.chkDati22.Name = "chkDati22"
        Me.chkDati22.Size = New System.Drawing.Size(48, 16)
        Me.chkDati22.TabIndex = 18
        Me.chkDati22.Text = "両側"
        Me.chkDati22.UseVisualStyleBackColor = False
        '
        'cboCmqNum2
        '
        Me.cboCmqNum2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmqNum2.Location = New System.Drawing.Point(4, 112)
        Me.cboCmqNum2.Name = "cboCmqNum2"
        Me.cboCmqNum2.Size = New System.Drawing.Size(100, 20)
        Me.cboCmqNum2.TabIndex = 0
        Me.cboCmqNum2.Tag = "2"
        '
        'lblInp22_4
        '
        Me.lblInp22_4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp22_4.ForeColor = System.Drawing.Color.Purple
        Me.lblInp22_4.Location = New System.Drawing.Point(172, 96)
        Me.lblInp22_4.Name = "lblInp22_4"
        Me.lblInp22_4.Size = New System.Drawing.Size(40, 16)
        Me.lblInp22_4.TabIndex = 15
        Me.lblInp22_4.Text = "24"
        '
        'lblInp22_3
        '
        Me.lblInp22_3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp22_3.ForeColor = System.Drawing.Color.Purple
        Me.lblInp22_3.Location = New System.Drawing.Point(172, 76)
        Me.lblInp22_3.Name = "lblInp22_3"
        Me.lblInp22_3.Size = New System.Drawing.Size(40, 16)
        Me.lblInp22_3.TabIndex = 12
        Me.lblInp22_3.Text = "23"
        '
        'lblInp22_2
        '
        Me.lblInp22_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp22_2.ForeColor = System.Drawing.Color.Purple
        Me.lblInp22_2.Location = New System.Drawing.Point(172, 56)
        Me.lblInp22_2.Name = "lblInp22_2"
        Me.lblInp22_2.Size = New System.Drawing.Size(40, 16)
        Me.lblInp22_2.TabIndex = 9
        Me.lblInp22_2.Text = "22"
        '
        'lblInp22_1
        '
        Me.lblInp22_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp22_1.ForeColor = System.Drawing.Color.Purple
        Me.lblInp22_1.Location = New System.Drawing.Point(172, 36)
        Me.lblInp22_1.Name = "lblInp22_1"
        Me.lblInp22_1.Size = New System.Drawing.Size(40, 16)
        Me.lblInp22_1.TabIndex = 6
        Me.lblInp22_1.Text = "21"
        '
        'lblInp22_0
        '
        Me.lblInp22_0.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInp22_0.ForeColor = System.Drawing.Color.Purple
    End Sub

End Class
