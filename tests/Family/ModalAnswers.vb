''' <summary>
''' Answers the modal windows that a job opens (message boxes, dialogs, file dialogs), one step each
''' in the order they come, and keeps what each one said. A window with no step left is closed.
''' </summary>
Public Class ModalAnswers
    Implements IDisposable

    Private ReadOnly steps As Queue(Of Action(Of Form))
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents timer As New Windows.Forms.Timer With {.Interval = 100}
    Public ReadOnly Texts As New List(Of String)
    ''' <summary>The first step that failed: Dispose throws it to the test.</summary>
    Public Failure As Exception

    Public Sub New(ParamArray answers() As Action(Of Form))
        steps = New Queue(Of Action(Of Form))(answers)
        For Each f As Form In Application.OpenForms
            answered.Add(f)
        Next
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible AndAlso answered.Add(f) Then
                ' a file dialog shows the same window again next time
                AddHandler f.VisibleChanged, Sub() If Not f.Visible Then answered.Remove(f)
                Texts.Add(TextOf(f))
                ' after this tick returns, so that a window the step opens is answered in turn
                Dim [step] As Action(Of Form) = If(steps.Count > 0, steps.Dequeue(), Sub(x) x.Close())
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 [step](f)
                                             Catch ex As Exception
                                                 Failure = If(Failure, ex)
                                                 f.Close()
                                             End Try
                                         End Sub))
            End If
        Next
    End Sub

    ''' <summary>The caption and message of a window (Mono's message box draws its text itself).</summary>
    Public Shared Function TextOf(f As Form) As String
        Dim msg = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return f.Text & ": " & If(msg IsNot Nothing, CStr(msg.GetValue(f)), "")
    End Function

    Public Shared ReadOnly Ok As Action(Of Form) = Sub(f) Press(f, DialogResult.OK)
    Public Shared ReadOnly Yes As Action(Of Form) = Sub(f) Press(f, DialogResult.Yes)
    Public Shared ReadOnly No As Action(Of Form) = Sub(f) Press(f, DialogResult.No)
    Public Shared ReadOnly Cancel As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Cancel
    ''' <summary>A preview window's answer: its pages drawn (as the screen shows them), then closed.</summary>
    Public Shared ReadOnly Previewed As Action(Of Form) = Sub(f)
                                                            For Each p In AllControls(f).OfType(Of PrintPreviewControl)()
                                                                p.Refresh()
                                                            Next
                                                            f.DialogResult = DialogResult.Cancel
                                                        End Sub

    ''' <summary>Clicks the window's button for the result (for OK: its accept button, else its
    ''' OK button by name), else sets the result.</summary>
    Public Shared Sub Press(f As Form, result As DialogResult)
        Dim buttons = AllControls(f).OfType(Of Button)()
        Dim b As Button = buttons.FirstOrDefault(Function(x) x.DialogResult = result)
        If result = DialogResult.OK Then
            b = If(TryCast(f.AcceptButton, Button), If(b, buttons.FirstOrDefault(Function(x) String.Equals(x.Name, "btnOK", StringComparison.OrdinalIgnoreCase))))
        End If
        If b IsNot Nothing Then b.PerformClick() Else f.DialogResult = result
    End Sub

    ''' <summary>A file dialog's answer: types the path into its name box and accepts it.</summary>
    Public Shared Function FileName(path As String) As Action(Of Form)
        Return Sub(f)
                   AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Runs a step on the window, then presses OK.</summary>
    Public Shared Function Then_Ok(act As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   act(f)
                   Press(f, DialogResult.OK)
               End Sub
    End Function

    Public Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
        If Failure IsNot Nothing Then Throw New InvalidOperationException("a window was answered wrongly: " & String.Join(" / ", Texts), Failure)
    End Sub
End Class
