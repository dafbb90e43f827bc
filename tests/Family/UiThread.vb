''' <summary>
''' Runs every test's windows on one thread, as a program runs them: the X11 driver of Mono's
''' Windows Forms keeps its queue per thread. An exception inside is rethrown to the test.
''' </summary>
Public Module UiThread
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly thread As Threading.Thread = StartThread()

    Private Function StartThread() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub OnUi(act As Action)
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             act()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromSeconds(120)) Then
                Throw New TimeoutException("the windows did not answer: " & String.Join(" / ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text)))
            End If
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub
End Module
