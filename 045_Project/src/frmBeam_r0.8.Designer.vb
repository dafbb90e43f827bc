Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

    ' frmBeam_r0's first part, as frmBeam_r's with the update window's menus, toolbar and title list.
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeam_r0))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImgTool21 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAdd = New System.Windows.Forms.ToolBarButton
        Me.btnBefore = New System.Windows.Forms.ToolBarButton
        Me.btnNext = New System.Windows.Forms.ToolBarButton
        Me.cboTitle = New System.Windows.Forms.ComboBox
        Me.mnuClose = New System.Windows.Forms.MenuItem
        Me.mnuReturn = New System.Windows.Forms.MenuItem
        Me.mnuErase = New System.Windows.Forms.MenuItem
        Me.mnuAdd = New System.Windows.Forms.MenuItem
        Me.mnuBefore = New System.Windows.Forms.MenuItem
        Me.mnuNext = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuName = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuNameOld = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuExpXml = New System.Windows.Forms.MenuItem
        Me.mnuImpXml = New System.Windows.Forms.MenuItem
        Me.mnuPdf = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuPrnset = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuDataPrint = New System.Windows.Forms.MenuItem
        Me.mnuPreview = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuEnd = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuSort = New System.Windows.Forms.MenuItem
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuRun = New System.Windows.Forms.MenuItem
        Me.mnuCalc = New System.Windows.Forms.MenuItem
        Me.mnuTool = New System.Windows.Forms.MenuItem
        Me.mnuDefault = New System.Windows.Forms.MenuItem
        Me.mnuUserMat = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuContents = New System.Windows.Forms.MenuItem
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.PanelTool1 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnOpen = New System.Windows.Forms.ToolBarButton
        Me.btnSave = New System.Windows.Forms.ToolBarButton
        Me.btnPrint = New System.Windows.Forms.ToolBarButton
        Me.btnPreview = New System.Windows.Forms.ToolBarButton
        Me.ImgTool1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTool2 = New System.Windows.Forms.Panel
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.PanelTool3 = New System.Windows.Forms.Panel
        Me.lblCount = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtDatf0_3 = New System.Windows.Forms.TextBox
        Me.txtDatf0_2 = New System.Windows.Forms.TextBox
        Me.txtDatf0_4 = New System.Windows.Forms.TextBox
        Me.txtDatf0_0 = New System.Windows.Forms.TextBox
        Me.txtDatf0_1 = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabCmq = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PanelCmq2 = New System.Windows.Forms.Panel
        Me.lblName2 = New System.Windows.Forms.Label
        Me.LinkName2 = New System.Windows.Forms.LinkLabel
        Me.LinkRedraw2 = New System.Windows.Forms.LinkLabel
        Me.radPic2_1 = New System.Windows.Forms.RadioButton
        Me.radPic2_0 = New System.Windows.Forms.RadioButton
        Me.chkDati22 = New System.Windows.Forms.CheckBox
        Me.cboCmqNum2 = New System.Windows.Forms.ComboBox
        Me.lblInp22_4 = New System.Windows.Forms.Label
        Me.lblInp22_3 = New System.Windows.Forms.Label
        Me.lblInp22_2 = New System.Windows.Forms.Label
        Me.lblInp22_1 = New System.Windows.Forms.Label
        Me.lblInp22_0 = New System.Windows.Forms.Label
        Me.lblInp12_4 = New System.Windows.Forms.Label
        Me.lblInp12_3 = New System.Windows.Forms.Label
        Me.lblInp12_2 = New System.Windows.Forms.Label
        Me.lblInp12_1 = New System.Windows.Forms.Label
        Me.lblInp12_0 = New System.Windows.Forms.Label
        Me.picCmq2 = New System.Windows.Forms.PictureBox
        Me.txtDatf2_0 = New System.Windows.Forms.TextBox
        Me.txtDatf2_1 = New System.Windows.Forms.TextBox
        Me.txtDatf2_2 = New System.Windows.Forms.TextBox
        Me.txtDatf2_3 = New System.Windows.Forms.TextBox
        Me.txtDatf2_4 = New System.Windows.Forms.TextBox
        Me.PanelCmq1 = New System.Windows.Forms.Panel
        Me.lblName1 = New System.Windows.Forms.Label
        Me.LinkName1 = New System.Windows.Forms.LinkLabel
        Me.LinkRedraw1 = New System.Windows.Forms.LinkLabel
        Me.radPic1_1 = New System.Windows.Forms.RadioButton
        Me.radPic1_0 = New System.Windows.Forms.RadioButton
        Me.chkDati21 = New System.Windows.Forms.CheckBox
        Me.cboCmqNum1 = New System.Windows.Forms.ComboBox
        Me.lblInp21_4 = New System.Windows.Forms.Label
        Me.lblInp21_3 = New System.Windows.Forms.Label
        Me.lblInp21_2 = New System.Windows.Forms.Label
        Me.lblInp21_1 = New System.Windows.Forms.Label
        Me.lblInp21_0 = New System.Windows.Forms.Label
        Me.lblInp11_4 = New System.Windows.Forms.Label
        Me.lblInp11_3 = New System.Windows.Forms.Label
        Me.lblInp11_2 = New System.Windows.Forms.Label
        Me.lblInp11_1 = New System.Windows.Forms.Label
        Me.lblInp11_0 = New System.Windows.Forms.Label
        Me.picCmq1 = New System.Windows.Forms.PictureBox
        Me.txtDatf1_0 = New System.Windows.Forms.TextBox
        Me.txtDatf1_1 = New System.Windows.Forms.TextBox
        Me.txtDatf1_2 = New System.Windows.Forms.TextBox
        Me.txtDatf1_3 = New System.Windows.Forms.TextBox
        Me.txtDatf1_4 = New System.Windows.Forms.TextBox
        Me.PanelCmq0 = New System.Windows.Forms.Panel
        Me.lblName0 = New System.Windows.Forms.Label
        Me.LinkName0 = New System.Windows.Forms.LinkLabel
        Me.LinkRedraw0 = New System.Windows.Forms.LinkLabel
        Me.radPic0_1 = New System.Windows.Forms.RadioButton
        Me.radPic0_0 = New System.Windows.Forms.RadioButton
        Me.chkDati20 = New System.Windows.Forms.CheckBox
        Me.cboCmqNum0 = New System.Windows.Forms.ComboBox
        Me.lblInp20_4 = New System.Windows.Forms.Label
        Me.lblInp20_3 = New System.Windows.Forms.Label
        Me.lblInp20_2 = New System.Windows.Forms.Label
        Me.lblInp20_1 = New System.Windows.Forms.Label
        Me.lblInp20_0 = New System.Windows.Forms.Label
        Me.lblInp10_4 = New System.Windows.Forms.Label
        Me.lblInp10_3 = New System.Windows.Forms.Label
        Me.lblInp10_2 = New System.Windows.Forms.Label
        Me.lblInp10_1 = New System.Windows.Forms.Label
        Me.lblInp10_0 = New System.Windows.Forms.Label
        Me.picCmq0 = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PanelCmq4 = New System.Windows.Forms.Panel
        Me.lblName4 = New System.Windows.Forms.Label
        Me.LinkName4 = New System.Windows.Forms.LinkLabel
        Me.LinkRedraw4 = New System.Windows.Forms.LinkLabel
        Me.radPic4_1 = New System.Windows.Forms.RadioButton
        Me.radPic4_0 = New System.Windows.Forms.RadioButton
        Me.chkDati24 = New System.Windows.Forms.CheckBox
        Me.cboCmqNum4 = New System.Windows.Forms.ComboBox
        Me.lblInp24_4 = New System.Windows.Forms.Label
        Me.lblInp24_3 = New System.Windows.Forms.Label
        Me.lblInp24_2 = New System.Windows.Forms.Label
        Me.lblInp24_1 = New System.Windows.Forms.Label
        Me.lblInp24_0 = New System.Windows.Forms.Label
        Me.lblInp14_4 = New System.Windows.Forms.Label
        Me.lblInp14_3 = New System.Windows.Forms.Label
        Me.lblInp14_2 = New System.Windows.Forms.Label
        Me.lblInp14_1 = New System.Windows.Forms.Label
        Me.lblInp14_0 = New System.Windows.Forms.Label
        Me.picCmq4 = New System.Windows.Forms.PictureBox
        Me.txtDatf4_0 = New System.Windows.Forms.TextBox
        Me.txtDatf4_1 = New System.Windows.Forms.TextBox
        Me.txtDatf4_2 = New System.Windows.Forms.TextBox
        Me.txtDatf4_3 = New System.Windows.Forms.TextBox
        Me.txtDatf4_4 = New System.Windows.Forms.TextBox
        Me.PanelCmq3 = New System.Windows.Forms.Panel
        Me.lblName3 = New System.Windows.Forms.Label
        Me.LinkName3 = New System.Windows.Forms.LinkLabel
        Me.LinkRedraw3 = New System.Windows.Forms.LinkLabel
        Me.radPic3_1 = New System.Windows.Forms.RadioButton
        Me.radPic3_0 = New System.Windows.Forms.RadioButton
        Me.chkDati23 = New System.Windows.Forms.CheckBox
        Me.cboCmqNum3 = New System.Windows.Forms.ComboBox
        Me.lblInp23_4 = New System.Windows.Forms.Label
        Me.lblInp23_3 = New System.Windows.Forms.Label
        Me.lblInp23_2 = New System.Windows.Forms.Label
        Me.lblInp23_1 = New System.Windows.Forms.Label
        Me.lblInp23_0 = New System.Windows.Forms.Label
        Me.lblInp13_4 = New System.Windows.Forms.Label
        Me.lblInp13_3 = New System.Windows.Forms.Label
        Me.lblInp13_2 = New System.Windows.Forms.Label
        Me.lblInp13_1 = New System.Windows.Forms.Label
        Me.lblInp13_0 = New System.Windows.Forms.Label
        Me.picCmq3 = New System.Windows.Forms.PictureBox
        Me.txtDatf3_0 = New System.Windows.Forms.TextBox
        Me.txtDatf3_1 = New System.Windows.Forms.TextBox
        Me.txtDatf3_2 = New System.Windows.Forms.TextBox
        Me.txtDatf3_3 = New System.Windows.Forms.TextBox
        Me.txtDatf3_4 = New System.Windows.Forms.TextBox
        Me.ImageListCmq = New System.Windows.Forms.ImageList(Me.components)
        Me.TabStage = New System.Windows.Forms.TabControl
        Me.TabStage0 = New System.Windows.Forms.TabPage
        Me.TabBase = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.chkMomentCurve = New System.Windows.Forms.CheckBox
        Me.cboCanti = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.LabelPhi = New System.Windows.Forms.Label
        Me.LabelD = New System.Windows.Forms.Label
        Me.LabelB = New System.Windows.Forms.Label
        Me.LabelL = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.DataGridBase = New System.Windows.Forms.DataGrid
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtAxis10 = New System.Windows.Forms.TextBox
        Me.txtAxis9 = New System.Windows.Forms.TextBox
        Me.txtAxis8 = New System.Windows.Forms.TextBox
        Me.txtAxis7 = New System.Windows.Forms.TextBox
        Me.txtAxis6 = New System.Windows.Forms.TextBox
        Me.txtAxis5 = New System.Windows.Forms.TextBox
        Me.txtAxis4 = New System.Windows.Forms.TextBox
        Me.txtAxis3 = New System.Windows.Forms.TextBox
        Me.txtAxis2 = New System.Windows.Forms.TextBox
        Me.txtAxis1 = New System.Windows.Forms.TextBox
        Me.txtAxis0 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboSpan = New System.Windows.Forms.ComboBox
        Me.lblCanti = New System.Windows.Forms.Label
        Me.cboStat = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtFc = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtKaburi = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.cboBarMat2 = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.cboBarMat1 = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.chkCon = New System.Windows.Forms.CheckBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkSection = New System.Windows.Forms.CheckBox
        Me.chkAlpha = New System.Windows.Forms.CheckBox
        Me.chkMc = New System.Windows.Forms.CheckBox
        Me.chkQcr = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtDatiSt1 = New System.Windows.Forms.NumericUpDown
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtDatiSt0 = New System.Windows.Forms.NumericUpDown
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.cboBar2 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.cboCenter = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.cboLoad = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LinkDefault = New System.Windows.Forms.LinkLabel
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtAdd1 = New System.Windows.Forms.TextBox
        Me.txtTawami = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboM0 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtDatf03 = New System.Windows.Forms.TextBox
        Me.txtDatf02 = New System.Windows.Forms.TextBox
        Me.txtDatf01 = New System.Windows.Forms.TextBox
        Me.txtDatf00 = New System.Windows.Forms.TextBox
        Me.lblDatf02 = New System.Windows.Forms.Label
        Me.lblDatf01 = New System.Windows.Forms.Label
        Me.lblDatf03 = New System.Windows.Forms.Label
        Me.lblDatf00 = New System.Windows.Forms.Label
        Me.cboMethod = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabStage1 = New System.Windows.Forms.TabPage
        Me.LinkCmqShow = New System.Windows.Forms.LinkLabel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.lblSpan = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtDatf1 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.radDati10 = New System.Windows.Forms.RadioButton
        Me.radDati11 = New System.Windows.Forms.RadioButton
        Me.PanelPos1 = New System.Windows.Forms.Panel
        Me.LinkBeforePos1 = New System.Windows.Forms.LinkLabel
        Me.LinkNextPos1 = New System.Windows.Forms.LinkLabel
        Me.lblAxis110 = New System.Windows.Forms.Label
        Me.lblAxis19 = New System.Windows.Forms.Label
        Me.lblAxis18 = New System.Windows.Forms.Label
        Me.lblAxis17 = New System.Windows.Forms.Label
        Me.lblAxis16 = New System.Windows.Forms.Label
        Me.lblAxis15 = New System.Windows.Forms.Label
        Me.lblAxis14 = New System.Windows.Forms.Label
        Me.lblAxis13 = New System.Windows.Forms.Label
        Me.lblAxis12 = New System.Windows.Forms.Label
        Me.lblAxis11 = New System.Windows.Forms.Label
        Me.lblAxis10 = New System.Windows.Forms.Label
        Me.radPos19 = New System.Windows.Forms.RadioButton
        Me.radPos18 = New System.Windows.Forms.RadioButton
        Me.radPos17 = New System.Windows.Forms.RadioButton
        Me.radPos16 = New System.Windows.Forms.RadioButton
        Me.radPos15 = New System.Windows.Forms.RadioButton
        Me.radPos14 = New System.Windows.Forms.RadioButton
        Me.radPos13 = New System.Windows.Forms.RadioButton
        Me.radPos12 = New System.Windows.Forms.RadioButton
        Me.radPos11 = New System.Windows.Forms.RadioButton
        Me.radPos10 = New System.Windows.Forms.RadioButton
        Me.LabelPos1 = New System.Windows.Forms.Label
        Me.TabStage2 = New System.Windows.Forms.TabPage
        Me.txtDatc1 = New System.Windows.Forms.TextBox
        Me.lblDatc1 = New System.Windows.Forms.Label
        Me.chkPrint = New System.Windows.Forms.CheckBox
        Me.LinkCalc1 = New System.Windows.Forms.LinkLabel
        Me.LinkCalc0 = New System.Windows.Forms.LinkLabel
        Me.LabelDL = New System.Windows.Forms.Label
        Me.LabelDeltaL = New System.Windows.Forms.Label
        Me.LabelDelta = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.LabelMDC = New System.Windows.Forms.Label
        Me.LabelMDL = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.DataGridRes = New System.Windows.Forms.DataGrid
        Me.PanelPos2 = New System.Windows.Forms.Panel
        Me.LinkBeforePos2 = New System.Windows.Forms.LinkLabel
        Me.LinkNextPos2 = New System.Windows.Forms.LinkLabel
        Me.lblAxis210 = New System.Windows.Forms.Label
        Me.lblAxis29 = New System.Windows.Forms.Label
        Me.lblAxis28 = New System.Windows.Forms.Label
        Me.lblAxis27 = New System.Windows.Forms.Label
        Me.lblAxis26 = New System.Windows.Forms.Label
        Me.lblAxis25 = New System.Windows.Forms.Label
        Me.lblAxis24 = New System.Windows.Forms.Label
        Me.lblAxis23 = New System.Windows.Forms.Label
        Me.lblAxis22 = New System.Windows.Forms.Label
        Me.lblAxis21 = New System.Windows.Forms.Label
        Me.lblAxis20 = New System.Windows.Forms.Label
        Me.radPos29 = New System.Windows.Forms.RadioButton
        Me.radPos28 = New System.Windows.Forms.RadioButton
        Me.radPos27 = New System.Windows.Forms.RadioButton
        Me.radPos26 = New System.Windows.Forms.RadioButton
        Me.radPos25 = New System.Windows.Forms.RadioButton
        Me.radPos24 = New System.Windows.Forms.RadioButton
        Me.radPos23 = New System.Windows.Forms.RadioButton
        Me.radPos22 = New System.Windows.Forms.RadioButton
        Me.radPos21 = New System.Windows.Forms.RadioButton
        Me.radPos20 = New System.Windows.Forms.RadioButton
        Me.LabelPos2 = New System.Windows.Forms.Label
        Me.PanelResult = New System.Windows.Forms.Panel
        Me.cboBarUse2 = New System.Windows.Forms.ComboBox
        Me.cboBarUse1 = New System.Windows.Forms.ComboBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtDati12 = New System.Windows.Forms.NumericUpDown
        Me.txtDati13 = New System.Windows.Forms.NumericUpDown
        Me.txtDati14 = New System.Windows.Forms.NumericUpDown
        Me.txtDati15 = New System.Windows.Forms.NumericUpDown
        Me.txtDati16 = New System.Windows.Forms.NumericUpDown
        Me.txtDati17 = New System.Windows.Forms.NumericUpDown
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.txtDati6 = New System.Windows.Forms.NumericUpDown
        Me.txtDati7 = New System.Windows.Forms.NumericUpDown
        Me.txtDati8 = New System.Windows.Forms.NumericUpDown
        Me.txtDati9 = New System.Windows.Forms.NumericUpDown
        Me.txtDati4 = New System.Windows.Forms.NumericUpDown
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.txtDati10 = New System.Windows.Forms.NumericUpDown
        Me.txtDati11 = New System.Windows.Forms.NumericUpDown
        Me.Label52 = New System.Windows.Forms.Label
        Me.LabelMcr = New System.Windows.Forms.Label
        Me.LabelM = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.LabelQR = New System.Windows.Forms.Label
        Me.LabelMR = New System.Windows.Forms.Label
        Me.LabelKentei = New System.Windows.Forms.Label
        Me.LabelBD = New System.Windows.Forms.Label
        Me.LabelEnd2 = New System.Windows.Forms.Label
        Me.LabelEnd1 = New System.Windows.Forms.Label
        Me.LabelEnd0 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.LabelQ = New System.Windows.Forms.Label
        Me.LabelStress = New System.Windows.Forms.Label
        Me.ImgStage = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOpenZip = New System.Windows.Forms.MenuItem
        Me.mnuSaveZip = New System.Windows.Forms.MenuItem
        Me.PanelTool1.SuspendLayout()
        Me.PanelTool2.SuspendLayout()
        Me.PanelTool3.SuspendLayout()
        Me.TabCmq.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelCmq2.SuspendLayout()
        CType(Me.picCmq2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCmq1.SuspendLayout()
        CType(Me.picCmq1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCmq0.SuspendLayout()
        CType(Me.picCmq0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.PanelCmq4.SuspendLayout()
        CType(Me.picCmq4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCmq3.SuspendLayout()
        CType(Me.picCmq3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabStage.SuspendLayout()
        Me.TabStage0.SuspendLayout()
        Me.TabBase.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtDatiSt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDatiSt0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabStage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.PanelPos1.SuspendLayout()
        Me.TabStage2.SuspendLayout()
        CType(Me.DataGridRes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPos2.SuspendLayout()
        Me.PanelResult.SuspendLayout()
        CType(Me.txtDati12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuTool, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuName, Me.mnuSave, Me.mnuNameOld, Me.MenuItem1, Me.mnuOpenZip, Me.mnuSaveZip, Me.MenuItem6, Me.mnuExpXml, Me.mnuImpXml, Me.mnuPdf, Me.MenuItem8, Me.mnuPrnset, Me.mnuPrint, Me.mnuDataPrint, Me.mnuPreview, Me.MenuItem13, Me.mnuClose, Me.mnuEnd})
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuNew
        '
        Me.mnuNew.Index = 0
        Me.mnuNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuNew.Text = "新規作成(&N)"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 1
        Me.mnuOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuOpen.Text = "開く(&O)..."
        '
        'mnuName
        '
        Me.mnuName.Index = 2
        Me.mnuName.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuName.Text = "名前をつけて保存(&A)..."
        '
        'mnuSave
        '
        Me.mnuSave.Index = 3
        Me.mnuSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSave.Text = "上書き保存(&S)"
        '
        'mnuNameOld
        '
        Me.mnuNameOld.Index = 4
        Me.mnuNameOld.Text = "旧版の形式で保存(&L)..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 8
        Me.MenuItem6.Text = "-"
        '
        'mnuExpXml
        '
        Me.mnuExpXml.Index = 9
        Me.mnuExpXml.Text = "XML/HTML文書の作成(&W)..."
        '
        'mnuImpXml
        '
        Me.mnuImpXml.Index = 10
        Me.mnuImpXml.Text = "XML文書の読込み(&R)..."
        '
        'mnuPdf
        '
        Me.mnuPdf.Index = 11
        Me.mnuPdf.Text = "PDF文書の作成(&M)..."
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 12
        Me.MenuItem8.Text = "-"
        '
        'mnuPrnset
        '
        Me.mnuPrnset.Index = 13
        Me.mnuPrnset.Text = "印刷書式の設定(&U)..."
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 14
        Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrint.Text = "印刷(&P)..."
        '
        'mnuDataPrint
        '
        Me.mnuDataPrint.Index = 15
        Me.mnuDataPrint.Text = "データを選択して印刷(&D)..."
        '
        'mnuPreview
        '
        Me.mnuPreview.Index = 16
        Me.mnuPreview.Text = "印刷プレビュー(&V)..."
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 17
        Me.MenuItem13.Text = "-"
        '
        'mnuClose
        '
        Me.mnuClose.Index = 18
        Me.mnuClose.Text = "閉じる(&C)"
        '
        'mnuEnd
        '
        Me.mnuEnd.Index = 19
        Me.mnuEnd.Text = "終了(&X)"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReturn, Me.mnuErase, Me.mnuSort, Me.mnuDelete, Me.MenuItem7, Me.mnuAdd, Me.mnuBefore, Me.mnuNext})
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuReturn
        '
        Me.mnuReturn.Index = 0
        Me.mnuReturn.Text = "現在のデータを元に戻す(&R)"
        '
        'mnuErase
        '
        Me.mnuErase.Index = 1
        Me.mnuErase.Text = "現在のデータを削除(&E)"
        '
        'mnuSort
        '
        Me.mnuSort.Index = 2
        Me.mnuSort.Text = "データの並べ替え(&S)..."
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 3
        Me.mnuDelete.Text = "任意のデータを削除(&D)..."
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Text = "-"
        '
        'mnuAdd
        '
        Me.mnuAdd.Index = 5
        Me.mnuAdd.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.mnuAdd.Text = "データの追加(&A)"
        '
        'mnuBefore
        '
        Me.mnuBefore.Index = 6
        Me.mnuBefore.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.mnuBefore.Text = "前のデータを表示(&B)"
        '
        'mnuNext
        '
        Me.mnuNext.Index = 7
        Me.mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.mnuNext.Text = "次のデータを表示(&F)"
        '
        'mnuRun
        '
        Me.mnuRun.Index = 2
        Me.mnuRun.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCalc})
        Me.mnuRun.Text = "実行(&R)"
        '
        'mnuCalc
        '
        Me.mnuCalc.Index = 0
        Me.mnuCalc.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuCalc.Text = "断面計算(&C)"
        '
        'mnuTool
        '
        Me.mnuTool.Index = 3
        Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDefault, Me.mnuUserMat})
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuDefault
        '
        Me.mnuDefault.Index = 0
        Me.mnuDefault.Text = "初期値の設定(&D)..."
        '
        'mnuUserMat
        '
        Me.mnuUserMat.Index = 1
        Me.mnuUserMat.Text = "許容応力度の定義(&M)..."
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuContents, Me.mnuSearch})
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuContents
        '
        Me.mnuContents.Index = 0
        Me.mnuContents.Text = "目次(&C)..."
        '
        'mnuSearch
        '
        Me.mnuSearch.Index = 1
        Me.mnuSearch.Text = "検索(&S)..."
        '
        'PanelTool1
        '
        Me.PanelTool1.Controls.Add(Me.ToolBar1)
        Me.PanelTool1.Location = New System.Drawing.Point(0, 0)
        Me.PanelTool1.Name = "PanelTool1"
        Me.PanelTool1.Size = New System.Drawing.Size(152, 28)
        Me.PanelTool1.TabIndex = 3
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnOpen, Me.btnSave, Me.btnPrint, Me.btnPreview})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImgTool1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(152, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'btnOpen
        '
        Me.btnOpen.ImageIndex = 0
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.ToolTipText = "開く"
        '
        'btnSave
        '
        Me.btnSave.ImageIndex = 1
        Me.btnSave.Name = "btnSave"
        Me.btnSave.ToolTipText = "上書き保存"
        '
        'btnPrint
        '
        Me.btnPrint.ImageIndex = 2
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.ToolTipText = "印刷"
        '
        'btnPreview
        '
        Me.btnPreview.ImageIndex = 3
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.ToolTipText = "印刷プレビュー"
        '
        'ImgTool1
        '
        Me.ImgTool1.ImageStream = CType(resources.GetObject("ImgTool1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTool1.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgTool1.Images.SetKeyName(0, "Open1.bmp")
        Me.ImgTool1.Images.SetKeyName(1, "Save1.bmp")
        Me.ImgTool1.Images.SetKeyName(2, "Print1.bmp")
        Me.ImgTool1.Images.SetKeyName(3, "Preview2.bmp")
        '
        'PanelTool2
        '
        Me.PanelTool2.Controls.Add(Me.ToolBar2)
        Me.PanelTool2.Location = New System.Drawing.Point(152, 0)
        Me.PanelTool2.Name = "PanelTool2"
        Me.PanelTool2.Size = New System.Drawing.Size(608, 28)
        Me.PanelTool2.TabIndex = 4
        '
        'ToolBar2
        '
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnAdd, Me.btnBefore, Me.btnNext})
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImgTool21
        Me.ToolBar2.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(608, 28)
        Me.ToolBar2.TabIndex = 0
        Me.ToolBar2.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'btnAdd
        '
        Me.btnAdd.ImageIndex = 0
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "データの追加"
        '
        'btnBefore
        '
        Me.btnBefore.ImageIndex = 1
        Me.btnBefore.Name = "btnBefore"
        Me.btnBefore.Text = "前のデータ"
        '
        'btnNext
        '
        Me.btnNext.ImageIndex = 2
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Text = "次のデータ"
        '
        'ImgTool21
        '
        Me.ImgTool21.ImageStream = CType(resources.GetObject("ImgTool21.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTool21.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImgTool21.Images.SetKeyName(0, "Tuika1.bmp")
        Me.ImgTool21.Images.SetKeyName(1, "Before2.bmp")
        Me.ImgTool21.Images.SetKeyName(2, "Next2.bmp")
        '
        'PanelTool3
        '
        Me.PanelTool3.Controls.Add(Me.lblCount)
        Me.PanelTool3.Controls.Add(Me.lblData)
        Me.PanelTool3.Controls.Add(Me.cboTitle)
        Me.PanelTool3.Controls.Add(Me.lblTitle)
        Me.PanelTool3.Location = New System.Drawing.Point(0, 28)
        Me.PanelTool3.Name = "PanelTool3"
        Me.PanelTool3.Size = New System.Drawing.Size(760, 28)
        Me.PanelTool3.TabIndex = 3
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(460, 8)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(11, 12)
        Me.lblCount.TabIndex = 3
        Me.lblCount.Text = "0"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Location = New System.Drawing.Point(364, 8)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(89, 12)
        Me.lblData.TabIndex = 2
        Me.lblData.Text = "現在のデータ数 ："
        '
        'cboTitle
        '
        Me.cboTitle.Location = New System.Drawing.Point(52, 4)
        Me.cboTitle.MaxLength = 49
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(296, 19)
        Me.cboTitle.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(4, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(40, 12)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "タイトル"
        '
        'txtDatf0_3
        '
        '
        'txtDatf0_2
        '
        '
        'txtDatf0_4
        '
        '
        'txtDatf0_0
        '
        '
        'txtDatf0_1
        '
        '
        'TabCmq
        '
        Me.TabCmq.TabIndex = 3
        '
        'TabPage1
        '
        '
        'PanelCmq2
        '
        '
        'lblName2
        '
        '
        'LinkName2
        '
        '
        'LinkRedraw2
        '
        '
        'radPic2_1
        '
        '
        'radPic2_0
        '
        '
        'chkDati22
        '
        '
        'cboCmqNum2
        '
        '
        'lblInp22_4
        '
        '
        'lblInp22_3
        '
        '
        'lblInp22_2
        '
        '
        'lblInp22_1
        '
        '
        'lblInp22_0
        '
        '
        'lblInp12_4
        '
        '
        'lblInp12_3
        '
        '
        'lblInp12_2
        '
        '
        'lblInp12_1
        '
        '
        'lblInp12_0
        '
        '
        'picCmq2
        '
        '
        'txtDatf2_0
        '
        '
        'txtDatf2_1
        '
        '
        'txtDatf2_2
        '
        '
        'txtDatf2_3
        '
        '
        'txtDatf2_4
        '
        '
        'PanelCmq1
        '
        '
        'lblName1
        '
        '
        'LinkName1
        '
        '
        'LinkRedraw1
        '
        Me.ImageListCmq.ImageStream = CType(resources.GetObject("ImageListCmq.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListCmq.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListCmq.Images.SetKeyName(0, "")
        Me.ImageListCmq.Images.SetKeyName(1, "")
        Me.ImageListCmq.Images.SetKeyName(2, "")
        Me.ImageListCmq.Images.SetKeyName(3, "")
        Me.ImageListCmq.Images.SetKeyName(4, "")
        Me.ImageListCmq.Images.SetKeyName(5, "")
        Me.ImageListCmq.Images.SetKeyName(6, "")
        Me.ImageListCmq.Images.SetKeyName(7, "")
        Me.ImageListCmq.Images.SetKeyName(8, "")
        Me.ImageListCmq.Images.SetKeyName(9, "")
        Me.ImageListCmq.Images.SetKeyName(10, "")
        Me.ImageListCmq.Images.SetKeyName(11, "")
        Me.ImageListCmq.Images.SetKeyName(12, "")
        Me.ImageListCmq.Images.SetKeyName(13, "")
        Me.ImageListCmq.Images.SetKeyName(14, "")
        Me.ImageListCmq.Images.SetKeyName(15, "")
        Me.ImageListCmq.Images.SetKeyName(16, "")
        Me.ImageListCmq.Images.SetKeyName(17, "")
        Me.ImageListCmq.Images.SetKeyName(18, "")
        Me.ImageListCmq.Images.SetKeyName(19, "")
        StageLayout.layout_stage0(Me)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
