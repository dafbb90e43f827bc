' Drives the chart-print main window. On load it resolves the program folder and help file, sets
' up the list views, file dialogs and the bar material codes, and loads the print style, recent
' files and default folder only while pr_stat is 0, then reads any current file into the print
' list. The preview, print and PDF routines share form-level state (_pdf, pr_stat, pr_global_page,
' nCurData, strDataFile) and set it before calling ReadDataFile and handing PrintDocument1 or the
' C1 PDF document the work.
Option Strict Off
Option Explicit On 
Imports C1.C1Zip
Imports C1.C1Pdf
Imports System.Drawing.Printing

Partial Public Class Mainform
	Inherits System.Windows.Forms.Form

	'アプリケーション情報

	'印刷データ

	'データ変更フラグ

	'初期選択フォルダ

	'印刷レイアウト設定

	'フォームロード
	Private Sub Mainform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		strApp = Application.ExecutablePath
		strApp = System.IO.Path.GetDirectoryName(strApp)
		' Adds a trailing backslash so the joins below form valid paths, e.g. "C:\App" becomes
		' "C:\App\ChartPrn.chm".
		If Microsoft.VisualBasic.Right(strApp, 1) <> "\" Then strApp = strApp & "\"
		strHelp = strApp & "ChartPrn.chm"
		' An empty strHelp marks the help file as missing.
		If System.IO.File.Exists(strHelp) = False Then strHelp = ""
		strMyDocuments = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

		'コントロールの初期化
		picArrow.Image = ImageList1.Images.Item(2)
		ListView1.SmallImageList = Img16
		ListView2.SmallImageList = Img16

		nPrintData = 0
		nModified = 0

		'ListView の設定
		ListView1.Columns.Add("データの種類", 120, HorizontalAlignment.Left)
		ListView1.Columns.Add("ファイル名", 80, HorizontalAlignment.Left)
		ListView2.Columns.Add("表題", 120, HorizontalAlignment.Left)
		ListView2.Columns.Add("ファイル名", 80, HorizontalAlignment.Left)
		ListView2.Columns.Add("ファイルの場所", 360, HorizontalAlignment.Left)

		'各ダイアログボックス初期化
		SaveFileDialog1.Filter = "チャート・プリント(*.CPR)|*.CPR"
		OpenFileDialog1.Filter = "チャート・プリント(*.CP1;*.CPR)|*.CP1;*.CPR|すべてのファイル(*.*)|*.*"
		SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"

		bar_m_c(0) = "SD295"
		bar_m_c(1) = "SD345"
		bar_m_c(2) = "SD390"
		bar_m_c(3) = "SD490"

		' The style, recent files and default folder are loaded only when pr_stat is 0.
		If pr_stat = 0 Then
			pr_get_style(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, centering, section_style, section_space, page_print, page_pos, line_space, caption_style, line_width)
			ShowPrintStyle()

			SetRecentFiles()

			GetDefaultDir()
			If strDefaultDir <> "" Then
				strCurDir = strDefaultDir
				InitFileList()
			End If
		End If

		If strCurFilePath <> "" Then
			Dim cnt, i As Integer
			' ReadData returns the entry count; entries are added from index 1, matching the
			' 1-based strPrintData rows used below.
			cnt = ReadData(strCurFilePath)
			nPrintData = cnt
			For i = 1 To nPrintData
				AddPrintData(i)
			Next
		End If

		Me.Text = strCurFileName & " - チャート・プリント4.0"
	End Sub

	'印刷プレビュー
	Public Sub PreviewOne()
		'帳票データシート
		_pdf = 0
		' pr_stat is 2 for a single preview; PrintOne later sets it to 1 and reads the data file
		' again.
		pr_stat = 2
		pr_global_page = 1
		If ReadDataFile() > 0 Then
			pr_get_style(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, centering, section_style, section_space, page_print, page_pos, line_space, caption_style, line_width)
			PrintDocument1.DocumentName = System.IO.Path.GetFileName(strDataFile)
			Dim pre_mfname As New frmPreview
			pre_mfname.PrintPreviewControl1.Document = PrintDocument1
			' Printing happens only if the preview dialog returns OK, and PrintOne shows its own
			' printer dialog.
			If pre_mfname.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				PrintOne()
			End If
			pre_mfname.Dispose()
		End If
	End Sub

	Private Sub PreviewAll()

		'帳票データシート
		_pdf = 0
		' Starts at the first list entry, and column 0 of strPrintData is used as the data file
		' path.
		pr_stat = 0
		pr_global_page = 1
		nCurData = 1
		strDataFile = strPrintData(1, 0)
		If ReadDataFile() > 0 Then
			PrintDocument1.DocumentName = strCurFileName

			Dim pre_mfname As New frmPreview
			pre_mfname.PrintPreviewControl1.Document = PrintDocument1
			If pre_mfname.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				PrintAll()
			End If
			pre_mfname.Dispose()
		End If
	End Sub

	'印刷
	Public Sub PrintOne()
		_pdf = 0
		' New PrinterSettings each time, so the dialog starts from defaults rather than the
		' previous choice.
		PrintDialog1.PrinterSettings = New PrinterSettings()
		If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			pr_stat = 1
			pr_global_page = 1

			'帳票データシート
			If ReadDataFile() > 0 Then
				pr_get_style(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, centering, section_style, section_space, page_print, page_pos, line_space, caption_style, line_width)
				PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
				PrintDocument1.DocumentName = System.IO.Path.GetFileName(strDataFile)
				PrintDocument1.Print()
			End If
		End If
	End Sub

	Private Sub PrintAll()
		'帳票データシート
		_pdf = 0
		PrintDialog1.PrinterSettings = New PrinterSettings()
		If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			pr_stat = 0
			pr_global_page = 1
			nCurData = 1
			strDataFile = strPrintData(1, 0)
			If ReadDataFile() > 0 Then
				PrintDocument1.DocumentName = strCurFileName
				PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
				PrintDocument1.Print()
			End If
		End If
	End Sub

	'印刷データシートの表題一覧（RC2005）
	Public Sub ShowTitleList()
        Dim TitleList As frmShowTitle

		' The title dialog opens only when ReadDataFile reports more than zero.
		If ReadDataFile() > 0 Then
			TitleList = New frmShowTitle()
			TitleList.ShowDialog()
			TitleList.Dispose()
		End If
	End Sub

	'PDF作成
	Private Sub PrintPDF()
		Dim nErr As Integer

		'帳票データシート
		_pdf = 1   'PDF出力指示
		pr_stat = 0
		pr_global_page = 1
        nErr = 0
        ' nCurData is form-level state and is used as the loop counter, so other routines see the
        ' current entry.
        For nCurData = 1 To nPrintData
            strDataFile = strPrintData(nCurData, 0)
			If ReadDataFile() > 0 Then
				pdf_init(pr_fname, pr_fsize1, pr_fsize2, left_margin, right_margin, top_margin, bottom_margin, centering, section_style, section_space, page_print, page_pos, line_space, caption_style, line_width)
				' A zero pr_xn or pr_yn after pdf_init marks a bad layout. The counts are cleared,
				' the error is counted and the loop stops, so nothing is saved.
				If pr_xn = 0 Or pr_yn = 0 Then
					'レイアウトに誤りあり
					pr_page_count = 0
					pr_data_count = 0
                    nErr = nErr + 1
                    Exit For
                End If
                PdfDataFile()
                ' A page break goes between files but not after the last one. With three files,
                ' NewPage runs twice and pr_global_page ends at 3.
                If nCurData < nPrintData Then
					_c1pdf.NewPage()
					pr_global_page = pr_global_page + 1
				End If
			Else
				'データなし
                nErr = nErr + 1
                Exit For
            End If
		Next

		'保存して、ファイルを開く
		If nErr = 0 Then
            ' The file is saved only when every entry succeeded.
            _c1pdf.Save(PdfFileName)
            If inf_200("このPDF文書を開きますか？") = 1 Then
                Try
                    ' Process.Start opens the PDF with its associated program, and any failure
                    ' shows an error message.
                    System.Diagnostics.Process.Start(PdfFileName)
                Catch
                    err_200("PDF文書が開けません", 0)
                End Try
            End If
		End If
		' Clear and the _pdf reset run even after an error, so the next export starts empty.
		_c1pdf.Clear()
		_pdf = 0
	End Sub

End Class
