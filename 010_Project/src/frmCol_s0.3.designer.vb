Partial Class frmCol_s0
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboSupport As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents chkZakutsu As System.Windows.Forms.CheckBox
    Friend WithEvents LabelM0 As System.Windows.Forms.Label

    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblSvf14 As System.Windows.Forms.Label
    Friend WithEvents txtSvf14 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf13 As System.Windows.Forms.TextBox
    Friend WithEvents lblSvf13 As System.Windows.Forms.Label
    Friend WithEvents cboM0 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageInp4 As System.Windows.Forms.TabPage
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtSvf10 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cboMasatsu As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboHTB As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboBoltMat As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cboSteelMat As System.Windows.Forms.ComboBox

    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents btnCalc As System.Windows.Forms.Button

    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
End Class
