' Writes indented XML text line by line to a VB file number, and converts a results XML file into
' a plain comma-separated text file. The Put* routines and MakeStrProp build the declaration,
' stylesheet, tag and element lines, and all of them print to XML_FILE_NUM, which the caller must
' already have opened. ExportHtm renders an XML file to HTML through an XSLT sheet. XmlToText
' opens FilTmp on that same file number and streams XmlFileName. At each Member element it hands
' the reader to the beam or the column parser, which reads up to that Member's end tag, writes
' three lines and returns control to the outer loop. Because both directions share one file
' number, XML writing and text conversion must not overlap.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml
Imports System.Xml.Xsl

Module XmlMod

    ''' <summary>
    ''' File number shared by every PrintLine here: the Put* writers print XML to it, and XmlToText
    ''' reopens it on FilTmp for its text output.
    ''' </summary>
    Public Const XML_FILE_NUM As Integer = 2
    Public XmlFileName As String
    Public XslFileName As String
    Public HtmFileName As String
    Public XmlCode As Integer
    Public bSampleXsl As Boolean
    Public bMakeHtm As Boolean
    Public XmlRootName As String
    '---------------------------------------------
    Public Const TAG_RECORD As String = "Record"
    Public Const TAG_TITLE As String = "Name"
    ''' <summary>
    ''' One indent level is two spaces, and every writer adds one extra level, so nIndent = 1 gives
    ''' four leading spaces.
    ''' </summary>
    Private Const STR_INDENT As String = "  "

    ''' <summary>
    ''' Element names matched by XmlToTextBeam and XmlToTextCol while they walk one Member element;
    ''' the text under each of these elements is routed to a fixed column of the output.
    ''' </summary>
    Private Const TAG_MEMBER As String = "Member"
    Private Const TAG_RESULT As String = "Result"
    Private Const TAG_NAME As String = "Name"
    Private Const TAG_LENGTH As String = "Length"
    Private Const TAG_NI As String = "iN"
    Private Const TAG_MYI As String = "iMy"
    Private Const TAG_MYJ As String = "jMy"
    Private Const TAG_MYC As String = "cMy"
    Private Const TAG_MZI As String = "iMz"
    Private Const TAG_MZJ As String = "jMz"
    Private Const TAG_MZC As String = "cMz"
    Private Const TAG_QYI As String = "iQy"
    Private Const TAG_QYJ As String = "jQy"
    Private Const TAG_QZI As String = "iQz"
    Private Const TAG_QZJ As String = "jQz"
    Private Const TAG_INODE As String = "iNode"
    Private Const TAG_JNODE As String = "jNode"
    Private Const STR_SEPARATER As String = ","

    '--------------------------------------
    ' XMLファイルヘッダ処理
    '--------------------------------------
    Public Sub PutDeclare()

        Dim strCode As String
        ' FileOpen writes text as UTF-8 under Mono and in the system code page under .NET, whatever
        ' XmlCode says, so that is what is declared.
        strCode = If(Type.GetType("Mono.Runtime") Is Nothing, System.Text.Encoding.Default.WebName, "utf-8")

        ' Single quotes are used so the declaration reads, for example, encoding='utf-8'.
        strCode = "'" & strCode & "'"

        PrintLine(XML_FILE_NUM, "<?xml version='1.0' encoding=" & strCode & "?>")

    End Sub

    Public Sub PutStyleSheet(ByVal strSheetType As String, _
                                ByVal strSheetName As String)

        ' Produces one processing-instruction line such as <?xml-stylesheet type='text/xsl'
        ' href='x.xsl'?>; both values are inserted as given, without escaping.
        Dim strStyleText As String = "<?xml-stylesheet type="

        strStyleText &= "'" & strSheetType & "'"
        strStyleText &= " href='" & strSheetName & "'?>"

        PrintLine(XML_FILE_NUM, strStyleText)
    End Sub

    '########################################################
    'タグ処理
    '########################################################
    Public Sub PutTagOpen(ByVal strTag As String, _
                          Optional ByVal strProp As String = "", _
                          Optional ByVal nIndent As Integer = 1)
        '--------------------------------------
        'タグ処理
        ' strTag  : タグ名
        ' strProp : 属性文字列((' ' + Name + '=' + '値 + ' ' + ....)
        ' nIndent: インデント数(開始タグ、終了タグで同じにする)
        '--------------------------------------

        Dim buf As String = "<" & strTag

        ' strProp is appended directly after the tag name, so it must start with a space;
        ' MakeStrProp builds it in that form, and several MakeStrProp results can be concatenated.
        If strProp <> "" Then
            buf += strProp
        End If

        buf &= ">"

        Dim i As Integer
        ' Adds nIndent + 1 copies of STR_INDENT; for example, PutTagOpen("Record",
        ' MakeStrProp("id", "3"), 2) writes six spaces followed by <Record id='3'>.
        For i = 1 To nIndent + 1
            buf = STR_INDENT & buf
        Next

        PrintLine(XML_FILE_NUM, buf)
    End Sub

    Public Sub PutTagClose(ByVal strTag As String, _
                          Optional ByVal nIndent As Integer = 1)
        '--------------------------------------
        'タグ処理
        ' strTag  : タグ名
        ' nIndent: インデント数(開始タグ、終了タグで同じにする)
        '--------------------------------------
        Dim buf As String

        ' buf has not been assigned yet, so the concatenation adds nothing and the result is "</"
        ' & strTag & ">". Use the same nIndent as the matching PutTagOpen call so the two lines
        ' align.
        buf = "</" & strTag & buf & ">"

        Dim i As Integer
        For i = 1 To nIndent + 1
            buf = STR_INDENT & buf
        Next

        PrintLine(XML_FILE_NUM, buf)

    End Sub

    '########################################################
    '項目のタグ
    '########################################################
    Public Sub PutElement(ByVal strTag As String, _
                          ByVal strProp As String, _
                          ByVal strVal As String, _
                          Optional ByVal nIndent As Integer = 1, _
                          Optional ByVal flag As Integer = 0)
        '--------------------------------------
        ' strTag  : タグ名
        ' strProp : 属性文字列
        ' strVal: 値
        ' nIndent: インデント数
        '--------------------------------------
        Dim buf As String, i As Integer

        ' With no attributes and no value, nothing is written when flag is 0; any other flag
        ' forces the element out with the value "0".
        If (strProp = "" And strVal = "") Then
            If (flag = 0) Then
                Exit Sub
            End If
            strVal = "0"
        End If

        If (strProp = "") Then
            buf = "<" & strTag
        Else
            buf = "<" & strTag & strProp
        End If


        ' An element that has attributes but an empty value is written as a self-closing tag, for
        ' example <Tag a='1' />.
        If (strVal = "") Then
            buf &= " />"
        Else
            ' The value is trimmed first, then & is escaped before < and >, so the entities added
            ' by those later replacements are not escaped again. A value of "   " passes the empty
            ' test above, so it is written as <Tag></Tag>.
            buf = buf & ">" & Replace(Replace(Replace(Trim$(strVal), "&", "&amp;"), "<", "&lt;"), ">", "&gt;") & "</" & strTag & ">"
        End If

        For i = 1 To nIndent + 1
            buf = STR_INDENT & buf
        Next

        PrintLine(XML_FILE_NUM, buf)
    End Sub

    '######################################################################
    '　プロパティ設定文字列作成
    '#######################################################################
    Public Function MakeStrProp(ByVal strPropName As String, ByVal strPropVal As String) As String
        Dim buf As String

        ' Returns a leading space plus name='value' with the value trimmed, which is the form
        ' PutTagOpen and PutElement expect for strProp.
        buf = " " & strPropName & "='" & Trim$(strPropVal) & "'"

        Return (buf)
    End Function

    '######################################################
    'ファイルパス、ファイル名の切り出し
    '######################################################
    Public Sub ExtractFilePath(ByVal srcPath As String, _
                               ByRef dstPath As String, _
                               ByRef dstFile As String)

        ' A path that already ends in a backslash is treated as a directory only, and the file
        ' part is left empty.
        If Microsoft.VisualBasic.Right(srcPath, 1) = "\" Then
            dstPath = srcPath
            dstFile = ""
            Return
        End If

        ' Splits on the last separator and makes sure the directory ends in a backslash; for
        ' example, "C:\a\b.xml" gives "C:\a\" and "b.xml".
        dstPath = System.IO.Path.GetDirectoryName(srcPath)
        If (Microsoft.VisualBasic.Right(dstPath, 1) <> "\") Then
            dstPath &= "\"
        End If
        dstFile = System.IO.Path.GetFileName(srcPath)
    End Sub

    Public Sub ExportHtm(ByVal strXml As String, _
                         ByVal strXsl As String, _
                         ByVal strHtm As String)

        ' Loads the XSLT sheet from the strXsl path and transforms the strXml file into a new file
        ' at strHtm. Any failure in either step is caught here and reported through err_200, so
        ' the caller receives no exception.
        Try
            Dim xslt As New XslCompiledTransform()

            xslt.Load(strXsl)
            xslt.Transform(strXml, strHtm)
        Catch ex As Exception
            err_200("スタイルシートの読み込み中にエラーが発生しました", 0)
        End Try
    End Sub


    ''' <summary>
    ''' Scans the current element's attributes in order and returns the first one whose name matches
    ''' exactly. A missing attribute gives 0. The reader is left positioned on an attribute, not on
    ''' the element.
    ''' </summary>
    Public Function GetIntAttr(ByRef reader As XmlTextReader, ByVal strAttr As String) As Integer
        Dim strAttr_ As String
        If reader.MoveToFirstAttribute() Then
            Do
                strAttr_ = reader.Name
                If strAttr_ = strAttr Then
                    Return (str_to_int(reader.Value, 0))
                End If
            Loop While (reader.MoveToNextAttribute())
        End If

        Return (0)

    End Function

    ''' <summary>
    ''' Same attribute scan as GetIntAttr, converted with str_to_float; a missing attribute gives 0.
    ''' </summary>
    Public Function GetFloatAttr(ByRef reader As XmlTextReader, ByVal strAttr As String) As Single
        Dim strAttr_ As String
        If reader.MoveToFirstAttribute() Then
            Do
                strAttr_ = reader.Name
                If strAttr_ = strAttr Then
                    Return (str_to_float(reader.Value))
                End If
            Loop While (reader.MoveToNextAttribute())
        End If

        Return (0)

    End Function
    ''' <summary>
    ''' Same attribute scan, returning the raw attribute text; a missing attribute gives "".
    ''' </summary>
    Public Function GetStrAttr(ByRef reader As XmlTextReader, ByVal strAttr As String) As String
        Dim strAttr_ As String
        If reader.MoveToFirstAttribute() Then
            Do
                strAttr_ = reader.Name
                If strAttr_ = strAttr Then
                    Return (reader.Value)
                End If
            Loop While (reader.MoveToNextAttribute())
        End If

        Return ("")

    End Function

    ''' <summary>
    ''' Returns the number of Member elements converted. Processing stops at the first Member whose
    ''' parser returns -1, and members converted before that point still count. Any exception while
    ''' reading makes the result 0, and a result of 0 is reported through err_100.
    ''' </summary>
    Public Function XmlToText(ByVal nType As Integer) As Integer '0:梁 1:柱
        Dim nGetNum As Integer

        nGetNum = 0
        Dim reader As New XmlTextReader(XmlFileName)
        ' With no resolver, DTDs and other external resources referenced by the file are not
        ' fetched.
        reader.XmlResolver = Nothing
        ' Starts a fresh FilTmp on XML_FILE_NUM, so nothing from an earlier run remains in the
        ' output.
        If (File.Exists(FilTmp)) Then
            File.Delete(FilTmp)
        End If
        FileOpen(XML_FILE_NUM, FilTmp, OpenMode.Output)

        Dim bRead As Boolean
        Try
            Do
                bRead = reader.Read()
                If (bRead = True) Then
                    Select Case (reader.NodeType)
                        Case XmlNodeType.Element
                            ' The sub-parser reads on from this Member start tag through its end
                            ' tag, so when the outer loop resumes it continues with the next
                            ' sibling.
                            If reader.Name = TAG_MEMBER Then
                                'グループ
                                Dim nRes As Integer
                                If (nType = 0) Then
                                    nRes = XmlToTextBeam(reader)
                                Else
                                    nRes = XmlToTextCol(reader)
                                End If
                                If nRes <> -1 Then
                                    nGetNum = nGetNum + 1
                                Else
                                    Exit Do
                                End If
                            End If
                    End Select
                End If
            Loop While (bRead)
        Catch
            nGetNum = 0
        End Try

        ' The reader and the text file are both closed on the success path and on the error path
        ' alike.
        reader.Close()
        FileClose(XML_FILE_NUM)

        If nGetNum = 0 Then
            err_100(81, 0)
        End If

        Return (nGetNum)

    End Function

    ''' <summary>
    ''' Returns nRes, which is the number of Result elements minus one. For example, two Results
    ''' give 1, and no Results give -1, which is reported and treated as failure. Only Results 0 and
    ''' 1 are kept, one row of afMySp each; values inside a third or later Result are ignored.
    ''' </summary>
    Private Function XmlToTextBeam(ByRef reader As XmlTextReader) As Integer
        Dim nRes As Integer = -1
        Dim i As Integer, j As Integer

        ' Per row, columns 0 to 4 hold iMy, cMy, jMy, iQz and jQz. Column 5 is cleared but never
        ' filled or written.
        Dim afMySp(1, 5) As Single '0:左 1:右

        Dim strTag As String

        Dim strBuf As String

        Dim strNodeName As String = "", jNodeName As String = ""
        Dim strNodeLength As String = "-"

        Dim fLength As Single = 0

        For i = 0 To 1
            For j = 0 To 5
                afMySp(i, j) = 0
            Next j
        Next i

        Try
            Do While (reader.Read())
                Select Case (reader.NodeType)
                    Case XmlNodeType.Element
                        ' strTag remembers the most recent start or end tag, and each Text node is
                        ' assigned to that tag. Whitespace between tags arrives as a different
                        ' node type, so it does not disturb this.
                        strTag = reader.Name
                        ' Counting Results as they open lets nRes serve both as the row index for
                        ' the values that follow and as the final count.
                        If (strTag = TAG_RESULT) Then
                            nRes = nRes + 1
                        End If
                    Case XmlNodeType.Text
                        strBuf = reader.Value
                        Select Case (strTag)
                            Case TAG_INODE
                                strNodeName = strBuf
                            Case TAG_JNODE
                                jNodeName = strBuf
                            Case TAG_LENGTH
                                ' Length is stored whichever Result it appears in, so a later
                                ' Length overwrites an earlier one.
                                fLength = str_to_float(strBuf)
                            Case TAG_MYI
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 0) = str_to_float(strBuf)
                                End If
                            Case TAG_MYC
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 1) = str_to_float(strBuf)
                                End If
                            Case TAG_MYJ
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 2) = str_to_float(strBuf)
                                End If
                            Case TAG_QZI
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 3) = str_to_float(strBuf)
                                End If
                            Case TAG_QZJ
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 4) = str_to_float(strBuf)
                                End If
                        End Select
                    Case XmlNodeType.EndElement
                        strTag = reader.Name
                        If (strTag = TAG_MEMBER) Then
                            'ループ終了
                            Exit Do
                        End If
                End Select
            Loop
        Catch
            err_100(81, 0)
            Return (-1)
        End Try

        If nRes = -1 Then
            err_100(81, 0)
            Return (-1)
        End If

        '-----------------
        'テキストファイルに出力
        '-----------------
        Dim strRes As String

        ' strNodeLength still holds its initial "-" here, so the first output line is always
        ' iNode-jNode, for example "N1-N2".
        If (strNodeLength = "-") Then
            strNodeLength = strNodeName & "-" & jNodeName
        End If
        PrintLine(XML_FILE_NUM, strNodeLength)
        ' Second line: the five values of Result 0 followed by the member length, each formatted
        ' by float_to_str with 2 decimals, for example 1.00,2.00,3.00,4.00,5.00,6.00.
        strRes = float_to_str(afMySp(0, 0), 2)
        For i = 1 To 4
            strRes = strRes & "," & float_to_str(afMySp(0, i), 2)
        Next i
        strRes = strRes & "," & float_to_str(fLength, 2)
        PrintLine(XML_FILE_NUM, strRes)

        ' Third line: the five values of Result 1, with no length appended.
        strRes = float_to_str(afMySp(1, 0), 2)
        For i = 1 To 4
            strRes = strRes & "," & float_to_str(afMySp(1, i), 2)
        Next i
        PrintLine(XML_FILE_NUM, strRes)

        Return (nRes)
    End Function
    '---------------------------------------------------------------------
    Private Function XmlToTextCol(ByRef reader As XmlTextReader) As Integer
        Dim nRes As Integer = -1
        Dim i As Integer, j As Integer

        ' Per row, the columns are iN, jMy, iMy, iQz, iN again, jMz, iMz and iQy.
        Dim afMySp(1, 7) As Single '0:左 1:右

        Dim strTag As String

        Dim strBuf As String

        Dim strNodeName As String = "", jNodeName As String = ""
        Dim strNodeLength As String = "-"

        Dim strRes As String

        For i = 0 To 1
            For j = 0 To 7
                afMySp(i, j) = 0
            Next j
        Next i

        Try
            Do While (reader.Read())
                Select Case (reader.NodeType)
                    Case XmlNodeType.Element
                        strTag = reader.Name
                        If (strTag = TAG_RESULT) Then
                            nRes = nRes + 1
                        End If
                    Case XmlNodeType.Text
                        strBuf = reader.Value
                        Select Case (strTag)
                            Case TAG_INODE
                                strNodeName = strBuf
                            Case TAG_JNODE
                                jNodeName = strBuf
                            Case TAG_NI
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 0) = str_to_float(strBuf)
                                    ' iN is written to both column 0 and column 4, so it appears
                                    ' twice in each output row.
                                    afMySp(nRes, 4) = afMySp(nRes, 0)
                                End If
                            Case TAG_MYJ
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 1) = str_to_float(strBuf)
                                End If
                            Case TAG_MYI
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 2) = str_to_float(strBuf)
                                End If
                            Case TAG_QZI
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 3) = str_to_float(strBuf)
                                End If
                            Case TAG_MZJ
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 5) = str_to_float(strBuf)
                                End If
                            Case TAG_MZI
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 6) = str_to_float(strBuf)
                                End If
                            Case TAG_QYI
                                If (nRes = 0 Or nRes = 1) Then
                                    afMySp(nRes, 7) = str_to_float(strBuf)
                                End If
                        End Select
                    Case XmlNodeType.EndElement
                        strTag = reader.Name
                        If (strTag = TAG_MEMBER) Then
                            'ループ終了
                            Exit Do
                        End If
                End Select
            Loop
        Catch
            err_100(81, 0)
            Return (-1)
        End Try

        If nRes = -1 Then
            err_100(81, 0)
            Return (-1)
        End If

        '-----------------
        'テキストファイルに出力
        '-----------------
        If (strNodeLength = "-") Then
            ' The name line is built from iNode and jNode exactly as in XmlToTextBeam.
            strNodeLength = strNodeName & "-" & jNodeName
        End If

        PrintLine(XML_FILE_NUM, strNodeLength)
        ' Writes one line of eight comma-separated values for Result 0 and one for Result 1; a
        ' Result that is missing leaves a row of zeros.
        For i = 0 To 1
            strRes = float_to_str(afMySp(i, 0), 2)
            For j = 1 To 7
                strRes = strRes & "," & float_to_str(afMySp(i, j), 2)
            Next j
            PrintLine(XML_FILE_NUM, strRes)
        Next i

        Return (nRes)

    End Function
End Module
