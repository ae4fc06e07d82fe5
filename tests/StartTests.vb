''' <summary>
''' Runs each form inside Program.Run and checks its starting state: the registration form defaults
''' to the demo option with activation enabled, and the mode form shows the exam title, one button
''' per exam in control order, and a question count read from AdminConfig through MiveMex.con.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub RegistrationOpensOnDemoWithOnlineRequestEnabled()
        Program.Run(
            Sub()
                Dim reg = Registration.My.MyProject.Forms.frmReg
                reg.Show()
                Assert.True(reg.optDemo.Checked)
                Assert.True(reg.cmdActivate.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ModeShowsTheExamNameAndOneButtonPerExam()
        Program.Run(
            Sub()
                Dim mode As New MiveMex.frmmode
                mode.Show()
                Assert.Equal("Security+ Practice Tests", mode.grpmode.Text)
                ' The expected array is compared in order, so reordering the group's controls
                ' fails this check.
                Assert.Equal({"Exam1", "Exam2", "Exam3", "Final Exam"}, mode.grpselexam.Controls.Cast(Of Control).Select(Function(c) c.Text))
                Dim rs = New System.Data.OleDb.OleDbCommand("SELECT NofQues FROM AdminConfig", MiveMex.con).ExecuteReader()
                rs.Read()
                ' CLng turns whatever numeric type the column returns into a Long, so it matches
                ' 3L.
                Assert.Equal(3L, CLng(rs.Item(0)))
            End Sub)
    End Sub
End Class
