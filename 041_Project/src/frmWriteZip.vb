' Stores the temporary data file FilTmp in a ZIP archive as an entry with a chosen name.
' SaveZipFile asks for the archive, opens it into m_Zip and shows this form modally. On OK the
' name is checked and FilTmp is renamed with the extension from SetExt. The renamed file is added
' to the archive and then deleted. OverwriteZipFile runs the same steps for a given archive and
' name, without the dialog.
Option Strict Off
Option Explicit On
Partial Public Class frmWriteZip
	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

	End Sub

	Private m_Zip As C1.C1Zip.C1ZipFile
	Public nStat As Integer
	Public strZip As String
	Public strFile As String
	Public strExt As String

	Public Sub SaveZipFile()
		' nStat stays 0 unless OK finishes, so a caller can tell success from cancel or failure.
		nStat = 0

		SaveFileDialog1.Filter = "ZIPファイル(*.ZIP)|*.ZIP"
		SaveFileDialog1.Title = "書庫ファイルに保存"
		SaveFileDialog1.InitialDirectory = cur_dir

		If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			strZip = SaveFileDialog1.FileName
		Else
			Me.Close()
			Exit Sub
		End If

		m_Zip = New C1.C1Zip.C1ZipFile
		Try
			m_Zip.Open(strZip)
		Catch
			err_200("無効な ZIP ファイルです", 0)
			Me.Close()
			Exit Sub
		End Try

		'デフォルトファイル名設定
		TextBox1.Text = cur_name

		Me.ShowDialog()
	End Sub

	Public Sub OverwriteZipFile(ByVal strPath As String, ByVal strName As String)
		m_Zip = New C1.C1Zip.C1ZipFile
		Try
			m_Zip.Open(strPath)
		Catch
			err_200("無効な ZIP ファイルです", 0)
			Me.Close()
			Exit Sub
		End Try

		If Not IO.File.Exists(FilTmp) Then
			err_200("保存に失敗しました", 0)
			Exit Sub
		End If

		SetExt()
		If Not strName.EndsWith("." & strExt, StringComparison.OrdinalIgnoreCase) Then
			strName = strName & "." & strExt
		End If
		' Renaming inside FilTmp's folder gives the added file the chosen name, and that file is
		' removed after it is added.
		strName = IO.Path.GetDirectoryName(FilTmp) & "\" & strName
		Rename(FilTmp, strName)
		m_Zip.Entries.Add(strName)
		IO.File.Delete(strName)
	End Sub

	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		Dim strFilename As String = TextBox1.Text

		If strFilename = "" Then
			err_200("データファイル名を指定してください", 0)
			Exit Sub
		End If
		' Slashes are refused because the name is joined to a folder path below.
		If strFilename.IndexOf("\") <> -1 Or strFilename.IndexOf("/") <> -1 Then
			err_200("データファイル名に不正な文字列が含まれています", 0)
			Exit Sub
		End If
		If Not IO.File.Exists(FilTmp) Then
			err_200("保存に失敗しました", 0)
			Exit Sub
		End If

		SetExt()
		strFile = strFilename
		' strExt is appended unless the name already ends with a dot and strExt, in any letter
		' case.
		If Not strFilename.EndsWith("." & strExt, StringComparison.OrdinalIgnoreCase) Then
			strFilename = strFilename & "." & strExt
		End If
		strFilename = IO.Path.GetDirectoryName(FilTmp) & "\" & strFilename
		Rename(FilTmp, strFilename)
		m_Zip.Entries.Add(strFilename)
		IO.File.Delete(strFilename)
		nStat = 1
		Me.Close()
	End Sub

	Private Sub SetExt()
		If RC_S = 0 Then
			strExt = "R"
		ElseIf RC_S = 1 Then
			strExt = "S"
		Else
			strExt = "P"
		End If
		' The extension is a letter from RC_S (R for 0, S for 1, P otherwise) followed by job_id
		' as two digits. For example, RC_S 1 and job_id 7 give S07.
		strExt = strExt & Format(job_id, "00")
	End Sub
End Class
