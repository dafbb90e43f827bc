' Builds the form via the designer's InitializeComponent, disposes its components on release, and
' declares numeric data arrays plus arrays of labels, text boxes, spin boxes and combo boxes for
' input and output.
Imports VB = Microsoft.VisualBasic
Imports C1.C1Pdf
Imports System.Windows.Forms.Cursors
Imports C1.C1Zip
Imports System.Drawing.Printing

Partial Public Class frmBeam0
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The components container is disposed only when disposing is True; the base dispose always
    ''' runs.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

    ''' <summary>
    ''' VB upper bounds are inclusive, so datf1(41) holds 42 values, indices 0 to 41.
    ''' </summary>
    Dim datf1(41) As Single
    ''' <summary>
    ''' Likewise datf2(2, 7) holds 3 × 8 = 24 values.
    ''' </summary>
    Dim datf2(2, 7) As Single
    Dim dati1(17) As Integer
    Dim dati2(8) As Integer
    Dim opt(19) As Integer
    Dim resf(4, 28) As Single
    Dim ud(4) As Integer
    Dim kei_mat(10) As Integer

    Dim lblResf(64) As Label                 '// 出力--

    Dim txtDatf(19) As TextBox               '// 入力--単精度
    Dim txtDati(17) As NumericUpDown         '// 入力--整数型
    Dim txtDatf2(2, 3) As TextBox            '// 入力--配列型(初期断面2Dタイプサイズ値用)
    Dim cboShape(2) As ComboBox              '// コンボボックス---(初期断面)断面形状 Ver.1
    Dim cboMem(2) As ComboBox                '// コンボボックス---部材種
    Dim shape(2) As Integer

End Class
