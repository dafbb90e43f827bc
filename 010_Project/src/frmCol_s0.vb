' Declares the fields of a Windows Forms form: thirteen result labels, a small data area (screen
' title, a base-shear value, a section-shape pattern number and a current title), and the
' designer-managed controls. Those controls are a main menu, two tool bars with buttons, panels,
' open and save dialogs, and a tab page with a picture box, radio buttons, a check box, a combo
' box, two rows of input labels and three text boxes. Every control field is declared WithEvents,
' so a method of the class can attach to its events with a Handles clause. Nothing is assigned or
' computed in this declaration.
Partial Public Class frmCol_s0
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The thirteen labels lblResf0 to lblResf12 share one declaration, one name per index 0 to 12,
    ''' so code can gather them into an array in index order, as frmBeamCr does with its eight
    ''' lblResf labels.
    ''' </summary>
    Friend WithEvents lblResf0, lblResf1, lblResf2, lblResf3, lblResf4, lblResf5, lblResf6, lblResf7, lblResf8, lblResf9, lblResf10, lblResf11, lblResf12 As System.Windows.Forms.Label

#Region " 共通データエリア "
    Private title As String             '画面タイトル

    ''' <summary>
    ''' Integer fields start at 0, so canti and shape read as 0 before any assignment. A
    ''' 0 here cannot be told apart from a value never set.
    ''' </summary>
    Private canti As Integer            'ベースシェア算定用
    Private shape As Integer            '断面形状パターンNo.(集計表示用)
    '#### <=== ADD START 
    '#### ADD END ===>

    Private cur_title As String
#End Region

#Region " Windows フォーム デザイナで生成されたコード "

    '注意: 次のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' MainMenu and MenuItem are the older Windows Forms menu classes, so every menu entry below is
    ''' a MenuItem object and raises its own Click event.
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
    ''' ToolBar is the older Windows Forms tool bar; its ButtonClick event passes the clicked
    ''' ToolBarButton, so btnOpen, btnSave, btnPrint and btnPreview are told apart by reference or
    ''' by their index in Buttons.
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
    Friend WithEvents ImageListCmq As System.Windows.Forms.ImageList
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJIS As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabCmqPage1 As System.Windows.Forms.TabPage
    Friend WithEvents PanelCmq0 As System.Windows.Forms.Panel
    Friend WithEvents LinkRedraw0 As System.Windows.Forms.LinkLabel
    Friend WithEvents radPic0_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPic0_0 As System.Windows.Forms.RadioButton
    Friend WithEvents chkDati20 As System.Windows.Forms.CheckBox
    Friend WithEvents cboCmqNum0 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Two rows of five input labels, lblInp10_0 to lblInp10_4 and lblInp20_0 to lblInp20_4, with
    ''' the last digit giving the column.
    ''' </summary>
    Friend WithEvents lblInp20_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp20_0 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_4 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_3 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_2 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_1 As System.Windows.Forms.Label
    Friend WithEvents lblInp10_0 As System.Windows.Forms.Label
    Friend WithEvents picCmq0 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Three text boxes numbered 0 to 2, named in the same txtDatf pattern as frmBeamCr's input
    ''' text boxes.
    ''' </summary>
    Friend WithEvents txtDatf0_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf0_2 As System.Windows.Forms.TextBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。 
    'コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

#End Region

End Class
