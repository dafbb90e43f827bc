Partial Public Class frmPile_q1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDatq0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatq1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatq2 As System.Windows.Forms.TextBox
    Private components As System.ComponentModel.IContainer

    'フォームは、コンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDatq0 = New System.Windows.Forms.TextBox
        Me.txtDatq1 = New System.Windows.Forms.TextBox
        Me.txtDatq2 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "場所打ち杭のヤング係数"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(172, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "中止"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(96, 96)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 24)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "既製コンクリート杭のヤング係数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(240, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "x 10000 N/mm2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "鋼管杭のヤング係数"
        '
        'txtDatq0
        '
        Me.txtDatq0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq0.Location = New System.Drawing.Point(184, 12)
        Me.txtDatq0.Name = "txtDatq0"
        Me.txtDatq0.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq0.TabIndex = 1
        Me.txtDatq0.Text = "Datq0"
        Me.txtDatq0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq1
        '
        Me.txtDatq1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq1.Location = New System.Drawing.Point(184, 36)
        Me.txtDatq1.Name = "txtDatq1"
        Me.txtDatq1.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq1.TabIndex = 4
        Me.txtDatq1.Text = "Datq1"
        Me.txtDatq1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDatq2
        '
        Me.txtDatq2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatq2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatq2.Location = New System.Drawing.Point(184, 60)
        Me.txtDatq2.Name = "txtDatq2"
        Me.txtDatq2.Size = New System.Drawing.Size(52, 20)
        Me.txtDatq2.TabIndex = 6
        Me.txtDatq2.Text = "Datq2"
        Me.txtDatq2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmPile_q1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(338, 132)
        Me.Controls.Add(Me.txtDatq0)
        Me.Controls.Add(Me.txtDatq1)
        Me.Controls.Add(Me.txtDatq2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPile_q1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ヤング係数の既定値の設定"
        Me.ResumeLayout(False)

    End Sub

End Class
