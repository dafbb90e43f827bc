' Edits the three e_young values in a small dialog placed 30 units right of and below
' cur_left/cur_top, which LinkYoung_LinkClicked sets before showing it. On OK, the dialog parses
' the text boxes and writes each accepted value both to the registry key that frmPile_q reads at
' load and to e_young.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32

Partial Public Class frmPile_q1

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmPile_q1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDatq0.Text = RC6Mod.float_to_str(e_young(0), 0)
        txtDatq1.Text = RC6Mod.float_to_str(e_young(1), 0)
        txtDatq2.Text = RC6Mod.float_to_str(e_young(2), 0)
        Me.Left = cur_left + 30 : Me.Top = cur_top + 30
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim em1 As Single = RC6Mod.str_to_float(txtDatq0.Text)
        Dim em2 As Single = RC6Mod.str_to_float(txtDatq1.Text)
        Dim em3 As Single = RC6Mod.str_to_float(txtDatq2.Text)

        Dim ms_reg As RegistryKey
        ms_reg = Registry.CurrentUser.OpenSubKey("Software\Structure\RCS7\Startup3", True)

        ' A value is stored only if it is above 0.001. Otherwise that registry entry and its
        ' e_young slot keep their previous values, while the dialog still closes with OK.
        If em1 > 0.001 Then ms_reg.SetValue("DefPile1", em1) : e_young(0) = em1
        If em2 > 0.001 Then ms_reg.SetValue("DefPile2", em2) : e_young(1) = em2
        If em3 > 0.001 Then ms_reg.SetValue("DefPile3", em3) : e_young(2) = em3

        ms_reg.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
