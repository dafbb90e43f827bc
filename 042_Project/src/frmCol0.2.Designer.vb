Partial Class frmCol0
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Friend WithEvents txtDatf19 As System.Windows.Forms.TextBox
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSnow As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboQs3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboQs2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtQs11 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs10 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs9 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs8 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs7 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs6 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs5 As System.Windows.Forms.TextBox
    Friend WithEvents lblQs5 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblQs3 As System.Windows.Forms.Label
    Friend WithEvents cboQs1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboQs0 As System.Windows.Forms.ComboBox
    Friend WithEvents lblQs0 As System.Windows.Forms.Label
    Friend WithEvents lblQs1 As System.Windows.Forms.Label
    Friend WithEvents txtQs0 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs1 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs2 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs3 As System.Windows.Forms.TextBox
    Friend WithEvents txtQs4 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblOpt3 As System.Windows.Forms.Label
    Friend WithEvents lblDt1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lblQs2 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtXf5 As System.Windows.Forms.TextBox
    Friend WithEvents txtXf4 As System.Windows.Forms.TextBox
    Friend WithEvents txtXf3 As System.Windows.Forms.TextBox
    Friend WithEvents txtXf2 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtXi1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtXf1 As System.Windows.Forms.TextBox
    Friend WithEvents txtXf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtXi0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp4 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkGamma As System.Windows.Forms.CheckBox
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtKaburi As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImpText As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByXml As System.Windows.Forms.MenuItem
#End Region

End Class
