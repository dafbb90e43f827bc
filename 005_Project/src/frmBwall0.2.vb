Imports System.Windows.Forms
Imports System.Drawing
Imports C1.C1Zip

Partial Public Class frmBwall0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナによって生成されたコード "

#End Region

End Class
