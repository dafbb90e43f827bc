' Shows the record titles as a numbered list and passes the chosen one back through job_flg. On
' load, job_flg selects the caption for showing or copying. OK or a double-click then replaces
' job_flg with the picked number and closes with OK.
Option Strict Off
Option Explicit On
Partial Public Class frmTitle
	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub

	Private Sub frmTitle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If job_flg = 0 Then
            Me.Text = "任意のデータを表示"
            lblInfo.Text = "表示するデータを選択して下さい"
        ElseIf job_flg = -1 Then
            Me.Text = "任意のデータを複写"
            lblInfo.Text = "複写するデータを選択して下さい"
        End If
		Me.Left = cur_left + 30
		Me.Top = cur_top + 30

		Dim i As Integer
		Dim strTitle As String

		' Titles are read from the work file, one record of datsize bytes each, so record 3 starts
		' at byte 2*datsize+1. Only when RC_S is 0 and job_id is 17 does get_title supply them
		' instead.
		If RC_S <> 0 Or job_id <> 17 Then
			FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
			For i = 1 To counter

				title_fil(strTitle, 1, (i - 1) * datsize + 1)
				If strTitle = "" Then strTitle = "（無題）"
				strTitle = CStr(i) & ". " & strTitle
				lstTitle.Items.Add((strTitle))
			Next 
			FileClose(1)
		Else
			For i = 1 To counter
				strTitle = get_title(i)
				If strTitle = "" Then strTitle = "（無題）"
				strTitle = CStr(i) & ". " & strTitle
				lstTitle.Items.Add((strTitle))
			Next 
		End If
	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' SelectedIndex is -1 when nothing is chosen, so job_flg becomes 0. Otherwise it holds the
        ' 1-based number shown in the list.
        job_flg = lstTitle.SelectedIndex + 1
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
	End Sub

	Private Sub lstTitle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTitle.DoubleClick
		btnOK_Click(sender, e)
	End Sub

End Class
