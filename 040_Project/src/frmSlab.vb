Imports C1.C1Pdf

Partial Public Class frmSlab
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' WithEvents lets any method with a Handles clause on these controls attach automatically.
	''' Assigning a new instance moves those handlers to it, and assigning Nothing detaches them.
	''' </summary>
	Friend WithEvents lblDatf5 As System.Windows.Forms.Label
	Friend WithEvents lblDatf4 As System.Windows.Forms.Label
	Friend WithEvents lblDatf3 As System.Windows.Forms.Label
	Friend WithEvents lblDatf2 As System.Windows.Forms.Label
	Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
	Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
	Friend WithEvents lblDatf1 As System.Windows.Forms.Label
	Friend WithEvents lblDatf0 As System.Windows.Forms.Label
	Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
	Friend WithEvents cboGamma As System.Windows.Forms.ComboBox
	Friend WithEvents cboFc As System.Windows.Forms.ComboBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents lblData As System.Windows.Forms.Label
	Friend WithEvents lblCount As System.Windows.Forms.Label
	''' <summary>
	''' ToolBarButton raises no Click event of its own. Clicks arrive through the parent ToolBar's
	''' ButtonClick event, and the handler tells buttons apart by comparing e.Button with these
	''' fields.
	''' </summary>
	Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
	Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents LinkBar2 As System.Windows.Forms.LinkLabel
	Friend WithEvents LinkBar1 As System.Windows.Forms.LinkLabel
	Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
	Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
	Friend WithEvents PanelBar As System.Windows.Forms.Panel
	''' <summary>
	''' There is one size box and one spacing box per bar direction. Keep the 0 to 3 suffixes
	''' matched when adding or reordering them.
	''' </summary>
	Friend WithEvents cboBarKei0 As System.Windows.Forms.ComboBox
	Friend WithEvents cboBarKei1 As System.Windows.Forms.ComboBox
	Friend WithEvents cboBarKei2 As System.Windows.Forms.ComboBox
	Friend WithEvents cboBarKei3 As System.Windows.Forms.ComboBox
	Friend WithEvents cboBarPitch0 As System.Windows.Forms.ComboBox
	Friend WithEvents cboBarPitch1 As System.Windows.Forms.ComboBox
	Friend WithEvents cboBarPitch2 As System.Windows.Forms.ComboBox
	Friend WithEvents cboBarPitch3 As System.Windows.Forms.ComboBox
	Friend WithEvents TabResult As System.Windows.Forms.TabControl
	Friend WithEvents TabInp As System.Windows.Forms.TabControl
	Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
	Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
	Friend WithEvents LinkBarOK As System.Windows.Forms.LinkLabel
	Friend WithEvents LinkBarClose As System.Windows.Forms.LinkLabel
	Friend WithEvents btnCalc As System.Windows.Forms.Button
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	''' <summary>
	''' Output is drawn in the PrintPage handler. Further pages print only while e.HasMorePages is
	''' set to True.
	''' </summary>
	Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXML As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
End Class
