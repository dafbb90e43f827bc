Partial Class frmCol0
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuByText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByXml As System.Windows.Forms.MenuItem

End Class
