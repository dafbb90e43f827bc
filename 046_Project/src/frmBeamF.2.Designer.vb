Partial Class frmBeamF
    Inherits System.Windows.Forms.Form

End Class
