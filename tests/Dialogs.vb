''' <summary>
''' Answers the message boxes that a step shows, as a user would: a WinForms timer looks for them
''' among the open forms while the step waits on one, records "caption: text" and gives the answer.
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
                    If f.GetType() Is textField.DeclaringType AndAlso f.Visible AndAlso answered.Add(f) Then
                        seen.Add(f.Text & ": " & CStr(textField.GetValue(f)))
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
