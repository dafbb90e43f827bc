<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKai2
    Inherits System.Windows.Forms.Form

    'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPos0 As System.Windows.Forms.Label
    Friend WithEvents lblArea0 As System.Windows.Forms.Label
    Friend WithEvents lblPos1 As System.Windows.Forms.Label
    Friend WithEvents lblArea1 As System.Windows.Forms.Label
    Friend WithEvents lblPos2 As System.Windows.Forms.Label
    Friend WithEvents lblArea2 As System.Windows.Forms.Label
    Friend WithEvents lblPos3 As System.Windows.Forms.Label
    Friend WithEvents lblArea3 As System.Windows.Forms.Label
    Friend WithEvents lblPos4 As System.Windows.Forms.Label
    Friend WithEvents lblArea4 As System.Windows.Forms.Label
    Friend WithEvents lblPos5 As System.Windows.Forms.Label
    Friend WithEvents lblArea5 As System.Windows.Forms.Label
    Friend WithEvents lblPos6 As System.Windows.Forms.Label
    Friend WithEvents lblArea6 As System.Windows.Forms.Label
    Friend WithEvents lblPos7 As System.Windows.Forms.Label
    Friend WithEvents lblArea7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPos0 = New System.Windows.Forms.Label()
        Me.lblArea0 = New System.Windows.Forms.Label()
        Me.lblPos1 = New System.Windows.Forms.Label()
        Me.lblArea1 = New System.Windows.Forms.Label()
        Me.lblPos2 = New System.Windows.Forms.Label()
        Me.lblArea2 = New System.Windows.Forms.Label()
        Me.lblPos3 = New System.Windows.Forms.Label()
        Me.lblArea3 = New System.Windows.Forms.Label()
        Me.lblPos4 = New System.Windows.Forms.Label()
        Me.lblArea4 = New System.Windows.Forms.Label()
        Me.lblPos5 = New System.Windows.Forms.Label()
        Me.lblArea5 = New System.Windows.Forms.Label()
        Me.lblPos6 = New System.Windows.Forms.Label()
        Me.lblArea6 = New System.Windows.Forms.Label()
        Me.lblPos7 = New System.Windows.Forms.Label()
        Me.lblArea7 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.Text = "位置"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(76, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.Text = "必要鉄筋量"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(176, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 16)
        Me.Label3.Text = "鉄筋径・ピッチ  検定比"
        '
        'lblPos0
        '
        Me.lblPos0.Location = New System.Drawing.Point(16, 36)
        Me.lblPos0.Name = "lblPos0"
        Me.lblPos0.Size = New System.Drawing.Size(60, 16)
        '
        'lblArea0
        '
        Me.lblArea0.Location = New System.Drawing.Point(76, 36)
        Me.lblArea0.Name = "lblArea0"
        Me.lblArea0.Size = New System.Drawing.Size(88, 16)
        Me.lblArea0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPos1
        '
        Me.lblPos1.Location = New System.Drawing.Point(16, 60)
        Me.lblPos1.Name = "lblPos1"
        Me.lblPos1.Size = New System.Drawing.Size(60, 16)
        '
        'lblArea1
        '
        Me.lblArea1.Location = New System.Drawing.Point(76, 60)
        Me.lblArea1.Name = "lblArea1"
        Me.lblArea1.Size = New System.Drawing.Size(88, 16)
        Me.lblArea1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPos2
        '
        Me.lblPos2.Location = New System.Drawing.Point(16, 84)
        Me.lblPos2.Name = "lblPos2"
        Me.lblPos2.Size = New System.Drawing.Size(60, 16)
        '
        'lblArea2
        '
        Me.lblArea2.Location = New System.Drawing.Point(76, 84)
        Me.lblArea2.Name = "lblArea2"
        Me.lblArea2.Size = New System.Drawing.Size(88, 16)
        Me.lblArea2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPos3
        '
        Me.lblPos3.Location = New System.Drawing.Point(16, 108)
        Me.lblPos3.Name = "lblPos3"
        Me.lblPos3.Size = New System.Drawing.Size(60, 16)
        '
        'lblArea3
        '
        Me.lblArea3.Location = New System.Drawing.Point(76, 108)
        Me.lblArea3.Name = "lblArea3"
        Me.lblArea3.Size = New System.Drawing.Size(88, 16)
        Me.lblArea3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPos4
        '
        Me.lblPos4.Location = New System.Drawing.Point(16, 132)
        Me.lblPos4.Name = "lblPos4"
        Me.lblPos4.Size = New System.Drawing.Size(60, 16)
        '
        'lblArea4
        '
        Me.lblArea4.Location = New System.Drawing.Point(76, 132)
        Me.lblArea4.Name = "lblArea4"
        Me.lblArea4.Size = New System.Drawing.Size(88, 16)
        Me.lblArea4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPos5
        '
        Me.lblPos5.Location = New System.Drawing.Point(16, 156)
        Me.lblPos5.Name = "lblPos5"
        Me.lblPos5.Size = New System.Drawing.Size(60, 16)
        '
        'lblArea5
        '
        Me.lblArea5.Location = New System.Drawing.Point(76, 156)
        Me.lblArea5.Name = "lblArea5"
        Me.lblArea5.Size = New System.Drawing.Size(88, 16)
        Me.lblArea5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPos6
        '
        Me.lblPos6.Location = New System.Drawing.Point(16, 180)
        Me.lblPos6.Name = "lblPos6"
        Me.lblPos6.Size = New System.Drawing.Size(60, 16)
        '
        'lblArea6
        '
        Me.lblArea6.Location = New System.Drawing.Point(76, 180)
        Me.lblArea6.Name = "lblArea6"
        Me.lblArea6.Size = New System.Drawing.Size(88, 16)
        Me.lblArea6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPos7
        '
        Me.lblPos7.Location = New System.Drawing.Point(16, 204)
        Me.lblPos7.Name = "lblPos7"
        Me.lblPos7.Size = New System.Drawing.Size(60, 16)
        '
        'lblArea7
        '
        Me.lblArea7.Location = New System.Drawing.Point(76, 204)
        Me.lblArea7.Name = "lblArea7"
        Me.lblArea7.Size = New System.Drawing.Size(88, 16)
        Me.lblArea7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(176, 32)
        Me.ComboBox1.MaxDropDownItems = 22
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox1.TabIndex = 2
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(176, 56)
        Me.ComboBox2.MaxDropDownItems = 22
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox2.TabIndex = 3
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(176, 80)
        Me.ComboBox3.MaxDropDownItems = 22
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox3.TabIndex = 4
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(176, 104)
        Me.ComboBox4.MaxDropDownItems = 22
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox4.TabIndex = 5
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Location = New System.Drawing.Point(176, 128)
        Me.ComboBox5.MaxDropDownItems = 22
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox5.TabIndex = 6
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.Location = New System.Drawing.Point(176, 152)
        Me.ComboBox6.MaxDropDownItems = 22
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox6.TabIndex = 7
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.Location = New System.Drawing.Point(176, 176)
        Me.ComboBox7.MaxDropDownItems = 22
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox7.TabIndex = 8
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.Location = New System.Drawing.Point(176, 200)
        Me.ComboBox8.MaxDropDownItems = 22
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox8.TabIndex = 9
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(288, 232)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "中止"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(208, 232)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'frmKai2
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(372, 268)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblPos0)
        Me.Controls.Add(Me.lblArea0)
        Me.Controls.Add(Me.lblPos1)
        Me.Controls.Add(Me.lblArea1)
        Me.Controls.Add(Me.lblPos2)
        Me.Controls.Add(Me.lblArea2)
        Me.Controls.Add(Me.lblPos3)
        Me.Controls.Add(Me.lblArea3)
        Me.Controls.Add(Me.lblPos4)
        Me.Controls.Add(Me.lblArea4)
        Me.Controls.Add(Me.lblPos5)
        Me.Controls.Add(Me.lblArea5)
        Me.Controls.Add(Me.lblPos6)
        Me.Controls.Add(Me.lblArea6)
        Me.Controls.Add(Me.lblPos7)
        Me.Controls.Add(Me.lblArea7)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.ComboBox8)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKai2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "検定比の一覧"
        Me.ResumeLayout(False)

    End Sub

End Class
