' Declares the fields for a Windows Forms window's controls. These include a main menu with file,
' edit, run, tool and help items, and two toolbars with their image lists and buttons. There are
' also file dialogs, a tooltip and a result tab holding result labels, a detail link and a
' calculate button. Each control is declared WithEvents, so handler methods elsewhere in the class
' can bind to its events with Handles clauses. Every field stays Nothing until it is assigned, so
' no handler can rely on a control before then.
Imports System.IO            'Stream,File関係
Imports System.IO.Path       'Path関係
Imports C1.C1Pdf
Imports C1.C1Zip

Partial Public Class frmCol0
    Inherits System.Windows.Forms.Form

    '画面の構成     T:タブ, G:グループボックス (n:数字はIndex)
    '┌───┐
    '│ T1 │
    '│┌─────┐│
    '││G3      ││
    '│└─────┘│
    '│┌─────┐│
    '││        G1    ││
    '│└─────┘│
    '└───┘
    '┌───┐
    '│   T2      │
    '│┌─────┐│
    '││  G2      ││
    '│└─────┘│
    '└───┘
    '┌───┐
    '│   T3      │
    '└───┘

    '***************************************************************
    '　計算時に受け渡す変数・配列

    Private title As String


    '***************************************************************
    '　コントロールのインデックス用配列

    '結果表示用ラベル　　　　　　　
    '入力用テキストボックス

    '***************************************************************
    '　フォームのコントロール

    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' ImageList holds the icons that ToolBarButtons pick by ImageIndex. A button shows the image
    ''' at that index in the list assigned to its own ToolBar, so reordering images shifts which
    ''' icon each button shows.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

#Region "デザイナ関連の変数"
    ''' <summary>
    ''' Like title, this string starts as Nothing, not an empty string. Code that compares or
    ''' displays it must allow for that until it is assigned.
    ''' </summary>
    Private cur_title As String
    ''' <summary>
    ''' In the usual Windows Forms pattern, this container owns non-visual components such as the
    ''' ToolTip and ImageLists, so that disposing the form also disposes them.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

    ''' <summary>
    ''' One ToolTip instance serves many controls: each control's text is registered on it with
    ''' SetToolTip, not on the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' MainMenu and MenuItem are the older menu classes. Each MenuItem raises Click, and its
    ''' children in MenuItems form the submenu tree.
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
    ''' ToolBarButton has no Click event of its own. Presses arrive through the ToolBar's
    ''' ButtonClick event, whose e.Button is compared by reference against fields such as btnOpen or
    ''' btnSave to decide the action.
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
    ''' ShowDialog returns a DialogResult. FileName is meaningful only when that result is OK; after
    ''' Cancel it keeps whatever value it held before.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuErase As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBefore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNext As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Second toolbar panel whose ToolBar2 buttons are dispatched through ToolBar2's own
    ''' ButtonClick, separately from ToolBar1.
    ''' </summary>
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuCalc1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHiBar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc0 As System.Windows.Forms.MenuItem
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    ''' <summary>
    ''' LinkLabel raises LinkClicked rather than Click for presses on its link text.
    ''' </summary>
    Friend WithEvents LinkShowDetail As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCalc1 As System.Windows.Forms.Button
    ''' <summary>
    ''' The result labels declared below are drawn in this panel's coordinate space when it is their
    ''' parent, so moving the panel moves them together.
    ''' </summary>
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents LabelQS As System.Windows.Forms.Label
    Friend WithEvents LabelMS As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LabelMy As System.Windows.Forms.Label
    Friend WithEvents LabelX As System.Windows.Forms.Label
    Friend WithEvents LabelPw As System.Windows.Forms.Label
    Friend WithEvents LabelQSR As System.Windows.Forms.Label
    Friend WithEvents LabelXpw As System.Windows.Forms.Label
    Friend WithEvents LabelDQA As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbers in these label names are out of order. Declaration order here has no effect on
    ''' layout or tab order, which come from each control's own properties.
    ''' </summary>
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
End Class
