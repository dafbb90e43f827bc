' Declares the controls and a few private state fields of a Windows Forms window: a legacy main
' menu with file, edit, run, tool and help items, two toolbars with their buttons and image lists,
' open and save file dialogs, a result tab page, numeric inputs, combo boxes, labels and picture
' boxes. Every control is declared WithEvents, so any method with a Handles clause naming one of
' them is attached when the field is assigned and detached when it is reassigned. Option Strict
' Off allows implicit narrowing conversions and late binding throughout the class.
Option Strict Off
Option Explicit On 
Imports System.Math
Imports C1.C1Pdf
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmBase0
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkHook As System.Windows.Forms.CheckBox
    Friend WithEvents chkFuchaku As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkXY As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Plain private state; unlike the controls, these fields raise no events and are not shared
    ''' outside the class.
    ''' </summary>
    Private title As String
    Private pic_flag As Integer

    Private cur_title As String
    ''' <summary>
    ''' An IContainer can own components such as the ToolTip and image lists, so disposing it
    ''' disposes them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' MainMenu and MenuItem are the older menu classes; each MenuItem raises its own Click event,
    ''' which the WithEvents declarations let handlers bind to directly.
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
    ''' The legacy ToolBar has no per-button click event; it raises ButtonClick with the pressed
    ''' button in its event argument, so the ToolBarButton fields are told apart by comparing
    ''' against that argument.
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
    ''' ShowDialog on either file dialog returns a DialogResult, and the chosen path is only
    ''' meaningful when that result is OK.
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
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPile As System.Windows.Forms.ImageList
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents LabelWarning As System.Windows.Forms.Label
    Friend WithEvents lblResf31 As System.Windows.Forms.Label
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboBar0 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' NumericUpDown holds a Decimal Value kept within Minimum and Maximum; assigning an
    ''' out-of-range Value throws ArgumentOutOfRangeException, and under Option Strict Off reading
    ''' Value into an Integer or Double converts implicitly.
    ''' </summary>
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelDesign As System.Windows.Forms.Label
    Friend WithEvents LabelResult2 As System.Windows.Forms.Label
    Friend WithEvents LabelResult1 As System.Windows.Forms.Label
    ''' <summary>
    ''' PictureBox fields can show a bitmap or be drawn on through their Paint event.
    ''' </summary>
    Friend WithEvents picDirY1 As System.Windows.Forms.PictureBox
    Friend WithEvents picDirX1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelResult3 As System.Windows.Forms.Panel
    Friend WithEvents LabelBar2 As System.Windows.Forms.Label
    Friend WithEvents LabelTau2 As System.Windows.Forms.Label

End Class
