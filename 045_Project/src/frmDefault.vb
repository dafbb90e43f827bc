' Dialog that fills two text boxes through get_default on load and, on OK, saves each box's text
' under the current user's Startup3 registry key before closing with an OK result.
Imports Microsoft.Win32

Partial Public Class frmDefault
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmDefault_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '初期設定値セット
        get_default(txtTawami.Text, txtAdd1.Text)

        '表示位置指定
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim rkey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Structure\RCS7\Startup3")
        Dim n As Single = str_to_float(txtTawami.Text)

        ' A value of 0.001 or less is not written, so the key keeps its earlier DefBeam1 entry.
        If n > 0.001 Then
            rkey.SetValue("DefBeam1", txtTawami.Text)
        End If
        n = str_to_float(txtAdd1.Text)
        If n > 0.001 Then
            rkey.SetValue("DefBeam2", txtAdd1.Text)
        End If
        rkey.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
