<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetu1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSvf14 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf15 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf16 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf10 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf12 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSvf11 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf13 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf17 As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSvf14 = New System.Windows.Forms.TextBox
        Me.txtSvf15 = New System.Windows.Forms.TextBox
        Me.txtSvf16 = New System.Windows.Forms.TextBox
        Me.txtSvf10 = New System.Windows.Forms.TextBox
        Me.txtSvf12 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSvf11 = New System.Windows.Forms.TextBox
        Me.txtSvf13 = New System.Windows.Forms.TextBox
        Me.txtSvf17 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "応力の割増し率"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(76, 120)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 24)
        Me.btnOK.TabIndex = 16
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(152, 120)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "中止"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(44, 16)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "490N級"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(12, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 16)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "400N級"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(172, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(116, 16)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "塑性化領域内の場合"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(232, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "せん断"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(188, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "曲げ"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(120, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "せん断"
        '
        'txtSvf14
        '
        Me.txtSvf14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf14.Location = New System.Drawing.Point(116, 60)
        Me.txtSvf14.Name = "txtSvf14"
        Me.txtSvf14.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf14.TabIndex = 8
        Me.txtSvf14.Text = "Svf14"
        Me.txtSvf14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSvf15
        '
        Me.txtSvf15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf15.Location = New System.Drawing.Point(228, 60)
        Me.txtSvf15.Name = "txtSvf15"
        Me.txtSvf15.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf15.TabIndex = 10
        Me.txtSvf15.Text = "Svf15"
        Me.txtSvf15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSvf16
        '
        Me.txtSvf16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf16.Location = New System.Drawing.Point(116, 84)
        Me.txtSvf16.Name = "txtSvf16"
        Me.txtSvf16.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf16.TabIndex = 13
        Me.txtSvf16.Text = "Svf16"
        Me.txtSvf16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSvf10
        '
        Me.txtSvf10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf10.Location = New System.Drawing.Point(64, 60)
        Me.txtSvf10.Name = "txtSvf10"
        Me.txtSvf10.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf10.TabIndex = 7
        Me.txtSvf10.Text = "Svf10"
        Me.txtSvf10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSvf12
        '
        Me.txtSvf12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf12.Location = New System.Drawing.Point(64, 84)
        Me.txtSvf12.Name = "txtSvf12"
        Me.txtSvf12.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf12.TabIndex = 12
        Me.txtSvf12.Text = "Svf12"
        Me.txtSvf12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(76, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 12)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "曲げ"
        '
        'txtSvf11
        '
        Me.txtSvf11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf11.Location = New System.Drawing.Point(176, 60)
        Me.txtSvf11.Name = "txtSvf11"
        Me.txtSvf11.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf11.TabIndex = 9
        Me.txtSvf11.Text = "Svf11"
        Me.txtSvf11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSvf13
        '
        Me.txtSvf13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf13.Location = New System.Drawing.Point(176, 84)
        Me.txtSvf13.Name = "txtSvf13"
        Me.txtSvf13.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf13.TabIndex = 14
        Me.txtSvf13.Text = "Svf13"
        Me.txtSvf13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSvf17
        '
        Me.txtSvf17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSvf17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSvf17.Location = New System.Drawing.Point(228, 84)
        Me.txtSvf17.Name = "txtSvf17"
        Me.txtSvf17.Size = New System.Drawing.Size(48, 20)
        Me.txtSvf17.TabIndex = 15
        Me.txtSvf17.Text = "Svf17"
        Me.txtSvf17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmSetu1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(290, 156)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSvf14)
        Me.Controls.Add(Me.txtSvf15)
        Me.Controls.Add(Me.txtSvf16)
        Me.Controls.Add(Me.txtSvf10)
        Me.Controls.Add(Me.txtSvf12)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtSvf11)
        Me.Controls.Add(Me.txtSvf13)
        Me.Controls.Add(Me.txtSvf17)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetu1"
        Me.ShowInTaskbar = False
        Me.Text = "初期値の設定"
        Me.ResumeLayout(False)

    End Sub

End Class
