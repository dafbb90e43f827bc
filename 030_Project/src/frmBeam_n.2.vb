' Holds the form's working state (numeric input and result arrays alongside arrays of labels, text
' boxes and combo boxes), builds the designer controls in the constructor, and frees designer
' components on disposal.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports Microsoft.Win32

Partial Public Class frmBeam_n
    Inherits System.Windows.Forms.Form
    '保有耐力
    Dim frmUpdate As New frmBeam_n0
	''' <summary>
	''' VB upper bounds are inclusive, so this holds 23 values (indices 0 to 22).
	''' </summary>
	Dim datf1(22) As Single 'データ
    ''' <summary>
    ''' A 3 by 8 grid (0..2, 0..7).
    ''' </summary>
    Dim datf2(2, 7) As Single '2005/9/7
    Dim resf(62) As Single '結果
    Dim dati(12) As Integer
    Dim opt(7) As Integer
    Dim resi(5) As Integer
    Dim lblResf(27) As System.Windows.Forms.Label
    Dim txtDatf1(12) As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Only 3 by 4 text boxes, fewer columns than datf2's eight.
    ''' </summary>
    Dim txtDatf2(2, 3) As System.Windows.Forms.TextBox '2005/9/7
    Dim cboShape(2) As System.Windows.Forms.ComboBox '2005/9/7
    Dim cboMem(2) As System.Windows.Forms.ComboBox '2005/9/7
    Dim shape(2) As Integer '2005/9/7

#Region "Windows フォーム デザイナ生成コード "
    '2005/9/5
    '2005/9/6
#End Region
#Region "Windows フォーム デザイナーは、このプロシージャを必要とします。"
    'Windows フォーム デザイナーで使用されます。
	'変更するには、Windows フォーム デザイナーを使用してください。
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

    End Sub
    'フォームは Dispose をオーバーライドして、コンポーネント一覧をクリーンアップします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose; the base Dispose below runs in
        ' either case.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャは、Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って、変更しないで下さい。
#End Region


End Class
