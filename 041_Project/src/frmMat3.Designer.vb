<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMat3
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBarName As System.Windows.Forms.TextBox
    Friend WithEvents txtBar0 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar4 As System.Windows.Forms.TextBox
    Friend WithEvents txtBar5 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkHiBar As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBarName = New System.Windows.Forms.TextBox
        Me.txtBar0 = New System.Windows.Forms.TextBox
        Me.txtBar1 = New System.Windows.Forms.TextBox
        Me.txtBar2 = New System.Windows.Forms.TextBox
        Me.txtBar3 = New System.Windows.Forms.TextBox
        Me.txtBar4 = New System.Windows.Forms.TextBox
        Me.txtBar5 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkHiBar = New System.Windows.Forms.CheckBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "高強度せん断補強筋の名称"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(104, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "公称直径"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(92, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "公称断面積"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(44, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "長期許容引張応力度"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(44, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 15)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "短期許容引張応力度"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(44, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 15)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "短期許容せん断力の計算式"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(68, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(184, 15)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "QA = b・j・｛ α・ｆs + 0.5・ｆt ・（ pw - "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(320, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 15)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = ") }"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(180, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 15)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "ただし、pw ＜"
        '
        'txtBarName
        '
        Me.txtBarName.Location = New System.Drawing.Point(164, 8)
        Me.txtBarName.MaxLength = 50
        Me.txtBarName.Name = "txtBarName"
        Me.txtBarName.Size = New System.Drawing.Size(156, 19)
        Me.txtBarName.TabIndex = 1
        Me.txtBarName.Text = ""
        '
        'txtBar0
        '
        Me.txtBar0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBar0.Location = New System.Drawing.Point(164, 36)
        Me.txtBar0.Name = "txtBar0"
        Me.txtBar0.Size = New System.Drawing.Size(60, 20)
        Me.txtBar0.TabIndex = 3
        Me.txtBar0.Text = "0"
        Me.txtBar0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar1
        '
        Me.txtBar1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBar1.Location = New System.Drawing.Point(164, 60)
        Me.txtBar1.Name = "txtBar1"
        Me.txtBar1.Size = New System.Drawing.Size(60, 20)
        Me.txtBar1.TabIndex = 6
        Me.txtBar1.Text = "1"
        Me.txtBar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar2
        '
        Me.txtBar2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBar2.Location = New System.Drawing.Point(164, 84)
        Me.txtBar2.Name = "txtBar2"
        Me.txtBar2.Size = New System.Drawing.Size(60, 20)
        Me.txtBar2.TabIndex = 9
        Me.txtBar2.Text = "2"
        Me.txtBar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar3
        '
        Me.txtBar3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBar3.Location = New System.Drawing.Point(164, 108)
        Me.txtBar3.Name = "txtBar3"
        Me.txtBar3.Size = New System.Drawing.Size(60, 20)
        Me.txtBar3.TabIndex = 12
        Me.txtBar3.Text = "3"
        Me.txtBar3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar4
        '
        Me.txtBar4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBar4.Location = New System.Drawing.Point(256, 160)
        Me.txtBar4.Name = "txtBar4"
        Me.txtBar4.Size = New System.Drawing.Size(60, 20)
        Me.txtBar4.TabIndex = 15
        Me.txtBar4.Text = "4"
        Me.txtBar4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBar5
        '
        Me.txtBar5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBar5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBar5.Location = New System.Drawing.Point(256, 188)
        Me.txtBar5.Name = "txtBar5"
        Me.txtBar5.Size = New System.Drawing.Size(60, 20)
        Me.txtBar5.TabIndex = 18
        Me.txtBar5.Text = "5"
        Me.txtBar5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(228, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 15)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "mm"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(228, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 15)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "cm2"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(228, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 15)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "N/mm2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Purple
        Me.Label13.Location = New System.Drawing.Point(320, 192)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 15)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "%"
        '
        'chkHiBar
        '
        Me.chkHiBar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHiBar.Location = New System.Drawing.Point(16, 216)
        Me.chkHiBar.Name = "chkHiBar"
        Me.chkHiBar.Size = New System.Drawing.Size(180, 16)
        Me.chkHiBar.TabIndex = 20
        Me.chkHiBar.Text = "これらのデータを使用可能にする"
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOk.Location = New System.Drawing.Point(180, 244)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(72, 24)
        Me.btnOk.TabIndex = 21
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(260, 244)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "中止"
        '
        'frmMat3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(346, 280)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.chkHiBar)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtBar5)
        Me.Controls.Add(Me.txtBar4)
        Me.Controls.Add(Me.txtBar3)
        Me.Controls.Add(Me.txtBar2)
        Me.Controls.Add(Me.txtBar1)
        Me.Controls.Add(Me.txtBar0)
        Me.Controls.Add(Me.txtBarName)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMat3"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "高強度せん断補強筋の定義"
        Me.ResumeLayout(False)

    End Sub
End Class
