Partial Public Class frmBeam
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    '入力データ

    '出力データ

    '計算過程 (RC用)

    'タイトル
    Private title As String, l_name As String, r_name As String

#End Region

#Region "Click"
#End Region

    ''' <summary>
    ''' These WithEvents fields sit outside the designer region but still take part in Handles
    ''' clauses. Assigning a new control to one moves its Handles handlers from the old control to
    ''' the new one.
    ''' </summary>
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList holds images looked up by index and keeps a single ImageSize for all of them,
    ''' so images of two different sizes need two lists such as these. A ToolBar shows a button's
    ''' ImageIndex picture only once its ImageList property refers to the list.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A MenuItem that owns child items raises Popup as its submenu opens, while Click comes from
    ''' items that are chosen directly.
    ''' </summary>
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

#Region " Windows フォーム デザイナで必要です。"
    'フォーム デザイナで使用します。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更してください。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, so other forms can
    ''' read or change them directly.
    ''' </summary>
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Label only displays its Text string, so any numeric result shown here must first be turned
    ''' into text. Reading a value back from a label means parsing that text again.
    ''' </summary>
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MainMenu is shown only after it is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Top-level items appear in the order of MainMenu1's MenuItems collection, and subitems appear
    ''' in the order of their parent's MenuItems collection. The order in which these fields are
    ''' declared has no effect.
    ''' </summary>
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
    ''' A ToolBar docks to the top of its container by default and sizes itself from its buttons'
    ''' images, so changing the image size of the list it uses also changes the bar's height.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    ''' <summary>
    ''' When several docked controls share one parent, the order of the parent's Controls collection
    ''' decides which edge space each one claims. Moving a panel within that collection can
    ''' rearrange the layout.
    ''' </summary>
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    ''' <summary>
    ''' TextChanged is raised whenever Text changes, whether the user types or code assigns a new
    ''' value. Handlers on this box therefore also run when the form fills it in.
    ''' </summary>
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Labels never take keyboard focus. An ampersand mnemonic in a label's Text moves focus to the
    ''' next control in tab order instead.
    ''' </summary>
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton has no Click event of its own. The owning ToolBar raises ButtonClick, and the
    ''' pressed button arrives in the event arguments, so the handler must tell these buttons apart.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Each file dialog is a separate instance, so each keeps its own Filter, InitialDirectory and
    ''' last FileName between uses.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A SaveFileDialog's OverwritePrompt defaults to True, so the user is asked before an existing
    ''' file is confirmed as the save target.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A TabControl shows one TabPage at a time, but controls on the hidden pages still exist and
    ''' keep their values. Inputs on an unselected page can still be read or written from code.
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
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' Page order on screen follows the TabControl's TabPages collection, and SelectedIndex is -1
    ''' while the control has no pages.
    ''' </summary>
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents LabelPos1 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf63 As System.Windows.Forms.Label
    Friend WithEvents lblResf64 As System.Windows.Forms.Label
    Friend WithEvents lblResf62 As System.Windows.Forms.Label
    Friend WithEvents lblResf61 As System.Windows.Forms.Label
    Friend WithEvents lblResf60 As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked is a Boolean, and CheckedChanged fires on every change to it, including assignments
    ''' made in code. Setting this box programmatically therefore runs the same handlers as a user
    ''' click.
    ''' </summary>
    Friend WithEvents chkCon As System.Windows.Forms.CheckBox
    Friend WithEvents txtDatf114 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf113 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf112 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf111 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf110 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A TextBox holds free text, so any number read from one must be parsed. The text may be empty
    ''' or malformed.
    ''' </summary>
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf11 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf14 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf16 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf17 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf18 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf19 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Keyboard order among these boxes comes from each control's TabIndex value, not from the
    ''' numbers in the field names or from their declaration order.
    ''' </summary>
    Friend WithEvents txtDatf116 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf117 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf115 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf118 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf119 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file. On Cancel it returns
    ''' DialogResult.Cancel and leaves FileName as it was before the call.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpText As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' With CheckFileExists at its default of True, an OpenFileDialog lets the user confirm only a
    ''' file that already exists.
    ''' </summary>
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Setting Enabled to False keeps a menu item in view but stops its Click, while setting
    ''' Visible to False removes it from the menu entirely.
    ''' </summary>
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem's check mark is not toggled on Click by itself; code must set Checked, and
    ''' RadioCheck only changes the mark's shape to a dot.
    ''' </summary>
    Friend WithEvents mnuByText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuByXml As System.Windows.Forms.MenuItem

#End Region

End Class
