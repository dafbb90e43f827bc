Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports C1.C1Zip
Imports System.Math

Partial Public Class frmBwall
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region
End Class
