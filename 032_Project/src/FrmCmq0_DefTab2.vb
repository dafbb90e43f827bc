Partial Public Class frmCmq0
    Inherits System.Windows.Forms.Form

End Class
