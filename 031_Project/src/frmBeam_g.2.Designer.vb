Partial Class frmBeam_g
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelTD As System.Windows.Forms.Label
    Friend WithEvents LabelT As System.Windows.Forms.Label

    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf14 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents LabelB As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSvf12 As System.Windows.Forms.Label
    Friend WithEvents txtSvf12 As System.Windows.Forms.TextBox
    Friend WithEvents chkWeb As System.Windows.Forms.CheckBox
    Friend WithEvents txtSvf13 As System.Windows.Forms.TextBox
    Friend WithEvents LabelSvf13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LabelBoltHole As System.Windows.Forms.Label
    Friend WithEvents LabelBolt As System.Windows.Forms.Label
    Friend WithEvents chkJoint As System.Windows.Forms.CheckBox
    Friend WithEvents cboBolt As System.Windows.Forms.ComboBox
    Friend WithEvents txtSvf10 As System.Windows.Forms.TextBox
    Friend WithEvents chkSnow As System.Windows.Forms.CheckBox
    Friend WithEvents LabelZc As System.Windows.Forms.Label

    Friend WithEvents LabelIn As System.Windows.Forms.Label
    Friend WithEvents LabelZt As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpText As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByXml As System.Windows.Forms.MenuItem

End Class
