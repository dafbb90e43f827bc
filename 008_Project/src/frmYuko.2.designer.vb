Partial Public Class frmYuko
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem

    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
End Class
