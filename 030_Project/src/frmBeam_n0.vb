Imports C1.C1Zip
Imports C1.C1Pdf

Partial Public Class frmBeam_n0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A class-level Dim is Private, so only members of frmBeam_n0 can read or set this title text.
    ''' </summary>
    Dim title As String         '画面タイトル

    ''' <summary>
    ''' With WithEvents, assigning a new instance moves every Handles-clause handler from the old
    ''' object to the new one. Setting the field to Nothing detaches the handlers.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' An ImageList holds no images of its own until one is added. A ToolBar shows a button's
    ''' picture only when its ImageList property points at a list and the button's ImageIndex is
    ''' inside that list's range.
    ''' </summary>
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A CheckBox raises CheckedChanged whenever Checked flips, whether a user clicks it or code
    ''' assigns Checked, so any handler also runs when code sets the value.
    ''' </summary>
    Friend WithEvents chkScallop As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Each MenuItem raises its own Click event, so every menu entry needs its own Handles clause.
    ''' Friend lets any code in the same assembly reach these fields, not just this form.
    ''' </summary>
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveMat As System.Windows.Forms.MenuItem
    'ローカル変数
    Dim cur_title As String 'ファイルタイトル（パス含む）

    ''' <summary>
    ''' Kept Private, unlike the Friend controls, so code outside this class cannot reach this
    ''' container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' One ToolTip component serves many controls: SetToolTip stores a separate text for each
    ''' control it is given.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A MainMenu appears only after it is assigned to the form's Menu property. Its top-level
    ''' MenuItems and their nested MenuItems form the menu tree.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The numbered MenuItem fields keep their own names.
    ''' </summary>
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
    ''' ToolBar, MainMenu and MenuItem exist in .NET Framework Windows Forms but not in later .NET
    ''' Windows Forms. Moving this form off .NET Framework means replacing them with ToolStrip and
    ''' MenuStrip and rewiring their events.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    ''' <summary>
    ''' A Panel is a container, so controls added to it move, hide and dock with it.
    ''' </summary>
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton has no Click event of its own, so WithEvents here only exposes Disposed. A
    ''' button press is raised by the owning ToolBar's ButtonClick event, with the pressed button in
    ''' the event arguments.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Before a ComboBox item is chosen, SelectedIndex is -1, so code that indexes with it must
    ''' handle that case.
    ''' </summary>
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms. FileName holds a usable path
    ''' only in that case, so a Cancel must skip any file work.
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
    ''' <summary>
    ''' ToolBar2 raises a ButtonClick event separate from ToolBar1's. A handler for it tells btnAdd,
    ''' btnBefore and btnNext apart by comparing the button in its event arguments.
    ''' </summary>
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJIS As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A TabControl shows one TabPage at a time, but controls on hidden pages still exist and keep
    ''' their values.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A user cannot edit a Label, so the text in these result labels changes only when code
    ''' assigns their Text.
    ''' </summary>
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents LabelGosei As System.Windows.Forms.Label
    Friend WithEvents LabelLoad1 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents LabelLoad2 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents LabelX As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    ''' <summary>
    ''' PanelResult1 and PanelResult2 each carry their own set of the labels declared around them.
    ''' </summary>
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered Label fields keep their own names.
    ''' </summary>
    Friend WithEvents Label52 As System.Windows.Forms.Label

End Class
