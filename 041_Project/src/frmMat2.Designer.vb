<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMat2
#Region "Windows フォーム デザイナによって生成されたコード "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtBar5 = New System.Windows.Forms.TextBox
        Me.txtBar4 = New System.Windows.Forms.TextBox
        Me.txtBar3 = New System.Windows.Forms.TextBox
        Me.txtBar2 = New System.Windows.Forms.TextBox
        Me.txtBar1 = New System.Windows.Forms.TextBox
        Me.txtBar0 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtCon3 = New System.Windows.Forms.TextBox
        Me.txtCon2 = New System.Windows.Forms.TextBox
        Me.txtCon1 = New System.Windows.Forms.TextBox
        Me.txtCon0 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkUse = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtBar5)
        Me.GroupBox1.Controls.Add(Me.txtBar4)
        Me.GroupBox1.Controls.Add(Me.txtBar3)
        Me.GroupBox1.Controls.Add(Me.txtBar2)
        Me.GroupBox1.Controls.Add(Me.txtBar1)
        Me.GroupBox1.Controls.Add(Me.txtBar0)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(252, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "鉄筋"
        '
        'txtBar5
        '
        Me.txtBar5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar5.Location = New System.Drawing.Point(120, 104)
        Me.txtBar5.Name = "txtBar5"
        Me.txtBar5.Size = New System.Drawing.Size(60, 20)
        Me.txtBar5.TabIndex = 11
        Me.txtBar5.Text = "txtBar5"
        Me.txtBar5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar4
        '
        Me.txtBar4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar4.Location = New System.Drawing.Point(56, 104)
        Me.txtBar4.Name = "txtBar4"
        Me.txtBar4.Size = New System.Drawing.Size(60, 20)
        Me.txtBar4.TabIndex = 10
        Me.txtBar4.Text = "txtBar4"
        Me.txtBar4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar3
        '
        Me.txtBar3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar3.Location = New System.Drawing.Point(120, 80)
        Me.txtBar3.Name = "txtBar3"
        Me.txtBar3.Size = New System.Drawing.Size(60, 20)
        Me.txtBar3.TabIndex = 8
        Me.txtBar3.Text = "txtBar3"
        Me.txtBar3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar2
        '
        Me.txtBar2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar2.Location = New System.Drawing.Point(56, 80)
        Me.txtBar2.Name = "txtBar2"
        Me.txtBar2.Size = New System.Drawing.Size(60, 20)
        Me.txtBar2.TabIndex = 7
        Me.txtBar2.Text = "txtBar2"
        Me.txtBar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar1
        '
        Me.txtBar1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar1.Location = New System.Drawing.Point(120, 56)
        Me.txtBar1.Name = "txtBar1"
        Me.txtBar1.Size = New System.Drawing.Size(60, 20)
        Me.txtBar1.TabIndex = 5
        Me.txtBar1.Text = "txtBar1"
        Me.txtBar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar0
        '
        Me.txtBar0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar0.Location = New System.Drawing.Point(56, 56)
        Me.txtBar0.Name = "txtBar0"
        Me.txtBar0.Size = New System.Drawing.Size(60, 20)
        Me.txtBar0.TabIndex = 4
        Me.txtBar0.Text = "txtBar0"
        Me.txtBar0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(132, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "短期"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(68, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "長期"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "SD390"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "SD345"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "SD295"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "許容引張応力度"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(60, 268)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "N/mm2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCon3)
        Me.GroupBox2.Controls.Add(Me.txtCon2)
        Me.GroupBox2.Controls.Add(Me.txtCon1)
        Me.GroupBox2.Controls.Add(Me.txtCon0)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(252, 92)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "コンクリート"
        '
        'txtCon3
        '
        Me.txtCon3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCon3.Location = New System.Drawing.Point(180, 60)
        Me.txtCon3.Name = "txtCon3"
        Me.txtCon3.Size = New System.Drawing.Size(60, 20)
        Me.txtCon3.TabIndex = 7
        Me.txtCon3.Text = "txtCon3"
        Me.txtCon3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCon2
        '
        Me.txtCon2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCon2.Location = New System.Drawing.Point(116, 60)
        Me.txtCon2.Name = "txtCon2"
        Me.txtCon2.Size = New System.Drawing.Size(60, 20)
        Me.txtCon2.TabIndex = 6
        Me.txtCon2.Text = "txtCon2"
        Me.txtCon2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCon1
        '
        Me.txtCon1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCon1.Location = New System.Drawing.Point(180, 36)
        Me.txtCon1.Name = "txtCon1"
        Me.txtCon1.Size = New System.Drawing.Size(60, 20)
        Me.txtCon1.TabIndex = 4
        Me.txtCon1.Text = "txtCon1"
        Me.txtCon1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCon0
        '
        Me.txtCon0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCon0.Location = New System.Drawing.Point(116, 36)
        Me.txtCon0.Name = "txtCon0"
        Me.txtCon0.Size = New System.Drawing.Size(60, 20)
        Me.txtCon0.TabIndex = 3
        Me.txtCon0.Text = "txtCon0"
        Me.txtCon0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(192, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "短期"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(124, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "長期"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 20)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "許容付着応力度"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "許容せん断応力度"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 268)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "単位 ："
        '
        'chkUse
        '
        Me.chkUse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUse.Location = New System.Drawing.Point(20, 284)
        Me.chkUse.Name = "chkUse"
        Me.chkUse.Size = New System.Drawing.Size(240, 20)
        Me.chkUse.TabIndex = 4
        Me.chkUse.Text = "建築学会の値によらず、上の値を使用する"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(192, 312)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "中止"
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOk.Location = New System.Drawing.Point(112, 312)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(68, 24)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "OK"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Green
        Me.Label13.Location = New System.Drawing.Point(12, 132)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(209, 12)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "注） SD490については規準の値がとられます"
        '
        'frmMat2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(273, 348)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.chkUse)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMat2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "許容応力度のユーザー定義"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents Label13 As System.Windows.Forms.Label
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBar0 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar4 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar5 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCon0 As System.Windows.Forms.TextBox
    Friend WithEvents txtCon1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCon2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCon3 As System.Windows.Forms.TextBox
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
#End Region 
End Class
