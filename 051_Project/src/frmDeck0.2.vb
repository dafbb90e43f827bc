Option Strict On

Imports System
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports C1.C1Pdf

Partial Public Class frmDeck0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

End Class
