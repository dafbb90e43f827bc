' Declares the state of a Windows Forms panel: numeric arrays for input and result values, arrays
' for result labels and input text boxes, menu and image-list controls, and a companion
' frmPanel_s0 form. The constructor builds the controls through InitializeComponent, and Dispose
' releases the designer's component container.
Option Strict Off
Option Explicit On 
Partial Public Class frmPanel_s
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "


    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so this form exists
    ''' before any controls do.
    ''' </summary>
    Dim frmUpdate As New frmPanel_s0

    ''' <summary>
    ''' VB array bounds are upper indices, so (9) holds ten values (0–9) and datf2(19) holds twenty.
    ''' </summary>
    Private datf1(9) As Single      '入力データ設定
    Private datf2(19) As Single
    Private resf(9) As Single
    Private dati(9) As Integer
    Private opt(5) As Integer
    Private resi(5) As Integer



    Private title As String
    ''' <summary>
    ''' Elements start as Nothing until controls are assigned to them.
    ''' </summary>
    Private lblResf(7) As System.Windows.Forms.Label
    Private txtDatf1(3) As System.Windows.Forms.TextBox
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem

    Private txtDatf2(19) As System.Windows.Forms.TextBox

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True and a container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
