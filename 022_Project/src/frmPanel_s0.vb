' Declares a Windows Forms form's controls and working data: menus, toolbars, tab pages, labels,
' text boxes, and Single and Integer arrays for numeric values. The constructor runs the base Form
' constructor and then InitializeComponent, so control fields must not be used before that call
' returns. Dispose frees the components container only on an explicit dispose, then always passes
' control to the base form. Option Strict Off lets the class use implicit narrowing conversions
' and late binding, so a number-to-string or string-to-number mismatch compiles and fails only at
' run time.
Option Strict Off
Option Explicit On 

Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports C1.C1Zip

Partial Public Class frmPanel_s0
    Inherits System.Windows.Forms.Form


    '配列はすべてに0原点とする。

    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
	Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' MyBase.New must come first so the underlying Form exists before InitializeComponent adds
    ''' controls to it. A WithEvents field gets its Handles-clause handlers attached only when a
    ''' control is assigned to it, so code run before InitializeComponent would find Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Windows フォーム デザイナでは、この呼び出しが必要です。
        InitializeComponent()

        '初期化後、InitializeComponent() 呼び出しの後に追加します。
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly. On the finalizer path the
        ' contained components may already be finalized, so they are left alone.
        If disposing Then
            ' components may still be Nothing if it was never assigned, and calling Dispose on it
            ' then would throw a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both the explicit and the finalizer path, so the base form always releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
	''' <summary>
	''' In Visual Basic the number in parentheses is the upper bound, not the length. datf1 holds 10
	''' Single values (0 to 9), datf2 holds 18 (0 to 17) and resf holds 10 (0 to 9).
	''' </summary>
	Private datf1(9) As Single
	Private datf2(17) As Single
	Private resf(9) As Single
	''' <summary>
	''' dati, opt and resi each hold 6 Integer values, indexes 0 to 5. A loop written as For i = 0
	''' To 6 would raise an IndexOutOfRangeException on the last pass.
	''' </summary>
	Private dati(5) As Integer
	Private opt(5) As Integer
	Private resi(5) As Integer
	Private title As String 'タイトル
	''' <summary>
	''' Control arrays start with every element Nothing. lblResf has 8 slots (0 to 7), txtDatf1 has
	''' 5 (0 to 4) and txtDatf2 has 18 (0 to 17), so each slot must be given a control before its
	''' Text is read or set.
	''' </summary>
	Private lblResf(7) As Label
	Private txtDatf1(4) As TextBox
	''' <summary>
	''' txtDatf2 and datf2 both have upper bound 17, so one For i = 0 To 17 loop stays in range for
	''' both.
	''' </summary>
	Private txtDatf2(17) As TextBox
    ''' <summary>
    ''' cur_title is a separate field from title, and nothing here keeps the two in step.
    ''' </summary>
    Private cur_title As String
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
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
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblResf0 to lblResf7 are eight individual label fields, the same count as the slots in
    ''' lblResf (0 to 7).
    ''' </summary>
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupCol2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSameCol As System.Windows.Forms.CheckBox
    Friend WithEvents LabelBR2 As System.Windows.Forms.Label
    Friend WithEvents LabelBT2 As System.Windows.Forms.Label
    Friend WithEvents LabelBB2 As System.Windows.Forms.Label
    Friend WithEvents LabelBH2 As System.Windows.Forms.Label
    Friend WithEvents LabelNL2 As System.Windows.Forms.Label
    Friend WithEvents LabelCol2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf214 As System.Windows.Forms.TextBox
    Friend WithEvents LabelX23 As System.Windows.Forms.Label
    Friend WithEvents LabelX22 As System.Windows.Forms.Label
    Friend WithEvents LabelX21 As System.Windows.Forms.Label
    Friend WithEvents txtDatf217 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf216 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf215 As System.Windows.Forms.TextBox
    Friend WithEvents LabelKN21 As System.Windows.Forms.Label
    Friend WithEvents LabelNE2 As System.Windows.Forms.Label
    Friend WithEvents LabelKN22 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSameBeam As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtDatf25 to txtDatf27 are individual WithEvents fields, like every control field in this
    ''' class. Each stays Nothing until assigned, and handlers declared for it with Handles attach
    ''' only at that assignment.
    ''' </summary>
    Friend WithEvents txtDatf25 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf26 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf27 As System.Windows.Forms.TextBox

End Class
