Imports System.Data.OleDb
''' <summary>
''' What the forms of the exam simulator share: the open exam database and the choices of this session.
''' </summary>
Module modGlobal
    Public con As OleDbConnection
    ' Session flags: a result is open, exam mode or the final exam was chosen.
    Public gblnResOpen As Boolean
    Public gblnExamMode As Boolean
    Public gblnFullExam As Boolean
    ' Multi-user flags: multi-user mode, learn mode disabled, final exam only, exam configuration
    ' disabled, saved results disabled.
    Public gblnmuser As Boolean
    Public gblndislmode As Boolean
    Public gblnenafexam As Boolean
    Public gblndisexconf As Boolean
    Public gblndisares As Boolean
    ' The exam taken, from AdminConfig.
    Public gstrExamName As String
    Public gintExTotQues As Integer
    Public gintDerMaxScore As Integer
    Public gintExamTime As Integer
    Public gstrexamcode As String
    Public gstrExamDate As String
    Public gstrExamTime As String
    Public StrPid As String

    ''' <summary>
    ''' Puts the ids of intNoOfQues questions of strTable, from intFirstId on, into QuestIds, in order.
    ''' </summary>
    Public Sub FetchQuest(ByVal strTable As String, ByVal intNoOfQues As Integer, ByVal blnFlag1 As Boolean, ByVal blnFlag2 As Boolean, ByVal intFirstId As Integer)
        Dim cmd As New OleDbCommand("SELECT QuestId FROM " & strTable & " WHERE QuestId >= ? ORDER BY QuestId", con)
        cmd.Parameters.AddWithValue("QuestId", intFirstId)
        Dim rs As OleDbDataReader = cmd.ExecuteReader()
        Dim ct As Integer = 0
        While ct < intNoOfQues AndAlso rs.Read()
            Dim ins As New OleDbCommand("INSERT INTO QuestIds (QuestId) VALUES (?)", con)
            ins.Parameters.AddWithValue("QuestId", rs.Item(0))
            ins.ExecuteNonQuery()
            ct = ct + 1
        End While
        rs.Close()
    End Sub
End Module
