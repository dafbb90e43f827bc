' Converts each of the counter records from the older fixed-size layout in file number 1 to the
' newer one in file number 2. Each record is read with beam_s_ref, has datf1(6) to datf1(8)
' multiplied by 10, and is written with beam_s_170. Both helpers use one field order. The fields
' after title_fil total 278 bytes (57 Singles, 25 Shorts), leaving 21 bytes of the 299-byte old
' stride and 51 of the 329-byte new one.
Option Strict Off
Option Explicit On
Public Class PBeam_s
	
	Const EPS As Single = 0.001 '非常小の数
	Const EPP As Single = 0.0001 '許容誤差
	
	Const Dn As Integer = 14 '入力データ数 (float)
	Const Rn As Integer = 18 '出力フラグ数 (重複を除く・float)
	Const MAX_PIC As Integer = 2
	Const MAX_RESF As Integer = 10 '中間出力量
	Const MAX_SHAPE As Integer = 11
	
	Const DATA_BYTE_OLD As Integer = 299
	Const DATA_BYTE As Integer = 329
	
	Dim DATA_TO_SNUM() As Integer = New Integer(MAX_SHAPE) {0, 1, 2, 3, 4, 5, 8, 9, 12, 13, Dn, 15}
	
	'***********************************************
Public Function beam_s_180() As Integer
        Dim datf1(Dn) As Single
        Dim datf2(2, 4) As Single
        Dim datf3(7) As Single
        Dim i, j As Integer
        ' dati3 has 14 slots, 0 to 13, and beam_s_ref fills all of them for each record.
        Dim dati1(2), dati2(2), dati3(Dn - 1) As Integer
        Dim resf(Rn) As Single
        Dim opt(4) As Integer
        Dim title As String
        Dim dat_name(2) As String

        ' Both helpers locate record n at (n - 1) times these sizes plus 1, so the sizes must be
        ' set before the loop starts.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        For i = 1 To counter

            ' Each pass refills every slot that beam_s_170 writes, so values from an earlier
            ' record never reach this one.
            Call beam_s_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, dat_name, title, i)

            ' Only the copy written to file number 2 carries the scaled values, because file
            ' number 1 is only read.
            For j = 6 To 8
                datf1(j) = 10 * datf1(j)
            Next j

            Call beam_s_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, dat_name, title, i)
        Next i
        beam_s_180 = 1
End Function


    Function beam_s_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal datf3() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal dati3() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal dat_name() As String, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i, j As Integer

        Call title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To 12
            FilePut(2, datf1(i))
        Next

        For i = 0 To 2
            For j = 0 To 4
                FilePut(2, datf2(i, j))
            Next j
        Next

        For i = 0 To 7
            FilePut(2, datf3(i))
        Next

        For i = 0 To Rn
            FilePut(2, resf(i))
        Next

        FilePut(2, datf1(13))
        ' datf1(13) and datf1(Dn), which is datf1(14), come after the result block rather than
        ' after datf1(12), in the same order as beam_s_ref reads them.
        FilePut(2, datf1(Dn))

        Dim dumi As Short

        For i = 0 To 2
            dumi = dati1(i)
            FilePut(2, dumi)
        Next

        For i = 0 To 2
            dumi = dati2(i)
            FilePut(2, dumi)
        Next

        For i = 0 To 7
            dumi = dati3(i)
            FilePut(2, dumi)
        Next

        For i = 8 To 9
            dumi = dati3(i)
            FilePut(2, dumi)
        Next

        For i = 0 To 4
            dumi = opt(i)
            FilePut(2, dumi)
        Next

        ' dati3(13) down to dati3(10) go out in descending order, matching the read, so each value
        ' keeps its position in the record.
        For i = 13 To 10 Step -1
            dumi = dati3(i)
            FilePut(2, dumi)
        Next

        beam_s_170 = 1
    End Function

    Private Function beam_s_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef datf3() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef dati3() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef dat_name() As String, ByRef title As String, ByVal n As Integer) As Integer
        Dim i, j As Integer

        Call title_fil(title, 1, (n - 1) * datsize_old + 1)

        For i = 0 To 12
            FileGet(1, datf1(i))
        Next

        For i = 0 To 2
            For j = 0 To 4
                FileGet(1, datf2(i, j))
            Next j
        Next

        For i = 0 To 7
            FileGet(1, datf3(i))
        Next

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next

        FileGet(1, datf1(13))
        FileGet(1, datf1(Dn))

        Dim dumi As Short

        For i = 0 To 2
            FileGet(1, dumi)
            dati1(i) = dumi
        Next

        For i = 0 To 2
            FileGet(1, dumi)
            dati2(i) = dumi
        Next

        For i = 0 To 7
            FileGet(1, dumi)
            dati3(i) = dumi
        Next

        For i = 8 To 9
            FileGet(1, dumi)
            dati3(i) = dumi
        Next

        For i = 0 To 4
            FileGet(1, dumi)
            opt(i) = dumi
        Next

        For i = 13 To 10 Step -1
            FileGet(1, dumi)
            dati3(i) = dumi
        Next

        ' Slot 5 is replaced by slot 0 after reading, so beam_s_170 writes the value of dati3(0)
        ' in both places, whatever slot 5 held in file number 1.
        dati3(5) = dati3(0)

        beam_s_ref = 1
    End Function

End Class
