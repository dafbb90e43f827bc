''' <summary>
''' What a person's mouse and window manager do, which Xvfb alone does not: give a window the
''' input focus (the jobs place their dialogs at Form.ActiveForm), press a toolbar button, click a
''' link; and a file that breaks partway, for the XML imports.
''' </summary>
Public Module Gui
    <Runtime.InteropServices.DllImport("libX11")>
    Private Function XSetInputFocus(d As IntPtr, w As IntPtr, revert As Integer, time As IntPtr) As Integer
    End Function

    Public Sub Active(f As Form)
        Dim x11 = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim display = CType(x11.GetField("DisplayHandle", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), IntPtr)
        XSetInputFocus(display, f.Handle, 2, IntPtr.Zero)
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Public Sub PressTool(tb As ToolBar, i As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(i))})
    End Sub

    Public Sub ClickLink(link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>The text of a PDF as a reader shows it (poppler's pdftotext, in UTF-8).</summary>
    Public Function PdfText(path As String) As String
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-enc UTF-8 """ & path & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
        Dim shown = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return shown
    End Function

    ''' <summary>
    ''' Cuts an exported XML file after its first n Records and starts a Record that breaks inside,
    ''' for the imports that must discard a file broken partway.
    ''' </summary>
    Public Sub BreakAfterRecords(xml As String, Optional n As Integer = 1)
        Dim text = File.ReadAllText(xml), cut = 0
        For i = 1 To n
            cut = text.IndexOf("</Record>", cut) + 9
        Next
        File.WriteAllText(xml, text.Substring(0, cut) & "<Record><Name>x</Nam>")
    End Sub
End Module
