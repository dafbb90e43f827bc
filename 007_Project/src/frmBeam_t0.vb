Option Strict Off
Option Explicit On

Imports System
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Partial Public Class frmBeam_t0
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' A Dim field inside a class is Private, so title, shape and cur_title can be reached from any
	''' part of this partial class but not from outside it.
	''' </summary>
	Dim title As String
	
	''' <summary>
	''' An Integer field starts at 0 until it is assigned, so any code that reads shape before
	''' assigning it sees 0.
	''' </summary>
	Dim shape As Integer
	
    ''' <summary>
    ''' With WithEvents, Handles clauses follow the field's current object. Assigning a different
    ''' control here unhooks the old one and hooks the new one.
    ''' </summary>
    Friend WithEvents LinkCmqShow2 As LinkLabel

    ''' <summary>
    ''' A ToolBar takes its button images from the ImageList set on its ImageList property, and each
    ''' button chooses one image by ImageIndex. Changing the order of images in the list changes
    ''' which picture each button shows.
    ''' </summary>
    Friend WithEvents ImgTool1 As ImageList
    Friend WithEvents ImgTool21 As ImageList
    ''' <summary>
    ''' A MenuItem raises Click when it is chosen. A MenuItem that has subitems also raises Popup
    ''' just before its list opens, which is the point at which subitems can be enabled or checked.
    ''' </summary>
    Friend WithEvents MenuItem1 As MenuItem
    Friend WithEvents mnuOpenZip As MenuItem
    Friend WithEvents mnuSaveZip As MenuItem
    Friend WithEvents mnuSaveMat As MenuItem
    Dim cur_title As String


#Region "Windows ÉtÉHÅ[ÉÄ ÉfÉUÉCÉ i ÉWÉFÉlÉåÅ[ÉgÉ^ ÉRÅ[Éh "

    'Windows Form Designer ÇÃÇΩÇﬂÇ…ïKóvÇ≈Ç∑ÅB
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' One ToolTip component serves many controls, and each control gets its text through
    ''' SetToolTip on this single instance.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' MainMenu and MenuItem are the older Windows Forms menu classes. A form shows a MainMenu
    ''' through its Menu property, not through MainMenuStrip.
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
    Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBarButton has no Click event of its own. Presses arrive as the toolbar's ButtonClick
    ''' event with the pressed button, and btnOpen and the others are told apart there.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file, and FileName should
    ''' be read only in that case.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' SaveFileDialog asks about overwriting an existing file only while OverwritePrompt is True.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuErase As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBefore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNext As System.Windows.Forms.MenuItem
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageListCmq As System.Windows.Forms.ImageList
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJIS As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SelectedIndex is -1 when there are no tab pages, so code that indexes TabPages with it must
    ''' allow for that value.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabCmqPage1 As System.Windows.Forms.TabPage
    Friend WithEvents PanelCmq0 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A LinkLabel reports presses through LinkClicked rather than Click, so redraw handlers must
    ''' handle LinkClicked.
    ''' </summary>
    Friend WithEvents LinkRedraw0 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' RadioButtons that share one parent container clear each other automatically, so radPic0_0
    ''' and radPic0_1 exclude each other only when they sit in the same container.
    ''' </summary>
    Friend WithEvents radPic0_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic0_0 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' CheckedChanged also fires when code sets Checked, not only when the user clicks the box.
    ''' </summary>
    Friend WithEvents chkDati20 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' SelectedIndexChanged also fires when code changes the selection, and SelectedIndex is -1
    ''' when nothing is selected.
    ''' </summary>
    Friend WithEvents cboCmqNum0 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInp20_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_0 As System.Windows.Forms.Label

#End Region
End Class
