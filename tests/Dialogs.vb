''' <summary>
''' Answers the message boxes and dialogs that a step shows, as a user would: a WinForms timer looks
''' for them among the open forms while the step waits on one, records "caption: text" (a dialog's
''' caption alone) and gives the answer.
''' </summary>
Friend Module Dialogs
    Private ReadOnly textField As Reflection.FieldInfo = GetType(MessageBox).Assembly _
        .GetType("System.Windows.Forms.MessageBox+MessageBoxForm") _
        .GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    Function Answer(ByVal steps As Action, ParamArray answers() As DialogResult) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 30}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.Modal AndAlso f.Visible AndAlso answered.Add(f) Then
                        seen.Add(If(f.GetType() Is textField.DeclaringType, f.Text & ": " & CStr(textField.GetValue(f)), f.Text))
                        f.DialogResult = If(seen.Count <= answers.Length, answers(seen.Count - 1), DialogResult.OK)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Try
            steps()
        Finally
            timer.Dispose()
        End Try
        Return seen
    End Function
End Module

''' <summary>
''' Runs a test's steps on a thread of their own, as a program's own run: its default forms (My.Forms)
''' and message queue are new, and Application.Exit there ends no other test's forms.
''' </summary>
Friend Module Program
    Sub Run(ByVal steps As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(
            Sub()
                Try
                    steps()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>What the stand-ins for other programs said they were asked, waiting for them a while.</summary>
    Function StandInsSaid(ByVal expected As String) As String
        Dim log As String = Environment.GetEnvironmentVariable("STUBS_LOG")
        For tries As Integer = 1 To 50
            If IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains(expected) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(IO.File.Exists(log), IO.File.ReadAllText(log), "")
    End Function
End Module
