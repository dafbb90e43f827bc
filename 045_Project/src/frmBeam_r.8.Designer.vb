Partial Public Class frmBeam_r
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeam_r))
        '
        'lblResf11
        '
        lblResf11.Name = "lblResf11"
        lblResf11.Size = New System.Drawing.Size(80, 16)
        lblResf11.TabIndex = 22
        lblResf11.Text = "11"
        lblResf11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf9
        '
        lblResf9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        lblResf9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblResf9.Location = New System.Drawing.Point(252, 84)
        lblResf9.Name = "lblResf9"
        lblResf9.Size = New System.Drawing.Size(80, 16)
        lblResf9.TabIndex = 19
        lblResf9.Text = "9"
        lblResf9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf7
        '
        lblResf7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        lblResf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblResf7.Location = New System.Drawing.Point(84, 84)
        lblResf7.Name = "lblResf7"
        lblResf7.Size = New System.Drawing.Size(80, 16)
        lblResf7.TabIndex = 17
        lblResf7.Text = "7"
        lblResf7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf5
        '
        lblResf5.BackColor = System.Drawing.Color.White
        lblResf5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblResf5.Location = New System.Drawing.Point(168, 64)
        lblResf5.Name = "lblResf5"
        lblResf5.Size = New System.Drawing.Size(80, 16)
        lblResf5.TabIndex = 13
        lblResf5.Text = "5"
        lblResf5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf3
        '
        lblResf3.BackColor = System.Drawing.Color.White
        lblResf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblResf3.Location = New System.Drawing.Point(252, 44)
        lblResf3.Name = "lblResf3"
        lblResf3.Size = New System.Drawing.Size(80, 16)
        lblResf3.TabIndex = 10
        lblResf3.Text = "3"
        lblResf3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelQR
        '
        LabelQR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelQR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelQR.ForeColor = System.Drawing.Color.Green
        LabelQR.Location = New System.Drawing.Point(52, 104)
        LabelQR.Name = "LabelQR"
        LabelQR.Size = New System.Drawing.Size(28, 16)
        LabelQR.TabIndex = 20
        LabelQR.Text = "Q"
        LabelQR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMR
        '
        LabelMR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelMR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelMR.ForeColor = System.Drawing.Color.Green
        LabelMR.Location = New System.Drawing.Point(52, 84)
        LabelMR.Name = "LabelMR"
        LabelMR.Size = New System.Drawing.Size(28, 16)
        LabelMR.TabIndex = 16
        LabelMR.Text = "M"
        LabelMR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelKentei
        '
        LabelKentei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelKentei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelKentei.ForeColor = System.Drawing.Color.Green
        LabelKentei.Location = New System.Drawing.Point(4, 84)
        LabelKentei.Name = "LabelKentei"
        LabelKentei.Size = New System.Drawing.Size(44, 36)
        LabelKentei.TabIndex = 15
        LabelKentei.Text = "検定比"
        '
        'LabelBD
        '
        LabelBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelBD.ForeColor = System.Drawing.Color.Green
        LabelBD.Location = New System.Drawing.Point(4, 24)
        LabelBD.Name = "LabelBD"
        LabelBD.Size = New System.Drawing.Size(76, 16)
        LabelBD.TabIndex = 4
        LabelBD.Text = "断面  B x D"
        LabelBD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEnd2
        '
        LabelEnd2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelEnd2.ForeColor = System.Drawing.Color.Green
        LabelEnd2.Location = New System.Drawing.Point(252, 4)
        LabelEnd2.Name = "LabelEnd2"
        LabelEnd2.Size = New System.Drawing.Size(80, 16)
        LabelEnd2.TabIndex = 3
        LabelEnd2.Text = "-"
        LabelEnd2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEnd1
        '
        LabelEnd1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelEnd1.ForeColor = System.Drawing.Color.Green
        LabelEnd1.Location = New System.Drawing.Point(168, 4)
        LabelEnd1.Name = "LabelEnd1"
        LabelEnd1.Size = New System.Drawing.Size(80, 16)
        LabelEnd1.TabIndex = 2
        LabelEnd1.Text = "中央"
        LabelEnd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEnd0
        '
        LabelEnd0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelEnd0.ForeColor = System.Drawing.Color.Green
        LabelEnd0.Location = New System.Drawing.Point(84, 4)
        LabelEnd0.Name = "LabelEnd0"
        LabelEnd0.Size = New System.Drawing.Size(80, 16)
        LabelEnd0.TabIndex = 1
        LabelEnd0.Text = "-"
        LabelEnd0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResf4
        '
        lblResf4.BackColor = System.Drawing.Color.White
        lblResf4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblResf4.Location = New System.Drawing.Point(84, 64)
        lblResf4.Name = "lblResf4"
        lblResf4.Size = New System.Drawing.Size(80, 16)
        lblResf4.TabIndex = 12
        lblResf4.Text = "4"
        lblResf4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf2
        '
        lblResf2.BackColor = System.Drawing.Color.White
        lblResf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblResf2.Location = New System.Drawing.Point(168, 44)
        lblResf2.Name = "lblResf2"
        lblResf2.Size = New System.Drawing.Size(80, 16)
        lblResf2.TabIndex = 9
        lblResf2.Text = "2"
        lblResf2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf1
        '
        lblResf1.BackColor = System.Drawing.Color.White
        lblResf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblResf1.Location = New System.Drawing.Point(84, 44)
        lblResf1.Name = "lblResf1"
        lblResf1.Size = New System.Drawing.Size(80, 16)
        lblResf1.TabIndex = 8
        lblResf1.Text = "1"
        lblResf1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf0
        '
        lblResf0.BackColor = System.Drawing.Color.White
        lblResf0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblResf0.Location = New System.Drawing.Point(84, 24)
        lblResf0.Name = "lblResf0"
        lblResf0.Size = New System.Drawing.Size(248, 16)
        lblResf0.TabIndex = 5
        lblResf0.Text = "0"
        lblResf0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelQ
        '
        LabelQ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelQ.ForeColor = System.Drawing.Color.Green
        LabelQ.Location = New System.Drawing.Point(52, 64)
        LabelQ.Name = "LabelQ"
        LabelQ.Size = New System.Drawing.Size(28, 16)
        LabelQ.TabIndex = 11
        LabelQ.Text = "Q"
        LabelQ.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelStress
        '
        LabelStress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        LabelStress.ForeColor = System.Drawing.Color.Green
        LabelStress.Location = New System.Drawing.Point(4, 44)
        LabelStress.Name = "LabelStress"
        LabelStress.Size = New System.Drawing.Size(44, 36)
        LabelStress.TabIndex = 6
        LabelStress.Text = "応力"
        '
        'ImgStage
        '
        ImgStage.ImageStream = CType(resources.GetObject("ImgStage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImgStage.TransparentColor = System.Drawing.Color.Fuchsia
        ImgStage.Images.SetKeyName(0, "Input.bmp")
        ImgStage.Images.SetKeyName(1, "Kaju.bmp")
        ImgStage.Images.SetKeyName(2, "MatInfo.bmp")
        '
        'MenuItem1
        '
        MenuItem1.Index = 5
        MenuItem1.Text = "-"
        '
        'mnuOpenZip
        '
        mnuOpenZip.Index = 6
        mnuOpenZip.Text = "書庫ファイルを開く(&E)..."
        '
        'mnuSaveZip
        '
        mnuSaveZip.Index = 7
        mnuSaveZip.Text = "書庫ファイルに保存(&Z)..."
        '
        'frmBeam_r
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(702, 415)
        Me.Controls.Add(TabStage)
        Me.Controls.Add(PanelTool3)
        Me.Controls.Add(PanelTool2)
        Me.Controls.Add(PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = MainMenu1
        Me.Name = "frmBeam_r"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "連続梁の一連計算（新規）"
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.TabCmq.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelCmq2.ResumeLayout(False)
        Me.PanelCmq2.PerformLayout()
        CType(Me.picCmq2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCmq1.ResumeLayout(False)
        Me.PanelCmq1.PerformLayout()
        CType(Me.picCmq1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCmq0.ResumeLayout(False)
        Me.PanelCmq0.PerformLayout()
        CType(Me.picCmq0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.PanelCmq4.ResumeLayout(False)
        Me.PanelCmq4.PerformLayout()
        CType(Me.picCmq4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCmq3.ResumeLayout(False)
        Me.PanelCmq3.PerformLayout()
        CType(Me.picCmq3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabStage.ResumeLayout(False)
        Me.TabStage0.ResumeLayout(False)
        Me.TabBase.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtDatiSt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDatiSt0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabStage1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.PanelPos1.ResumeLayout(False)
        Me.TabStage2.ResumeLayout(False)
        Me.TabStage2.PerformLayout()
        CType(Me.DataGridRes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPos2.ResumeLayout(False)
        Me.PanelResult.ResumeLayout(False)
        Me.PanelResult.PerformLayout()
        CType(Me.txtDati12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
