' Holds one part of a Windows Forms form's state, including unsized numeric arrays, a label array,
' title strings, image lists, a tab page with labels and menu items.
Partial Public Class frmBwall0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without bounds, so it is Nothing until ReDim or assignment sizes it, and indexing
    ''' it earlier throws.
    ''' </summary>
    Dim datf() As Single
    Dim dati() As Integer
    Dim resf() As Single
    Dim kei_mat() As Integer
    Dim title As String
    Dim lblResf() As Label

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new object to the
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents mnuHiBar As System.Windows.Forms.MenuItem
    Friend WithEvents ImageListEx As System.Windows.Forms.ImageList

    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label


    Dim cur_title As String

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem

#End Region

End Class
