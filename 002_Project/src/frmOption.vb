''' <summary>
''' Options dialog that loads a use-default flag and a folder path from a current-user registry key,
''' lets the user pick the folder through a link label, and writes both back when OK is clicked.
''' </summary>
Public Class frmOption
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

#End Region

    Private Sub LinkBrowse_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBrowse.LinkClicked
        ' The path changes only when the user confirms a folder; cancelling keeps the previous
        ' text.
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            txtPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
    ' the default folder Mainform opens (GetDefaultDir): ChartPrint\Startup UseDefault, DefaultDir
    Private Const KEY_STARTUP As String = "Software\Structure\ChartPrint\Startup"

    Private Sub frmOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CreateSubKey opens the key or creates it if absent, so a first run gets an unchecked box
        ' and an empty path.
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KEY_STARTUP)
        chkDefault.Checked = CInt(key.GetValue("UseDefault", 0)) > 0
        txtPath.Text = CStr(key.GetValue("DefaultDir", ""))
        key.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KEY_STARTUP)
        ' Stored as 1 or 0, which the load's greater-than-zero test reads back as checked or
        ' unchecked.
        key.SetValue("UseDefault", If(chkDefault.Checked, 1, 0))
        key.SetValue("DefaultDir", txtPath.Text)
        key.Close()
    End Sub
End Class
