' Declares part of a Windows Forms form: fixed-size number arrays for inputs and results, arrays
' for result labels and input text boxes, a second form instance, tool image lists, and File menu
' items including zip open and save. The constructor runs designer initialization, and Dispose
' releases the designer component container before base disposal.
Imports C1.C1Zip
Partial Public Class frmPanel_s
    Inherits System.Windows.Forms.Form

    Dim frmUpdate As New frmPanel_s0
    ''' <summary>
    ''' VB array bounds are upper indices, so datf1 and resf hold 10 values each (0 to 9) and datf2
    ''' holds 18.
    ''' </summary>
    Dim datf1(9) As Single, datf2(17) As Single, resf(9) As Single 'フォーム変数
    Dim dati(5) As Integer, opt(5) As Integer, resi(5) As Integer '整数変数
    Dim title As String
    ''' <summary>
    ''' These arrays start with every slot Nothing until controls are assigned into them.
    ''' </summary>
    Dim lblResf(7) As Label, txtDatf1(4) As TextBox, txtDatf2(17) As TextBox '配列変数
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期設定を InitializeComponent() 呼び出しの後に追加します。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The container can be Nothing when no designer components were created.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base disposal runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
#End Region
End Class
