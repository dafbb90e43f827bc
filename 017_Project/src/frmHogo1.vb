''' <summary>
''' Dialog for editing four coefficients, placed 30 pixels right of and below cur_left and cur_top.
''' Load fills the text boxes from get_keisu. OK parses them, replaces any value below 0.01 with
''' keisu_def, stores them with put_keisu and sets the dialog result to OK.
''' </summary>
Public Class frmHogo1
    '2001/05/27
    '添付図面の形式の変更により使用されなくなった項目を削除

    Private txtSvf1(3) As TextBox
    Private keisu(3) As Single

Private Sub frmHogo1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
	Dim i As Integer
	
	'フォームの位置
	Me.Left = cur_left + 30
	Me.Top = cur_top + 30
	
	'テキストボックスの数値設定
	txtSvf1(0) = Me.txtSvf10 : txtSvf1(1) = Me.txtSvf11 : txtSvf1(2) = Me.txtSvf12 : txtSvf1(3) = Me.txtSvf13
	
	'原本の係数を得る
	Call get_keisu(keisu)
	
	For i = 0 To 3
		txtSvf1(i).Text = float_to_str(keisu(i), 0)
	Next 
End Sub

Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
	Dim i As Integer
	
	For i = 0 To 3
		keisu(i) = str_to_float(txtSvf1(i).Text)
		If keisu(i) < 0.01 Then
			keisu(i) = keisu_def(i)
		End If
	Next 
	
	Call put_keisu(keisu)
	
	Me.DialogResult = System.Windows.Forms.DialogResult.OK
End Sub
End Class
