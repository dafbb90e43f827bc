Imports Microsoft.VisualBasic.Strings
Imports C1.C1Pdf
Imports C1.C1Zip
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frmYoh0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declares the state of a Windows form: two Integer flags, two title strings and WithEvents
    ''' references to its menus, toolbars, panels, labels, file dialogs, image lists, tool tip and a
    ''' result tab. Because the class is Partial, these fields join every other Partial declaration
    ''' of frmYoh0 into one class, and any member of that class can read or set them. The flags
    ''' start at 0, and the strings and control references start at Nothing, until something assigns
    ''' them.
    ''' </summary>
    Dim title As String
    ''' <summary>
    ''' An Integer field starts at 0 before any assignment, so any test on this flag sees 0 until
    ''' code sets it.
    ''' </summary>
    Dim pic_flag As Integer
    ''' <summary>
    ''' Like pic_flag, this starts at 0 until something assigns it.
    ''' </summary>
    Dim load_flag As Integer


    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields. Assigning a new control to the field
    ''' moves the handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label24 is declared with Label25 outside the designer region below, yet it acts the same. It
    ''' is a Friend field, so any code in the same assembly can reach it.
    ''' </summary>
    Friend WithEvents Label24 As System.Windows.Forms.Label

    ''' <summary>
    ''' An ImageList holds images by zero-based index. A ToolBar that takes one of these lists
    ''' shows, for each button, the image at that button's ImageIndex.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A MenuItem raises Click when it is chosen and Popup before its submenu opens, so Handles
    ''' clauses on these fields react to menu use.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A String field starts as Nothing. Member access such as cur_title.Length throws until it is
    ''' assigned, whereas Len(cur_title) returns 0.
    ''' </summary>
    Private cur_title As String
#Region " Windows フォーム デザイナによって生成されたコード "


    ''' <summary>
    ''' A Container that implements IContainer disposes every component added to it when it is
    ''' itself disposed. Until it is assigned, this field is Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' One ToolTip can give tip text to many controls, with the text for each control set through
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A MainMenu appears only once it is assigned to the form's Menu property. Its MenuItems nest
    ''' through their own MenuItems collections.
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
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBar raises ButtonClick and passes the pressed ToolBarButton in e.Button. ToolBarButton
    ''' raises no Click of its own, so handlers tell buttons apart by comparing e.Button with fields
    ''' such as btnOpen.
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
    ''' ShowDialog returns DialogResult.OK only when the user confirms. The chosen path is then in
    ''' FileName, and Filter and DefaultExt shape which file names are offered.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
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
    ''' <summary>
    ''' A TabControl shows the pages in its TabPages collection. Its SelectedIndex is -1 while it
    ''' has no pages.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents LabelKatsudou As System.Windows.Forms.Label
    Friend WithEvents LabelTentou As System.Windows.Forms.Label
    Friend WithEvents LabelSigma As System.Windows.Forms.Label
    Friend WithEvents LabeleL As System.Windows.Forms.Label
    Friend WithEvents Labele As System.Windows.Forms.Label
    Friend WithEvents Labeld As System.Windows.Forms.Label
    Friend WithEvents LabelMr As System.Windows.Forms.Label
    Friend WithEvents LabelMt As System.Windows.Forms.Label
    Friend WithEvents LabelKa As System.Windows.Forms.Label
    Friend WithEvents LabelPV1 As System.Windows.Forms.Label
    Friend WithEvents LabelPH1 As System.Windows.Forms.Label
    Friend WithEvents LabelPV As System.Windows.Forms.Label
    Friend WithEvents LabelPH As System.Windows.Forms.Label
    Friend WithEvents LabelW4 As System.Windows.Forms.Label
    Friend WithEvents LabelW3 As System.Windows.Forms.Label
    Friend WithEvents LabelW2 As System.Windows.Forms.Label
    Friend WithEvents LabelW1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Label only shows its Text. These four labels differ only by the digit suffix, 0 to 3.
    ''' </summary>
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
#End Region
End Class
