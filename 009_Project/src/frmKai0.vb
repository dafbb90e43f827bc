' Declares form-level arrays shared by the screen and the printed output, plus the constructor and
' the Dispose override of this Windows Forms form.
Imports C1.C1Pdf
Imports C1.C1Zip

Partial Public Class frmKai0
    Inherits System.Windows.Forms.Form

#Region " メニュー変数定義 "

    '画面・帳票共通変数
    Dim datf(15) As Single      'データ(外形サイズ)
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds 5 by 8 values.
    ''' </summary>
    Dim resf(4, 7) As Single    '計算結果
    Dim dati(2) As Integer      '配筋パターンデータ
    Dim opt1(4) As Integer      '選択項目
    Dim opt2(23) As Integer     '選択項目（配筋詳細）
    Dim bar_pla(23) As Integer  '鉄筋径
    Dim kei_mat(10) As Integer  '配筋
    Dim title As String         '連番タイトル名

    '画面表示用変数
    Dim lblResf(25) As Label    '計算結果出力欄
    ''' <summary>
    ''' Indexes 0 through 7 give eight slots, matching the pitch array below.
    ''' </summary>
    Dim cboBarKei(7) As ComboBox  '画面表示用
    Dim cboBarPitch(7) As ComboBox  '画面表示用

    '初期値
    Dim pic_flag As Integer     '機種イメージに使用

#End Region

    Private cur_title As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The container is released only when disposing is True, and the base form is always disposed
    ''' afterward.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
