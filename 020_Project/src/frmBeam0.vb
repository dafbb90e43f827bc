' Declares the controls, components and private state of a Windows Forms window. The window has a
' main menu, two toolbars, file, print and preview dialogs, a print document and a tabbed result
' area of labels. Every control reference is Friend WithEvents, so event handlers can be wired to
' these fields with Handles clauses and stay attached when a field is given a new object. No
' methods are declared alongside these fields.
Partial Public Class frmBeam0
    Inherits System.Windows.Forms.Form

    '宣言
    Private title As String
    Private l_name As String
    Private r_name As String


    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Dim at class level in a class is Private by default, so only this class can use cur_title.
    ''' </summary>
    Dim cur_title As String ' カーソル位置の梁符号
    ''' <summary>
    ''' When an IContainer is disposed, it disposes every component that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#Disable Warning IDE1006 ' 命名スタイル
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' MainMenu and MenuItem are the older Windows Forms menu classes, and each MenuItem raises its
    ''' own Click event.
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
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBar raises a single ButtonClick event for all its ToolBarButtons, so a handler tells
    ''' btnOpen, btnSave and the other buttons apart by comparing e.Button.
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
    ''' ShowDialog returns a DialogResult, and the chosen path in FileName is only meaningful when
    ''' the result is OK.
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
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page and keeps printing while the handler sets
    ''' e.HasMorePages to True. Preview and print both drive the same event.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The lblResf labels are declared out of numeric order, but declaration order has no effect on
    ''' layout or behaviour.
    ''' </summary>
    Friend WithEvents lblResf63 As System.Windows.Forms.Label
    Friend WithEvents lblResf64 As System.Windows.Forms.Label
    Friend WithEvents lblResf62 As System.Windows.Forms.Label
    Friend WithEvents lblResf61 As System.Windows.Forms.Label
    Friend WithEvents lblResf60 As System.Windows.Forms.Label
    Friend WithEvents lblResf59 As System.Windows.Forms.Label
    Friend WithEvents lblResf56 As System.Windows.Forms.Label
    Friend WithEvents lblResf58 As System.Windows.Forms.Label
    Friend WithEvents lblResf54 As System.Windows.Forms.Label
    Friend WithEvents lblResf57 As System.Windows.Forms.Label
    Friend WithEvents lblResf55 As System.Windows.Forms.Label
    Friend WithEvents lblResf53 As System.Windows.Forms.Label
    Friend WithEvents lblResf52 As System.Windows.Forms.Label
    Friend WithEvents lblResf51 As System.Windows.Forms.Label
    Friend WithEvents lblResf48 As System.Windows.Forms.Label
    Friend WithEvents lblResf50 As System.Windows.Forms.Label
    Friend WithEvents lblResf46 As System.Windows.Forms.Label
    Friend WithEvents lblResf49 As System.Windows.Forms.Label
#Enable Warning IDE1006 ' 命名スタイル
End Class
