' Converts each of the counter beam records from the older fixed-size layout in file number 1 to
' the newer one in file number 2. beam_n_180 sets the shared record sizes, then for each record
' fills one set of reusable arrays with beam_n_ref and writes them out with beam_n_170. Both
' helpers use the same field order. The fields after title_fil total 484 bytes (110 Singles, 22
' Shorts), leaving 21 bytes of the 505-byte old stride and 51 of the 535-byte new one.
Option Strict Off
Option Explicit On
Public Class PBeam_n
	
	Const EPS As Single = 0.001 '非常小の数
	Const EPP As Single = 0.0001 '許容誤差
	
	Const Dn As Integer = 22 '入力データ数 (float)
	Const Sn As Integer = 12 '入力データ数 (short)
	Const Rn As Integer = 62 '出力フラグ数 (重複を除く・float)
    Const DnOld As Integer = 15
    Const SnOld As Integer = 10 '入力データ数 (short)
    Const RnOld As Integer = 55 '出力フラグ数 (重複を除く・float)
	Const MAX_RESF As Integer = 27 '中間出力量
	
	Const DATA_BYTE_OLD As Integer = 505
	Const DATA_BYTE As Integer = 535
	
	Const MAX_SHAPE As Integer = 5
	
	Dim DATA_TO_SNUM() As Integer = New Integer(MAX_SHAPE) {0, 1, 2, 3, 9, 15}

	'*********************************************
Public Function beam_n_180() As Integer
		Dim i As Integer
		
		'入力データ
		Dim datf1(Dn) As Single
		Dim datf2(2, 7) As Single
		Dim dati(Sn) As Integer
		Dim opt(7) As Integer
        
		'出力フラグ（重複を除く）
		Dim resf(Rn) As Single
		Dim resi(5) As Integer
		
		Dim title As String
		
		' Both helpers place record n at (n - 1) times these sizes plus 1, so the sizes must be
		' set before the loop starts.
		datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
		
		' Every slot that beam_n_170 writes is refilled by beam_n_ref in the same pass, so no
		' value carries over from the previous record.
		For i = 1 To counter
			beam_n_ref(datf1, datf2, dati, opt, resf, resi, title, i)
			beam_n_170(datf1, datf2, dati, opt, resf, resi, title, i)
		Next 
		
		beam_n_180 = 1
End Function

    Function beam_n_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        Dim i, j As Integer

        For i = 0 To DnOld
            FilePut(2, datf1(i))
        Next

        For i = 0 To 2
            For j = 0 To 7
                FilePut(2, datf2(i, j))
            Next
        Next

        For i = 0 To RnOld
            FilePut(2, resf(i))
        Next

        FilePut(2, datf1(16))

        Dim dumi As Short

        For i = 0 To SnOld
            dumi = dati(i)
            FilePut(2, dumi)
        Next

        For i = 0 To 5
            dumi = resi(i)
            FilePut(2, dumi)
        Next

        ' Packs opt(5) and opt(0) as 10 * (opt(5) + 1) + opt(0); for example opt(5) = 2 and opt(0)
        ' = 3 give 33.
        dumi = SnOld * (opt(5) + 1) + opt(0)
        FilePut(2, dumi)

        For i = 1 To 2
            dumi = opt(i)
            FilePut(2, dumi)
        Next

        dumi = opt(4)
        FilePut(2, dumi)

        ' Five decimal digits share one Short, in the order opt(6), opt(7), dati(12), dati(11),
        ' opt(3). For example, 1, 2, 3, 4, 5 gives 12345. The lower four must stay 0 to 9 and the
        ' total must fit a Short.
        dumi = opt(3) + SnOld * dati(11) + 100 * dati(12) + 1000 * opt(7) + 10000 * opt(6)
        FilePut(2, dumi)

        ' The tail goes out from datf1(22) down to datf1(17), mirroring the read so that each
        ' field keeps its position in the record.
        For i = Dn To 17 Step -1
            FilePut(2, datf1(i))
        Next

        For i = Rn To 56 Step -1
            FilePut(2, resf(i))
        Next

        beam_n_170 = 1
    End Function

    Private Function beam_n_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        Call title_fil(title, 1, (n - 1) * datsize_old + 1)

        Dim i, j As Integer

        For i = 0 To DnOld
            FileGet(1, datf1(i))
        Next

        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next
        Next


        For i = 0 To RnOld
            FileGet(1, resf(i))
        Next

        FileGet(1, datf1(16))

        Dim dumi As Short

        For i = 0 To SnOld
            FileGet(1, dumi)
            dati(i) = dumi
        Next

        For i = 0 To 5
            FileGet(1, dumi)
            resi(i) = dumi
        Next


        FileGet(1, dumi)

        ' A value of 10 or more splits as value Mod 10 and value \ 10 - 1, so 33 gives opt(0) = 3
        ' and opt(5) = 2. A value under 10, such as 7, sets both slots to 7, which beam_n_170 then
        ' writes back as 87.
        If dumi < SnOld Then
            opt(0) = dumi
            opt(5) = dumi
        Else
            opt(0) = dumi Mod SnOld
            opt(5) = dumi \ SnOld - 1
        End If

        For i = 1 To 2
            FileGet(1, dumi)
            opt(i) = dumi
        Next

        FileGet(1, dumi)
        opt(4) = dumi

        FileGet(1, dumi)
        opt(3) = dumi Mod 10
        dati(11) = (dumi Mod 100) \ 10
        dati(Sn) = (dumi Mod 1000) \ 100
        opt(7) = (dumi Mod 10000) \ 1000
        opt(6) = dumi \ 10000


        For i = Dn To 17 Step -1
            FileGet(1, datf1(i))
        Next

        For i = Rn To 56 Step -1
            FileGet(1, resf(i))
        Next

        beam_n_ref = 1
    End Function
End Class
