Imports System.Data.OleDb
Imports MiveMex
Imports MiveMex.My

''' <summary>frmmode and the forms it opens, through the program's own forms and exam database.</summary>
Public Class MiveMexTests
    ''' <summary>
    ''' Every helper and test in this class works on the Examsim.mdb in this folder. The tests
    ''' insert into and change its AdminConfig, QuestIds and AnsIds tables, so the asserted ids and
    ''' counts depend on the rows that database holds.
    ''' </summary>
    Private Const ExamFolder As String = "/usr/share/MiveMexs.com/ITESetup/SY0-201(Security+)/Security+"

    ''' <summary>The first column of what a query of the exam database gives.</summary>
    Private Shared Function Query(ByVal sql As String) As List(Of Object)
        ' A new connection is opened and closed on each call. An UPDATE or INSERT gives a reader
        ' with no rows, so the list comes back empty; the tests use this to run statements only
        ' for their effect on the tables.
        Dim connection As New OleDbConnection("Data Source=" & ExamFolder & "/Examsim.mdb")
        connection.Open()
        Dim rs As OleDbDataReader = New OleDbCommand(sql, connection).ExecuteReader()
        Dim values As New List(Of Object)
        While rs.Read()
            ' Only column 0 of each row is kept, as Object, so callers cast the values themselves,
            ' for example to Long for the QuestId lists.
            values.Add(rs.Item(0))
        End While
        connection.Close()
        Return values
    End Function

    Private Shared Function Shown() As frmmode
        ' A new frmmode is created here, not the My.Forms default instance. Showing it runs the
        ' form's load handling, which builds the exam buttons and writes NofQues back to
        ' AdminConfig, as QuestionsPerExamAreRoundedToFitTheQuestions checks.
        Dim mode As New frmmode
        mode.Show()
        Return mode
    End Function

    Private Shared Function ExamButtons(ByVal mode As frmmode) As IEnumerable(Of RadioButton)
        ' The buttons come back in the group's control order. The tests rely on that order: Last()
        ' is expected to be the Final Exam button.
        Return mode.grpselexam.Controls.OfType(Of RadioButton)()
    End Function

    ''' <summary>Runs the steps with AdminConfig changed by the update, and puts it back after.</summary>
    Private Shared Sub WithAdminConfig(ByVal update As String, ByVal steps As Action)
        ' The update text is spliced straight into the SQL, so callers pass a column assignment
        ' such as "Exams = 2".
        Query("UPDATE AdminConfig SET " & update)
        Try
            ' The steps run on a separate STA thread through Program.Run, with their own default
            ' forms. The update is already in the database before the form is shown.
            Program.Run(steps)
        Finally
            ' The reset always writes all four columns to the same fixed values, whatever was
            ' changed. Other tests assume these values: 3 exams of 3 questions each, with both
            ' modes enabled.
            Query("UPDATE AdminConfig SET LearnMode = 1, ExamMode = 1, Exams = 3, NofQues = 3")
        End Try
    End Sub

    <Fact>
    Public Sub LearnModeSetsTheExamGlobalsAndOpensTheSettings()
        Program.Run(
            Sub()
                ' Nothing is chosen first, so butnext acts on the form's default selection, which
                ' this test expects to be learn mode.
                Dim mode = Shown()
                mode.butnext.PerformClick()
                Assert.Equal("Security+ Practice Tests", gstrExamName)
                ' The question total, maximum score and exam time are read from globals that the
                ' click sets. They are compared as a single array, so one failure reports all
                ' three values.
                Assert.Equal({3, 3, 90}, {gintExTotQues, gintDerMaxScore, gintExamTime})
                Assert.Equal("SY0-201", gstrexamcode)
                Assert.True(Application.OpenForms.OfType(Of frmsettings).Single().Visible)
                Assert.True(mode.IsDisposed)
            End Sub)
        ' The menu's Learn Mode, with Exam Mode checked, chooses learn mode too.
        Program.Run(
            Sub()
                Dim mode = Shown()
                ' The count is taken before the click and compared after it, instead of expecting
                ' exactly one frmsettings. This is because Application.OpenForms may still list
                ' settings forms opened earlier, including the one from the first run in this
                ' test.
                Dim settings As Integer = Application.OpenForms.OfType(Of frmsettings).Count()
                mode.rdoexammode.PerformClick()
                mode.mnulearnmode.PerformClick()
                Assert.Equal(settings + 1, Application.OpenForms.OfType(Of frmsettings).Count())
                Assert.False(MyProject.Forms.frmexam.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExamModeEmptiesTheIdsAndFetchesTheExamsBlock()
        ' A row with id 99 is added to each table. The test can then show that choosing an exam
        ' empties both tables before the block for that exam is written.
        Query("INSERT INTO QuestIds VALUES (99)")
        Query("INSERT INTO AnsIds VALUES (99)")
        Program.Run(
            Sub()
                Dim mode = Shown()
                mode.rdoexammode.PerformClick()
                ExamButtons(mode).Single(Function(b) b.Text = "Exam2").Checked = True
                mode.butnext.PerformClick()
                ' Exam2 with NofQues = 3 covers ids (2 - 1) * 3 + 1 through 2 * 3, that is 4 to 6.
                ' Id 99 is gone because the table was emptied first.
                Assert.Equal({4L, 5L, 6L}, Query("SELECT QuestId FROM QuestIds").Cast(Of Long)())
                Assert.Empty(Query("SELECT AnsId FROM AnsIds"))
                Assert.True(gblnExamMode)
                Assert.Equal("Exam2", MyProject.Forms.frmexam.Text)
                Assert.True(MyProject.Forms.frmexam.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub FinalExamFetchesTheBlockFromTheFirstQuestion()
        Program.Run(
            Sub()
                Dim mode = Shown()
                mode.rdoexammode.PerformClick()
                ExamButtons(mode).Single(Function(b) b.Text = "Final Exam").Checked = True
                mode.butnext.PerformClick()
                Assert.True(gblnFullExam)
                ' For the Final Exam the block starts at question 1. With 3 questions this gives
                ' ids 1 to 3, the same rows as Exam1.
                Assert.Equal({1L, 2L, 3L}, Query("SELECT QuestId FROM QuestIds").Cast(Of Long)())
                Assert.Equal("Final Exam", MyProject.Forms.frmexam.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExamMenuItemsAreMatchedByTheirText()
        Program.Run(
            Sub()
                Dim mode = Shown()
                Assert.Equal({"Exam1", "Exam2", "Exam3", "Final Exam"}, mode.mnuexammode.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                ' Index 2 is the third menu item, Exam3. With NofQues = 3 it writes ids 7 to 9. No
                ' radio button is set, so the menu item alone chooses the exam.
                mode.mnuexammode.DropDownItems(2).PerformClick()
                Assert.Equal({7L, 8L, 9L}, Query("SELECT QuestId FROM QuestIds").Cast(Of Long)())
                Assert.Equal("Exam3", MyProject.Forms.frmexam.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExamConfigurationIsADialogThenModeHides()
        Program.Run(
            Sub()
                Dim mode = Shown()
                mode.rdoexamconf.Checked = True
                ' The configuration window is a modal dialog but not a MessageBoxForm, so Answer
                ' records only its caption. Answer also closes it, letting butnext return before
                ' mode is checked as hidden.
                Assert.Equal({"Exam Configuration"}, Dialogs.Answer(Sub() mode.butnext.PerformClick()))
                Assert.False(mode.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub PreviousReportsAndManageSavedResultsOpenTheResults()
        Program.Run(
            Sub()
                Dim mode = Shown()
                mode.rdoprevreport.Checked = True
                mode.butnext.PerformClick()
                mode.mnumanagesavedres.PerformClick()
                ' One visible results form comes from the report radio button with Next, and one
                ' from the menu item, so each path opens its own instance.
                Assert.Equal(2, Application.OpenForms.OfType(Of frmcandresults).Count(Function(f) f.Visible))
            End Sub)
    End Sub

    <Fact>
    Public Sub LogoutOpensTheLogin()
        Program.Run(
            Sub()
                Dim mode = Shown()
                mode.mnulogout.PerformClick()
                Assert.True(Application.OpenForms.OfType(Of frmsingleuser).Single().Visible)
                Assert.True(mode.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitMenuClosingAndTheExitButtonEndTheProgram()
        Program.Run(
            Sub()
                ' The three endings are the menu item, closing the form, and the exit button. They
                ' run one after another on the same thread, each on a newly shown frmmode.
                For Each ending As Action(Of frmmode) In {Sub(m As frmmode) m.mnuext.PerformClick(), Sub(m As frmmode) m.Close(), Sub(m As frmmode) m.butexit.PerformClick()}
                    Dim mode = Shown()
                    ending(mode)
                    Assert.True(mode.IsDisposed)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpItemsRaiseNothingAndAboutIsADialog()
        Program.Run(
            Sub()
                Dim mode = Shown()
                ' None of the three help items shows a modal form while the steps run, so the list
                ' stays empty. About shows one dialog, which Answer records by its caption alone.
                Assert.Empty(Dialogs.Answer(
                    Sub()
                        mode.mnuconte.PerformClick()
                        mode.mnudiscl.PerformClick()
                        mode.mnureg.PerformClick()
                    End Sub))
                Assert.Equal({"About"}, Dialogs.Answer(Sub() mode.mnuabt.PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Public Sub MultiUserFlagsRestrictTheModes()
        ' These flags are module-level globals that the Program.Run thread can see. They are set
        ' before the run and cleared in Finally, so a failed assertion cannot leave the other
        ' tests with restricted modes.
        gblnmuser = True
        Try
            gblnenafexam = True
            Program.Run(
                Sub()
                    Dim mode = Shown()
                    Assert.Equal({"Final Exam"}, ExamButtons(mode).Where(Function(b) b.Enabled).Select(Function(b) b.Text))
                    ' When only the final exam is enabled, the form also checks it, and the
                    ' matching menu item is the only one enabled.
                    Assert.True(ExamButtons(mode).Last().Checked)
                    Assert.Equal({False, False, False, True}, mode.mnuexammode.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Enabled))
                    Assert.True(mode.rdoexamconf.Enabled And mode.rdoprevreport.Enabled And mode.rdolearnmode.Enabled)
                End Sub)
            gblnenafexam = False
            ' Each flag disables one mode. The radio button and the menu item that lead to the
            ' same place are checked together, so both must be turned off.
            gblndisexconf = True
            gblndisares = True
            gblndislmode = True
            Program.Run(
                Sub()
                    Dim mode = Shown()
                    Assert.False(mode.rdoexamconf.Enabled)
                    Assert.False(mode.rdoprevreport.Enabled Or mode.mnumanagesavedres.Enabled)
                    Assert.False(mode.rdolearnmode.Enabled Or mode.mnulearnmode.Enabled)
                End Sub)
        Finally
            gblnmuser = False
            gblnenafexam = False
            gblndisexconf = False
            gblndisares = False
            gblndislmode = False
        End Try
    End Sub

    <Fact>
    Public Sub LearnModeOffLeavesExamModeOnly()
        WithAdminConfig("LearnMode = 0",
            Sub()
                Dim mode = Shown()
                Assert.False(mode.rdolearnmode.Enabled Or mode.mnulearnmode.Enabled)
                ' Learn mode is disabled, so the form preselects exam mode, the only mode left.
                Assert.True(mode.rdoexammode.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExamModeOffLeavesLearnModeOnly()
        WithAdminConfig("ExamMode = 0",
            Sub()
                Dim mode = Shown()
                Assert.False(mode.rdoexammode.Enabled Or mode.mnuexammode.Enabled)
                Assert.True(mode.rdolearnmode.Checked)
                ' Turning off exam mode also disables every exam button in the group, not only the
                ' mode's radio button and menu.
                Assert.DoesNotContain(ExamButtons(mode), Function(b) b.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub QuestionsPerExamAreRoundedToFitTheQuestions()
        ' 10 questions: 5 exams divide them; 10 / 4 = 2.5 rounds to even; 10 / 6 = 1.67 rounds up to 2, which
        ' is too many for 6 exams, so 1.
        For Each exams In {({5, 2}), ({4, 2}), ({6, 1})}
            ' Element 0 of each pair is the Exams value to store, and element 1 is the NofQues the
            ' form is expected to write back.
            WithAdminConfig("Exams = " & exams(0),
                Sub()
                    ' Showing the form is enough to recompute and store NofQues, so it is disposed
                    ' right away.
                    Shown().Dispose()
                    Assert.Equal(CLng(exams(1)), Query("SELECT NofQues FROM AdminConfig").Single())
                End Sub)
        Next
    End Sub

    <Fact>
    Public Sub ExamConfigurationDefaultsRebuildTheExamButtons()
        WithAdminConfig("Exams = 3",
            Sub()
                Dim mode = Shown()
                ' Exams is changed after the form is already shown. setdefcond_Examconf must then
                ' rebuild both the buttons and the menu from the new value without reopening the
                ' form.
                Query("UPDATE AdminConfig SET Exams = 2")
                mode.setdefcond_Examconf()
                Assert.Equal({"Exam1", "Exam2", "Final Exam"}, ExamButtons(mode).Select(Function(b) b.Text))
                Assert.Equal({"Exam1", "Exam2", "Final Exam"}, mode.mnuexammode.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                mode.mnuexammode.DropDownItems(1).PerformClick()
                ' The second menu item is now Exam2. NofQues is still 3 from the reset values, so
                ' the block is ids 4 to 6.
                Assert.Equal({4L, 5L, 6L}, Query("SELECT QuestId FROM QuestIds").Cast(Of Long)())
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyDirectoryCopiesTheTreeAndKeepsOrOverwritesFiles()
        ' The temporary folder has a fixed name and is removed in Finally together with everything
        ' copied into it.
        Dim root As String = IO.Path.Combine(IO.Path.GetTempPath(), "copy-test")
        Dim source As String = IO.Path.Combine(root, "source")
        Dim target As String = IO.Path.Combine(root, "target")
        IO.Directory.CreateDirectory(IO.Path.Combine(source, "sub"))
        Try
            IO.File.WriteAllText(IO.Path.Combine(source, "a.txt"), "first")
            IO.File.WriteAllText(IO.Path.Combine(source, "sub", "b.txt"), "sub")
            Dim mode As New frmmode
            ' The first copy creates the target tree, including the sub folder, without the third
            ' argument.
            mode.CopyDirectory(source, target)
            Assert.Equal("sub", IO.File.ReadAllText(IO.Path.Combine(target, "sub", "b.txt")))
            IO.File.WriteAllText(IO.Path.Combine(source, "a.txt"), "second")
            ' With False the a.txt already in the target is kept, so it still reads "first". With
            ' True it is replaced by "second".
            mode.CopyDirectory(source, target, False)
            Assert.Equal("first", IO.File.ReadAllText(IO.Path.Combine(target, "a.txt")))
            mode.CopyDirectory(source, target, True)
            Assert.Equal("second", IO.File.ReadAllText(IO.Path.Combine(target, "a.txt")))
            ' A source folder that does not exist raises DirectoryNotFoundException instead of
            ' creating an empty target.
            Assert.Throws(Of IO.DirectoryNotFoundException)(Sub() mode.CopyDirectory(IO.Path.Combine(root, "missing"), target))
        Finally
            IO.Directory.Delete(root, True)
        End Try
    End Sub
End Class
