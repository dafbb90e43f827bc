''' <summary>
''' Dialog for eight coefficients. Load places the form 30 units right of and below cur_left and
''' cur_top, collects the text boxes into txtSvf1, and fills them from Setu.get_keisu. On OK each
''' text is parsed, any value below 0.01 is replaced by Setu.keisu_def(i), and the array goes back
''' through Setu.put_keisu before DialogResult is set to OK.
''' </summary>
Public Class frmSetu1
    Inherits System.Windows.Forms.Form
    Dim txtSvf1(7) As System.Windows.Forms.TextBox
    Dim keisu(7) As Single

    Private Sub frmSetu1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30

        Dim i As Integer

        txtSvf1(0) = txtSvf10
        txtSvf1(1) = txtSvf11
        txtSvf1(2) = txtSvf12
        txtSvf1(3) = txtSvf13
        txtSvf1(4) = txtSvf14
        txtSvf1(5) = txtSvf15
        txtSvf1(6) = txtSvf16
        txtSvf1(7) = txtSvf17

        Setu.get_keisu(keisu)
        
        For i = 0 To 7
            txtSvf1(i).Text = float_to_str(keisu(i), 0)
        Next
        
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        
        For i = 0 To 7
            keisu(i) = str_to_float(txtSvf1(i).Text)
            If keisu(i) < 0.01 Then keisu(i) = Setu.keisu_def(i)
        Next
        
        Setu.put_keisu(keisu)
        
        Me.DialogResult = Windows.Forms.DialogResult.OK
        
    End Sub
End Class
