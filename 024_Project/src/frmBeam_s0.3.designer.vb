Partial Class frmBeam_s0
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboSupport As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents chkZakutsu As System.Windows.Forms.CheckBox
    Friend WithEvents chkJiju As System.Windows.Forms.CheckBox
    Friend WithEvents LabelM0 As System.Windows.Forms.Label

    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblSvf14 As System.Windows.Forms.Label
    Friend WithEvents txtSvf14 As System.Windows.Forms.TextBox
    Friend WithEvents txtSvf13 As System.Windows.Forms.TextBox
    Friend WithEvents lblSvf13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtSvf11 As System.Windows.Forms.TextBox
    Friend WithEvents radHifuku2 As System.Windows.Forms.RadioButton
    Friend WithEvents radHifuku1 As System.Windows.Forms.RadioButton
    Friend WithEvents radHifuku0 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSvf11 As System.Windows.Forms.Label
    Friend WithEvents cboM0 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtStad As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtDati31 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelStadN As System.Windows.Forms.Label
    Friend WithEvents LabelStadD As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtFc As System.Windows.Forms.TextBox
    Friend WithEvents LabelFc As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtDatf18 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf17 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf16 As System.Windows.Forms.TextBox
    Friend WithEvents LabelTD As System.Windows.Forms.Label
    Friend WithEvents LabelT As System.Windows.Forms.Label
    Friend WithEvents LabelB As System.Windows.Forms.Label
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

    Friend WithEvents ImageListHifuku As System.Windows.Forms.ImageList
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
End Class
