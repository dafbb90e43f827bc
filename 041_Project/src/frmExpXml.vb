' Collects the settings for exporting an XML file and, optionally, an HTML file built with an XSL
' stylesheet. On load, the controls are filled from shared variables such as XmlFileName,
' XmlRootName, XmlCode, XslFileName, HtmFileName, bMakeHtm and bSampleXsl. SetStat keeps the XSL
' and HTML controls in step with the two check boxes; it runs on load and on each check change.
' BtnOK_Click validates the input and writes it back to the same shared variables. It sets
' DialogResult to OK only when every check passes, and otherwise leaves the dialog open.
Option Strict Off
Option Explicit On
Imports System.IO
Imports VB = Microsoft.VisualBasic
Partial Public Class frmExpXml
	Inherits System.Windows.Forms.Form
	
	Private Sub frmExpXml_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初期表示
        'コントロール作成
        '（現在のものから取得する）
        'XML/XSL/HTM

        'XML
        txtXmlPath.Text = XmlFileName
        ' An empty root name falls back to job_name, so the field is never shown blank on first
        ' use.
        If XmlRootName = "" Then XmlRootName = job_name
        txtRoot.Text = XmlRootName
        ' XmlCode is used directly as the item index, so it must be -1 or a valid position in
        ' cboCode's list, or the assignment throws.
        cboCode.SelectedIndex = XmlCode

        'ダイアログ
        If XmlFileName <> "" Then
            ' The dialog starts in the folder of the previously used file; this is skipped when no
            ' file has been chosen yet.
            SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        SaveFileDialog1.Filter = "XMLファイル(*.XML)|*.XML|" & _
               "すべてのファイル(*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1

        'XSL
        txtXslPath.Text = XslFileName
        If XslFileName <> "" Then
            OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(XslFileName)
        End If
        OpenFileDialog1.Filter = "XSLファイル(*.XSL)|*.XSL|" & _
               "すべてのファイル(*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        'HTM
        txtHtmPath.Text = HtmFileName
        If HtmFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(HtmFileName)
        End If
        SaveFileDialog2.Filter = "HTMLファイル(*.HTM)|*.HTM|HTMLファイル(*.HTML)|*.HTML|" & _
               "すべてのファイル(*.*)|*.*"
        SaveFileDialog2.FilterIndex = 1

        chkHtm.Checked = bMakeHtm
        chkXsl.Checked = bSampleXsl
        SetStat()

        ' Offsets the dialog 30 pixels right and down from the stored cur_left and cur_top
        ' position.
        Me.Left = cur_left + 30
        Me.Top = cur_top + 30
    End Sub

	''' <summary>
	''' Enables the XSL and HTML controls only when HTML output is checked. If the sample stylesheet
	''' is also checked, the XSL path box and its browse button are disabled because no file is
	''' needed. For example, with both boxes checked, lblXsl and chkXsl stay enabled while
	''' txtXslPath and BtnRefXsl are disabled.
	''' </summary>
	Private Sub SetStat()
        Dim bon As Boolean
        bon = chkHtm.Checked

        lblXsl.Enabled = bon
        chkXsl.Enabled = bon
        txtXslPath.Enabled = bon
        BtnRefXsl.Enabled = bon
        lblHtm.Enabled = bon
        txtHtmPath.Enabled = bon
        BtnRefHtm.Enabled = bon

        If chkHtm.Checked AndAlso chkXsl.Checked Then
            txtXslPath.Enabled = False
            BtnRefXsl.Enabled = False
        End If
    End Sub

    Private Sub BtnOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BtnOK.Click
        'XML
        '指定ファイル名チェック
        If Trim(txtXmlPath.Text) = "" Then
            err_200("ファイル名を指定してください", 0)
            Exit Sub
        Else
            ' Each value is committed as soon as its own check passes, so a later failure leaves
            ' earlier shared variables already updated.
            XmlFileName = Trim(txtXmlPath.Text)
        End If
        'ルート要素名
        If Trim(txtRoot.Text) = "" Then
            err_200("ルート要素の名前を指定してください", 0)
            Exit Sub
        Else
            XmlRootName = Trim(txtRoot.Text)
        End If
        XmlCode = cboCode.SelectedIndex

        'HTML
        bMakeHtm = chkHtm.Checked
        If bMakeHtm Then
            '保存するファイル
            If Trim(txtHtmPath.Text) = "" Then
                err_200("ファイル名を指定してください", 0)
                Exit Sub
            Else
                HtmFileName = Trim(txtHtmPath.Text)
            End If

            ' bSampleXsl and XslFileName change only when HTML output is on; with the sample
            ' stylesheet, the previous XslFileName is kept.
            bSampleXsl = chkXsl.Checked
            If Not bSampleXsl Then
                'スタイルシート
                If Trim(txtXslPath.Text) = "" Then
                    err_200("ファイル名を指定してください", 0)
                    Exit Sub
                Else
                    XslFileName = Trim(txtXslPath.Text)
                End If
                'なければエラー
                If Not File.Exists(XslFileName) Then
                    err_200("指定されたスタイルシートが見つかりません", 0)
                    Exit Sub
                End If
            End If

        End If

        'OK に設定
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
	
	''' <summary>
	''' A cancelled dialog leaves the text box unchanged; the same pattern is used by the XSL and
	''' HTML browse buttons.
	''' </summary>
	Private Sub BtnRefXml_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BtnRefXml.Click
        Dim ret As DialogResult
        ret = SaveFileDialog1.ShowDialog
        If ret = Windows.Forms.DialogResult.OK Then
            txtXmlPath.Text = SaveFileDialog1.FileName
        End If
    End Sub
	
    Private Sub chkHtm_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkHtm.CheckedChanged
        SetStat()
    End Sub
	
    Private Sub chkXsl_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkXsl.CheckedChanged
        SetStat()
    End Sub
	
    Private Sub BtnRefXsl_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BtnRefXsl.Click
        Dim ret As DialogResult
        ret = OpenFileDialog1.ShowDialog
        If ret = Windows.Forms.DialogResult.OK Then
            txtXslPath.Text = OpenFileDialog1.FileName
        End If
    End Sub
	
    Private Sub BtnRefHtm_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BtnRefHtm.Click
        Dim ret As DialogResult
        ret = SaveFileDialog2.ShowDialog
        If ret = Windows.Forms.DialogResult.OK Then
            txtHtmPath.Text = SaveFileDialog2.FileName
        End If
    End Sub
End Class
