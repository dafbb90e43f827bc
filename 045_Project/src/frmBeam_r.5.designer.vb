Partial Class frmBeam_r
    Inherits System.Windows.Forms.Form

End Class
