<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeck2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstDeck As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit0 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit9 As System.Windows.Forms.Label
    Friend WithEvents LinkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstDeck = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDatf0 = New System.Windows.Forms.TextBox
        Me.lblUnit0 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.lblUnit1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDatf2 = New System.Windows.Forms.TextBox
        Me.lblUnit2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDatf3 = New System.Windows.Forms.TextBox
        Me.lblUnit3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDatf4 = New System.Windows.Forms.TextBox
        Me.lblUnit4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDatf5 = New System.Windows.Forms.TextBox
        Me.lblUnit5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDatf6 = New System.Windows.Forms.TextBox
        Me.lblUnit6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDatf7 = New System.Windows.Forms.TextBox
        Me.lblUnit7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDatf8 = New System.Windows.Forms.TextBox
        Me.lblUnit8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDatf9 = New System.Windows.Forms.TextBox
        Me.lblUnit9 = New System.Windows.Forms.Label
        Me.LinkAdd = New System.Windows.Forms.LinkLabel
        Me.LinkUpdate = New System.Windows.Forms.LinkLabel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstDeck
        '
        Me.lstDeck.ItemHeight = 12
        Me.lstDeck.Location = New System.Drawing.Point(8, 8)
        Me.lstDeck.Name = "lstDeck"
        Me.lstDeck.Size = New System.Drawing.Size(200, 268)
        Me.lstDeck.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtDatf0)
        Me.GroupBox1.Controls.Add(Me.lblUnit0)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDatf1)
        Me.GroupBox1.Controls.Add(Me.lblUnit1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDatf2)
        Me.GroupBox1.Controls.Add(Me.lblUnit2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDatf3)
        Me.GroupBox1.Controls.Add(Me.lblUnit3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtDatf4)
        Me.GroupBox1.Controls.Add(Me.lblUnit4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDatf5)
        Me.GroupBox1.Controls.Add(Me.lblUnit5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtDatf6)
        Me.GroupBox1.Controls.Add(Me.lblUnit6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtDatf7)
        Me.GroupBox1.Controls.Add(Me.lblUnit7)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtDatf8)
        Me.GroupBox1.Controls.Add(Me.lblUnit8)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtDatf9)
        Me.GroupBox1.Controls.Add(Me.lblUnit9)
        Me.GroupBox1.Location = New System.Drawing.Point(216, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 272)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "デッキプレート (幅1mあたり)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "H"
        '
        'txtDatf0
        '
        Me.txtDatf0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf0.Location = New System.Drawing.Point(60, 20)
        Me.txtDatf0.Name = "txtDatf0"
        Me.txtDatf0.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf0.TabIndex = 3
        Me.txtDatf0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit0
        '
        Me.lblUnit0.AutoSize = True
        Me.lblUnit0.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit0.Location = New System.Drawing.Point(126, 23)
        Me.lblUnit0.Name = "lblUnit0"
        Me.lblUnit0.TabIndex = 4
        Me.lblUnit0.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "B"
        '
        'txtDatf1
        '
        Me.txtDatf1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf1.Location = New System.Drawing.Point(60, 44)
        Me.txtDatf1.Name = "txtDatf1"
        Me.txtDatf1.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf1.TabIndex = 6
        Me.txtDatf1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit1
        '
        Me.lblUnit1.AutoSize = True
        Me.lblUnit1.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit1.Location = New System.Drawing.Point(126, 47)
        Me.lblUnit1.Name = "lblUnit1"
        Me.lblUnit1.TabIndex = 7
        Me.lblUnit1.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "b"
        '
        'txtDatf2
        '
        Me.txtDatf2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf2.Location = New System.Drawing.Point(60, 68)
        Me.txtDatf2.Name = "txtDatf2"
        Me.txtDatf2.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf2.TabIndex = 9
        Me.txtDatf2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit2
        '
        Me.lblUnit2.AutoSize = True
        Me.lblUnit2.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit2.Location = New System.Drawing.Point(126, 71)
        Me.lblUnit2.Name = "lblUnit2"
        Me.lblUnit2.TabIndex = 10
        Me.lblUnit2.Text = "mm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "b1"
        '
        'txtDatf3
        '
        Me.txtDatf3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf3.Location = New System.Drawing.Point(60, 92)
        Me.txtDatf3.Name = "txtDatf3"
        Me.txtDatf3.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf3.TabIndex = 12
        Me.txtDatf3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit3
        '
        Me.lblUnit3.AutoSize = True
        Me.lblUnit3.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit3.Location = New System.Drawing.Point(126, 95)
        Me.lblUnit3.Name = "lblUnit3"
        Me.lblUnit3.TabIndex = 13
        Me.lblUnit3.Text = "mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "t"
        '
        'txtDatf4
        '
        Me.txtDatf4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf4.Location = New System.Drawing.Point(60, 116)
        Me.txtDatf4.Name = "txtDatf4"
        Me.txtDatf4.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf4.TabIndex = 15
        Me.txtDatf4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit4
        '
        Me.lblUnit4.AutoSize = True
        Me.lblUnit4.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit4.Location = New System.Drawing.Point(126, 119)
        Me.lblUnit4.Name = "lblUnit4"
        Me.lblUnit4.TabIndex = 16
        Me.lblUnit4.Text = "mm"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "A"
        '
        'txtDatf5
        '
        Me.txtDatf5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf5.Location = New System.Drawing.Point(60, 140)
        Me.txtDatf5.Name = "txtDatf5"
        Me.txtDatf5.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf5.TabIndex = 18
        Me.txtDatf5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit5
        '
        Me.lblUnit5.AutoSize = True
        Me.lblUnit5.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit5.Location = New System.Drawing.Point(126, 143)
        Me.lblUnit5.Name = "lblUnit5"
        Me.lblUnit5.TabIndex = 19
        Me.lblUnit5.Text = "cm2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "y"
        '
        'txtDatf6
        '
        Me.txtDatf6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf6.Location = New System.Drawing.Point(60, 164)
        Me.txtDatf6.Name = "txtDatf6"
        Me.txtDatf6.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf6.TabIndex = 21
        Me.txtDatf6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit6
        '
        Me.lblUnit6.AutoSize = True
        Me.lblUnit6.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit6.Location = New System.Drawing.Point(126, 167)
        Me.lblUnit6.Name = "lblUnit6"
        Me.lblUnit6.TabIndex = 22
        Me.lblUnit6.Text = "cm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 191)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "I"
        '
        'txtDatf7
        '
        Me.txtDatf7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf7.Location = New System.Drawing.Point(60, 188)
        Me.txtDatf7.Name = "txtDatf7"
        Me.txtDatf7.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf7.TabIndex = 24
        Me.txtDatf7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit7
        '
        Me.lblUnit7.AutoSize = True
        Me.lblUnit7.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit7.Location = New System.Drawing.Point(126, 191)
        Me.lblUnit7.Name = "lblUnit7"
        Me.lblUnit7.TabIndex = 25
        Me.lblUnit7.Text = "cm4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 215)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Ze1"
        '
        'txtDatf8
        '
        Me.txtDatf8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf8.Location = New System.Drawing.Point(60, 212)
        Me.txtDatf8.Name = "txtDatf8"
        Me.txtDatf8.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf8.TabIndex = 27
        Me.txtDatf8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit8
        '
        Me.lblUnit8.AutoSize = True
        Me.lblUnit8.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit8.Location = New System.Drawing.Point(126, 215)
        Me.lblUnit8.Name = "lblUnit8"
        Me.lblUnit8.TabIndex = 28
        Me.lblUnit8.Text = "cm3"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Ze2"
        '
        'txtDatf9
        '
        Me.txtDatf9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatf9.Location = New System.Drawing.Point(60, 236)
        Me.txtDatf9.Name = "txtDatf9"
        Me.txtDatf9.Size = New System.Drawing.Size(60, 19)
        Me.txtDatf9.TabIndex = 30
        Me.txtDatf9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit9
        '
        Me.lblUnit9.AutoSize = True
        Me.lblUnit9.ForeColor = System.Drawing.Color.Purple
        Me.lblUnit9.Location = New System.Drawing.Point(126, 239)
        Me.lblUnit9.Name = "lblUnit9"
        Me.lblUnit9.TabIndex = 31
        Me.lblUnit9.Text = "cm3"
        '
        'LinkAdd
        '
        Me.LinkAdd.AutoSize = True
        Me.LinkAdd.Location = New System.Drawing.Point(8, 286)
        Me.LinkAdd.Name = "LinkAdd"
        Me.LinkAdd.TabIndex = 32
        Me.LinkAdd.Text = "データの追加"
        '
        'LinkUpdate
        '
        Me.LinkUpdate.AutoSize = True
        Me.LinkUpdate.Location = New System.Drawing.Point(100, 286)
        Me.LinkUpdate.Name = "LinkUpdate"
        Me.LinkUpdate.TabIndex = 33
        Me.LinkUpdate.Text = "データの修正"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(246, 282)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 34
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(326, 282)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 35
        Me.btnCancel.Text = "中止"
        '
        'frmDeck2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(414, 316)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LinkUpdate)
        Me.Controls.Add(Me.LinkAdd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lstDeck)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeck2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "デッキプレートの登録"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
