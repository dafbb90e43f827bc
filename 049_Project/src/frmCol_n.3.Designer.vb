Partial Class frmCol_n
	Inherits System.Windows.Forms.Form

    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByXml As System.Windows.Forms.MenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkKyokuritsu As System.Windows.Forms.CheckBox
End Class
