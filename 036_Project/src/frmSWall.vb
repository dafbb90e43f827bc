' Declares the controls of a Windows Forms window as fields of one partial class: a classic main
' menu with file, edit and help items, two toolbars with their image lists and buttons, file
' dialogs, tab controls for input and result pages, and a set of numbered result labels. Every
' control field is Friend WithEvents, so event handlers in the class can bind to these fields with
' Handles clauses and other code in the same assembly can reach the controls. The fields start as
' Nothing, and any access before they are assigned throws a NullReferenceException.
Imports System.Drawing.Printing


Partial Public Class frmSWall

    Inherits System.Windows.Forms.Form
    Private title As String

    ''' <summary>
    ''' Friend scope lets any code in the assembly read or change this label. WithEvents makes
    ''' reassigning the field move every Handles binding to the new object.
    ''' </summary>
    Friend WithEvents Label69 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolBar gets its button pictures from the ImageList set in its ImageList property, and
    ''' each button picks one by ImageIndex.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' One ToolTip component can serve many controls, since each control's text is registered with
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The numbered result labels are declared out of numeric order. Declaration order does not
    ''' change layout, which comes from Location, Dock and the order in which controls are added.
    ''' </summary>
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MainMenu shows only once it is assigned to the form's Menu property. The MenuItem fields
    ''' below become its entries through their MenuItems collections.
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
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBar raises a single ButtonClick event for all of its buttons, so one handler has to
    ''' tell the buttons apart.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton has no Click event of its own. A ButtonClick handler identifies the pressed
    ''' button by comparing e.Button with these fields.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms. FileName is meaningful only
    ''' in that case, so cancelled dialogs must be checked before reading it.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A TabControl shows one TabPage at a time, and SelectedIndex or SelectedTab reports which
    ''' one. Controls on hidden pages still exist and keep their values.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    ''' <summary>
    ''' These labels are declared in descending order, which has no effect on how they are shown.
    ''' </summary>
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label

End Class
