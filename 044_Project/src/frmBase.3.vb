Imports C1.C1Pdf
Imports System.Drawing.Drawing2D
Imports C1.C1Zip


Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

End Class
