<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeam2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupM = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelGamma = New System.Windows.Forms.Label()
        Me.cboBar1 = New System.Windows.Forms.ComboBox()
        Me.LabelBar1 = New System.Windows.Forms.Label()
        Me.lblMd = New System.Windows.Forms.Label()
        Me.LabelMd = New System.Windows.Forms.Label()
        Me.lblResm19 = New System.Windows.Forms.Label()
        Me.lblResm18 = New System.Windows.Forms.Label()
        Me.lblResm17 = New System.Windows.Forms.Label()
        Me.lblResm16 = New System.Windows.Forms.Label()
        Me.lblResm15 = New System.Windows.Forms.Label()
        Me.lblResm14 = New System.Windows.Forms.Label()
        Me.lblResm13 = New System.Windows.Forms.Label()
        Me.lblResm12 = New System.Windows.Forms.Label()
        Me.lblResm11 = New System.Windows.Forms.Label()
        Me.lblResm10 = New System.Windows.Forms.Label()
        Me.lblResm9 = New System.Windows.Forms.Label()
        Me.lblResm8 = New System.Windows.Forms.Label()
        Me.lblResm7 = New System.Windows.Forms.Label()
        Me.lblResm6 = New System.Windows.Forms.Label()
        Me.lblResm5 = New System.Windows.Forms.Label()
        Me.lblResm4 = New System.Windows.Forms.Label()
        Me.lblResm3 = New System.Windows.Forms.Label()
        Me.lblResm2 = New System.Windows.Forms.Label()
        Me.lblResm1 = New System.Windows.Forms.Label()
        Me.lblResm0 = New System.Windows.Forms.Label()
        Me.lblGamma4 = New System.Windows.Forms.Label()
        Me.lblGamma3 = New System.Windows.Forms.Label()
        Me.lblGamma2 = New System.Windows.Forms.Label()
        Me.lblGamma1 = New System.Windows.Forms.Label()
        Me.lblGamma0 = New System.Windows.Forms.Label()
        Me.lblBar2 = New System.Windows.Forms.Label()
        Me.lblBar1 = New System.Windows.Forms.Label()
        Me.lblAt = New System.Windows.Forms.Label()
        Me.lblPt = New System.Windows.Forms.Label()
        Me.LinkShow = New System.Windows.Forms.LinkLabel()
        Me.GroupQ = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboBar2 = New System.Windows.Forms.ComboBox()
        Me.LabelBar2 = New System.Windows.Forms.Label()
        Me.lblQd = New System.Windows.Forms.Label()
        Me.LabelQd = New System.Windows.Forms.Label()
        Me.lblResq19 = New System.Windows.Forms.Label()
        Me.lblResq18 = New System.Windows.Forms.Label()
        Me.lblResq17 = New System.Windows.Forms.Label()
        Me.lblResq16 = New System.Windows.Forms.Label()
        Me.lblResq15 = New System.Windows.Forms.Label()
        Me.lblResq14 = New System.Windows.Forms.Label()
        Me.lblResq13 = New System.Windows.Forms.Label()
        Me.lblResq12 = New System.Windows.Forms.Label()
        Me.lblResq11 = New System.Windows.Forms.Label()
        Me.lblResq10 = New System.Windows.Forms.Label()
        Me.lblResq9 = New System.Windows.Forms.Label()
        Me.lblResq8 = New System.Windows.Forms.Label()
        Me.lblResq7 = New System.Windows.Forms.Label()
        Me.lblResq6 = New System.Windows.Forms.Label()
        Me.lblResq5 = New System.Windows.Forms.Label()
        Me.lblResq4 = New System.Windows.Forms.Label()
        Me.lblResq3 = New System.Windows.Forms.Label()
        Me.lblResq2 = New System.Windows.Forms.Label()
        Me.lblResq1 = New System.Windows.Forms.Label()
        Me.lblResq0 = New System.Windows.Forms.Label()
        Me.lblPitch4 = New System.Windows.Forms.Label()
        Me.lblPitch3 = New System.Windows.Forms.Label()
        Me.lblPitch2 = New System.Windows.Forms.Label()
        Me.lblPitch1 = New System.Windows.Forms.Label()
        Me.lblPitch0 = New System.Windows.Forms.Label()
        Me.lblSt3 = New System.Windows.Forms.Label()
        Me.lblSt2 = New System.Windows.Forms.Label()
        Me.lblSt1 = New System.Windows.Forms.Label()
        Me.lblSt0 = New System.Windows.Forms.Label()
        Me.picGraph = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkCopy = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radSection2 = New System.Windows.Forms.RadioButton()
        Me.radSection1 = New System.Windows.Forms.RadioButton()
        Me.radSection0 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.radLoad1 = New System.Windows.Forms.RadioButton()
        Me.radLoad0 = New System.Windows.Forms.RadioButton()
        Me.GroupM.SuspendLayout()
        Me.GroupQ.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupM
        '
        Me.GroupM.Controls.Add(Me.Label4)
        Me.GroupM.Controls.Add(Me.LabelGamma)
        Me.GroupM.Controls.Add(Me.cboBar1)
        Me.GroupM.Controls.Add(Me.LabelBar1)
        Me.GroupM.Controls.Add(Me.lblMd)
        Me.GroupM.Controls.Add(Me.LabelMd)
        Me.GroupM.Controls.Add(Me.lblResm19)
        Me.GroupM.Controls.Add(Me.lblResm18)
        Me.GroupM.Controls.Add(Me.lblResm17)
        Me.GroupM.Controls.Add(Me.lblResm16)
        Me.GroupM.Controls.Add(Me.lblResm15)
        Me.GroupM.Controls.Add(Me.lblResm14)
        Me.GroupM.Controls.Add(Me.lblResm13)
        Me.GroupM.Controls.Add(Me.lblResm12)
        Me.GroupM.Controls.Add(Me.lblResm11)
        Me.GroupM.Controls.Add(Me.lblResm10)
        Me.GroupM.Controls.Add(Me.lblResm9)
        Me.GroupM.Controls.Add(Me.lblResm8)
        Me.GroupM.Controls.Add(Me.lblResm7)
        Me.GroupM.Controls.Add(Me.lblResm6)
        Me.GroupM.Controls.Add(Me.lblResm5)
        Me.GroupM.Controls.Add(Me.lblResm4)
        Me.GroupM.Controls.Add(Me.lblResm3)
        Me.GroupM.Controls.Add(Me.lblResm2)
        Me.GroupM.Controls.Add(Me.lblResm1)
        Me.GroupM.Controls.Add(Me.lblResm0)
        Me.GroupM.Controls.Add(Me.lblGamma4)
        Me.GroupM.Controls.Add(Me.lblGamma3)
        Me.GroupM.Controls.Add(Me.lblGamma2)
        Me.GroupM.Controls.Add(Me.lblGamma1)
        Me.GroupM.Controls.Add(Me.lblGamma0)
        Me.GroupM.Controls.Add(Me.lblBar2)
        Me.GroupM.Controls.Add(Me.lblBar1)
        Me.GroupM.Controls.Add(Me.lblAt)
        Me.GroupM.Controls.Add(Me.lblPt)
        Me.GroupM.Location = New System.Drawing.Point(292, 40)
        Me.GroupM.Name = "GroupM"
        Me.GroupM.Size = New System.Drawing.Size(332, 152)
        Me.GroupM.TabIndex = 4
        Me.GroupM.TabStop = False
        Me.GroupM.Text = "主筋の必要本数の表示"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(72, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 15)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "kN・m"
        '
        'LabelGamma
        '
        Me.LabelGamma.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelGamma.ForeColor = System.Drawing.Color.Green
        Me.LabelGamma.Location = New System.Drawing.Point(12, 20)
        Me.LabelGamma.Name = "LabelGamma"
        Me.LabelGamma.Size = New System.Drawing.Size(52, 16)
        Me.LabelGamma.TabIndex = 35
        Me.LabelGamma.Text = "複筋比"
        Me.LabelGamma.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Location = New System.Drawing.Point(240, 124)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(56, 20)
        Me.cboBar1.TabIndex = 0
        '
        'LabelBar1
        '
        Me.LabelBar1.AutoSize = True
        Me.LabelBar1.Location = New System.Drawing.Point(168, 128)
        Me.LabelBar1.Name = "LabelBar1"
        Me.LabelBar1.Size = New System.Drawing.Size(66, 15)
        Me.LabelBar1.TabIndex = 32
        Me.LabelBar1.Text = "表示主筋径"
        '
        'lblMd
        '
        Me.lblMd.Location = New System.Drawing.Point(112, 128)
        Me.lblMd.Name = "lblMd"
        Me.lblMd.Size = New System.Drawing.Size(52, 16)
        Me.lblMd.TabIndex = 31
        '
        'LabelMd
        '
        Me.LabelMd.AutoSize = True
        Me.LabelMd.Location = New System.Drawing.Point(16, 128)
        Me.LabelMd.Name = "LabelMd"
        Me.LabelMd.Size = New System.Drawing.Size(54, 15)
        Me.LabelMd.TabIndex = 30
        Me.LabelMd.Text = "設計応力"
        '
        'lblResm19
        '
        Me.lblResm19.BackColor = System.Drawing.Color.White
        Me.lblResm19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm19.Location = New System.Drawing.Point(276, 100)
        Me.lblResm19.Name = "lblResm19"
        Me.lblResm19.Size = New System.Drawing.Size(48, 16)
        Me.lblResm19.TabIndex = 29
        Me.lblResm19.Text = "19"
        Me.lblResm19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm18
        '
        Me.lblResm18.BackColor = System.Drawing.Color.White
        Me.lblResm18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm18.Location = New System.Drawing.Point(276, 80)
        Me.lblResm18.Name = "lblResm18"
        Me.lblResm18.Size = New System.Drawing.Size(48, 16)
        Me.lblResm18.TabIndex = 28
        Me.lblResm18.Text = "18"
        Me.lblResm18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm17
        '
        Me.lblResm17.BackColor = System.Drawing.Color.White
        Me.lblResm17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm17.Location = New System.Drawing.Point(276, 60)
        Me.lblResm17.Name = "lblResm17"
        Me.lblResm17.Size = New System.Drawing.Size(48, 16)
        Me.lblResm17.TabIndex = 27
        Me.lblResm17.Text = "17"
        Me.lblResm17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm16
        '
        Me.lblResm16.BackColor = System.Drawing.Color.White
        Me.lblResm16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm16.Location = New System.Drawing.Point(276, 40)
        Me.lblResm16.Name = "lblResm16"
        Me.lblResm16.Size = New System.Drawing.Size(48, 16)
        Me.lblResm16.TabIndex = 26
        Me.lblResm16.Text = "16"
        Me.lblResm16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm15
        '
        Me.lblResm15.BackColor = System.Drawing.Color.White
        Me.lblResm15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm15.Location = New System.Drawing.Point(224, 100)
        Me.lblResm15.Name = "lblResm15"
        Me.lblResm15.Size = New System.Drawing.Size(48, 16)
        Me.lblResm15.TabIndex = 25
        Me.lblResm15.Text = "15"
        Me.lblResm15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm14
        '
        Me.lblResm14.BackColor = System.Drawing.Color.White
        Me.lblResm14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm14.Location = New System.Drawing.Point(224, 80)
        Me.lblResm14.Name = "lblResm14"
        Me.lblResm14.Size = New System.Drawing.Size(48, 16)
        Me.lblResm14.TabIndex = 24
        Me.lblResm14.Text = "14"
        Me.lblResm14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm13
        '
        Me.lblResm13.BackColor = System.Drawing.Color.White
        Me.lblResm13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm13.Location = New System.Drawing.Point(224, 60)
        Me.lblResm13.Name = "lblResm13"
        Me.lblResm13.Size = New System.Drawing.Size(48, 16)
        Me.lblResm13.TabIndex = 23
        Me.lblResm13.Text = "13"
        Me.lblResm13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm12
        '
        Me.lblResm12.BackColor = System.Drawing.Color.White
        Me.lblResm12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm12.Location = New System.Drawing.Point(224, 40)
        Me.lblResm12.Name = "lblResm12"
        Me.lblResm12.Size = New System.Drawing.Size(48, 16)
        Me.lblResm12.TabIndex = 22
        Me.lblResm12.Text = "12"
        Me.lblResm12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm11
        '
        Me.lblResm11.BackColor = System.Drawing.Color.White
        Me.lblResm11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm11.Location = New System.Drawing.Point(172, 100)
        Me.lblResm11.Name = "lblResm11"
        Me.lblResm11.Size = New System.Drawing.Size(48, 16)
        Me.lblResm11.TabIndex = 21
        Me.lblResm11.Text = "11"
        Me.lblResm11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm10
        '
        Me.lblResm10.BackColor = System.Drawing.Color.White
        Me.lblResm10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm10.Location = New System.Drawing.Point(172, 80)
        Me.lblResm10.Name = "lblResm10"
        Me.lblResm10.Size = New System.Drawing.Size(48, 16)
        Me.lblResm10.TabIndex = 20
        Me.lblResm10.Text = "10"
        Me.lblResm10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm9
        '
        Me.lblResm9.BackColor = System.Drawing.Color.White
        Me.lblResm9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm9.Location = New System.Drawing.Point(172, 60)
        Me.lblResm9.Name = "lblResm9"
        Me.lblResm9.Size = New System.Drawing.Size(48, 16)
        Me.lblResm9.TabIndex = 19
        Me.lblResm9.Text = "9"
        Me.lblResm9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResm8
        '
        Me.lblResm8.BackColor = System.Drawing.Color.White
        Me.lblResm8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResm8.Location = New System.Drawing.Point(172, 40)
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
        Me.lblResm7.Location = New System.Drawing.Point(120, 100)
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
        Me.lblResm6.Location = New System.Drawing.Point(120, 80)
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
        Me.lblResm5.Location = New System.Drawing.Point(120, 60)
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
        Me.lblResm4.Location = New System.Drawing.Point(120, 40)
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
        Me.lblResm3.Location = New System.Drawing.Point(68, 100)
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
        Me.lblResm2.Location = New System.Drawing.Point(68, 80)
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
        Me.lblResm1.Location = New System.Drawing.Point(68, 60)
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
        Me.lblResm0.Location = New System.Drawing.Point(68, 40)
        Me.lblResm0.Name = "lblResm0"
        Me.lblResm0.Size = New System.Drawing.Size(48, 16)
        Me.lblResm0.TabIndex = 10
        Me.lblResm0.Text = "0"
        Me.lblResm0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblGamma4
        '
        Me.lblGamma4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGamma4.ForeColor = System.Drawing.Color.Green
        Me.lblGamma4.Location = New System.Drawing.Point(276, 20)
        Me.lblGamma4.Name = "lblGamma4"
        Me.lblGamma4.Size = New System.Drawing.Size(48, 16)
        Me.lblGamma4.TabIndex = 9
        Me.lblGamma4.Text = "1.0"
        Me.lblGamma4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGamma3
        '
        Me.lblGamma3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGamma3.ForeColor = System.Drawing.Color.Green
        Me.lblGamma3.Location = New System.Drawing.Point(224, 20)
        Me.lblGamma3.Name = "lblGamma3"
        Me.lblGamma3.Size = New System.Drawing.Size(48, 16)
        Me.lblGamma3.TabIndex = 8
        Me.lblGamma3.Text = "0.8"
        Me.lblGamma3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGamma2
        '
        Me.lblGamma2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGamma2.ForeColor = System.Drawing.Color.Green
        Me.lblGamma2.Location = New System.Drawing.Point(172, 20)
        Me.lblGamma2.Name = "lblGamma2"
        Me.lblGamma2.Size = New System.Drawing.Size(48, 16)
        Me.lblGamma2.TabIndex = 7
        Me.lblGamma2.Text = "0.6"
        Me.lblGamma2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGamma1
        '
        Me.lblGamma1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGamma1.ForeColor = System.Drawing.Color.Green
        Me.lblGamma1.Location = New System.Drawing.Point(120, 20)
        Me.lblGamma1.Name = "lblGamma1"
        Me.lblGamma1.Size = New System.Drawing.Size(48, 16)
        Me.lblGamma1.TabIndex = 6
        Me.lblGamma1.Text = "0.4"
        Me.lblGamma1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGamma0
        '
        Me.lblGamma0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGamma0.ForeColor = System.Drawing.Color.Green
        Me.lblGamma0.Location = New System.Drawing.Point(68, 20)
        Me.lblGamma0.Name = "lblGamma0"
        Me.lblGamma0.Size = New System.Drawing.Size(48, 16)
        Me.lblGamma0.TabIndex = 5
        Me.lblGamma0.Text = "0.2"
        Me.lblGamma0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBar2
        '
        Me.lblBar2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBar2.ForeColor = System.Drawing.Color.Green
        Me.lblBar2.Location = New System.Drawing.Point(12, 100)
        Me.lblBar2.Name = "lblBar2"
        Me.lblBar2.Size = New System.Drawing.Size(52, 16)
        Me.lblBar2.TabIndex = 4
        Me.lblBar2.Text = "下端筋"
        Me.lblBar2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBar1
        '
        Me.lblBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBar1.ForeColor = System.Drawing.Color.Green
        Me.lblBar1.Location = New System.Drawing.Point(12, 80)
        Me.lblBar1.Name = "lblBar1"
        Me.lblBar1.Size = New System.Drawing.Size(52, 16)
        Me.lblBar1.TabIndex = 3
        Me.lblBar1.Text = "上端筋"
        Me.lblBar1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAt
        '
        Me.lblAt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAt.ForeColor = System.Drawing.Color.Green
        Me.lblAt.Location = New System.Drawing.Point(12, 60)
        Me.lblAt.Name = "lblAt"
        Me.lblAt.Size = New System.Drawing.Size(52, 16)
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
        Me.lblPt.Size = New System.Drawing.Size(52, 16)
        Me.lblPt.TabIndex = 1
        Me.lblPt.Text = "pt"
        Me.lblPt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LinkShow
        '
        Me.LinkShow.Location = New System.Drawing.Point(428, 14)
        Me.LinkShow.Name = "LinkShow"
        Me.LinkShow.Size = New System.Drawing.Size(44, 12)
        Me.LinkShow.TabIndex = 3
        Me.LinkShow.TabStop = True
        Me.LinkShow.Text = "再表示"
        '
        'GroupQ
        '
        Me.GroupQ.Controls.Add(Me.Label5)
        Me.GroupQ.Controls.Add(Me.Label3)
        Me.GroupQ.Controls.Add(Me.cboBar2)
        Me.GroupQ.Controls.Add(Me.LabelBar2)
        Me.GroupQ.Controls.Add(Me.lblQd)
        Me.GroupQ.Controls.Add(Me.LabelQd)
        Me.GroupQ.Controls.Add(Me.lblResq19)
        Me.GroupQ.Controls.Add(Me.lblResq18)
        Me.GroupQ.Controls.Add(Me.lblResq17)
        Me.GroupQ.Controls.Add(Me.lblResq16)
        Me.GroupQ.Controls.Add(Me.lblResq15)
        Me.GroupQ.Controls.Add(Me.lblResq14)
        Me.GroupQ.Controls.Add(Me.lblResq13)
        Me.GroupQ.Controls.Add(Me.lblResq12)
        Me.GroupQ.Controls.Add(Me.lblResq11)
        Me.GroupQ.Controls.Add(Me.lblResq10)
        Me.GroupQ.Controls.Add(Me.lblResq9)
        Me.GroupQ.Controls.Add(Me.lblResq8)
        Me.GroupQ.Controls.Add(Me.lblResq7)
        Me.GroupQ.Controls.Add(Me.lblResq6)
        Me.GroupQ.Controls.Add(Me.lblResq5)
        Me.GroupQ.Controls.Add(Me.lblResq4)
        Me.GroupQ.Controls.Add(Me.lblResq3)
        Me.GroupQ.Controls.Add(Me.lblResq2)
        Me.GroupQ.Controls.Add(Me.lblResq1)
        Me.GroupQ.Controls.Add(Me.lblResq0)
        Me.GroupQ.Controls.Add(Me.lblPitch4)
        Me.GroupQ.Controls.Add(Me.lblPitch3)
        Me.GroupQ.Controls.Add(Me.lblPitch2)
        Me.GroupQ.Controls.Add(Me.lblPitch1)
        Me.GroupQ.Controls.Add(Me.lblPitch0)
        Me.GroupQ.Controls.Add(Me.lblSt3)
        Me.GroupQ.Controls.Add(Me.lblSt2)
        Me.GroupQ.Controls.Add(Me.lblSt1)
        Me.GroupQ.Controls.Add(Me.lblSt0)
        Me.GroupQ.Location = New System.Drawing.Point(292, 204)
        Me.GroupQ.Name = "GroupQ"
        Me.GroupQ.Size = New System.Drawing.Size(332, 152)
        Me.GroupQ.TabIndex = 5
        Me.GroupQ.TabStop = False
        Me.GroupQ.Text = "許容せん断力の表示"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(72, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 15)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "kN"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(12, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "ST間隔"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboBar2
        '
        Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar2.Location = New System.Drawing.Point(216, 124)
        Me.cboBar2.Name = "cboBar2"
        Me.cboBar2.Size = New System.Drawing.Size(56, 20)
        Me.cboBar2.TabIndex = 0
        '
        'LabelBar2
        '
        Me.LabelBar2.AutoSize = True
        Me.LabelBar2.Location = New System.Drawing.Point(152, 128)
        Me.LabelBar2.Name = "LabelBar2"
        Me.LabelBar2.Size = New System.Drawing.Size(56, 15)
        Me.LabelBar2.TabIndex = 32
        Me.LabelBar2.Text = "表示ST径"
        '
        'lblQd
        '
        Me.lblQd.Location = New System.Drawing.Point(96, 128)
        Me.lblQd.Name = "lblQd"
        Me.lblQd.Size = New System.Drawing.Size(52, 16)
        Me.lblQd.TabIndex = 31
        '
        'LabelQd
        '
        Me.LabelQd.AutoSize = True
        Me.LabelQd.Location = New System.Drawing.Point(16, 128)
        Me.LabelQd.Name = "LabelQd"
        Me.LabelQd.Size = New System.Drawing.Size(54, 15)
        Me.LabelQd.TabIndex = 30
        Me.LabelQd.Text = "設計応力"
        '
        'lblResq19
        '
        Me.lblResq19.BackColor = System.Drawing.Color.White
        Me.lblResq19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq19.Location = New System.Drawing.Point(276, 100)
        Me.lblResq19.Name = "lblResq19"
        Me.lblResq19.Size = New System.Drawing.Size(48, 16)
        Me.lblResq19.TabIndex = 29
        Me.lblResq19.Text = "19"
        Me.lblResq19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq18
        '
        Me.lblResq18.BackColor = System.Drawing.Color.White
        Me.lblResq18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq18.Location = New System.Drawing.Point(276, 80)
        Me.lblResq18.Name = "lblResq18"
        Me.lblResq18.Size = New System.Drawing.Size(48, 16)
        Me.lblResq18.TabIndex = 28
        Me.lblResq18.Text = "18"
        Me.lblResq18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq17
        '
        Me.lblResq17.BackColor = System.Drawing.Color.White
        Me.lblResq17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq17.Location = New System.Drawing.Point(276, 60)
        Me.lblResq17.Name = "lblResq17"
        Me.lblResq17.Size = New System.Drawing.Size(48, 16)
        Me.lblResq17.TabIndex = 27
        Me.lblResq17.Text = "17"
        Me.lblResq17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq16
        '
        Me.lblResq16.BackColor = System.Drawing.Color.White
        Me.lblResq16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq16.Location = New System.Drawing.Point(276, 40)
        Me.lblResq16.Name = "lblResq16"
        Me.lblResq16.Size = New System.Drawing.Size(48, 16)
        Me.lblResq16.TabIndex = 26
        Me.lblResq16.Text = "16"
        Me.lblResq16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq15
        '
        Me.lblResq15.BackColor = System.Drawing.Color.White
        Me.lblResq15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq15.Location = New System.Drawing.Point(224, 100)
        Me.lblResq15.Name = "lblResq15"
        Me.lblResq15.Size = New System.Drawing.Size(48, 16)
        Me.lblResq15.TabIndex = 25
        Me.lblResq15.Text = "15"
        Me.lblResq15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq14
        '
        Me.lblResq14.BackColor = System.Drawing.Color.White
        Me.lblResq14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq14.Location = New System.Drawing.Point(224, 80)
        Me.lblResq14.Name = "lblResq14"
        Me.lblResq14.Size = New System.Drawing.Size(48, 16)
        Me.lblResq14.TabIndex = 24
        Me.lblResq14.Text = "14"
        Me.lblResq14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq13
        '
        Me.lblResq13.BackColor = System.Drawing.Color.White
        Me.lblResq13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq13.Location = New System.Drawing.Point(224, 60)
        Me.lblResq13.Name = "lblResq13"
        Me.lblResq13.Size = New System.Drawing.Size(48, 16)
        Me.lblResq13.TabIndex = 23
        Me.lblResq13.Text = "13"
        Me.lblResq13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq12
        '
        Me.lblResq12.BackColor = System.Drawing.Color.White
        Me.lblResq12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq12.Location = New System.Drawing.Point(224, 40)
        Me.lblResq12.Name = "lblResq12"
        Me.lblResq12.Size = New System.Drawing.Size(48, 16)
        Me.lblResq12.TabIndex = 22
        Me.lblResq12.Text = "12"
        Me.lblResq12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq11
        '
        Me.lblResq11.BackColor = System.Drawing.Color.White
        Me.lblResq11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq11.Location = New System.Drawing.Point(172, 100)
        Me.lblResq11.Name = "lblResq11"
        Me.lblResq11.Size = New System.Drawing.Size(48, 16)
        Me.lblResq11.TabIndex = 21
        Me.lblResq11.Text = "11"
        Me.lblResq11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq10
        '
        Me.lblResq10.BackColor = System.Drawing.Color.White
        Me.lblResq10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq10.Location = New System.Drawing.Point(172, 80)
        Me.lblResq10.Name = "lblResq10"
        Me.lblResq10.Size = New System.Drawing.Size(48, 16)
        Me.lblResq10.TabIndex = 20
        Me.lblResq10.Text = "10"
        Me.lblResq10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq9
        '
        Me.lblResq9.BackColor = System.Drawing.Color.White
        Me.lblResq9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq9.Location = New System.Drawing.Point(172, 60)
        Me.lblResq9.Name = "lblResq9"
        Me.lblResq9.Size = New System.Drawing.Size(48, 16)
        Me.lblResq9.TabIndex = 19
        Me.lblResq9.Text = "9"
        Me.lblResq9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq8
        '
        Me.lblResq8.BackColor = System.Drawing.Color.White
        Me.lblResq8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq8.Location = New System.Drawing.Point(172, 40)
        Me.lblResq8.Name = "lblResq8"
        Me.lblResq8.Size = New System.Drawing.Size(48, 16)
        Me.lblResq8.TabIndex = 18
        Me.lblResq8.Text = "8"
        Me.lblResq8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq7
        '
        Me.lblResq7.BackColor = System.Drawing.Color.White
        Me.lblResq7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq7.Location = New System.Drawing.Point(120, 100)
        Me.lblResq7.Name = "lblResq7"
        Me.lblResq7.Size = New System.Drawing.Size(48, 16)
        Me.lblResq7.TabIndex = 17
        Me.lblResq7.Text = "7"
        Me.lblResq7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq6
        '
        Me.lblResq6.BackColor = System.Drawing.Color.White
        Me.lblResq6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq6.Location = New System.Drawing.Point(120, 80)
        Me.lblResq6.Name = "lblResq6"
        Me.lblResq6.Size = New System.Drawing.Size(48, 16)
        Me.lblResq6.TabIndex = 16
        Me.lblResq6.Text = "6"
        Me.lblResq6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq5
        '
        Me.lblResq5.BackColor = System.Drawing.Color.White
        Me.lblResq5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq5.Location = New System.Drawing.Point(120, 60)
        Me.lblResq5.Name = "lblResq5"
        Me.lblResq5.Size = New System.Drawing.Size(48, 16)
        Me.lblResq5.TabIndex = 15
        Me.lblResq5.Text = "5"
        Me.lblResq5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq4
        '
        Me.lblResq4.BackColor = System.Drawing.Color.White
        Me.lblResq4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq4.Location = New System.Drawing.Point(120, 40)
        Me.lblResq4.Name = "lblResq4"
        Me.lblResq4.Size = New System.Drawing.Size(48, 16)
        Me.lblResq4.TabIndex = 14
        Me.lblResq4.Text = "4"
        Me.lblResq4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResq3
        '
        Me.lblResq3.BackColor = System.Drawing.Color.White
        Me.lblResq3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResq3.Location = New System.Drawing.Point(68, 100)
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
        Me.lblResq2.Location = New System.Drawing.Point(68, 80)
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
        Me.lblResq1.Location = New System.Drawing.Point(68, 60)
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
        'lblPitch4
        '
        Me.lblPitch4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPitch4.ForeColor = System.Drawing.Color.Green
        Me.lblPitch4.Location = New System.Drawing.Point(276, 20)
        Me.lblPitch4.Name = "lblPitch4"
        Me.lblPitch4.Size = New System.Drawing.Size(48, 16)
        Me.lblPitch4.TabIndex = 9
        Me.lblPitch4.Text = "4"
        Me.lblPitch4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPitch3
        '
        Me.lblPitch3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPitch3.ForeColor = System.Drawing.Color.Green
        Me.lblPitch3.Location = New System.Drawing.Point(224, 20)
        Me.lblPitch3.Name = "lblPitch3"
        Me.lblPitch3.Size = New System.Drawing.Size(48, 16)
        Me.lblPitch3.TabIndex = 8
        Me.lblPitch3.Text = "3"
        Me.lblPitch3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPitch2
        '
        Me.lblPitch2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPitch2.ForeColor = System.Drawing.Color.Green
        Me.lblPitch2.Location = New System.Drawing.Point(172, 20)
        Me.lblPitch2.Name = "lblPitch2"
        Me.lblPitch2.Size = New System.Drawing.Size(48, 16)
        Me.lblPitch2.TabIndex = 7
        Me.lblPitch2.Text = "2"
        Me.lblPitch2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPitch1
        '
        Me.lblPitch1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPitch1.ForeColor = System.Drawing.Color.Green
        Me.lblPitch1.Location = New System.Drawing.Point(120, 20)
        Me.lblPitch1.Name = "lblPitch1"
        Me.lblPitch1.Size = New System.Drawing.Size(48, 16)
        Me.lblPitch1.TabIndex = 6
        Me.lblPitch1.Text = "1"
        Me.lblPitch1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPitch0
        '
        Me.lblPitch0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPitch0.ForeColor = System.Drawing.Color.Green
        Me.lblPitch0.Location = New System.Drawing.Point(68, 20)
        Me.lblPitch0.Name = "lblPitch0"
        Me.lblPitch0.Size = New System.Drawing.Size(48, 16)
        Me.lblPitch0.TabIndex = 5
        Me.lblPitch0.Text = "0"
        Me.lblPitch0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSt3
        '
        Me.lblSt3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSt3.ForeColor = System.Drawing.Color.Green
        Me.lblSt3.Location = New System.Drawing.Point(12, 100)
        Me.lblSt3.Name = "lblSt3"
        Me.lblSt3.Size = New System.Drawing.Size(52, 16)
        Me.lblSt3.TabIndex = 4
        Me.lblSt3.Text = "3"
        Me.lblSt3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSt2
        '
        Me.lblSt2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSt2.ForeColor = System.Drawing.Color.Green
        Me.lblSt2.Location = New System.Drawing.Point(12, 80)
        Me.lblSt2.Name = "lblSt2"
        Me.lblSt2.Size = New System.Drawing.Size(52, 16)
        Me.lblSt2.TabIndex = 3
        Me.lblSt2.Text = "2"
        Me.lblSt2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSt1
        '
        Me.lblSt1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSt1.ForeColor = System.Drawing.Color.Green
        Me.lblSt1.Location = New System.Drawing.Point(12, 60)
        Me.lblSt1.Name = "lblSt1"
        Me.lblSt1.Size = New System.Drawing.Size(52, 16)
        Me.lblSt1.TabIndex = 2
        Me.lblSt1.Text = "1"
        Me.lblSt1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSt0
        '
        Me.lblSt0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSt0.ForeColor = System.Drawing.Color.Green
        Me.lblSt0.Location = New System.Drawing.Point(12, 40)
        Me.lblSt0.Name = "lblSt0"
        Me.lblSt0.Size = New System.Drawing.Size(52, 16)
        Me.lblSt0.TabIndex = 1
        Me.lblSt0.Text = "0"
        Me.lblSt0.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        'LinkCopy
        '
        Me.LinkCopy.Location = New System.Drawing.Point(12, 292)
        Me.LinkCopy.Name = "LinkCopy"
        Me.LinkCopy.Size = New System.Drawing.Size(144, 16)
        Me.LinkCopy.TabIndex = 4
        Me.LinkCopy.TabStop = True
        Me.LinkCopy.Text = "クリップボードにコピーする"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "表示部位"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "荷重種別"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(552, 10)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 22)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "閉じる"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radSection2)
        Me.Panel1.Controls.Add(Me.radSection1)
        Me.Panel1.Controls.Add(Me.radSection0)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(228, 24)
        Me.Panel1.TabIndex = 1
        '
        'radSection2
        '
        Me.radSection2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radSection2.Location = New System.Drawing.Point(176, 4)
        Me.radSection2.Name = "radSection2"
        Me.radSection2.Size = New System.Drawing.Size(48, 16)
        Me.radSection2.TabIndex = 3
        Me.radSection2.Text = "右端"
        '
        'radSection1
        '
        Me.radSection1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radSection1.Location = New System.Drawing.Point(124, 4)
        Me.radSection1.Name = "radSection1"
        Me.radSection1.Size = New System.Drawing.Size(48, 16)
        Me.radSection1.TabIndex = 2
        Me.radSection1.Text = "中央"
        '
        'radSection0
        '
        Me.radSection0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radSection0.Location = New System.Drawing.Point(68, 4)
        Me.radSection0.Name = "radSection0"
        Me.radSection0.Size = New System.Drawing.Size(52, 16)
        Me.radSection0.TabIndex = 1
        Me.radSection0.Text = "左端"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radLoad1)
        Me.Panel2.Controls.Add(Me.radLoad0)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(244, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(172, 24)
        Me.Panel2.TabIndex = 2
        '
        'radLoad1
        '
        Me.radLoad1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radLoad1.Location = New System.Drawing.Point(120, 4)
        Me.radLoad1.Name = "radLoad1"
        Me.radLoad1.Size = New System.Drawing.Size(48, 16)
        Me.radLoad1.TabIndex = 2
        Me.radLoad1.Text = "短期"
        '
        'radLoad0
        '
        Me.radLoad0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radLoad0.Location = New System.Drawing.Point(68, 4)
        Me.radLoad0.Name = "radLoad0"
        Me.radLoad0.Size = New System.Drawing.Size(48, 16)
        Me.radLoad0.TabIndex = 1
        Me.radLoad0.Text = "長期"
        '
        'frmBeam2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(634, 364)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupQ)
        Me.Controls.Add(Me.GroupM)
        Me.Controls.Add(Me.LinkShow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBeam2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "必要配筋の表示"
        Me.GroupM.ResumeLayout(False)
        Me.GroupQ.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblGamma0 As System.Windows.Forms.Label
    Friend WithEvents lblGamma1 As System.Windows.Forms.Label
    Friend WithEvents lblGamma2 As System.Windows.Forms.Label
    Friend WithEvents lblGamma3 As System.Windows.Forms.Label
    Friend WithEvents lblGamma4 As System.Windows.Forms.Label
    Friend WithEvents lblResm0 As System.Windows.Forms.Label
    Friend WithEvents lblResm1 As System.Windows.Forms.Label
    Friend WithEvents lblResm2 As System.Windows.Forms.Label
    Friend WithEvents lblResm3 As System.Windows.Forms.Label
    Friend WithEvents lblResm4 As System.Windows.Forms.Label
    Friend WithEvents lblResm5 As System.Windows.Forms.Label
    Friend WithEvents lblResm6 As System.Windows.Forms.Label
    Friend WithEvents lblResm7 As System.Windows.Forms.Label
    Friend WithEvents lblResm8 As System.Windows.Forms.Label
    Friend WithEvents lblResm9 As System.Windows.Forms.Label
    Friend WithEvents lblResm10 As System.Windows.Forms.Label
    Friend WithEvents lblResm11 As System.Windows.Forms.Label
    Friend WithEvents lblResm12 As System.Windows.Forms.Label
    Friend WithEvents lblResm13 As System.Windows.Forms.Label
    Friend WithEvents lblResm14 As System.Windows.Forms.Label
    Friend WithEvents lblResm15 As System.Windows.Forms.Label
    Friend WithEvents lblResm16 As System.Windows.Forms.Label
    Friend WithEvents lblResm17 As System.Windows.Forms.Label
    Friend WithEvents lblResm18 As System.Windows.Forms.Label
    Friend WithEvents lblResm19 As System.Windows.Forms.Label
    Friend WithEvents GroupM As System.Windows.Forms.GroupBox
    Friend WithEvents lblGamma As System.Windows.Forms.Label
    Friend WithEvents lblPt As System.Windows.Forms.Label
    Friend WithEvents lblAt As System.Windows.Forms.Label
    Friend WithEvents lblBar1 As System.Windows.Forms.Label
    Friend WithEvents lblBar2 As System.Windows.Forms.Label
    Friend WithEvents LabelMd As System.Windows.Forms.Label
    Friend WithEvents lblMd As System.Windows.Forms.Label
    Friend WithEvents LabelBar1 As System.Windows.Forms.Label
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupQ As System.Windows.Forms.GroupBox
    Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelBar2 As System.Windows.Forms.Label
    Friend WithEvents lblQd As System.Windows.Forms.Label
    Friend WithEvents LabelQd As System.Windows.Forms.Label
    Friend WithEvents lblResq19 As System.Windows.Forms.Label
    Friend WithEvents lblResq18 As System.Windows.Forms.Label
    Friend WithEvents lblResq17 As System.Windows.Forms.Label
    Friend WithEvents lblResq16 As System.Windows.Forms.Label
    Friend WithEvents lblResq15 As System.Windows.Forms.Label
    Friend WithEvents lblResq14 As System.Windows.Forms.Label
    Friend WithEvents lblResq13 As System.Windows.Forms.Label
    Friend WithEvents lblResq12 As System.Windows.Forms.Label
    Friend WithEvents lblResq11 As System.Windows.Forms.Label
    Friend WithEvents lblResq10 As System.Windows.Forms.Label
    Friend WithEvents lblResq9 As System.Windows.Forms.Label
    Friend WithEvents lblResq8 As System.Windows.Forms.Label
    Friend WithEvents lblResq7 As System.Windows.Forms.Label
    Friend WithEvents lblResq6 As System.Windows.Forms.Label
    Friend WithEvents lblResq5 As System.Windows.Forms.Label
    Friend WithEvents lblResq4 As System.Windows.Forms.Label
    Friend WithEvents lblResq3 As System.Windows.Forms.Label
    Friend WithEvents lblResq2 As System.Windows.Forms.Label
    Friend WithEvents lblResq1 As System.Windows.Forms.Label
    Friend WithEvents lblResq0 As System.Windows.Forms.Label
    Friend WithEvents lblPitch4 As System.Windows.Forms.Label
    Friend WithEvents lblPitch3 As System.Windows.Forms.Label
    Friend WithEvents lblPitch2 As System.Windows.Forms.Label
    Friend WithEvents lblPitch1 As System.Windows.Forms.Label
    Friend WithEvents lblPitch0 As System.Windows.Forms.Label
    Friend WithEvents lblSt3 As System.Windows.Forms.Label
    Friend WithEvents lblSt2 As System.Windows.Forms.Label
    Friend WithEvents lblSt1 As System.Windows.Forms.Label
    Friend WithEvents lblSt0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents picGraph As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radSection0 As System.Windows.Forms.RadioButton
    Friend WithEvents radSection1 As System.Windows.Forms.RadioButton
    Friend WithEvents radSection2 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelGamma As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radLoad0 As System.Windows.Forms.RadioButton
    Friend WithEvents radLoad1 As System.Windows.Forms.RadioButton
    Friend WithEvents LinkShow As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkCopy As System.Windows.Forms.LinkLabel
End Class
