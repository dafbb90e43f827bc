''' <summary>
''' Holds the shared state and binary I/O routines that rewrite data files under a new type code.
''' read_data_rc and read_data_s open a file on channel 1, check its type code and unpack the header
''' into the public fields. They then set counter to the record count and copy the rest of the file
''' byte for byte to FilWrk. write_data_rc and write_data_s rebuild a header from the same fields,
''' with unit_si forced to 1, and put it in front of the body taken from FilTmp. title_fil,
''' bar_name_fil and name_fil read and write fixed-width text fields that end in a backslash.
''' </summary>
Module Module1
    ''' <summary>
    ''' Record count from the file header; the read routines set it and the write routines store it
    ''' back as a Short, so it must stay within the Short range.
    ''' </summary>
    Public counter As Integer
    ''' <summary>
    ''' On read, FilWrk receives the body without its header; on write, FilTmp supplies the body,
    ''' and get_temp_name derives further names from FilWrk.
    ''' </summary>
    Public FilWrk As String
    Public FilTmp As String
    Public user_mat As Integer
    Public user_mat_def As Integer
    Public user_bar(6) As Integer
    Public user_con(4) As Single
    ''' <summary>
    ''' Byte widths of one record in the new and old layouts; the PBase classes set them and place
    ''' record n at (n - 1) * width + 1.
    ''' </summary>
    Public datsize As Integer
    Public datsize_old As Integer
    Public hi_bar As Integer
    Public hi_bar_def As Integer
    Public hi_bar_name As String '横拘束筋の名称記号
    ''' <summary>
    ''' Eight Singles stored after the header when hi_bar is 1, followed by the eight-byte name
    ''' field.
    ''' </summary>
    Public hi_bar_data(7) As Single '横拘束筋データ
    Const BAR_NAME_LEN As Integer = 8

    Public unit_si As Integer
    Public unit_conv As Integer

    Public Const NAME_END As String = "\" 'ファイル名区切り記号
    Public Const TITLE_LEN As Integer = 51
    Public Const TITLE_LEN_OLD As Integer = 21
    Public Const NAME_LEN As Integer = 5
    Public dest_file As String
    Public new_fb As Integer
    Public new_jis As Integer
    ''' <summary>
    ''' Returns 1 when the type code is 1520 and the file was unpacked, 0 for 1510 and -1 for
    ''' anything else; in both non-1 cases the file is closed before any field or FilWrk is touched.
    ''' </summary>
    Public Function read_data_rc(ByVal data_name As String) As Integer
        Dim dati_s, file_type, dati_bar As Short
        Dim tmp_b As Byte
        Dim result, head As Integer
        Dim i As Integer

        result = 1
        FileOpen(1, data_name, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, dati_s) 'データ数
        FileGet(1, file_type) 'データ判別
        If file_type = 1510 Then
            result = 0
        ElseIf file_type <> 1520 Then
            result = -1
        End If
        If result <> 1 Then
            FileClose(1)
            Return result
        End If

        FileGet(1, tmp_b) '配筋,単位系,フーチング有無
        head = 5 '見出し領域
        ' The header byte packs three digits: ones give user_mat, tens give unit_si, and a
        ' hundreds digit sets hi_bar to 1, so 111 gives 1, 1, 1 and 10 gives 0, 1, 0.
        user_mat = CInt(tmp_b) Mod 10
        If tmp_b < 100 Then
            unit_si = CInt(tmp_b) \ 10 : hi_bar = 0
        Else
            unit_si = (CInt(tmp_b) Mod 100) \ 10 : hi_bar = 1
        End If
        If user_mat = 1 Then '配筋
            For i = 0 To 5
                FileGet(1, dati_bar)
                user_bar(i) = dati_bar
                head += 2
            Next
            For i = 0 To 3
                FileGet(1, user_con(i))
                head += 4
            Next
        End If
        If hi_bar = 1 Then 'フーチング
            For i = 0 To 7
                FileGet(1, hi_bar_data(i))
                head += 4
            Next
            ' With both blocks present head is 5 + 12 + 16 + 32 = 65, so the name is read at byte
            ' 66, and bar_name_fil leaves the read position after that field, where the body copy
            ' starts.
            Call bar_name_fil(1, head + 1)
        End If
        counter = CInt(dati_s)
        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' The remaining bytes are copied one at a time, so FilWrk holds only the record body and
        ' its first record starts at byte 1.
        While Not EOF(1)
            FileGet(1, tmp_b)
            FilePut(2, tmp_b)
        End While

        FileClose(1)
        FileClose(2)
        Return result
    End Function
    ''' <summary>
    ''' Deletes the target, packs the header byte the way read_data_rc unpacks it (user_mat 1 with
    ''' hi_bar 1 gives 111), writes the optional blocks in the same order and sizes, then appends
    ''' the body from FilTmp.
    ''' </summary>
    Public Sub write_data_rc(ByVal data_name As String)
        Dim dati_s, file_type As Short
        Dim tmp_b As Byte
        Dim head As Integer
        Dim i As Integer

        If System.IO.File.Exists(data_name) Then System.IO.File.Delete(data_name)

        unit_si = 1
        file_type = 1610
        tmp_b = CByte(user_mat + 10 * unit_si + 100 * hi_bar) '配筋,単位系,フーチング有無
        FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.Read)
        FileOpen(2, data_name, OpenMode.Binary, OpenAccess.Write)
        dati_s = CShort(counter) : FilePut(2, dati_s) 'データ数
        FilePut(2, file_type) 'データ判別

        FilePut(2, tmp_b)
        head = 5 '見出し領域
        If user_mat = 1 Then '配筋
            For i = 0 To 5
                FilePut(2, CShort(user_bar(i)))
                head += 2
            Next
            For i = 0 To 3
                FilePut(2, user_con(i))
                head += 4
            Next
        End If
        If hi_bar = 1 Then 'フーチング
            For i = 0 To 7
                FilePut(2, hi_bar_data(i))
                head += 4
            Next
            ' head has the same value as in read_data_rc, so the name lands right after the eight
            ' Singles and writing continues after its eight-byte field.
            Call bar_name_fil(0, head + 1)
        End If
        While Not EOF(1)
            FileGet(1, tmp_b)
            FilePut(2, tmp_b)
        End While

        FileClose(1)
        FileClose(2)

    End Sub
    ''' <summary>
    ''' Same check and copy as read_data_rc for the 2510/2520 codes, but the header has no optional
    ''' blocks and only the ones digit of its byte is kept, in new_jis.
    ''' </summary>
    Public Function read_data_s(ByVal data_name As String, Optional ByVal new_id As Integer = 0) As Integer
        Dim dati_s, file_type As Short
        Dim tmp_b As Byte
        Dim result As Integer

        result = 1
        FileOpen(1, data_name, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, dati_s) 'データ数
        FileGet(1, file_type) 'データ判別
        If file_type = 2510 Then
            result = 0
        ElseIf file_type <> 2520 Then
            result = -1
        End If
        If result <> 1 Then
            FileClose(1)
            Return result
        End If
        FileGet(1, tmp_b) '配筋,単位系,フーチング有無

        new_jis = CInt(tmp_b) Mod 10
        counter = CInt(dati_s)
        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Write)
        While Not EOF(1)
            FileGet(1, tmp_b)
            FilePut(2, tmp_b)
        End While
        FileClose(1)
        FileClose(2)
        Return result
    End Function
    Public Sub write_data_s(ByVal data_name As String)
        Dim dati_s, file_type As Short
        Dim tmp_b As Byte

        If System.IO.File.Exists(data_name) Then System.IO.File.Delete(data_name)

        unit_si = 1
        file_type = 2610
        tmp_b = CByte(new_jis + 10 * unit_si) '配筋,単位系,フーチング有無
        FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.Read)
        FileOpen(2, data_name, OpenMode.Binary, OpenAccess.Write)
        dati_s = CShort(counter) : FilePut(2, dati_s) 'データ数
        FilePut(2, file_type) 'データ判別
        FilePut(2, tmp_b)
        While Not EOF(1)
            FileGet(1, tmp_b)
            FilePut(2, tmp_b)
        End While
        FileClose(1)
        FileClose(2)
    End Sub
    ''' <summary>
    ''' io 0 writes to channel 2 and any other io reads from channel 1; a negative head means the
    ''' current position. Writing uses a 51-byte field and reading a 21-byte field, so a title that
    ''' is read and written back moves into the wider slot.
    ''' </summary>
    Public Sub title_fil(ByRef title As String, ByVal io As Integer, ByVal head As Integer)
        Dim dummy As String = "1", title_wrk As String
        Dim end_ad As Integer

        If io = 0 Then
            If head < 0 Then head = Seek(2)
            title_wrk = Trim(title) + NAME_END
            FilePut(2, title_wrk, head, False)
            ' 最終バイトにはあらかじめ全て0が入っているので\を記入する必要はない。
            ' しかし、さらにこの関数をコールしたときの誤動作を防止するため\を入れておく。
            FilePut(2, NAME_END, head + TITLE_LEN - 1, False)
        Else
            If head < 0 Then head = Seek(1)
            title_wrk = New String(" "c, TITLE_LEN_OLD - 1)
            FileGet(1, title_wrk, head, False)
            ' The text ends at the first backslash; without one, all 20 characters are kept.
            end_ad = InStr(title_wrk, NAME_END)
            If end_ad > 0 Then title_wrk = Left(title_wrk, end_ad - 1)
            ' The last byte is read only to move the read position past the field, so later
            ' FileGet calls without a position continue with the next value.
            FileGet(1, dummy, head + TITLE_LEN_OLD - 1, False)
            title = title_wrk
        End If
    End Sub
    ''' <summary>
    ''' Same scheme as title_fil for hi_bar_name, with one width of BAR_NAME_LEN bytes in both
    ''' directions and head always given by the caller.
    ''' </summary>
    Public Sub bar_name_fil(ByVal io As Integer, ByVal head As Integer)
        Dim dummy As String = "1", name_wrk As String
        Dim end_ad As Integer

        If io = 0 Then
            name_wrk = Trim(hi_bar_name) + NAME_END
            FilePut(2, name_wrk, head, False)
            ' 最終バイトにはあらかじめ全て0が入っているので\を記入する必要はない。
            ' しかし、さらにこの関数をコールしたときの誤動作を防止するため\を入れておく。
            FilePut(2, NAME_END, head + BAR_NAME_LEN - 1, False)
        Else
            name_wrk = New String(" "c, BAR_NAME_LEN - 1)
            FileGet(1, name_wrk, head, False)
            end_ad = InStr(name_wrk, NAME_END)
            If end_ad > 0 Then name_wrk = Left(name_wrk, end_ad - 1)
            FileGet(1, dummy, head + BAR_NAME_LEN - 1, False)
            hi_bar_name = name_wrk
        End If
    End Sub
    ''' <summary>
    ''' Same scheme at the channel's current position, with a width of nLen bytes, five by default.
    ''' </summary>
    Public Sub name_fil(ByRef str_name As String, ByVal io As Integer, Optional ByVal nLen As Integer = NAME_LEN)
        Dim dummy As String = "1", name_wrk As String
        Dim end_ad As Integer, head As Integer

        If io = 0 Then '書き込み時
            head = Seek(2)
            name_wrk = Trim(str_name) + NAME_END
            FilePut(2, name_wrk, head, False)
            ' 最終バイトにはあらかじめ全て0が入っているので\を記入する必要はない。
            ' しかし、さらにこの関数をコールしたときの誤動作を防止するため\を入れておく。
            FilePut(2, NAME_END, head + nLen - 1, False)
        Else
            head = Seek(1)
            name_wrk = New String(" "c, nLen - 1)
            FileGet(1, name_wrk, head, False)
            end_ad = InStr(name_wrk, NAME_END)
            If end_ad > 0 Then name_wrk = Left(name_wrk, end_ad - 1)
            FileGet(1, dummy, head + nLen - 1, False)
            str_name = name_wrk
        End If
    End Sub
    ''' <summary>
    ''' Drops the last three characters of FilWrk and appends n, so "abc.tmp" with n = 3 gives
    ''' "abc.3".
    ''' </summary>
    Public Function get_temp_name(ByVal n As Integer) As String
        Dim name As String

        name = Left(FilWrk, Len(FilWrk) - 3) & n
        Return name
    End Function
End Module
