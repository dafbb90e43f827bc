Partial Public Class frmBase_u0
    Inherits System.Windows.Forms.Form

End Class
