' Declares the per-instance state of a form: single-precision and integer input and result arrays,
' a title, label and text-box arrays for results and previews, and its image lists and menu items;
' the C1.C1Zip import lets this partial class use that namespace's types unqualified.
Imports C1.C1Zip

Partial Public Class frmCol_n
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "
    Dim frmUpdate As frmCol_n0 '更新フォーム
    '入力
    Dim datf1 As Single()
    Dim datf2 As Single()
    '結果
    Dim resf As Single()
    '入力
    Dim dati As Integer()
    Dim opt As Integer()
    '結果
    Dim resi As Integer()
    'タイトル
    Dim title As String
    '計算結果表示用
    Dim lblResf As Label()
    'プレビュー用
    Dim txtDatf1 As TextBox()
    Dim txtDatf2 As TextBox()
    ''' <summary>
    ''' Declared WithEvents so that methods of this class can handle these components' events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveMat As System.Windows.Forms.MenuItem

    Dim shape As Integer

    Private components As System.ComponentModel.IContainer

#End Region
End Class
