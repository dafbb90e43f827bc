' Declares the controls and components of a Windows Forms window: image lists, a tab page, check
' boxes, combo boxes, numeric spinners, labels, a classic MainMenu with its items, two toolbars
' and their buttons, file and print dialogs, a print document, and eight result labels. Every
' control field is declared WithEvents, so any method in the class can attach to its events with a
' Handles clause instead of calling AddHandler. The one non-control field in the class is title, a
' string that each method of the class can read and write. Declaration order has no effect on
' layout or behaviour.
Partial Public Class frmYuko
    Inherits System.Windows.Forms.Form

    '縁あご軸力計算
#Region " Windows フォーム デザイナで生成されたコード "

    '計算用ﾊﾟﾗﾒｰﾀ
    Private title As String                         '題名
    ''' <summary>
    ''' Two image lists, one per toolbar, from which a ToolBar can draw button pictures by index.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents chkBar1 As System.Windows.Forms.CheckBox
    Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelBar12 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown holds a Decimal Value, so any code reading it as a whole number has to
    ''' convert it.
    ''' </summary>
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This is not WithEvents and is not a control, so no Handles clause can attach to it. It
    ''' remains Nothing until something assigns a container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A single ToolTip component serves every control on the form, and each control gets its own
    ''' text through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Result labels lblResf0 to lblResf7 are declared in no particular order here and at the later
    ''' group of four. Only their names link them as a series.
    ''' </summary>
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The MainMenu owns the top-level MenuItem entries such as mnuFile, mnuEdit and mnuHelp, which
    ''' in turn own their submenu items.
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
    ''' A ToolBar raises one ButtonClick event for all its buttons and passes the pressed
    ''' ToolBarButton in the event arguments, so one handler per bar can tell the buttons apart.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' The open and save dialogs return a path only when ShowDialog returns OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintDocument raises PrintPage once for each page and keeps printing while the handler sets
    ''' HasMorePages to True. PrintDialog1 supplies the printer settings.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' The button and the menu item are separate controls, so each needs its own Click handler even
    ''' if both do the same job.
    ''' </summary>
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox in its default drop-down style accepts typed text as well as list picks, so its
    ''' Text can hold a value that is not in the list.
    ''' </summary>
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
#End Region

End Class
