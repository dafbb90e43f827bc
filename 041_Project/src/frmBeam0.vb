' Partial form class declaring title and name string fields, a designer component container and a
' tooltip.
Imports C1.C1Pdf
Imports C1.C1Zip

Partial Public Class frmBeam0
    Inherits System.Windows.Forms.Form

    Dim title, l_name, r_name As String

    Dim cur_title As String

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
