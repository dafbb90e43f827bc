' Holds the field side of a Windows Forms window. It declares the BarData arrays of Single and
' Integer values, two title strings, and index arrays for result labels and input text boxes. It
' also keeps WithEvents references to the window's menus, toolbars, tab pages, combo boxes,
' labels, link labels and calculate button. The constructor runs the base form constructor and
' then InitializeComponent, and Dispose releases the designer's component container before handing
' off to the base form. WithEvents fields stay Nothing until assigned, so code must not touch a
' control before InitializeComponent has run in the constructor.
Imports System.Math
Imports C1.Win.C1Zip
Imports Microsoft.Win32
Imports System.Drawing.Printing

Partial Public Class frmDeck0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    '// BarData ----------------------------------------------------------
    Dim datf(17) As Single, resf(22) As Single, dati(5) As Integer
    ''' <summary>
    ''' This field is independent of cur_title, declared further down, so assigning one never
    ''' updates the other.
    ''' </summary>
    Dim title As String
    ''' <summary>
    ''' In Visual Basic the number in parentheses is the upper bound, not the length. This array
    ''' therefore has eight slots, indices 0 to 7, the same count as the lblResf0 to lblResf7 fields
    ''' below; likewise datf holds 18 values, resf 23 and dati 6. Each element is Nothing until
    ''' something assigns a label, so indexing it earlier yields Nothing rather than a control.
    ''' </summary>
    Dim lblResf(7) As Label
    ''' <summary>
    ''' Sixteen slots, indices 0 to 15; as with lblResf, every element is Nothing until assigned, so
    ''' a loop over it before then needs a Nothing check.
    ''' </summary>
    Dim txtDatf(15) As TextBox


    ''' <summary>
    ''' Declaring a field WithEvents lets Handles clauses in any part of this partial class
    ''' subscribe to its events, and the handlers move to the new object whenever the field is
    ''' reassigned.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

#Disable Warning CA1062 ' 公開メソッドのパラメーターの検証
    ''' <summary>
    ''' MyBase.New must come first so the Form base exists before InitializeComponent creates and
    ''' configures the child controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
#Enable Warning CA1062 ' 公開メソッドのパラメーターの検証

    ' フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed resources are released only when disposing is True, meaning Dispose was called
        ' explicitly; on the finalizer path other managed objects may already be finalized, so
        ' they are left alone.
        If disposing Then
            ' The container can be Nothing when the designer created no components that need one,
            ' and this check avoids a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This call runs on both paths so the Form base class can release its own window handle
        ' and child controls; skipping it would leak them.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' This private string is kept apart from the Dim title field near the top of the class.
    ''' </summary>
    Private cur_title As String
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer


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
    ''' <summary>
    ''' A ToolBar raises one ButtonClick event for all its ToolBarButton children, because
    ''' ToolBarButton has no Click event of its own. Handlers therefore tell btnOpen, btnSave,
    ''' btnPrint and btnPreview apart by the button carried in the event arguments.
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
    ''' <summary>
    ''' This second toolbar works the same way: btnAdd, btnBefore and btnNext are distinguished
    ''' inside ToolBar2's single ButtonClick event.
    ''' </summary>
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btnAdd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBefore As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    Friend WithEvents picEx As System.Windows.Forms.PictureBox
    Friend WithEvents LinkShape As System.Windows.Forms.LinkLabel
    Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the toolbar buttons, this is an ordinary Button, so it raises its own Click event.
    ''' </summary>
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboDati1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboDati0 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelY As System.Windows.Forms.Label
    Friend WithEvents LabelZe2 As System.Windows.Forms.Label
    Friend WithEvents LabelZe1 As System.Windows.Forms.Label
    Friend WithEvents LabelI As System.Windows.Forms.Label
    Friend WithEvents LabelA As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LabelT As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel reports a press on its link area through LinkClicked rather than Click, and
    ''' LinkShape above works the same way.
    ''' </summary>
    Friend WithEvents LinkRegist As System.Windows.Forms.LinkLabel
#End Region

End Class
