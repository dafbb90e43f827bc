Public Class frmKai2

    Public Sub New()
        MyBase.New()

        '    この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ' One row per bar place that LinkBar1 packed into svi1/svf1-3 (job_flg 1: places 4-7, the
    ' landing; 2: places 0-7; 3: places 0, 1, 4, 5). Each row lists every size kei(k) with every
    ' pitch at_n(p), item k·11 + p, and its check ratio svf1(r)/atf(k, p), the ratio kai_150 gives;
    ' "NG" marks an entry where svf2(r) is over atp(k, p).
    Dim cboBar(7) As ComboBox
    Dim lblArea(7) As Label
    Dim lblPos(7) As Label
    Dim rows As Integer

    Private Sub frmKai2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim posname() As String = {"段床X上", "段床X下", "段床Y上", "段床Y下", "踊場X上", "踊場X下", "踊場Y上", "踊場Y下"}
        Dim place() As Integer
        Select Case job_flg
            Case 1 : place = New Integer() {4, 5, 6, 7}
            Case 2 : place = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}
            Case Else : place = New Integer() {0, 1, 4, 5}
        End Select
        rows = place.Length
        Dim r, k, p As Integer
        Dim s As String
        For r = 0 To 7
            cboBar(r) = CType(Me.Controls("ComboBox" & (r + 1)), ComboBox)
            lblArea(r) = CType(Me.Controls("lblArea" & r), Label)
            lblPos(r) = CType(Me.Controls("lblPos" & r), Label)
            cboBar(r).Visible = r < rows : lblArea(r).Visible = r < rows : lblPos(r).Visible = r < rows
            If r >= rows Then Continue For
            lblPos(r).Text = posname(place(r))
            lblArea(r).Text = Format(svf1(r), "0.00")
            For k = 0 To 8
                For p = 0 To 10
                    s = kei(k).Trim() & " " & at_n(p).Trim() & "  " & Format(svf1(r) / atf(k, p), "0.00")
                    If svf2(r) > atp(k, p) Then s = s & " NG"
                    cboBar(r).Items.Add(s)
                Next
            Next
            ' The bar in use is shown when it is one of the listed sizes and pitches.
            If svi1(3 * r) = 1 And svi1(3 * r + 1) >= 0 And svi1(3 * r + 1) <= 8 _
               And svi1(3 * r + 2) >= 0 And svi1(3 * r + 2) <= 10 Then
                cboBar(r).SelectedIndex = 11 * svi1(3 * r + 1) + svi1(3 * r + 2)
            End If
        Next
        btnOK.Top = lblPos(rows - 1).Top + 32
        btnCancel.Top = btnOK.Top
        Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, btnOK.Bottom + 12)

        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim r, k, p As Integer
        For r = 0 To rows - 1
            ' A row left without a choice keeps its bar and ratio.
            If cboBar(r).SelectedIndex >= 0 Then
                k = cboBar(r).SelectedIndex \ 11
                p = cboBar(r).SelectedIndex Mod 11
                svi1(3 * r) = 1
                svi1(3 * r + 1) = k
                svi1(3 * r + 2) = p
                svf3(r) = svf1(r) / atf(k, p)
            End If
        Next
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
