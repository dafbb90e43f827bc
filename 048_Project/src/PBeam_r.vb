' Rewrites every length-prefixed record of file number 1 into file number 2, passing each one
' through its own temporary file named by get_temp_name. beam_r_180 splits the records into those
' files, then for each one reads it with beam_r_ref, scales a few values by 10 and rewrites it
' with beam_r_170. It then chains the files into file number 2 and deletes them. All per-record
' I/O goes through file number 3, so only one temporary file can be open at a time. The title
' field is read 21 positions wide and written 51 wide.
Option Strict Off
Option Explicit On
Public Class PBeam_r
	Const EPS As Single = 0.001 '非常小の数
	Const EPP As Single = 0.0001 '許容誤差
	
    Public Const Sn As Integer = 26 '入力データ数 (short)

	Const MAX_SPAN As Integer = 9 '最大荷重数
	Const MAX_PIC As Integer = 4 '最大断面数
	Const MAX_RESF As Integer = 15 '中間出力量

    '*********************************************
    Public Function beam_r_180() As Integer
        Dim datf0(5) As Single
        Dim dati0(17) As Integer
        Dim dati1(MAX_SPAN, Sn) As Integer
        Dim dati2(MAX_SPAN, MAX_PIC) As Integer
        Dim datf1(MAX_SPAN, 34) As Single
        Dim datf2(MAX_SPAN, MAX_PIC, MAX_PIC) As Single
        Dim datf3(MAX_SPAN, MAX_PIC - 1) As Single

        Dim datadd(1) As Single
        Dim dataph(MAX_SPAN) As Single '1断面B
        Dim datac0 As String
        Dim datac1(MAX_SPAN) As String
        Dim axis(10) As String

        Dim nameda(MAX_SPAN, MAX_PIC) As String
        Dim i, j As Integer

        ' file_split must run first, because beam_r_ref reads only the temporary files and never
        ' file number 1.
        Call file_split()

        ' The arrays are reset once, not per record. Slots a record does not read, such as span
        ' rows at or above its dati0(0) count, keep the previous record's values, but beam_r_170
        ' writes only the spans below that count.
        Call beam_r_init(dati0, dati1, dati2, datf0, datf1, datf2, datf3, datadd, dataph, datac0, datac1, axis)

        For i = 1 To counter
            Call beam_r_ref(dati0, dati1, dati2, datf0, datf1, datf2, datf3, datadd, dataph, datac0, datac1, axis, nameda, i)

            ' Only the first dati0(0) span rows are scaled, which are the same rows beam_r_ref
            ' just read and beam_r_170 will write.
            For j = 0 To dati0(0) - 1
                datf1(j, 1) = 10 * datf1(j, 1)
                datf1(j, 2) = 10 * datf1(j, 2)
            Next

            datf0(5) = 10 * datf0(5)

            Call beam_r_170(dati0, dati1, dati2, datf0, datf1, datf2, datf3, datadd, dataph, datac0, datac1, axis, nameda, i)
        Next

        ''' change 2007.08.27  Frame 処理修正
        Call file_chain()
        ' Deletion must follow file_chain, which reads each temporary file's size and bytes.
        Call delete_file()

        beam_r_180 = 1
    End Function

    '*********************************************
    Public Function beam_r_170(ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal dat_name(,) As String, ByVal n As Integer) As Integer
        Dim i, j, k As Integer
        Dim dat_s As Short 'short型変数
        Dim fname As String '荷重ファイル名

        ''' change 2007.08.27  Frame 処理修正
        fname = get_temp_name(n)
        ' Deleting first makes the reopened file start empty, so the size that file_chain later
        ' takes with FileLen counts only what this call writes.
        If IO.File.Exists(fname) Then
            IO.File.Delete(fname)
        End If
        FileOpen(3, fname, OpenMode.Binary, OpenAccess.Write)

        '整数型データの出力
        For i = 0 To 11
            '断面形状データについては1文字統合モード
            If i = 1 Then
                ' Packs four decimal digits into one Short; for example dat_i0(16) = 4, dat_i0(15)
                ' = 1, dat_i0(13) = 2 and dat_i0(1) = 3 give 4123. Each lower slot must stay 0 to
                ' 9 and the total must fit a Short.
                dat_s = 1000 * dat_i0(16) + 100 * dat_i0(15) + 10 * dat_i0(13) + dat_i0(i)
            ElseIf i = 2 Then
                dat_s = 10 * dat_i0(14) + dat_i0(i)
            ElseIf i = 4 Then
                dat_s = 10 * dat_i0(12) + dat_i0(i)
            ElseIf i = 5 Then
                ' The tens digit here is the dat_i0(17) flag that decides whether the trailing
                ' per-span block is written further down.
                dat_s = 10 * dat_i0(17) + dat_i0(i)
            Else
                dat_s = dat_i0(i)
            End If
            FilePut(3, dat_s)
        Next

        ''' modify 2007.08.29 温度荷重増大対応
        '浮動小数型データの出力
        For i = 0 To 5
            FilePut(3, dat_f0(i))
        Next
        Call beam_r_title(dat_c0, 0, -1)
        For i = 0 To 10
            Call beam_r_name(axis(i), 0)
        Next

        ' Each span record is a 5-position name, 27 Shorts, 35 Singles, 5 Shorts and a 5 by 5 grid
        ' of Singles. dat_i0(0) must not exceed MAX_SPAN + 1, which is 10, and a count of 0 writes
        ' no spans.
        For i = 0 To dat_i0(0) - 1
            Call beam_r_name(dat_c1(i), 0)
            For j = 0 To Sn
                dat_s = dat_i1(i, j)
                FilePut(3, dat_s)
            Next j

            For j = 0 To 34
                FilePut(3, dat_f1(i, j))
            Next

            For j = 0 To MAX_PIC
                dat_s = dat_i2(i, j)
                FilePut(3, dat_s)
            Next
            For j = 0 To MAX_PIC
                For k = 0 To MAX_PIC
                    FilePut(3, dat_f2(i, j, k))
                Next k
            Next j
        Next

        ' With the flag positive, four Singles per span follow all the span records; otherwise
        ' nothing is written and the arrays are only zeroed.
        If dat_i0(17) > 0 Then
            For i = 0 To dat_i0(0) - 1
                For j = 0 To 3
                    FilePut(3, dat_f3(i, j))
                Next
            Next
        Else
            For i = 0 To dat_i0(0) - 1
                For j = 0 To 3
                    dat_f3(i, j) = 0
                Next
            Next
        End If

        FileClose(3)

        beam_r_170 = 1
    End Function


    '*********************************************
    Private Function beam_r_ref(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByRef dat_name(,) As String, ByVal n As Integer) As Integer

        Dim dat_s As Short 'short型変数
        Dim i, j, k As Integer
        Dim fname As String '荷重ファイル名

        ' ''change 2007.08.27 Frame 処理修正

        fname = get_temp_name(n)

        FileOpen(3, fname, OpenMode.Binary, OpenAccess.Read)
        Try
            '整数型データの入力
            For i = 0 To 11
                FileGet(3, dat_s)
                '断面形状データについては1文字統合モード

                If i = 1 Then
                    ' Splits the packed Short digit by digit, the reverse of beam_r_170; 4123
                    ' gives dat_i0(1) = 3, dat_i0(13) = 2, dat_i0(15) = 1 and dat_i0(16) = 4.
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(13) = (dat_s Mod 100) \ 10
                    dat_i0(15) = (dat_s \ 100) Mod 10
                    dat_i0(16) = dat_s \ 1000
                ElseIf i = 2 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(14) = dat_s \ 10
                ElseIf i = 4 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(12) = dat_s \ 10
                ElseIf i = 5 Then
                    dat_i0(i) = dat_s Mod 10
                    ' A Short below 10 here leaves dat_i0(17) at 0, so the trailing block is
                    ' treated as absent.
                    dat_i0(17) = dat_s \ 10
                Else
                    dat_i0(i) = dat_s
                End If
            Next i

            ''' modify 2007.08.29 温度荷重増大対応
            '浮動小数型データの入力
            For i = 0 To 5
                FileGet(3, dat_f0(i))
            Next

            ' Reads the title as 20 positions cut at the first backslash plus one flag position,
            ' so the axis names start 21 positions after the title's start.
            Call beam_r_title(dat_c0, 1, -1)
            For i = 0 To 10
                Call beam_r_name(axis(i), 1)
            Next

            For i = 0 To dat_i0(0) - 1
                Call beam_r_name(dat_c1(i), 1)
                For j = 0 To Sn
                    FileGet(3, dat_s)
                    dat_i1(i, j) = dat_s
                Next

                For j = 0 To 34
                    FileGet(3, dat_f1(i, j))
                Next

                For j = 0 To MAX_PIC
                    FileGet(3, dat_s)
                    dat_i2(i, j) = dat_s
                Next

                For j = 0 To MAX_PIC
                    For k = 0 To MAX_PIC
                        FileGet(3, dat_f2(i, j, k))
                    Next
                Next
            Next

            If dat_i0(17) > 0 Then
                For i = 0 To dat_i0(0) - 1
                    For j = 0 To 3
                        FileGet(3, dat_f3(i, j))
                    Next
                Next
            Else
                ' A record without the block gets flag 1 and a zeroed block for its spans, so
                ' beam_r_170 writes zeros for it.
                For i = 0 To dat_i0(0) - 1
                    For j = 0 To 3
                        dat_f3(i, j) = 0
                    Next
                Next
                dat_i0(17) = 1
            End If
        Catch ex As Exception
            ' On any read failure file number 3 is closed before the exception is rethrown, so the
            ' file number is free for the next FileOpen.
            FileClose(3)
            Throw
        End Try
        FileClose(3)

        beam_r_ref = 1
    End Function

    ''' <summary>
    ''' Sets the defaults used before the first record. It runs once per conversion, and beam_r_ref
    ''' overwrites every slot it reads.
    ''' </summary>
    Public Sub beam_r_init(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String)
        Dim i, j, k As Integer

        For i = 0 To 17
            dat_i0(i) = 0
        Next i

        dat_i0(4) = 1
        For j = 0 To MAX_SPAN
            For i = 0 To Sn
                dat_i1(j, i) = 0
            Next i

            dat_i1(j, 4) = -1 '荷重の追加はメッシュ処理にまかせる
            dat_i1(j, 17) = -1
            ' For i = 0 to 2 this sets columns 5, 9 and 13, columns 7, 11 and 15, and columns 18,
            ' 20 and 22 to 2, and columns 19, 21 and 23 to 200.
            For i = 0 To 2
                dat_i1(j, 5 + 4 * i) = 2
                dat_i1(j, 7 + 4 * i) = 2
                dat_i1(j, 18 + 2 * i) = 2
                dat_i1(j, 19 + 2 * i) = 200
            Next

            For i = 0 To MAX_PIC
                dat_i2(j, i) = 0  'フレーム名無し
            Next
        Next

        For i = 0 To 5
            dat_f0(i) = 0
        Next

        For j = 0 To MAX_SPAN
            For i = 0 To 34
                dat_f1(j, i) = 0
            Next

            For i = 0 To MAX_PIC
                For k = 0 To MAX_PIC
                    dat_f2(j, i, k) = 0
                Next k
            Next i

            For i = 0 To 3
                dat_f3(j, i) = 0
            Next i

            dat_phi(j) = 0
        Next j


        dat_c0 = ""

        For i = 0 To MAX_SPAN
            dat_c1(i) = ""
        Next

        For i = 0 To 10
            axis(i) = ""
        Next


        dat_add(0) = 0

        dat_i0(17) = 8
        dat_add(1) = 2.1 '断面諸量を使用した増分チェック用
    End Sub

    ''' <summary>
    ''' Copies each of the counter records from the current position of file number 1 into its own
    ''' temporary file. Each record is a 4-byte Integer length followed by that many bytes, so a
    ''' length of 0 or less yields an empty file.
    ''' </summary>
    Public Sub file_split()
        Dim i, j As Integer
        Dim code As Byte
        Dim dati As Integer
        Dim fname As String

        For i = 1 To counter

            fname = get_temp_name(i)
            If System.IO.File.Exists(fname) Then
                System.IO.File.Delete(fname)
            End If

            FileOpen(3, fname, OpenMode.Binary, OpenAccess.Write)

            FileGet(1, dati)

            For j = 1 To dati
                FileGet(1, code)
                FilePut(3, code)
            Next
            FileClose(3)
        Next

    End Sub

    ''' <summary>
    ''' Mirrors file_split by appending each temporary file to file number 2 as its FileLen in a
    ''' 4-byte Integer, followed by its bytes one at a time, so the output keeps the input's
    ''' framing.
    ''' </summary>
    Public Sub file_chain()
        Dim didata As Integer
        Dim i, j As Integer
        Dim code As Byte

        For i = 1 To counter
            Dim fname As String
            fname = get_temp_name(i)

            FileOpen(3, fname, OpenMode.Binary, OpenAccess.Read)
            didata = FileLen(fname)
            FilePut(2, didata)

            For j = 1 To didata
                FileGet(3, code)
                FilePut(2, code)
            Next

            FileClose(3)
        Next

    End Sub

    Public Sub delete_file()
        Dim j As Integer
        Dim fname As String

        For j = 1 To counter
            fname = get_temp_name(j)
            If System.IO.File.Exists(fname) Then
                System.IO.File.Delete(fname)
            End If
        Next
    End Sub

    '////TITLEファイル読み込み関数，書き込み関数
    '/////重複チェックは入れない
    '//荷重のTITLEは組立から取り込む

    Public Sub beam_r_title(ByRef title As String, ByVal io As Integer, ByVal head As Integer)
        Dim dat0 As String
        Dim flag As String '整理番号用
        Dim ret As Integer '文字列中の\文字の存在位置

        flag = "1"

        ' A negative head means the current position of file number 3; otherwise head is a 1-based
        ' byte position.
        If head < 0 Then head = Seek(3)

        If io = 0 Then
            ' For a title under 50 characters, the closing backslash plus a second backslash
            ' placed 50 positions after head make the field span 51 positions. The next field then
            ' starts at head + 51.
            dat0 = Trim(title) & "\"
            FilePut(3, dat0, head)
            FilePut(3, "\", head + 51 - 1)

        Else
            ' Only 20 characters are read, cut at the first backslash, followed by one flag
            ' character at head + 20, which leaves the position at head + 21.
            dat0 = New String(" "c, 20)
            FileGet(3, dat0, head)
            ret = InStr(dat0, "\")
            If ret > 0 Then
                dat0 = Microsoft.VisualBasic.Left(dat0, ret - 1)
            End If

            FileGet(3, flag, head + 21 - 1)
            title = dat0
        End If
    End Sub

    'name_f.c用の属性値nLENを導入 _ 2007.06.13
    Public Sub beam_r_name(ByRef str_name As String, ByVal io As Integer, Optional ByVal nLen As Integer = 5)
        Dim dat0 As String
        Dim flag As String '整理番号用
        Dim ret As Integer '文字列中の\文字の存在位置
        Dim head As Integer

        flag = "1"
        head = Seek(3)

        If io = 0 Then
            dat0 = Trim(str_name) & "\"
            FilePut(3, dat0, head)
            ' The backslash at head + nLen - 1 fixes each name at nLen positions on both read and
            ' write. Up to nLen - 1 characters, 4 by default, come back on read.
            FilePut(3, "\", head + nLen - 1)
        Else
            dat0 = New String(" "c, nLen - 1)  '\記号の位置は5-1 2007.06.14　
            FileGet(3, dat0, head)
            ret = InStr(dat0, "\")
            If ret > 0 Then
                dat0 = Microsoft.VisualBasic.Left(dat0, ret - 1)
            End If

            FileGet(3, flag, head + nLen - 1)
            str_name = dat0
        End If
    End Sub

End Class
