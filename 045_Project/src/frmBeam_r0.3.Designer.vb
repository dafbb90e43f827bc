Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Me.lblInp22_0.Location = New System.Drawing.Point(172, 16)
        Me.lblInp22_0.Name = "lblInp22_0"
        Me.lblInp22_0.Size = New System.Drawing.Size(40, 16)
        Me.lblInp22_0.TabIndex = 3
        Me.lblInp22_0.Text = "20"

        Me.lblInp12_4.Location = New System.Drawing.Point(104, 92)
        Me.lblInp12_4.Name = "lblInp12_4"
        Me.lblInp12_4.Size = New System.Drawing.Size(20, 16)
        Me.lblInp12_4.TabIndex = 13
        Me.lblInp12_4.Text = "14"

        Me.lblInp12_3.Location = New System.Drawing.Point(104, 72)
        Me.lblInp12_3.Name = "lblInp12_3"
        Me.lblInp12_3.Size = New System.Drawing.Size(20, 16)
        Me.lblInp12_3.TabIndex = 10
        Me.lblInp12_3.Text = "13"

        Me.lblInp12_2.Location = New System.Drawing.Point(104, 52)
        Me.lblInp12_2.Name = "lblInp12_2"
        Me.lblInp12_2.Size = New System.Drawing.Size(20, 16)
        Me.lblInp12_2.TabIndex = 7
        Me.lblInp12_2.Text = "12"

        Me.lblInp12_1.Location = New System.Drawing.Point(104, 32)
        Me.lblInp12_1.Name = "lblInp12_1"
        Me.lblInp12_1.Size = New System.Drawing.Size(20, 16)
        Me.lblInp12_1.TabIndex = 4
        Me.lblInp12_1.Text = "11"

        Me.lblInp12_0.Location = New System.Drawing.Point(104, 12)
        Me.lblInp12_0.Name = "lblInp12_0"
        Me.lblInp12_0.Size = New System.Drawing.Size(20, 16)
        Me.lblInp12_0.TabIndex = 1
        Me.lblInp12_0.Text = "10"

        '
        'picCmq2
        '
        Me.picCmq2.BackColor = System.Drawing.Color.White
        Me.picCmq2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCmq2.Location = New System.Drawing.Point(4, 4)
        Me.picCmq2.Name = "picCmq2"
        Me.picCmq2.Size = New System.Drawing.Size(96, 104)
        Me.picCmq2.TabIndex = 0
        Me.picCmq2.TabStop = False
        Me.picCmq2.Tag = "2"
        '
        'txtDatf2_0
        '
        Me.txtDatf2_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2_0.Location = New System.Drawing.Point(124, 8)
        Me.txtDatf2_0.Multiline = True
        Me.txtDatf2_0.Name = "txtDatf2_0"
        Me.txtDatf2_0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf2_0.TabIndex = 2
        Me.txtDatf2_0.Text = "Datf0"
        Me.txtDatf2_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf2_1
        '
        Me.txtDatf2_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2_1.Location = New System.Drawing.Point(124, 28)
        Me.txtDatf2_1.Multiline = True
        Me.txtDatf2_1.Name = "txtDatf2_1"
        Me.txtDatf2_1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf2_1.TabIndex = 5
        Me.txtDatf2_1.Text = "Datf1"
        Me.txtDatf2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf2_2
        '
        Me.txtDatf2_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2_2.Location = New System.Drawing.Point(124, 48)
        Me.txtDatf2_2.Multiline = True
        Me.txtDatf2_2.Name = "txtDatf2_2"
        Me.txtDatf2_2.Size = New System.Drawing.Size(44, 19)
        Me.txtDatf2_2.TabIndex = 8
        Me.txtDatf2_2.Text = "Datf2"
        Me.txtDatf2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf2_3
        '
        Me.txtDatf2_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2_3.Location = New System.Drawing.Point(124, 68)
        Me.txtDatf2_3.Multiline = True
        Me.txtDatf2_3.Name = "txtDatf2_3"
        Me.txtDatf2_3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf2_3.TabIndex = 11
        Me.txtDatf2_3.Text = "Datf3"
        Me.txtDatf2_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf2_4
        '
        Me.txtDatf2_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf2_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2_4.Location = New System.Drawing.Point(124, 88)
        Me.txtDatf2_4.Multiline = True
        Me.txtDatf2_4.Name = "txtDatf2_4"
        Me.txtDatf2_4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf2_4.TabIndex = 14
        Me.txtDatf2_4.Text = "Datf4"
        Me.txtDatf2_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelCmq1
        '
        Me.PanelCmq1.Controls.Add(Me.lblName1)
        Me.PanelCmq1.Controls.Add(Me.LinkName1)
        Me.PanelCmq1.Controls.Add(Me.LinkRedraw1)
        Me.PanelCmq1.Controls.Add(Me.radPic1_1)
        Me.PanelCmq1.Controls.Add(Me.radPic1_0)
        Me.PanelCmq1.Controls.Add(Me.chkDati21)
        Me.PanelCmq1.Controls.Add(Me.cboCmqNum1)
        Me.PanelCmq1.Controls.Add(Me.lblInp21_4)
        Me.PanelCmq1.Controls.Add(Me.lblInp21_3)
        Me.PanelCmq1.Controls.Add(Me.lblInp21_2)
        Me.PanelCmq1.Controls.Add(Me.lblInp21_1)
        Me.PanelCmq1.Controls.Add(Me.lblInp21_0)
        Me.PanelCmq1.Controls.Add(Me.lblInp11_4)
        Me.PanelCmq1.Controls.Add(Me.lblInp11_3)
        Me.PanelCmq1.Controls.Add(Me.lblInp11_2)
        Me.PanelCmq1.Controls.Add(Me.lblInp11_1)
        Me.PanelCmq1.Controls.Add(Me.lblInp11_0)
        Me.PanelCmq1.Controls.Add(Me.picCmq1)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_0)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_1)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_2)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_3)
        Me.PanelCmq1.Controls.Add(Me.txtDatf1_4)
        Me.PanelCmq1.Location = New System.Drawing.Point(224, 4)
        Me.PanelCmq1.Name = "PanelCmq1"
        Me.PanelCmq1.Size = New System.Drawing.Size(216, 160)
        Me.PanelCmq1.TabIndex = 1
        '
        'lblName1
        '
        Me.lblName1.AutoEllipsis = True
        Me.lblName1.Location = New System.Drawing.Point(44, 140)
        Me.lblName1.Name = "lblName1"
        Me.lblName1.Size = New System.Drawing.Size(160, 16)
        Me.lblName1.TabIndex = 23
        Me.lblName1.Text = "Name1"
        '
        'LinkName1
        '
        Me.LinkName1.AutoSize = True
        Me.LinkName1.Location = New System.Drawing.Point(8, 140)
        Me.LinkName1.Name = "LinkName1"
        Me.LinkName1.Size = New System.Drawing.Size(29, 12)
        Me.LinkName1.TabIndex = 22
        Me.LinkName1.TabStop = True
        Me.LinkName1.Tag = "1"
        Me.LinkName1.Text = "説明"
        '
        'LinkRedraw1
        '
        Me.LinkRedraw1.AutoSize = True
        Me.LinkRedraw1.BackColor = System.Drawing.Color.White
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
        'txtDatf0_0
        '
        Me.txtDatf0_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0_0.Location = New System.Drawing.Point(124, 8)
        Me.txtDatf0_0.Multiline = True
        Me.txtDatf0_0.Name = "txtDatf0_0"
        Me.txtDatf0_0.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf0_0.TabIndex = 2
        Me.txtDatf0_0.Text = "Datf0"
        Me.txtDatf0_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf0_1
        '
        Me.txtDatf0_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0_1.Location = New System.Drawing.Point(124, 28)
        Me.txtDatf0_1.Multiline = True
        Me.txtDatf0_1.Name = "txtDatf0_1"
        Me.txtDatf0_1.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf0_1.TabIndex = 5
        Me.txtDatf0_1.Text = "Datf1"
        Me.txtDatf0_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf0_2
        '
        Me.txtDatf0_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0_2.Location = New System.Drawing.Point(124, 48)
        Me.txtDatf0_2.Multiline = True
        Me.txtDatf0_2.Name = "txtDatf0_2"
        Me.txtDatf0_2.Size = New System.Drawing.Size(44, 19)
        Me.txtDatf0_2.TabIndex = 8
        Me.txtDatf0_2.Text = "Datf2"
        Me.txtDatf0_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf0_3
        '
        Me.txtDatf0_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0_3.Location = New System.Drawing.Point(124, 68)
        Me.txtDatf0_3.Multiline = True
        Me.txtDatf0_3.Name = "txtDatf0_3"
        Me.txtDatf0_3.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf0_3.TabIndex = 11
        Me.txtDatf0_3.Text = "Datf3"
        Me.txtDatf0_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatf0_4
        '
        Me.txtDatf0_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatf0_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0_4.Location = New System.Drawing.Point(124, 88)
        Me.txtDatf0_4.Multiline = True
        Me.txtDatf0_4.Name = "txtDatf0_4"
        Me.txtDatf0_4.Size = New System.Drawing.Size(44, 20)
        Me.txtDatf0_4.TabIndex = 14
        Me.txtDatf0_4.Text = "Datf4"
        Me.txtDatf0_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
    End Sub

End Class
