' Holds numeric working arrays and an array of labels for a Windows Forms window, and declares its
' labels, menus, toolbar and panels as event-bound fields. The constructor sizes every array first
' and only then calls InitializeComponent, so the arrays already exist when component setup runs.
' Option Strict Off permits implicit narrowing conversions and late binding in this class, while
' Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On
Imports System.Resources


Partial Public Class frmCwall0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These four arrays have no initializer, so each is Nothing until the constructor allocates
    ''' it.
    ''' </summary>
    Dim datf() As Single
    Dim dati() As Integer
    Dim resf() As Single
    Dim kei_mat() As Integer

    Dim title As String

    ''' <summary>
    ''' Each slot of this label array starts as Nothing, so indexing a slot before a control
    ''' reference is stored in it throws NullReferenceException.
    ''' </summary>
    Dim lblResf() As Label

    ''' <summary>
    ''' The arrays are allocated here rather than at their declarations, all before
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        ' MyBase.New sets up the base Form before any field of this class is touched, and the
        ' arrays created next then exist ahead of control setup.
        MyBase.New()

        ' Visual Basic array bounds are upper indices, not counts: Single(19) gives indices 0 to
        ' 19, which is 20 elements; likewise dati gets 25, resf 60 and kei_mat 11 elements.
        datf = New Single(19) {}
        dati = New Integer(24) {}
        resf = New Single(59) {}
        kei_mat = New Integer(10) {}
        ' Creates 34 empty slots, indices 0 to 33; no Label objects are built here, so every slot
        ' remains Nothing until a control is assigned to it.
        lblResf = New System.Windows.Forms.Label(33) {}

        InitializeComponent()
    End Sub


#Region " Windows ĹЪÚŹ־³źӰÄ "
    ''' <summary>
    ''' Declaring controls WithEvents lets methods bind to their events with Handles clauses, and
    ''' assigning a new control to a field moves those bindings to the new instance.
    ''' </summary>
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' The individually named lblResf0 to lblResf21 fields are separate references from the lblResf
    ''' array, so setting a named field does not place that label into the array.
    ''' </summary>
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    ''' <summary>
    ''' The link label is event-bound like the other controls, so a Handles clause can react to its
    ''' LinkClicked event.
    ''' </summary>
    Friend WithEvents LinkShowGraph As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

#End Region

#Region " Windows ŚĹŚźÄ·Ē±ź·Ú "

    ''' <summary>
    ''' A second title string, independent of title; both start as Nothing, and changing one leaves
    ''' the other as it was.
    ''' </summary>
    Dim cur_title As String

    ''' <summary>
    ''' Not assigned by the constructor, so this container stays Nothing until something else
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The main menu and its items are event-bound, so each item's Click can be handled through a
    ''' Handles clause.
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
    ''' The toolbar and both panels are event-bound fields like the menus, so their events can be
    ''' handled through Handles clauses.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel

#End Region
End Class
