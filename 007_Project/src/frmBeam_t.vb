Partial Public Class frmBeam_t
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナ生成コード "

    ''' <summary>
    ''' An unassigned String is Nothing. Len and the = "" comparison in Visual Basic treat it as
    ''' empty, but calling a String method on it raises a NullReferenceException.
    ''' </summary>
    Private title As String

    ''' <summary>
    ''' A LinkLabel reports a click on its link text through LinkClicked, which is separate from the
    ''' ordinary Click event; WithEvents lets a Handles clause in this class receive either one.
    ''' </summary>
    Friend WithEvents LinkCmqShow2 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' An ImageList hands out images by index. A ToolBar shows them only once its ImageList
    ''' property refers to the list, and a button whose ImageIndex lies past Images.Count - 1 shows
    ''' no picture.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A MenuItem raises Click when chosen. Items nested under it sit in its MenuItems collection,
    ''' and only top-level items appear directly on the MainMenu bar.
    ''' </summary>
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveMat As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Until assigned, this holds 0.
    ''' </summary>
    Private shape As Integer    ' 2017.10.13

#End Region

    ''' <summary>
    ''' Components added to this container are disposed together with it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' One ToolTip serves many controls: SetToolTip(control, text) stores the text for each
    ''' control, and passing an empty string removes that control's tip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields are declared out of numeric order, which has no effect on screen. Placement
    ''' comes from each label's Location and Dock settings and from the order in which labels join a
    ''' Controls collection.
    ''' </summary>
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The menu appears only when this MainMenu is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrnset As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDataPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBar docks to the top of its container by default, and its buttons live in its Buttons
    ''' collection.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton has no Click event of its own. A press on any of these buttons arrives through
    ''' the owning ToolBar's ButtonClick event, and e.Button tells which one was pressed.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms, and only then should
    ''' FileName be read as the chosen path; after Cancel, FileName keeps its earlier value.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' With the default OverwritePrompt of True, the dialog asks before an existing file is chosen
    ''' as the save target.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The order of the TabPages collection sets the order of the tabs. SelectedIndex is -1 while
    ''' the control has no pages.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    ''' <summary>
    ''' Text is an empty string, not Nothing, when the box is blank. CDbl("") throws
    ''' InvalidCastException while Val("") gives 0, so numeric reads need a guard.
    ''' </summary>
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected. In the DropDown style, Text can hold typed
    ''' input that matches no list item.
    ''' </summary>
    Friend WithEvents cboM0 As System.Windows.Forms.ComboBox
    Friend WithEvents PanelCmq0 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Assigning a new Image does not dispose the one it replaces.
    ''' </summary>
    Friend WithEvents picCmq0 As System.Windows.Forms.PictureBox
    Friend WithEvents cboCmqNum0 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Checked reads True for both the Checked and Indeterminate states, so a three-state box needs
    ''' CheckState to tell them apart.
    ''' </summary>
    Friend WithEvents chkDati20 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDatf0_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_2 As System.Windows.Forms.TextBox

End Class
