' Shows and edits the user's own table of section shapes in four categories (H, W, C and L,
' matching the combo box order) and keeps that table in a binary file in the user's folder. On
' load it finds the program and user folders in the registry, creates a zeroed table file or reads
' the counts and records into the shared arrays list_h, list_other, num_h and num_other, and fills
' the list box for the selected category. Add and update pass one record to a per-category dialog
' through the shared temp array and copy temp back only when the dialog returns OK. OK rewrites
' the whole table from the arrays; Cancel closes without writing the file.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Public Class frmUserShape
	Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を実行します。

    End Sub

    ''' <summary>
    ''' Category codes; cur_sel takes these values straight from cboShape.SelectedIndex, so their
    ''' order must match the combo items, and they also index num_other and list_other.
    ''' </summary>
    Const SHAPE_H = 0
    Const SHAPE_W = 1
    Const SHAPE_C = 2
    Const SHAPE_L = 3
	
	''' <summary>
	''' Set to 1 while Load sets the combo's initial index so that cboShape_SelectedIndexChanged
	''' skips its refresh; 0 otherwise.
	''' </summary>
	Dim frm_act As Integer 'private
	
    ''' <summary>
    ''' Rebuilds the list box from the arrays for the current category and shows its count and
    ''' capacity.
    ''' </summary>
    Private Sub set_list_str()
        Dim i, k As Integer

        lstShape.Items.Clear()

        ' Records are stored 1-based, so entries run from 1 to the count; a count of zero leaves
        ' the list empty.
        If cur_sel = SHAPE_H Then
            For i = 1 To num_h
                For k = 0 To 3
                    ' get_shape_str reads only temp, so each record is copied there first; this
                    ' overwrites whatever temp held before.
                    temp(k) = list_h(i, k)
                Next k
                lstShape.Items.Add(get_shape_str())
            Next i
            lblSum.Text = CStr(num_h)
            lblMax.Text = CStr(MAX_H_PAT)
        Else
            For i = 1 To num_other(cur_sel)
                For k = 0 To 3
                    temp(k) = list_other(cur_sel, i, k)
                Next k
                lstShape.Items.Add(get_shape_str())
            Next i
            lblSum.Text = CStr(num_other(cur_sel))
            lblMax.Text = CStr(MAX_OTHER_PAT)
        End If

        ' Clearing the items drops any selection, so updating stays off until
        ' lstShape_SelectedIndexChanged turns it back on.
        LinkUpdate.Enabled = False
	End Sub

    ''' <summary>
    ''' Builds a list line from temp for the category in cur_sel: H, W and C show four values and L
    ''' shows three, each with its own prefix.
    ''' </summary>
    Private Function get_shape_str() As String
        Dim temp_str As String

        If cur_sel = SHAPE_H Then
            temp_str = "H- " & float_to_str(temp(0)) & " x " & float_to_str(temp(1))
            temp_str = temp_str & " x " & float_to_str(temp(2)) & " x " & float_to_str(temp(3))
        ElseIf cur_sel = SHAPE_W Then
            temp_str = "[- " & float_to_str(temp(0)) & " x " & float_to_str(temp(1))
            temp_str = temp_str & " x " & float_to_str(temp(2)) & " x " & float_to_str(temp(3))
        ElseIf cur_sel = SHAPE_C Then
            temp_str = "C- " & float_to_str(temp(0)) & " x " & float_to_str(temp(1))
            temp_str = temp_str & " x " & float_to_str(temp(2)) & " x " & float_to_str(temp(3))
        ElseIf cur_sel = SHAPE_L Then
            temp_str = "L- " & float_to_str(temp(0)) & " x " & float_to_str(temp(1))
            temp_str = temp_str & " x " & float_to_str(temp(2))
        End If
        get_shape_str = temp_str
    End Function

    Private Sub frmUserShape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim temp As Single
        Dim cnt As Integer

        'Startup Registory
        Dim startSub As RegistryKey
        Dim S7Path As String
        Dim UserFolder As String

        Try
            ' OpenSubKey returns Nothing when the key does not exist, so the GetValue call below
            ' throws and the Catch branch creates the key, with both paths left empty. A value
            ' missing from an existing key falls back to the default "".
            startSub = Registry.CurrentUser.OpenSubKey("Software\Structure\RCS7\Startup", True)
            S7Path = startSub.GetValue("S7", "")
            UserFolder = startSub.GetValue("UserFolder", "")
            startSub.Close()
        Catch
            'Createより用意する
            startSub = Registry.CurrentUser.CreateSubKey("Software\Structure\RCS7\Startup")
            startSub.Close()
            S7Path = ""
            UserFolder = ""
        End Try

        'S7Path
        If S7Path = "" Then
            S7Path = Application.ExecutablePath()
            S7Path = System.IO.Path.GetDirectoryName(S7Path)
        End If
        If Strings.Right(S7Path, 1) <> "\" Then
            S7Path = S7Path & "\"
        End If

        'UserFolder
        If UserFolder = "" Then
            UserFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If Strings.Right(UserFolder, 1) <> "\" Then
                UserFolder = UserFolder & "\"
            End If
            UserFolder = UserFolder & "RC-S-Chart"
            If Not System.IO.Directory.Exists(UserFolder) Then
                System.IO.Directory.CreateDirectory(UserFolder)
            End If
        End If

        sc_usr = UserFolder & "\SC7USR.TBL"
        help_file = S7Path & "RCS7.CHM"
        ' An empty help_file tells btnHelp_Click not to open help.
        If Not System.IO.File.Exists(help_file) Then
            help_file = ""
        End If

        ' A new file holds 1000 zero Integers, so the four counts read as zero next time and no
        ' records are read.
        If Not System.IO.File.Exists(sc_usr) Then
            'ファイルの作成
            cnt = 0
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
            For i As Integer = 1 To 1000
                FilePut(1, cnt)
            Next
            FileClose(1)
        Else
            FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Read)
            ' The file starts with four Integer counts, H, W, C and L, read in the same order
            ' btnOK_Click writes them.
            FileGet(1, num_h)
            FileGet(1, num_other(SHAPE_W))
            FileGet(1, num_other(SHAPE_C))
            FileGet(1, num_other(SHAPE_L))
            cnt = 0
            ' Each H record is five Singles. The first is read at the fixed position POS_H_PAT and
            ' the rest follow it in sequence, so the records form one contiguous block.
            For i As Integer = 1 To num_h
                For k As Integer = 0 To 4
                    If cnt = 0 Then
                        FileGet(1, temp, POS_H_PAT)
                    Else
                        FileGet(1, temp)
                    End If
                    list_h(i, k) = temp
                    cnt = cnt + 1
                Next k
            Next i

            ' W, C and L records are ten Shorts each, and each block starts at its own fixed
            ' position. Fields are decoded by index k: 0 and 1 as whole numbers, 2 and 3 divided
            ' by 10, 4 and 9 divided by 100.
            Dim t_short As Short
            cnt = 0
            For i As Integer = 1 To num_other(SHAPE_W)
                For k As Integer = 0 To 9
                    If cnt = 0 Then
                        FileGet(1, t_short, POS_W_PAT)
                    Else
                        FileGet(1, t_short)
                    End If
                    Select Case k
                        Case 0, 1
                            temp = t_short
                        Case 2, 3
                            temp = t_short / 10
                        Case 4
                            temp = t_short / 100
                        ' For fields 5 to 8 the sign chooses the scale: -1250 is a value stored
                        ' times 100 and reads as 12.5, while 150 is a whole number and reads as
                        ' 150.
                        Case 5 To 8
                            If (t_short < 0) Then
                                temp = -t_short / 100
                            Else
                                temp = t_short
                            End If
                        Case 9
                            temp = t_short / 100
                    End Select
                    list_other(SHAPE_W, i, k) = temp
                    cnt = cnt + 1
                Next k
            Next i

            cnt = 0
            For i As Integer = 1 To num_other(SHAPE_C)
                For k As Integer = 0 To 9
                    If cnt = 0 Then
                        FileGet(1, t_short, POS_C_PAT)
                    Else
                        FileGet(1, t_short)
                    End If
                    Select Case k
                        Case 0, 1
                            temp = t_short
                        Case 2, 3
                            temp = t_short / 10
                        Case 4
                            temp = t_short / 100
                        Case 5 To 8
                            If (t_short < 0) Then
                                temp = -t_short / 100
                            Else
                                temp = t_short
                            End If
                        Case 9
                            temp = t_short / 100
                    End Select
                    list_other(SHAPE_C, i, k) = temp
                    cnt = cnt + 1
                Next k
            Next i

            cnt = 0
            For i As Integer = 1 To num_other(SHAPE_L)
                For k As Integer = 0 To 9
                    If cnt = 0 Then
                        FileGet(1, t_short, POS_L_PAT)
                    Else
                        FileGet(1, t_short)
                    End If
                    ' L fields use other scales. Field 4 reads 2500 as 2.5 (divided by 1000) and
                    ' -1250 as 12.5 (negated, divided by 100). Fields 5 and 6 read -456 as 45.6,
                    ' and fields 7 and 8 work like W's fields 5 to 8.
                    Select Case k
                        Case 0 To 3
                            temp = t_short
                        Case 4
                            If (t_short < 0) Then
                                temp = -t_short / 100
                            Else
                                temp = t_short / 1000
                            End If
                        Case 5, 6
                            If (t_short < 0) Then
                                temp = -t_short / 10
                            Else
                                temp = t_short
                            End If
                        Case 7, 8
                            If (t_short < 0) Then
                                temp = -t_short / 100
                            Else
                                temp = t_short
                            End If
                        Case 9
                            temp = t_short / 100
                    End Select
                    list_other(SHAPE_L, i, k) = temp
                    cnt = cnt + 1
                Next k
            Next i

            FileClose(1)
        End If

        ' cur_sel is set before the combo changes because the handler is suppressed. set_list_str
        ' is then called directly, since the event does not fire when the index is already 0.
        cur_sel = SHAPE_H
        frm_act = 1

        cboShape.SelectedIndex = 0

        frm_act = 0

        set_list_str()
    End Sub

    ''' <summary>
    ''' Changing the category refreshes the list, except during Load while frm_act is 1.
    ''' </summary>
    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
        ' 0: H形鋼，1: 溝形鋼，2: リップ溝形鋼，3: L形鋼
        If frm_act = 0 Then
            cur_sel = cboShape.SelectedIndex
            set_list_str()
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing the table file; records added or edited in the arrays are not saved.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the counts and every record in the same layout Load reads, starting each block at
    ''' its fixed position.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim temp As Single

        FileOpen(1, sc_usr, OpenMode.Binary, OpenAccess.Write)
        FilePut(1, num_h)
        FilePut(1, num_other(SHAPE_W))
        FilePut(1, num_other(SHAPE_C))
        FilePut(1, num_other(SHAPE_L))

        Dim cnt As Integer = 0
        For i As Integer = 1 To num_h
            For k As Integer = 0 To 4
                If cnt = 0 Then
                    FilePut(1, list_h(i, k), POS_H_PAT)
                Else
                    FilePut(1, list_h(i, k))
                End If
                cnt = cnt + 1
            Next k
        Next i

        Dim t_short As Short
        cnt = 0
        For i As Integer = 1 To num_other(SHAPE_W)
            For k As Integer = 0 To 9
                temp = list_other(SHAPE_W, i, k)
                Select Case k
                    Case 0, 1
                        ' The 0.0001 added before Int keeps Single rounding from losing a unit:
                        ' 2.3 times 10 may come out just under 23, and Int would then give 22.
                        ' Every encoded value must fit a Short, from -32768 to 32767.
                        t_short = Int(temp + 0.0001F)
                    Case 2, 3
                        t_short = Int(10 * temp + 0.0001F)
                    Case 4
                        t_short = Int(100 * temp + 0.0001F)
                    ' Values under 100 are stored as the negative of 100 times the value, so 12.5
                    ' becomes -1250 and two decimals are kept. Values of 100 or more keep only
                    ' their whole part, so 150.7 becomes 150.
                    Case 5 To 8
                        If temp < 100 Then
                            t_short = -Int(100 * temp + 0.0001F)
                        Else
                            t_short = Int(temp + 0.0001F)
                        End If
                    Case 9
                        t_short = Int(100 * temp + 0.0001F)
                End Select
                If cnt = 0 Then
                    FilePut(1, t_short, POS_W_PAT)
                Else
                    FilePut(1, t_short)
                End If
                cnt = cnt + 1
            Next k
        Next i

        cnt = 0
        For i As Integer = 1 To num_other(SHAPE_C)
            For k As Integer = 0 To 9
                temp = list_other(SHAPE_C, i, k)
                Select Case k
                    Case 0, 1
                        t_short = Int(temp + 0.0001F)
                    Case 2, 3
                        t_short = Int(10 * temp + 0.0001F)
                    Case 4
                        t_short = Int(100 * temp + 0.0001F)
                    Case 5 To 8
                        If temp < 100 Then
                            t_short = -Int(100 * temp + 0.0001F)
                        Else
                            t_short = Int(temp + 0.0001F)
                        End If
                    Case 9
                        t_short = Int(100 * temp + 0.0001F)
                End Select
                If cnt = 0 Then
                    FilePut(1, t_short, POS_C_PAT)
                Else
                    FilePut(1, t_short)
                End If
                cnt = cnt + 1
            Next k
        Next i

        cnt = 0
        For i As Integer = 1 To num_other(SHAPE_L)
            For k As Integer = 0 To 9
                temp = list_other(SHAPE_L, i, k)
                Select Case k
                    Case 0 To 3
                        t_short = Int(temp + 0.0001F)
                    ' L field 4: values under 10 are stored times 1000, so 2.5 becomes 2500;
                    ' larger ones are stored as the negative of 100 times the value, so 12.5
                    ' becomes -1250. Load uses the sign to choose the divisor.
                    Case 4
                        If temp < 10 Then
                            t_short = Int(1000 * temp + 0.0001F)
                        Else
                            t_short = -Int(100 * temp + 0.0001F)
                        End If
                    Case 5, 6
                        ' L fields 5 and 6 keep one decimal below 1000, so 45.6 becomes -456; from
                        ' 1000 upward only the whole part is kept.
                        If temp < 1000 Then
                            t_short = -Int(10 * temp + 0.0001F)
                        Else
                            t_short = Int(temp + 0.0001F)
                        End If
                    Case 7, 8
                        If temp < 100 Then
                            t_short = -Int(100 * temp + 0.0001F)
                        Else
                            t_short = Int(temp + 0.0001F)
                        End If
                    Case 9
                        t_short = Int(100 * temp + 0.0001F)
                End Select
                If cnt = 0 Then
                    FilePut(1, t_short, POS_L_PAT)
                Else
                    FilePut(1, t_short)
                End If
                cnt = cnt + 1
            Next k
        Next i

        FileClose(1)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a record to the current category if it has room. temp is zeroed so the dialog opens
    ''' blank, and the record and list line are added only when the dialog returns OK, so a
    ''' cancelled dialog leaves the count unchanged.
    ''' </summary>
    Private Sub LinkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAdd.LinkClicked
        Dim form_obj As System.Windows.Forms.Form
        Dim k As Integer

        job_flg = 0

        If cur_sel = SHAPE_H Then
            If num_h = MAX_H_PAT Then
                err_200("これ以上登録出来ません")
                Exit Sub
            End If

            For k = 0 To 4
                temp(k) = 0
            Next k

            form_obj = New frmShapeH()

            If form_obj.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                num_h = num_h + 1
                For k = 0 To 4
                    list_h(num_h, k) = temp(k)
                Next k

                lstShape.Items.Add(get_shape_str())
                lblSum.Text = CStr(num_h)
            End If
        Else
            ' W, C and L share the capacity MAX_OTHER_PAT, each counted separately in num_other.
            If num_other(cur_sel) = MAX_OTHER_PAT Then
                err_200("これ以上登録出来ません")
                Exit Sub
            End If

            For k = 0 To 9
                temp(k) = 0
            Next k

            ' The dialog matching cur_sel is chosen; cur_sel is never SHAPE_H in this branch.
            Select Case cur_sel
                Case SHAPE_W
                    form_obj = New frmShapeW()
                Case SHAPE_C
                    form_obj = New frmShapeC()
                Case SHAPE_L
                    form_obj = New frmShapeL()
            End Select

            If form_obj.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                num_other(cur_sel) = num_other(cur_sel) + 1
                For k = 0 To 9
                    list_other(cur_sel, num_other(cur_sel), k) = temp(k)
                Next k

                lstShape.Items.Add(get_shape_str())
                lblSum.Text = CStr(num_other(cur_sel))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected record in place: its values are loaded into temp, the matching dialog is
    ''' shown, and on OK temp is written back and only that list line is replaced.
    ''' </summary>
    Private Sub LinkUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUpdate.LinkClicked
        Dim form_obj As System.Windows.Forms.Form
        Dim k, idx As Integer

        job_flg = 0

        idx = lstShape.SelectedIndex
        If idx < 0 Then
            Exit Sub
        End If

        If cur_sel = SHAPE_H Then
            For k = 0 To 4
                ' List indexes start at 0 and records at 1, so list item 0 is record 1.
                temp(k) = list_h(idx + 1, k)
            Next k

            form_obj = New frmShapeH()

            If form_obj.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                For k = 0 To 4
                    list_h(idx + 1, k) = temp(k)
                Next k
                lstShape.Items(idx) = get_shape_str()
            End If
        Else
            For k = 0 To 9
                temp(k) = list_other(cur_sel, idx + 1, k)
            Next k

            Select Case cur_sel
                Case SHAPE_W
                    form_obj = New frmShapeW()
                Case SHAPE_C
                    form_obj = New frmShapeC()
                Case SHAPE_L
                    form_obj = New frmShapeL()
            End Select

            If form_obj.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                For k = 0 To 9
                    list_other(cur_sel, idx + 1, k) = temp(k)
                Next k
                lstShape.Items(idx) = get_shape_str()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any selection change, including one made by clicking, enables updating; set_list_str
    ''' disables it again on refresh.
    ''' </summary>
    Private Sub lstShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstShape.SelectedIndexChanged
        LinkUpdate.Enabled = True
	End Sub

    ''' <summary>
    ''' Opens the help file's table of contents only when Load found the file.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub
End Class
