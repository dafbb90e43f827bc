' Builds the form through the designer's InitializeComponent and releases the designer's component
' container when the form is disposed. Also declares the input, option and result arrays and the
' indexed arrays of text boxes, labels and combo boxes used to reach controls by position.
Partial Public Class frmCol0
#Region " フォーム " 'frmGETA
    Inherits System.Windows.Forms.Form
#End Region

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only on an explicit Dispose call, not when disposing is False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '-------------------------------------------------------
#End Region

#Region "  For menu bar "
#End Region

#Region " For Toolbar "
#End Region

#Region " Add for this project "

#End Region

#Region " 追加したもの "
#End Region

#Region " データ入力関係 フィールド "
    ''' <summary>
    ''' The bounds are upper indexes, so datf1 holds 38 values, datf2 2 by 8 and opt 16.
    ''' </summary>
    Dim datf1(37) As Single
    Dim datf2(1, 7) As Single
    Dim dati1(11) As Integer
    Dim dati2(5) As Integer
    Dim opt(15) As Integer
    ''' <summary>
    ''' 2 by 36 values, indexed (0..1, 0..35).
    ''' </summary>
    Dim resf(1, 35) As Single
    Dim ud(1) As Integer
    Dim shape(1) As Integer
    Dim mem As Integer
    Dim kei_mat(10) As Integer
    Dim lblResf(27) As Label
    Dim txtDatf(17) As TextBox
    Dim txtDatf2(1, 3) As TextBox
    Dim txtDatf3(5) As TextBox
    Dim txtSvf(3) As TextBox
    Dim cboShape(1) As ComboBox
    Dim cboMem(1) As ComboBox
#End Region

End Class
