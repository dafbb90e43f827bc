' Writes an XML document line by line to file number 2 with PrintLine, and reads attribute values
' back from an XmlTextReader. The caller must open file number 2 before any Put call and set
' XmlCode before PutDeclare. Each tag or element becomes one output line, indented by nIndent+1
' levels of two spaces. Attribute text is built with MakeStrProp and passed in as strProp.
Option Strict Off
Option Explicit On
Module XmlMod
	Public XmlFileName As String
	Public XmlCode As Integer
	Public XmlRootName As String
	
	Public Const XML_FILE_NUM As Integer = 2
	Private Const STR_INDENT As String = "  "
	
	'XMLファイルのヘッダ部を格納
	Public Sub PutDeclare()
		Dim strCode As String
		' XmlCode 1, 2 and 3 pick UTF-8, UTF-16 and EUC-JP; any other value, including 0, gives
		' Shift-JIS.
		Select Case XmlCode
			Case 1
				strCode = "UTF-8"
			Case 2
				strCode = "UTF-16"
			Case 3
				strCode = "EUC-JP"
			Case Else
				strCode = "Shift-JIS"
		End Select
		strCode = "'" & strCode & "'"
		' With XmlCode 1 this writes <?xml version='1.0' encoding='UTF-8'?>.
		PrintLine(XML_FILE_NUM, "<" & "?xml version='1.0' encoding=" & strCode & "?" & ">")
	End Sub
	
	'XMLファイルのヘッダ部を格納
	Public Sub PutStyleSheet(ByVal strSheetType As String, ByVal strSheetName As String)
		Dim strCode As String
		strCode = "<?xml-stylesheet type="
		strCode = strCode & "'" & strSheetType & "'"
		strCode = strCode & " href='" & strSheetName & "'?>"
		PrintLine(XML_FILE_NUM, strCode)
	End Sub
	
	'開始タグの出力
	Public Sub PutTagOpen(ByVal strTag As String, ByVal strProp As String, ByVal nIndent As Integer)
		Dim k As Integer
		'開始タグを作る
		Dim strAns As String
		strAns = "<" & strTag
		' strProp is appended with no separator, so it must begin with a space, as MakeStrProp's
		' output does.
		If strProp <> "" Then
			strAns = strAns & strProp
		End If
		strAns = strAns & ">"
		'インデントを追加
		For k = 1 To nIndent + 1
			strAns = STR_INDENT & strAns
		Next k
		PrintLine(XML_FILE_NUM, strAns)
	End Sub
	
	'終了タグの出力
	Public Sub PutTagClose(ByVal strTag As String, ByVal nIndent As Integer)
		Dim k As Integer
		'終了タグを作る
		Dim strAns As String
		' strAns is still empty here, so the result is just </tag>.
		strAns = "</" & strTag & strAns & ">"
		'インデントを追加
		For k = 1 To nIndent + 1
			strAns = STR_INDENT & strAns
		Next k
		PrintLine(XML_FILE_NUM, strAns)
	End Sub
	
	'要素の出力
	Public Sub PutElement(ByVal strTag As String, ByVal strProp As String, ByVal strVal As String, ByVal nIndent As Integer, Optional ByVal flag As Integer = 0)
		' An element with no attributes and no value is skipped unless flag is nonzero, in which
		' case it is written with the value 0.
		If strProp = "" And strVal = "" Then
			If flag = 0 Then
				Exit Sub
			End If
			strVal = "0"
		End If
		Dim k As Integer
		'要素タグを作る
		Dim strAns As String
		If strProp = "" Then
			strAns = "<" & strTag
		Else
			strAns = "<" & strTag & strProp
		End If
		' An element with attributes but no value closes itself, e.g. <a x='1' />.
		If strVal = "" Then
			strAns = strAns & " />"
		Else
			' Ampersands are escaped first, so the & in &lt; is not escaped again; " a<b " becomes
			' a&lt;b.
			strAns = strAns & ">" & Replace(Replace(Replace(Trim(strVal), "&", "&amp;"), "<", "&lt;"), ">", "&gt;") & "</" & strTag & ">"
		End If
		'インデントを追加
		For k = 1 To nIndent + 1
			strAns = STR_INDENT & strAns
		Next k
		PrintLine(XML_FILE_NUM, strAns)
	End Sub
	
	'プロパティ文字列を作る
	Public Function MakeStrProp(ByVal strPropName As String, ByVal strPropVal As String) As String
		Dim strAns As String
		' MakeStrProp("id", " 5 ") returns " id='5'".
		strAns = " " & strPropName & "='" & Trim(strPropVal) & "'"
		MakeStrProp = strAns
	End Function
	
	
	'パス名をフォルダ名（末尾に '\' を付ける）とファイル名に分ける
	Public Sub ExtractFilePath(ByVal srcPath As String, ByRef dstPath As String, ByRef dstFile As String)
		
		' A trailing backslash means the whole path is a folder and the file name is empty.
		If Right(srcPath, 1) = "\" Then
			dstPath = srcPath
			dstFile = ""
		Else
			dstPath = System.IO.Path.GetDirectoryName(srcPath)
			' A nonempty folder part always ends in a backslash: C:\a\b.txt gives C:\a\ and b.txt.
			If dstPath <> "" And Right(dstPath, 1) <> "\" Then
				dstPath = dstPath & "\"
			End If
			dstFile = System.IO.Path.GetFileName(srcPath)
		End If
		
	End Sub
	
	
	'整数属性値を取り出す関数
	Public Function GetIntAttr(ByRef reader As System.Xml.XmlTextReader, ByVal strAttr As String) As Integer
		' The reader is left on the matched or last attribute, not on the element.
		If reader.MoveToFirstAttribute Then
			Do 
				If reader.Name = strAttr Then
					Return str_to_int(reader.Value, 0)
				End If
			Loop While reader.MoveToNextAttribute
		End If
		Return 0
	End Function
	
	'単精度実数属性値を取り出す関数
	Public Function GetFloatAttr(ByRef reader As System.Xml.XmlTextReader, ByVal strAttr As String) As Single
		If reader.MoveToFirstAttribute Then
			Do 
				If reader.Name = strAttr Then
					Return str_to_float(reader.Value)
				End If
			Loop While reader.MoveToNextAttribute
		End If
		' A missing attribute gives 0, the same as an attribute whose value is 0.
		Return 0
	End Function
	
	'文字列属性値を取り出す関数
	Public Function GetStrAttr(ByRef reader As System.Xml.XmlTextReader, ByVal strAttr As String) As String
		If reader.MoveToFirstAttribute Then
			Do 
				If reader.Name = strAttr Then
					Return reader.Value
				End If
			Loop While reader.MoveToNextAttribute
		End If
		' A missing attribute and an empty one both give "".
		Return ""
	End Function
	
	
End Module
