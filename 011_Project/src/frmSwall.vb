' Declares the window's controls, dialogs and printing components as Friend WithEvents fields of a
' Windows Forms form. WithEvents lets any part of this partial class attach handlers with Handles
' clauses, and Friend lets other code in the same assembly read and set these controls. Input is
' held in text boxes, numeric up-downs, combo boxes and check boxes across two input tab pages;
' results appear in labels on panels; and file, print and menu components sit alongside them.
Partial Public Class frmSwall
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' OpenFileDialog1/OpenFileDialog2 and SaveFileDialog1/SaveFileDialog2 are separate instances,
    ''' so settings such as Filter, FileName or InitialDirectory set on one pair never carry over to
    ''' the other.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' PanelResult1 and PanelResult2 are separate panels, so their Visible flags can be switched
    ''' independently.
    ''' </summary>
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' TabResult and TabInp are separate TabControls, so each keeps its own SelectedIndex and
    ''' selecting a page in one leaves the other unchanged.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' btnCalc is declared WithEvents, so a method ending in Handles btnCalc.Click is wired up
    ''' automatically when the field is assigned.
    ''' </summary>
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    ''' <summary>
    ''' The txtDatf fields are free-text TextBoxes, so their Text must be parsed before use, and
    ''' non-numeric or empty text has to be handled by the reading code.
    ''' </summary>
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents lblDatf8 As System.Windows.Forms.Label
    Friend WithEvents lblDatf9 As System.Windows.Forms.Label
    Friend WithEvents lblDatf10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckBox.Checked is a Boolean, and CheckedChanged fires on every toggle, including changes
    ''' made from code.
    ''' </summary>
    Friend WithEvents chkGamma As System.Windows.Forms.CheckBox
    Friend WithEvents lblDatf11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' The txtDati fields are NumericUpDown controls. Their Value is a Decimal clamped to
    ''' Minimum..Maximum, so reading it as an Integer needs a conversion, and out-of-range entries
    ''' are limited to those bounds.
    ''' </summary>
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' For a ComboBox, SelectedIndex is -1 while nothing is chosen, so code indexing by it must
    ''' allow for that case.
    ''' </summary>
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboBar20 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBar21 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBar22 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDati4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboBar23 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDati6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboBar24 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDati7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkDati0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDati1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' cboMethod is a ComboBox like the cboBar fields, so its choice is read through SelectedIndex
    ''' or SelectedItem.
    ''' </summary>
    Friend WithEvents cboMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' The lblResf labels show results only as Text strings, so numeric results must be formatted
    ''' before they are assigned.
    ''' </summary>
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    ''' <summary>
    ''' After Print() is called, PrintDocument raises PrintPage once per page. Setting
    ''' e.HasMorePages to True in the handler requests another page.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' These are classic MenuItem objects rather than ToolStripMenuItem, and each raises Click when
    ''' chosen.
    ''' </summary>
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem

#End Region

End Class
