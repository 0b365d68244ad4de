<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' Runs each job as the program does: on a UI thread of its own (so My.Forms gives it new default
' instances), in an empty working folder, with message boxes answered and recorded.
Module UI
    ' The title and text of each message box the code opened, in order.
    Public MessageBoxes As New List(Of String)

    Public Sub Job(ByVal withDataFile As Boolean, ByVal body As Action)
        Dim folder = Path.Combine(Path.GetTempPath(), "U.Tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        If withDataFile Then
            Using data = File.Create("Data.dat")
                data.SetLength(452984833)
            End Using
        End If
        MessageBoxes.Clear()
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(
            Sub()
                Dim answerer As New Timer With {.Interval = 50, .Enabled = True}
                AddHandler answerer.Tick, AddressOf AnswerMessageBox
                Try
                    body()
                Catch e As Exception
                    failure = e
                Finally
                    answerer.Dispose()
                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                        f.Dispose()
                    Next
                End Try
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(folder, True)
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    Private Sub AnswerMessageBox(ByVal sender As Object, ByVal e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            MessageBoxes.Add(box.Text & ": " & text.GetValue(box))
            box.Close()
        Next
    End Sub

    ' Raises a control's event as the mouse would, e.g. Raise(Form1.Label2, "Click").
    Public Sub Raise(ByVal control As Control, ByVal name As String)
        Dim raiser = GetType(Control).GetMethod("On" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        raiser.Invoke(control, {EventArgs.Empty})
    End Sub

    ' Lets Form1's timer run the test until it is done.
    Public Sub WaitForTest()
        Dim limit = Date.Now.AddMinutes(1)
        Do While (Forms.Form1.Timer1.Enabled OrElse Not Forms.Form1.Label3.Enabled) AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module
