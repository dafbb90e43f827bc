' Edits a name, a flag and six numeric values held in shared variables. Load copies them into the
' text boxes and checkbox. The OK handler checks the edits, writes them back, calls put_hi_bar and
' closes with DialogResult.OK.
Option Strict Off
Option Explicit On 
Public Class frmMat3
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmMat3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tstr(5) As String
        Dim idx As Integer

        txtBarName.Text = hi_bar_name
        For idx = 0 To 5
            tstr(idx) = ""
            ' Values under 0.0001 count as unset and show blank, except slots 4 and 5, which get
            ' the defaults 0.002 and 1.2.
            If hi_bar_data(idx) < 0.0001 Then
                If idx = 4 Then
                    tstr(idx) = "0.002"
                ElseIf idx = 5 Then
                    tstr(idx) = "1.2"
                End If
            Else
                tstr(idx) = float_to_str(hi_bar_data(idx), 0)
            End If
        Next

        txtBar0.Text = tstr(0)
        txtBar1.Text = tstr(1)
        txtBar2.Text = tstr(2)
        txtBar3.Text = tstr(3)
        txtBar4.Text = tstr(4)
        txtBar5.Text = tstr(5)

        chkHiBar.Checked = int_to_bool(hi_bar)
        ' Places the dialog 30 pixels right of and below cur_left and cur_top.
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim idx As Integer
        Dim bar_data(5) As Single

        If Trim(txtBarName.Text) = "" Then
            err_200("名称は必ず入力して下さい", 0)
            Exit Sub
        End If

        '///// コンバート
        bar_data(0) = str_to_float(txtBar0.Text)
        bar_data(1) = str_to_float(txtBar1.Text)
        bar_data(2) = str_to_float(txtBar2.Text)
        bar_data(3) = str_to_float(txtBar3.Text)
        bar_data(4) = str_to_float(txtBar4.Text)
        bar_data(5) = str_to_float(txtBar5.Text)

        '///// 入力チェック
        For idx = 0 To 5
            ' Any value below 0.0001 stops the save, and the failing index is added to the
            ' message.
            If bar_data(idx) < 0.0001 Then
                err_200("すべての値を入力して下さい" + CStr(idx), 0)
                Exit Sub
            End If
        Next

        ' Slot 5 must be at least 100 times slot 4. The defaults pass (100 × 0.002 = 0.2 ≤ 1.2),
        ' but 0.02 with 1.2 fails (2 > 1.2).
        If bar_data(4) < 0.0001 Or bar_data(5) < 0.01 Or 100.0 * bar_data(4) > bar_data(5) Then
            err_200("「最小pw」または「最大pw」の値に誤りがあります", 0)
            Exit Sub
        End If

        ' The shared values change only after every check passes, so a rejected entry leaves them
        ' as they were.
        hi_bar_name = Trim(txtBarName.Text)
        hi_bar = bool_to_int(chkHiBar.Checked)
        hi_bar_def = 1
        For idx = 0 To 5
            hi_bar_data(idx) = bar_data(idx)
        Next

        put_hi_bar()
        Me.DialogResult = DialogResult.OK

    End Sub
End Class
