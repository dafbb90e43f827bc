' Partial form class holding the menu, tooltip and image-list fields wired by the designer, plus
' form-level data arrays, result labels and two title strings. The constructor calls
' InitializeComponent after the base constructor. Dispose releases the designer's component
' container before the base form.
Partial Public Class frmBeamGen0
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, where disposing is True, and not
        ' during finalization. The null check covers a form that has no container.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs in every case, after the container, so the form's own resources
        ' are still released.
        MyBase.Dispose(disposing)
    End Sub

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

#End Region
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' Bounds are upper indexes, so datf holds 15 values, dati 20, resf 70 and kei_mat 11. Every
    ''' member of this form shares them.
    ''' </summary>
    Dim datf(14) As Single, dati(19) As Integer, resf(69) As Single, kei_mat(10) As Integer
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' It holds 21 slots, one for each of lblResf0 to lblResf20. Each slot is Nothing until a Label
    ''' is assigned to it.
    ''' </summary>
    Dim lblResf(20) As Label
    Dim title As String
    Dim cur_title As String
End Class
