' Holds the state of a form for entering data and showing calculated results. Its fields cover a
' second form kept for the update step, a backup array of single values, and designer-built
' references to result labels, menus, toolbars and input boxes. Further arrays hold item numbers,
' calculation results and bar-drawing inputs. The constructor builds every control before anything
' else can use them, and Dispose frees the component container only on an explicit call. With
' Option Strict Off, implicit narrowing conversions and late binding compile in this file.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports C1.C1Pdf.Text
Imports C1.C1Zip

Partial Public Class frmYoh
    Inherits System.Windows.Forms.Form

#Region "共通変数定義"
    ''' <summary>
    ''' ReadOnly fixes only the reference, so this one frmYoh0 instance lives as long as the form,
    ''' though its own contents can still change.
    ''' </summary>
    ReadOnly frmUpdate As New frmYoh0()             '更新処理
    ''' <summary>
    ''' Upper bound 30 gives 31 values at indices 0 to 30, all starting at 0. ReadOnly stops the
    ''' array being replaced but not its elements being overwritten.
    ''' </summary>
    ReadOnly datf(30) As Single                     '単データバックアップ用
#End Region

#Region " デザイナで生成されたコード "
    ''' <summary>
    ''' InitializeComponent has to run first, because until it does every control field below is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

	''' <summary>
	''' Disposing is True for an explicit Dispose call and False when reached from the finalizer.
	''' Managed components are released only in the first case, while they are still live objects.
	''' </summary>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' Runs in both cases so the base form releases its window handle and other resources.
		MyBase.Dispose(disposing)
	End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses on these fields attach automatically, and assigning a new
    ''' control to one moves its handlers to the new object.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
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
    Friend WithEvents mnuPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf5 As System.Windows.Forms.Label
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
	Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
	Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
	Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
#End Region

	''' <summary>
	''' Upper bound 18 gives 19 entries, indices 0 to 18.
	''' </summary>
	Dim opt(18) As Integer                          '画面項目番号
	''' <summary>
	''' Upper bound 37 gives 38 values, and res3 has the same shape.
	''' </summary>
	Dim res1(37) As Single                          '計算結果①

	''' <summary>
	''' Bounds 5 and 3 make 6 rows by 4 columns, 24 values. For example, res2(5, 3) is the last
	''' cell, while res2(6, 0) would throw IndexOutOfRangeException. res4 has the same shape.
	''' </summary>
	Dim res2(5, 3) As Single                        '計算結果②
	Dim res3(37) As Single                          '計算結果③
	Dim res4(5, 3) As Single                        '計算結果④

	''' <summary>
	''' Holds 31 label references at indices 0 to 30, each Nothing until assigned, so using a slot
	''' before it is filled raises a NullReferenceException.
	''' </summary>
	Dim lblResf(30) As Label                        '計算結果数値用ラベル

    '配筋図用変数
    Dim bar_pla(11) As Integer                      '引込筋本数
    ''' <summary>
    ''' Upper bound 10 gives 11 entries, one fewer than the 12 in bar_pla.
    ''' </summary>
    Dim kei_mat(10) As Integer                      '杭材料

    '手入力横筋用配列
    Dim cboBarKei(3) As ComboBox
    ''' <summary>
    ''' Holds 4 combo box slots, indices 0 to 3, each Nothing until a control is assigned. cboBarKei
    ''' just above has the same size.
    ''' </summary>
    Dim cboBarPitch(3) As ComboBox
End Class
