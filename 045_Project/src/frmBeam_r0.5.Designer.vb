Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeam_r0))
        '
        'lblResf11
        '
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
        '
        'frmBeam_r0
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(702, 415)
        Me.Controls.Add(Me.TabStage)
        Me.Controls.Add(Me.PanelTool2)
        Me.Controls.Add(Me.PanelTool3)
        Me.Controls.Add(Me.PanelTool1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBeam_r0"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "連続梁の一連計算（更新）"
        Me.PanelTool1.ResumeLayout(False)
        Me.PanelTool1.PerformLayout()
        Me.PanelTool3.ResumeLayout(False)
        Me.PanelTool3.PerformLayout()
        Me.PanelTool2.ResumeLayout(False)
        Me.PanelTool2.PerformLayout()
        Me.TabStage.ResumeLayout(False)
        Me.TabStage0.ResumeLayout(False)
        Me.TabBase.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtDatiSt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDatiSt0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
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
