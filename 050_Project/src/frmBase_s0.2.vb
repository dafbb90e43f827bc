Partial Public Class frmBase_s0
    Inherits System.Windows.Forms.Form
End Class
