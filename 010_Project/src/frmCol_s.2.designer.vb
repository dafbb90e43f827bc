Partial Class frmCol_s
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtSvf13 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf14 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents chkZakutsu As System.Windows.Forms.CheckBox
    Friend WithEvents txtDati30 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboSteelMat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cboBoltMat As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboHTB As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboMasatsu As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtSvf10 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf14 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents LabelM0 As System.Windows.Forms.Label
    Friend WithEvents lblSvf14 As System.Windows.Forms.Label
    Friend WithEvents lblSvf13 As System.Windows.Forms.Label
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJIS As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
End Class
