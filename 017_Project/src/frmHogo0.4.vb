Partial Public Class frmHogo0
    Inherits System.Windows.Forms.Form

End Class
