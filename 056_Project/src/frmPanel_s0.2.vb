Option Explicit On
Imports C1.C1Pdf
Imports System.Drawing.Printing
Partial Public Class frmPanel_s0
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "
#End Region

End Class
