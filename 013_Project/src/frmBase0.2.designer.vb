Partial Class frmBase0
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblResf36 As System.Windows.Forms.Label
    Friend WithEvents lblResf37 As System.Windows.Forms.Label
    Friend WithEvents lblResf38 As System.Windows.Forms.Label
    Friend WithEvents lblResf39 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog2 As SaveFileDialog
    Friend WithEvents mnuNameOld As MenuItem
    Friend WithEvents mnuPdf As MenuItem
End Class
