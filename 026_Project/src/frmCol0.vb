Partial Public Class frmCol0
    Inherits System.Windows.Forms.Form

#Region "宣言 --------------------------------------------------------------------"

    '----------------------------------
    'データ用配列
    '----------------------------------

    Private title As String                         'タイトル
    '----------------------------------
    'コントロール配列
    '----------------------------------

#End Region

    ''' <summary>
    ''' WithEvents fields can be named in Handles clauses. Assigning another object to one of these
    ''' fields moves those handlers from the old object to the new one. Setting a field to Nothing
    ''' leaves its Handles methods with no source.
    ''' </summary>
    Friend WithEvents Label56 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList holds no images until it is filled. A ToolBar shows images from it only when
    ''' its ImageList property points to the list, and each ToolBarButton then picks one entry by
    ''' ImageIndex.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A MenuItem appears only after it is added to the MenuItems collection of a MainMenu or of
    ''' another MenuItem. An item that is never added cannot be clicked, so its Click handler never
    ''' runs.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' This private string is separate from title and starts as Nothing, so any code that reads it
    ''' before assigning it gets Nothing.
    ''' </summary>
    Private cur_title As String

    ''' <summary>
    ''' This field starts as Nothing. IContainer extends IDisposable, and the standard Container
    ''' class disposes every component it holds when the container itself is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A single ToolTip serves many controls. Tip text is attached to each control through
    ''' SetToolTip, and a control with no text set shows no tip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A MainMenu is shown only once it is assigned to the form's Menu property. Its MenuItems form
    ''' the top row, and their child items form the drop-downs.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem whose Text is a single hyphen is drawn as a separator line, not as an item the
    ''' user can select.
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
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBarButton has no Click event of its own. The ToolBar raises ButtonClick and passes the
    ''' pressed button in the event arguments, so a handler tells btnOpen, btnSave and the others
    ''' apart by comparing that reference.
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
    ''' <summary>
    ''' The ComboBox's SelectedIndex is -1 while no entry is selected, so code that reads the chosen
    ''' entry has to handle that case.
    ''' </summary>
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms the dialog. FileName is
    ''' meaningful only after that result, because cancelling leaves it unchanged.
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
    ''' PrintDocument raises PrintPage once for each page. Setting HasMorePages to True in the event
    ''' arguments asks for another page, and leaving it False ends the job. A PrintDialog acts on a
    ''' document only after its Document property is set.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents ImageListSteel As System.Windows.Forms.ImageList
    Friend WithEvents ImageListBase As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A TabPage appears only after it is added to a TabControl's TabPages. A panel likewise
    ''' appears only after it is added to a parent's Controls.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LabelQSR As System.Windows.Forms.Label
    ''' <summary>
    ''' The lblResf fields are declared out of numeric order. Declaration order has no effect on
    ''' where the labels appear, which comes from each label's Location and from its parent's
    ''' Controls collection.
    ''' </summary>
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label

End Class
