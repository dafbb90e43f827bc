''' <summary>
''' Steps the RC programs' jobs take in tests: a dialog button pressed by its caption, the XML/HTML
''' export and zip dialogs filled, a file in the test folder.
''' </summary>
Public Module RcJobs
    Public Function Click(text As String) As Action(Of Form)
        Return Sub(f) ModalAnswers.AllControls(f).OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Function

    Public Function InWork(name As String) As String
        Return IO.Path.Combine(Work, name)
    End Function

    ''' <summary>frmExpXml answered: the XML file, and an HTML file from the sample stylesheet.</summary>
    Public Function ExportTo(xml As String, htm As String) As Action(Of Form)
        Return Sub(f)
                   CType(f.Controls.Find("txtXmlPath", True)(0), TextBox).Text = xml
                   CType(f.Controls.Find("chkHtm", True)(0), CheckBox).Checked = True
                   CType(f.Controls.Find("chkXsl", True)(0), CheckBox).Checked = True
                   CType(f.Controls.Find("txtHtmPath", True)(0), TextBox).Text = htm
                   Click("OK")(f)
               End Sub
    End Function

    ''' <summary>frmWriteZip answered: the entry's name typed, then 保存.</summary>
    Public Function ZipEntry(name As String) As Action(Of Form)
        Return Sub(f)
                   ModalAnswers.AllControls(f).OfType(Of TextBox).Single().Text = name
                   Click("保存")(f)
               End Sub
    End Function
End Module
