Partial Class frmPanel_s
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtDatf28 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf29 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents LabelBH1 As System.Windows.Forms.Label
    Friend WithEvents LabelBB1 As System.Windows.Forms.Label
    Friend WithEvents LabelBT1 As System.Windows.Forms.Label
    Friend WithEvents LabelBR1 As System.Windows.Forms.Label
    Friend WithEvents txtDatf213 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf212 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf211 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf210 As System.Windows.Forms.TextBox
    Friend WithEvents cboSteelMat0 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupCol2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelBR2 As System.Windows.Forms.Label
    Friend WithEvents LabelBT2 As System.Windows.Forms.Label
    Friend WithEvents LabelBB2 As System.Windows.Forms.Label
    Friend WithEvents LabelBH2 As System.Windows.Forms.Label
    Friend WithEvents LabelNL2 As System.Windows.Forms.Label
    Friend WithEvents LabelCol2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf214 As System.Windows.Forms.TextBox
    Friend WithEvents LabelX23 As System.Windows.Forms.Label
    Friend WithEvents LabelX22 As System.Windows.Forms.Label
    Friend WithEvents LabelX21 As System.Windows.Forms.Label
    Friend WithEvents txtDatf217 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf216 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf215 As System.Windows.Forms.TextBox
    Friend WithEvents LabelKN21 As System.Windows.Forms.Label
    Friend WithEvents LabelNE2 As System.Windows.Forms.Label
    Friend WithEvents LabelKN22 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboSteelMat1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelHH As System.Windows.Forms.Label
    Friend WithEvents LabelHB As System.Windows.Forms.Label
    Friend WithEvents LabelHTw As System.Windows.Forms.Label
    Friend WithEvents LabelHTf As System.Windows.Forms.Label
    Friend WithEvents LabelHR As System.Windows.Forms.Label
    Friend WithEvents chkSameBeam As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents chkSameCol As System.Windows.Forms.CheckBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem

End Class
