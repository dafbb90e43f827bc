' Builds the form through the designer's InitializeComponent, releases its component container on
' disposal, and declares value arrays alongside matching control arrays.
Option Strict Off
Option Explicit On

Partial Public Class frmCmq0
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not during finalization; the base
        ' Dispose still runs either way.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Dim frmUpdate As New frmCmq00

    Dim datf1(1) As Single
    Dim datf2(4, 4) As Single
    Dim resf(4) As Single
    Dim dati1(7) As Integer
    Dim dati2(4) As Integer
    Dim dat_name(4) As String

    Dim lblName(4) As Label
    Dim lblResf(4) As Label
    ''' <summary>
    ''' An upper bound of 4 gives indices 0 through 4, so this grid is 5 by 5, the same shape as
    ''' datf2.
    ''' </summary>
    Dim txtDatf2(4, 4) As TextBox
    Dim lblInp1(4, 4) As Label
    Dim lblInp2(4, 4) As Label

    Dim chkDati2(4) As CheckBox
    Dim cboCmqNum(4) As ComboBox
    Dim picCmq(4) As PictureBox
    Dim radCmqPic(4, 1) As RadioButton
    Dim LinkRedraw(4) As LinkLabel

    Dim pic_cmq_index(4) As Integer
    Dim pic_flag(4) As Integer

    '-- 部材座標系のデータ作成 --
    Dim wk_cmq(5) As Single
End Class
