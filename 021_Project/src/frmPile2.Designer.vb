<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPile2
#Region "Windows フォーム デザイナで生成されたコード "
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.GroupM = New System.Windows.Forms.GroupBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.LabelNd = New System.Windows.Forms.Label
		Me.cboBar1 = New System.Windows.Forms.ComboBox
		Me.LabelBar1 = New System.Windows.Forms.Label
		Me.lblMd = New System.Windows.Forms.Label
		Me.LabelMd = New System.Windows.Forms.Label
		Me.lblResm8 = New System.Windows.Forms.Label
		Me.lblResm7 = New System.Windows.Forms.Label
		Me.lblResm6 = New System.Windows.Forms.Label
		Me.lblResm5 = New System.Windows.Forms.Label
		Me.lblResm4 = New System.Windows.Forms.Label
		Me.lblResm3 = New System.Windows.Forms.Label
		Me.lblResm2 = New System.Windows.Forms.Label
		Me.lblResm1 = New System.Windows.Forms.Label
		Me.lblResm0 = New System.Windows.Forms.Label
		Me.LabelRef = New System.Windows.Forms.Label
		Me.lblNd1 = New System.Windows.Forms.Label
		Me.lblNd0 = New System.Windows.Forms.Label
		Me.lblBar1 = New System.Windows.Forms.Label
		Me.lblAt = New System.Windows.Forms.Label
		Me.lblPt = New System.Windows.Forms.Label
		Me.LinkShow = New System.Windows.Forms.LinkLabel
		Me.GroupQ = New System.Windows.Forms.GroupBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.txtPitch = New System.Windows.Forms.NumericUpDown
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.LabelHOOP = New System.Windows.Forms.Label
		Me.cboBar2 = New System.Windows.Forms.ComboBox
		Me.LabelBar2 = New System.Windows.Forms.Label
		Me.lblQd = New System.Windows.Forms.Label
		Me.LabelQd = New System.Windows.Forms.Label
		Me.lblResq3 = New System.Windows.Forms.Label
		Me.lblResq2 = New System.Windows.Forms.Label
		Me.lblResq1 = New System.Windows.Forms.Label
		Me.lblResq0 = New System.Windows.Forms.Label
		Me.lblHp3 = New System.Windows.Forms.Label
		Me.lblHp2 = New System.Windows.Forms.Label
		Me.lblHp1 = New System.Windows.Forms.Label
		Me.lblHp0 = New System.Windows.Forms.Label
		Me.LabelQa = New System.Windows.Forms.Label
		Me.picGraph = New System.Windows.Forms.PictureBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.btnClose = New System.Windows.Forms.Button
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.radSection1 = New System.Windows.Forms.RadioButton
		Me.radSection0 = New System.Windows.Forms.RadioButton
		Me.LinkCopy = New System.Windows.Forms.LinkLabel
		Me.GroupM.SuspendLayout()
		Me.GroupQ.SuspendLayout()
		CType(Me.txtPitch, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupM
		'
		Me.GroupM.Controls.Add(Me.Label4)
		Me.GroupM.Controls.Add(Me.LabelNd)
		Me.GroupM.Controls.Add(Me.cboBar1)
		Me.GroupM.Controls.Add(Me.LabelBar1)
		Me.GroupM.Controls.Add(Me.lblMd)
		Me.GroupM.Controls.Add(Me.LabelMd)
		Me.GroupM.Controls.Add(Me.lblResm8)
		Me.GroupM.Controls.Add(Me.lblResm7)
		Me.GroupM.Controls.Add(Me.lblResm6)
		Me.GroupM.Controls.Add(Me.lblResm5)
		Me.GroupM.Controls.Add(Me.lblResm4)
		Me.GroupM.Controls.Add(Me.lblResm3)
		Me.GroupM.Controls.Add(Me.lblResm2)
		Me.GroupM.Controls.Add(Me.lblResm1)
		Me.GroupM.Controls.Add(Me.lblResm0)
		Me.GroupM.Controls.Add(Me.LabelRef)
		Me.GroupM.Controls.Add(Me.lblNd1)
		Me.GroupM.Controls.Add(Me.lblNd0)
		Me.GroupM.Controls.Add(Me.lblBar1)
		Me.GroupM.Controls.Add(Me.lblAt)
		Me.GroupM.Controls.Add(Me.lblPt)
		Me.GroupM.Location = New System.Drawing.Point(292, 40)
		Me.GroupM.Name = "GroupM"
		Me.GroupM.Size = New System.Drawing.Size(280, 160)
		Me.GroupM.TabIndex = 3
		Me.GroupM.TabStop = False
		Me.GroupM.Text = "主筋の必要本数の表示"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.ForeColor = System.Drawing.Color.Purple
		Me.Label4.Location = New System.Drawing.Point(72, 104)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(33, 15)
		Me.Label4.TabIndex = 1
		Me.Label4.Text = "kN・m"
		'
		'LabelNd
		'
		Me.LabelNd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelNd.ForeColor = System.Drawing.Color.Green
		Me.LabelNd.Location = New System.Drawing.Point(12, 20)
		Me.LabelNd.Name = "LabelNd"
		Me.LabelNd.Size = New System.Drawing.Size(60, 16)
		Me.LabelNd.TabIndex = 35
		Me.LabelNd.Text = "設計軸力"
		Me.LabelNd.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cboBar1
		'
		Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBar1.Location = New System.Drawing.Point(88, 124)
		Me.cboBar1.Name = "cboBar1"
		Me.cboBar1.Size = New System.Drawing.Size(56, 20)
		Me.cboBar1.TabIndex = 1
		'
		'LabelBar1
		'
		Me.LabelBar1.AutoSize = True
		Me.LabelBar1.Location = New System.Drawing.Point(16, 128)
		Me.LabelBar1.Name = "LabelBar1"
		Me.LabelBar1.Size = New System.Drawing.Size(66, 15)
		Me.LabelBar1.TabIndex = 0
		Me.LabelBar1.Text = "表示主筋径"
		'
		'lblMd
		'
		Me.lblMd.Location = New System.Drawing.Point(112, 104)
		Me.lblMd.Name = "lblMd"
		Me.lblMd.Size = New System.Drawing.Size(52, 16)
		Me.lblMd.TabIndex = 2
		'
		'LabelMd
		'
		Me.LabelMd.AutoSize = True
		Me.LabelMd.Location = New System.Drawing.Point(16, 104)
		Me.LabelMd.Name = "LabelMd"
		Me.LabelMd.Size = New System.Drawing.Size(54, 15)
		Me.LabelMd.TabIndex = 0
		Me.LabelMd.Text = "設計応力"
		'
		'lblResm8
		'
		Me.lblResm8.BackColor = System.Drawing.Color.White
		Me.lblResm8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm8.Location = New System.Drawing.Point(180, 80)
		Me.lblResm8.Name = "lblResm8"
		Me.lblResm8.Size = New System.Drawing.Size(48, 16)
		Me.lblResm8.TabIndex = 18
		Me.lblResm8.Text = "8"
		Me.lblResm8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResm7
		'
		Me.lblResm7.BackColor = System.Drawing.Color.White
		Me.lblResm7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm7.Location = New System.Drawing.Point(180, 60)
		Me.lblResm7.Name = "lblResm7"
		Me.lblResm7.Size = New System.Drawing.Size(48, 16)
		Me.lblResm7.TabIndex = 17
		Me.lblResm7.Text = "7"
		Me.lblResm7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResm6
		'
		Me.lblResm6.BackColor = System.Drawing.Color.White
		Me.lblResm6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm6.Location = New System.Drawing.Point(180, 40)
		Me.lblResm6.Name = "lblResm6"
		Me.lblResm6.Size = New System.Drawing.Size(48, 16)
		Me.lblResm6.TabIndex = 16
		Me.lblResm6.Text = "6"
		Me.lblResm6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResm5
		'
		Me.lblResm5.BackColor = System.Drawing.Color.White
		Me.lblResm5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm5.Location = New System.Drawing.Point(128, 80)
		Me.lblResm5.Name = "lblResm5"
		Me.lblResm5.Size = New System.Drawing.Size(48, 16)
		Me.lblResm5.TabIndex = 15
		Me.lblResm5.Text = "5"
		Me.lblResm5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResm4
		'
		Me.lblResm4.BackColor = System.Drawing.Color.White
		Me.lblResm4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm4.Location = New System.Drawing.Point(128, 60)
		Me.lblResm4.Name = "lblResm4"
		Me.lblResm4.Size = New System.Drawing.Size(48, 16)
		Me.lblResm4.TabIndex = 14
		Me.lblResm4.Text = "4"
		Me.lblResm4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResm3
		'
		Me.lblResm3.BackColor = System.Drawing.Color.White
		Me.lblResm3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm3.Location = New System.Drawing.Point(128, 40)
		Me.lblResm3.Name = "lblResm3"
		Me.lblResm3.Size = New System.Drawing.Size(48, 16)
		Me.lblResm3.TabIndex = 13
		Me.lblResm3.Text = "3"
		Me.lblResm3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResm2
		'
		Me.lblResm2.BackColor = System.Drawing.Color.White
		Me.lblResm2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm2.Location = New System.Drawing.Point(76, 80)
		Me.lblResm2.Name = "lblResm2"
		Me.lblResm2.Size = New System.Drawing.Size(48, 16)
		Me.lblResm2.TabIndex = 12
		Me.lblResm2.Text = "2"
		Me.lblResm2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResm1
		'
		Me.lblResm1.BackColor = System.Drawing.Color.White
		Me.lblResm1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm1.Location = New System.Drawing.Point(76, 60)
		Me.lblResm1.Name = "lblResm1"
		Me.lblResm1.Size = New System.Drawing.Size(48, 16)
		Me.lblResm1.TabIndex = 11
		Me.lblResm1.Text = "1"
		Me.lblResm1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResm0
		'
		Me.lblResm0.BackColor = System.Drawing.Color.White
		Me.lblResm0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResm0.Location = New System.Drawing.Point(76, 40)
		Me.lblResm0.Name = "lblResm0"
		Me.lblResm0.Size = New System.Drawing.Size(48, 16)
		Me.lblResm0.TabIndex = 10
		Me.lblResm0.Text = "0"
		Me.lblResm0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'LabelRef
		'
		Me.LabelRef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelRef.ForeColor = System.Drawing.Color.Green
		Me.LabelRef.Location = New System.Drawing.Point(180, 20)
		Me.LabelRef.Name = "LabelRef"
		Me.LabelRef.Size = New System.Drawing.Size(48, 16)
		Me.LabelRef.TabIndex = 7
		Me.LabelRef.Text = "参考値"
		Me.LabelRef.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblNd1
		'
		Me.lblNd1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblNd1.ForeColor = System.Drawing.Color.Black
		Me.lblNd1.Location = New System.Drawing.Point(128, 20)
		Me.lblNd1.Name = "lblNd1"
		Me.lblNd1.Size = New System.Drawing.Size(48, 16)
		Me.lblNd1.TabIndex = 6
		Me.lblNd1.Text = "1"
		Me.lblNd1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNd0
		'
		Me.lblNd0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblNd0.ForeColor = System.Drawing.Color.Black
		Me.lblNd0.Location = New System.Drawing.Point(76, 20)
		Me.lblNd0.Name = "lblNd0"
		Me.lblNd0.Size = New System.Drawing.Size(48, 16)
		Me.lblNd0.TabIndex = 5
		Me.lblNd0.Text = "0"
		Me.lblNd0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblBar1
		'
		Me.lblBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblBar1.ForeColor = System.Drawing.Color.Green
		Me.lblBar1.Location = New System.Drawing.Point(12, 80)
		Me.lblBar1.Name = "lblBar1"
		Me.lblBar1.Size = New System.Drawing.Size(60, 16)
		Me.lblBar1.TabIndex = 3
		Me.lblBar1.Text = "必要配筋"
		Me.lblBar1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblAt
		'
		Me.lblAt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblAt.ForeColor = System.Drawing.Color.Green
		Me.lblAt.Location = New System.Drawing.Point(12, 60)
		Me.lblAt.Name = "lblAt"
		Me.lblAt.Size = New System.Drawing.Size(60, 16)
		Me.lblAt.TabIndex = 2
		Me.lblAt.Text = "at"
		Me.lblAt.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblPt
		'
		Me.lblPt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPt.ForeColor = System.Drawing.Color.Green
		Me.lblPt.Location = New System.Drawing.Point(12, 40)
		Me.lblPt.Name = "lblPt"
		Me.lblPt.Size = New System.Drawing.Size(60, 16)
		Me.lblPt.TabIndex = 1
		Me.lblPt.Text = "pg"
		Me.lblPt.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LinkShow
		'
		Me.LinkShow.Location = New System.Drawing.Point(188, 14)
		Me.LinkShow.Name = "LinkShow"
		Me.LinkShow.Size = New System.Drawing.Size(44, 12)
		Me.LinkShow.TabIndex = 2
		Me.LinkShow.TabStop = True
		Me.LinkShow.Text = "再表示"
		'
		'GroupQ
		'
		Me.GroupQ.Controls.Add(Me.Label6)
		Me.GroupQ.Controls.Add(Me.txtPitch)
		Me.GroupQ.Controls.Add(Me.Label3)
		Me.GroupQ.Controls.Add(Me.Label5)
		Me.GroupQ.Controls.Add(Me.LabelHOOP)
		Me.GroupQ.Controls.Add(Me.cboBar2)
		Me.GroupQ.Controls.Add(Me.LabelBar2)
		Me.GroupQ.Controls.Add(Me.lblQd)
		Me.GroupQ.Controls.Add(Me.LabelQd)
		Me.GroupQ.Controls.Add(Me.lblResq3)
		Me.GroupQ.Controls.Add(Me.lblResq2)
		Me.GroupQ.Controls.Add(Me.lblResq1)
		Me.GroupQ.Controls.Add(Me.lblResq0)
		Me.GroupQ.Controls.Add(Me.lblHp3)
		Me.GroupQ.Controls.Add(Me.lblHp2)
		Me.GroupQ.Controls.Add(Me.lblHp1)
		Me.GroupQ.Controls.Add(Me.lblHp0)
		Me.GroupQ.Controls.Add(Me.LabelQa)
		Me.GroupQ.Location = New System.Drawing.Point(292, 212)
		Me.GroupQ.Name = "GroupQ"
		Me.GroupQ.Size = New System.Drawing.Size(280, 144)
		Me.GroupQ.TabIndex = 4
		Me.GroupQ.TabStop = False
		Me.GroupQ.Text = "短期許容せん断力の表示"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.ForeColor = System.Drawing.Color.Purple
		Me.Label6.Location = New System.Drawing.Point(168, 112)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(23, 15)
		Me.Label6.TabIndex = 7
		Me.Label6.Text = "mm"
		'
		'txtPitch
		'
		Me.txtPitch.Location = New System.Drawing.Point(108, 108)
		Me.txtPitch.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
		Me.txtPitch.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.txtPitch.Name = "txtPitch"
		Me.txtPitch.Size = New System.Drawing.Size(56, 19)
		Me.txtPitch.TabIndex = 3
		Me.txtPitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtPitch.Value = New Decimal(New Integer() {100, 0, 0, 0})
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(16, 112)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(87, 15)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "表示HOOP間隔"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.ForeColor = System.Drawing.Color.Purple
		Me.Label5.Location = New System.Drawing.Point(72, 64)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(18, 15)
		Me.Label5.TabIndex = 1
		Me.Label5.Text = "kN"
		'
		'LabelHOOP
		'
		Me.LabelHOOP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelHOOP.ForeColor = System.Drawing.Color.Green
		Me.LabelHOOP.Location = New System.Drawing.Point(12, 20)
		Me.LabelHOOP.Name = "LabelHOOP"
		Me.LabelHOOP.Size = New System.Drawing.Size(52, 16)
		Me.LabelHOOP.TabIndex = 35
		Me.LabelHOOP.Text = "本数"
		Me.LabelHOOP.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cboBar2
		'
		Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBar2.Location = New System.Drawing.Point(108, 84)
		Me.cboBar2.Name = "cboBar2"
		Me.cboBar2.Size = New System.Drawing.Size(56, 20)
		Me.cboBar2.TabIndex = 1
		'
		'LabelBar2
		'
		Me.LabelBar2.AutoSize = True
		Me.LabelBar2.Location = New System.Drawing.Point(16, 88)
		Me.LabelBar2.Name = "LabelBar2"
		Me.LabelBar2.Size = New System.Drawing.Size(75, 15)
		Me.LabelBar2.TabIndex = 0
		Me.LabelBar2.Text = "表示HOOP径"
		'
		'lblQd
		'
		Me.lblQd.Location = New System.Drawing.Point(96, 64)
		Me.lblQd.Name = "lblQd"
		Me.lblQd.Size = New System.Drawing.Size(52, 16)
		Me.lblQd.TabIndex = 2
		'
		'LabelQd
		'
		Me.LabelQd.AutoSize = True
		Me.LabelQd.Location = New System.Drawing.Point(16, 64)
		Me.LabelQd.Name = "LabelQd"
		Me.LabelQd.Size = New System.Drawing.Size(54, 15)
		Me.LabelQd.TabIndex = 0
		Me.LabelQd.Text = "設計応力"
		'
		'lblResq3
		'
		Me.lblResq3.BackColor = System.Drawing.Color.White
		Me.lblResq3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResq3.Location = New System.Drawing.Point(224, 40)
		Me.lblResq3.Name = "lblResq3"
		Me.lblResq3.Size = New System.Drawing.Size(48, 16)
		Me.lblResq3.TabIndex = 13
		Me.lblResq3.Text = "3"
		Me.lblResq3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResq2
		'
		Me.lblResq2.BackColor = System.Drawing.Color.White
		Me.lblResq2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResq2.Location = New System.Drawing.Point(172, 40)
		Me.lblResq2.Name = "lblResq2"
		Me.lblResq2.Size = New System.Drawing.Size(48, 16)
		Me.lblResq2.TabIndex = 12
		Me.lblResq2.Text = "2"
		Me.lblResq2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResq1
		'
		Me.lblResq1.BackColor = System.Drawing.Color.White
		Me.lblResq1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResq1.Location = New System.Drawing.Point(120, 40)
		Me.lblResq1.Name = "lblResq1"
		Me.lblResq1.Size = New System.Drawing.Size(48, 16)
		Me.lblResq1.TabIndex = 11
		Me.lblResq1.Text = "1"
		Me.lblResq1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblResq0
		'
		Me.lblResq0.BackColor = System.Drawing.Color.White
		Me.lblResq0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblResq0.Location = New System.Drawing.Point(68, 40)
		Me.lblResq0.Name = "lblResq0"
		Me.lblResq0.Size = New System.Drawing.Size(48, 16)
		Me.lblResq0.TabIndex = 10
		Me.lblResq0.Text = "0"
		Me.lblResq0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblHp3
		'
		Me.lblHp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblHp3.ForeColor = System.Drawing.Color.Green
		Me.lblHp3.Location = New System.Drawing.Point(224, 20)
		Me.lblHp3.Name = "lblHp3"
		Me.lblHp3.Size = New System.Drawing.Size(48, 16)
		Me.lblHp3.TabIndex = 8
		Me.lblHp3.Text = "3"
		Me.lblHp3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblHp2
		'
		Me.lblHp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblHp2.ForeColor = System.Drawing.Color.Green
		Me.lblHp2.Location = New System.Drawing.Point(172, 20)
		Me.lblHp2.Name = "lblHp2"
		Me.lblHp2.Size = New System.Drawing.Size(48, 16)
		Me.lblHp2.TabIndex = 7
		Me.lblHp2.Text = "2"
		Me.lblHp2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblHp1
		'
		Me.lblHp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblHp1.ForeColor = System.Drawing.Color.Green
		Me.lblHp1.Location = New System.Drawing.Point(120, 20)
		Me.lblHp1.Name = "lblHp1"
		Me.lblHp1.Size = New System.Drawing.Size(48, 16)
		Me.lblHp1.TabIndex = 6
		Me.lblHp1.Text = "1"
		Me.lblHp1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblHp0
		'
		Me.lblHp0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblHp0.ForeColor = System.Drawing.Color.Green
		Me.lblHp0.Location = New System.Drawing.Point(68, 20)
		Me.lblHp0.Name = "lblHp0"
		Me.lblHp0.Size = New System.Drawing.Size(48, 16)
		Me.lblHp0.TabIndex = 5
		Me.lblHp0.Text = "0"
		Me.lblHp0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LabelQa
		'
		Me.LabelQa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelQa.ForeColor = System.Drawing.Color.Green
		Me.LabelQa.Location = New System.Drawing.Point(12, 40)
		Me.LabelQa.Name = "LabelQa"
		Me.LabelQa.Size = New System.Drawing.Size(52, 16)
		Me.LabelQa.TabIndex = 1
		Me.LabelQa.Text = "耐力"
		Me.LabelQa.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'picGraph
		'
		Me.picGraph.BackColor = System.Drawing.Color.White
		Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picGraph.Location = New System.Drawing.Point(8, 20)
		Me.picGraph.Name = "picGraph"
		Me.picGraph.Size = New System.Drawing.Size(260, 264)
		Me.picGraph.TabIndex = 3
		Me.picGraph.TabStop = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.LinkCopy)
		Me.GroupBox1.Controls.Add(Me.picGraph)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 40)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(276, 316)
		Me.GroupBox1.TabIndex = 6
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "許容曲げモーメントの表示"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 6)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(54, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "表示部位"
		'
		'btnClose
		'
		Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnClose.Location = New System.Drawing.Point(500, 10)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(68, 22)
		Me.btnClose.TabIndex = 0
		Me.btnClose.Text = "閉じる"
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.radSection1)
		Me.Panel1.Controls.Add(Me.radSection0)
		Me.Panel1.Controls.Add(Me.Label1)
		Me.Panel1.Location = New System.Drawing.Point(8, 8)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(176, 24)
		Me.Panel1.TabIndex = 1
		'
		'radSection1
		'
		Me.radSection1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radSection1.Location = New System.Drawing.Point(120, 4)
		Me.radSection1.Name = "radSection1"
		Me.radSection1.Size = New System.Drawing.Size(48, 16)
		Me.radSection1.TabIndex = 2
		Me.radSection1.Text = "杭脚"
		'
		'radSection0
		'
		Me.radSection0.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.radSection0.Location = New System.Drawing.Point(68, 4)
		Me.radSection0.Name = "radSection0"
		Me.radSection0.Size = New System.Drawing.Size(48, 16)
		Me.radSection0.TabIndex = 1
		Me.radSection0.Text = "杭頭"
		'
		'LinkCopy
		'
		Me.LinkCopy.Location = New System.Drawing.Point(12, 292)
		Me.LinkCopy.Name = "LinkCopy"
		Me.LinkCopy.Size = New System.Drawing.Size(144, 16)
		Me.LinkCopy.TabIndex = 5
		Me.LinkCopy.TabStop = True
		Me.LinkCopy.Text = "クリップボードにコピーする"
		'
		'frmPile2
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(582, 364)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.GroupQ)
		Me.Controls.Add(Me.GroupM)
		Me.Controls.Add(Me.LinkShow)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPile2"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "必要配筋の表示"
		Me.GroupM.ResumeLayout(False)
		Me.GroupQ.ResumeLayout(False)
		CType(Me.txtPitch, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents lblResm0 As System.Windows.Forms.Label
	Friend WithEvents lblResm1 As System.Windows.Forms.Label
	Friend WithEvents lblResm2 As System.Windows.Forms.Label
	Friend WithEvents lblResm3 As System.Windows.Forms.Label
	Friend WithEvents lblResm4 As System.Windows.Forms.Label
	Friend WithEvents lblResm5 As System.Windows.Forms.Label
	Friend WithEvents lblResm6 As System.Windows.Forms.Label
	Friend WithEvents lblResm7 As System.Windows.Forms.Label
	Friend WithEvents lblResm8 As System.Windows.Forms.Label
	Friend WithEvents GroupM As System.Windows.Forms.GroupBox
	Friend WithEvents lblGamma As System.Windows.Forms.Label
	Friend WithEvents lblPt As System.Windows.Forms.Label
	Friend WithEvents lblAt As System.Windows.Forms.Label
	Friend WithEvents lblBar1 As System.Windows.Forms.Label
	Friend WithEvents LabelMd As System.Windows.Forms.Label
	Friend WithEvents lblMd As System.Windows.Forms.Label
	Friend WithEvents LabelBar1 As System.Windows.Forms.Label
	Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
	Friend WithEvents GroupQ As System.Windows.Forms.GroupBox
	Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
	Friend WithEvents LabelBar2 As System.Windows.Forms.Label
	Friend WithEvents lblQd As System.Windows.Forms.Label
	Friend WithEvents LabelQd As System.Windows.Forms.Label
	Friend WithEvents lblResq3 As System.Windows.Forms.Label
	Friend WithEvents lblResq2 As System.Windows.Forms.Label
	Friend WithEvents lblResq1 As System.Windows.Forms.Label
	Friend WithEvents lblResq0 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents picGraph As System.Windows.Forms.PictureBox
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents radSection0 As System.Windows.Forms.RadioButton
	Friend WithEvents radSection1 As System.Windows.Forms.RadioButton
	Friend WithEvents LinkShow As System.Windows.Forms.LinkLabel
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents LabelNd As System.Windows.Forms.Label
	Friend WithEvents LabelRef As System.Windows.Forms.Label
	Friend WithEvents lblNd1 As System.Windows.Forms.Label
	Friend WithEvents lblNd0 As System.Windows.Forms.Label
	Friend WithEvents LabelHOOP As System.Windows.Forms.Label
	Friend WithEvents lblHp3 As System.Windows.Forms.Label
	Friend WithEvents lblHp2 As System.Windows.Forms.Label
	Friend WithEvents lblHp1 As System.Windows.Forms.Label
	Friend WithEvents lblHp0 As System.Windows.Forms.Label
	Friend WithEvents LabelQa As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtPitch As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents LinkCopy As System.Windows.Forms.LinkLabel
#End Region
End Class
