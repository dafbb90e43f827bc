''' <summary>
''' Lets the user choose which of the counter records to print or preview. On load, a checked list
''' is filled with one numbered title per record, and every item starts checked. Either button turns
''' the checks into onoff flags and sets job_flg before closing the dialog with OK. onoff and
''' job_flg are not declared in this class, so they carry the choice out of the dialog.
''' </summary>
Public Class frmPrnData

    '/**********************************************************
    '*  印刷データの選択処理
    '*
    '*　input  nothing
    '**********************************************************/
    Private Function set_onoff() As Boolean
        Dim i As Integer
        Dim cnt As Integer

        ' ReDim clears earlier choices and sizes onoff to 0..counter+1. List item i maps to
        ' onoff(i+1), so index 0 stays 0. For example, with counter=3 and items 0 and 2 checked,
        ' onoff(1)=1, onoff(2)=0, onoff(3)=1 and cnt=2.
        ReDim onoff(counter + 1)
        cnt = 0

        For i = 0 To lstTitle.Items.Count - 1


            '2006/02/02 (STRAT+)
            'データがチェックされていれば・・・
            If lstTitle.GetItemChecked(i) Then
                '2006/02/02 (END+)

                '印刷対象に設定
                onoff(i + 1) = 1
                cnt = cnt + 1
            Else
                onoff(i + 1) = 0
            End If
        Next

        'いずれも選択されていなければ警告を発する
        If cnt = 0 Then
            ' Returning False makes both buttons skip job_flg and DialogResult, so the form stays
            ' open.
            err_200(" 印刷するデータを選択して下さい ", 0)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub frmPrnData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim tmp_str As String
        Const FileNum As Integer = 1

        ' Offsets the form 30 from the stored cur_left and cur_top.
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30

        'ファイル内容から検索(タイトル）していた場合（RC_S=0,job_id=17)
        'RC_S=0,job_id=17のときのみTITLE.DATを使おう

        If RC_S <> 0 Or job_id <> 17 Then
            'ファイルは最初からオープンさせました
            FileOpen(FileNum, FilWrk, OpenMode.Binary, OpenAccess.Read)

            ' Record i starts at byte (i-1)*datsize+1; with datsize 100, record 3 starts at 201.
            For i = 1 To counter
                title_fil(tmp_str, FileNum, (i - 1) * datsize + 1)
                ' A blank title gets a placeholder so no list entry is empty.
                If tmp_str = "" Then
                    tmp_str = "（無題）"
                End If
                ' The "i. " prefix shows the 1-based record number, while list index is i-1.
                tmp_str = i & ". " & tmp_str
                lstTitle.Items.Add(tmp_str)
            Next
            FileClose(FileNum)
        Else
            'RC6 start
            For i = 1 To counter
                ' Only RC_S=0 together with job_id=17 takes this branch.
                tmp_str = get_title(i)

                If tmp_str = "" Then
                    tmp_str = "（無題）"
                End If

                tmp_str = i & ". " & tmp_str
                lstTitle.Items.Add(tmp_str)
            Next
            'RC6 End
        End If
        '******************************************
        'デフォルトで、アイテムを全てチェック状態にする
        '******************************************
        For i = 0 To lstTitle.Items.Count - 1
            ' Every record is selected by default.
            lstTitle.SetItemChecked(i, True)
        Next
    End Sub

    '/**********************************************************
    '*  印刷開始
    '*
    '**********************************************************/
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If set_onoff() = True Then
            ' Setting DialogResult closes the modal form.
            job_flg = 1         ' 印刷ルーチンへジャンプするためのスイッチをON
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    '/**********************************************************
    '*  プレビュー
    '*
    '**********************************************************/
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If set_onoff() = True Then
            ' Value 2 separates preview from print's 1.
            job_flg = 2         ' プレビュールーチンへジャンプするためのスイッチをON
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub LinkAllOn_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAllOn.LinkClicked
        Dim i As Integer

        For i = 0 To lstTitle.Items.Count - 1
            lstTitle.SetItemChecked(i, True)
        Next i
    End Sub

    Private Sub LinkAllOff_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAllOff.LinkClicked
        Dim i As Integer

        For i = 0 To lstTitle.Items.Count - 1
            lstTitle.SetItemChecked(i, False)
        Next i
    End Sub
End Class
