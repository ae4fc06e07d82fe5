' Runs the start-up mode selection screen of an exam simulator. On load it opens an OLE DB
' connection to the Access database, reads the AdminConfig settings, recomputes questions per exam
' from the question count, and builds one radio button and one menu item per exam plus a final
' exam. The learn/exam mode settings, admin flags and multi-user globals decide which choices are
' enabled. Next, or any menu shortcut that first checks a radio, runs procto_loadnextform, which
' copies exam settings into globals and opens the settings, exam, configuration or results form.
' The connection con, noofexams and the rdoexam array are shared state, so con must be open before
' any query and noofexams must be set before the buttons are built.
Imports System.Data.OleDb
Imports System
Imports System.IO
Imports System.Text
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Dns
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Public Class frmmode
    ''' <summary>
    ''' Exam count read from AdminConfig.Exams. It bounds every loop over rdoexam and the exam menu,
    ''' where item index noofexams is the Final Exam entry.
    ''' </summary>
    Dim noofexams As Integer
    ''' <summary>
    ''' Exam buttons created at run time; index k shows the caption Exam(k+1).
    ''' createradiobut_forexams rebuilds the array.
    ''' </summary>
    Dim rdoexam() As RadioButton
    Dim rdofinalexam As RadioButton
    ''' <summary>
    ''' The connection must be open before fetch_admindet queries it. Resetting gblnResOpen and
    ''' gblnExamMode here means the screen always starts with neither flag set.
    ''' </summary>
    Private Sub frmmode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getconn()
        fetch_admindet()
        gblnResOpen = False
        gblnExamMode = False
        fetchexamname()
    End Sub
    ''' <summary>
    ''' Titles the mode group with the exam name from the first AdminConfig row plus " Practice
    ''' Tests". With no rows, the designer caption stays.
    ''' </summary>
    Private Sub fetchexamname()
        Dim cmd As New OleDbCommand("SELECT ExamName,ExamNum FROM AdminConfig ", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader()
        If rs.HasRows Then
            rs.Read()
            grpmode.Text = rs.Item(0) & " Practice Tests"
        End If
        rs.Close()
    End Sub
    Private Sub getconn()
        ' Assigns the shared con that every query in this form uses and leaves it open. The
        ' database file lives in application_path, not in the executable's folder.
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & application_path() & "\Examsim.mdb")
        con.Open()
    End Sub


    Private Sub butback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butback.Click
        Me.Close()
    End Sub
    Private Sub fetch_admindet()
        ' Reads the configuration row with Index 1. A zero LearnMode or ExamMode disables that
        ' radio and its menu and checks the other mode. If both are zero, the second test runs
        ' last, so learn mode ends up checked.
        Dim cmd As New OleDbCommand("SELECT Etype,LearnMode,ExamMode,SimulatorMode,Exams FROM AdminConfig where [Index] = 1 ", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader()
        rs.Read()
        If rs.Item(1) = 0 Then
            rdolearnmode.Enabled = False
            mnulearnmode.Enabled = False
            rdoexammode.Checked = True
        End If
        If rs.Item(2) = 0 Then
            rdoexammode.Enabled = False
            mnuexammode.Enabled = False
            rdolearnmode.Checked = True
        End If
        noofexams = CInt(rs.Item(4))
        rs.Close()
        ' Exams and NofQues are recomputed against the question count and written back before any
        ' button exists, so the buttons and later reads of NofQues agree with the stored split.
        validate_noofquesperexam(noofexams)
        createradiobut_forexams()

        ' Without exam mode, every exam button starts disabled. In a multi-user session,
        ' check_multiusercond may still enable the final exam.
        If rdoexammode.Enabled = False Then
            For ct As Integer = 0 To noofexams - 1
                rdoexam(ct).Enabled = False
            Next
            rdofinalexam.Enabled = False
        End If
        ' Multi-user sessions take their rules from global flags. Otherwise the checked mode
        ' decides which exam buttons are usable.
        If gblnmuser Then
            check_multiusercond()
        ElseIf rdoexammode.Checked = True Then
            enablerdobut_inexammode()
        Else
            enadisa_examsinlearnmode()
        End If
    End Sub
    ''' <summary>
    ''' Applies multi-user restrictions held in globals: gblndislmode blocks learn mode,
    ''' gblnenafexam limits the choice to the final exam, and gblndisexconf and gblndisares block
    ''' the configuration and saved-results options. When gblnenafexam is off, the exam buttons
    ''' follow the checked mode with Exam1 preselected.
    ''' </summary>
    Private Sub check_multiusercond()
        If gblndislmode Then
            rdolearnmode.Enabled = False
            mnulearnmode.Enabled = False
        End If

        If gblnenafexam = True Then
            For ct As Integer = 0 To noofexams - 1
                rdoexam(ct).Enabled = False
            Next
            rdofinalexam.Enabled = True
            rdofinalexam.Checked = True
            ' Menu items run from 0 to noofexams, and the last one is Final Exam, so only it stays
            ' enabled. With 3 exams, items 0 to 2 are disabled and item 3 is enabled.
            For ct As Integer = 0 To noofexams
                If ct = noofexams Then
                    mnuexammode.DropDownItems(ct).Enabled = True
                Else
                    mnuexammode.DropDownItems(ct).Enabled = False
                End If

            Next
        ElseIf rdolearnmode.Checked = True Then
            For ct As Integer = 0 To noofexams - 1
                rdoexam(ct).Enabled = False
            Next
            rdofinalexam.Enabled = False
            rdoexam(0).Checked = True
        ElseIf rdoexammode.Checked = True Then
            For ct As Integer = 0 To noofexams - 1
                rdoexam(ct).Enabled = True
            Next
            rdofinalexam.Enabled = True
            rdoexam(0).Checked = True
        End If
        If gblndisexconf Then
            rdoexamconf.Enabled = False
        End If
        If gblndisares Then
            rdoprevreport.Enabled = False
            mnumanagesavedres.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Learn mode does not pick an exam, so every exam button is disabled and Exam1 is checked as
    ''' the default. Multi-user sessions use check_multiusercond instead.
    ''' </summary>
    Private Sub enadisa_examsinlearnmode()
        If gblnmuser Then
            check_multiusercond()
            Exit Sub
        End If
        For ct As Integer = 0 To noofexams - 1
            rdoexam(ct).Enabled = False
        Next
        rdofinalexam.Enabled = False
        rdoexam(0).Checked = True
    End Sub
    Private Sub createradiobut_forexams()
        ReDim rdoexam(noofexams)
        ' Places the buttons in a two-column grid inside grpselexam, with columns 153 pixels
        ' apart. Exam1 sits at (71,35), Exam2 at (224,35), Exam3 at (71,70), Exam4 at (224,70) and
        ' Exam5 at (71,110), because the third row is 40 below the second rather than 35.
        For ct As Integer = 0 To noofexams - 1
            rdoexam(ct) = New RadioButton
            If ct = 0 Then
                rdoexam(ct).Location = New Point(71, 35)
                rdoexam(ct).Size = New System.Drawing.Size(107, 20)
                rdoexam(ct).AutoSize = True
                rdoexam(ct).ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
                rdoexam(ct).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                rdoexam(ct).BackColor = Color.GhostWhite
                rdoexam(ct).Text = "Exam" & (ct + 1)
                rdoexam(ct).Name = "rdoexam" & ct.ToString
                grpselexam.Controls.Add(rdoexam(ct))
            ElseIf ct = 1 Then
                rdoexam(ct).Top = rdoexam(0).Top
                rdoexam(ct).Size = New System.Drawing.Size(107, 20)
                rdoexam(ct).Left = rdoexam(0).Left + 153
                rdoexam(ct).AutoSize = True
                rdoexam(ct).BackColor = Color.GhostWhite
                rdoexam(ct).ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
                rdoexam(ct).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                rdoexam(ct).Text = "Exam" & (ct + 1)
                rdoexam(ct).Name = "rdoexam" & ct.ToString
                grpselexam.Controls.Add(rdoexam(ct))
            ElseIf ct = 2 Then
                rdoexam(ct).Top = rdoexam(0).Top + 35
                rdoexam(ct).Size = New System.Drawing.Size(107, 20)
                rdoexam(ct).Left = rdoexam(0).Left
                rdoexam(ct).AutoSize = True
                rdoexam(ct).BackColor = Color.GhostWhite
                rdoexam(ct).ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
                rdoexam(ct).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                rdoexam(ct).Text = "Exam" & (ct + 1)
                rdoexam(ct).Name = "rdoexam" & ct.ToString
                grpselexam.Controls.Add(rdoexam(ct))
            ElseIf ct = 3 Then
                rdoexam(ct).Top = rdoexam(2).Top
                rdoexam(ct).Size = New System.Drawing.Size(107, 20)
                rdoexam(ct).Left = rdoexam(1).Left
                rdoexam(ct).AutoSize = True
                rdoexam(ct).BackColor = Color.GhostWhite
                rdoexam(ct).ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
                rdoexam(ct).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                rdoexam(ct).Text = "Exam" & (ct + 1)
                rdoexam(ct).Name = "rdoexam" & ct.ToString
                grpselexam.Controls.Add(rdoexam(ct))

            ElseIf ct = 4 Then
                rdoexam(ct).Top = rdoexam(2).Top + 40
                rdoexam(ct).Size = New System.Drawing.Size(107, 20)
                rdoexam(ct).Left = rdoexam(0).Left
                rdoexam(ct).AutoSize = True
                rdoexam(ct).BackColor = Color.GhostWhite
                rdoexam(ct).ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
                rdoexam(ct).Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                rdoexam(ct).Text = "Exam" & (ct + 1)
                rdoexam(ct).Name = "rdoexam" & ct.ToString
                grpselexam.Controls.Add(rdoexam(ct))
            End If
        Next
        ' The final exam button is positioned from the last exam button, so it must be created
        ' after this loop.
        createrdobut_forfinalexam()

        ' Adds noofexams+1 menu items, Exam1 to ExamN and then Final Exam, and routes each to
        ' mnuexam_click. setdefcond_Examconf calls remove_but before rebuilding, so the items are
        ' cleared rather than added twice.
        For ct As Integer = 0 To noofexams
            If ct = noofexams Then
                mnuexammode.DropDownItems.Add("Final Exam")
            Else
                mnuexammode.DropDownItems.Add("Exam" & (ct + 1))
            End If
            AddHandler mnuexammode.DropDownItems(ct).Click, AddressOf mnuexam_click
        Next

    End Sub


    ''' <summary>
    ''' Maps a menu item back to its radio by caption: "ExamK" checks rdoexam(K-1), and "Final Exam"
    ''' matches on the first pass of the loop. Exam mode is checked first so that the Next logic
    ''' takes the exam branch.
    ''' </summary>
    Private Sub mnuexam_click(ByVal sender As Object, ByVal e As EventArgs)
        rdoexammode.Checked = True
        Dim mc As ToolStripDropDownItem = CType(sender, ToolStripDropDownItem)
        For ctr As Integer = 0 To mnuexammode.DropDownItems.Count - 1
            If mc.Text = "Exam" & (ctr + 1) Then
                rdoexam(ctr).Checked = True
                Exit For
            ElseIf mc.Text = "Final Exam" Then
                rdofinalexam.Checked = True
                Exit For
            End If
        Next
        butnext_Click(butnext, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' Has the same effect as choosing Final Exam through mnuexam_click.
    ''' </summary>
    Private Sub mnufinalexam_click(ByVal sender As Object, ByVal e As EventArgs)
        rdoexammode.Checked = True
        rdofinalexam.Checked = True
        butnext_Click(butnext, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Every mode change clears gblnResOpen. Choosing exam mode also re-applies the exam button
    ''' rules.
    ''' </summary>
    Private Sub rdoexammode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoexammode.Click
        If rdoexammode.Checked = True Then
            enablerdobut_inexammode()
        End If
        gblnResOpen = False
    End Sub
    Private Sub createrdobut_forfinalexam()
        ' Reads rdoexam(noofexams - 1), so at least one exam button must already exist.
        rdofinalexam = New RadioButton
        rdofinalexam.Size = New System.Drawing.Size(107, 20)
        rdofinalexam.Top = rdoexam(noofexams - 1).Top
        ' Goes on the same row, 153 pixels right of the last exam button. With three exams, that
        ' is (224,70), the empty right-hand cell of row two.
        rdofinalexam.Left = rdoexam(noofexams - 1).Left + 153
        rdofinalexam.AutoSize = True
        rdofinalexam.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
        rdofinalexam.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        rdofinalexam.Name = "rdofinalexam"
        rdofinalexam.Text = "Final Exam"
        grpselexam.Controls.Add(rdofinalexam)
    End Sub
    ''' <summary>
    ''' Enables every exam button and the final exam. If Exam1 is not checked, it becomes checked,
    ''' which replaces any earlier choice, including the final exam.
    ''' </summary>
    Private Sub enablerdobut_inexammode()
        If gblnmuser Then
            check_multiusercond()
            Exit Sub
        End If
        For ct As Integer = 0 To noofexams - 1
            rdoexam(ct).Enabled = True
        Next
        If rdoexam(0).Checked = False Then
            rdoexam(0).Checked = True
        End If
        rdofinalexam.Enabled = True
    End Sub

    Private Sub rdolearnmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdolearnmode.Click
        If rdolearnmode.Checked = True Then
            enadisa_examsinlearnmode()

        End If
        gblnResOpen = False
    End Sub

    ''' <summary>
    ''' Menu shortcuts call this handler directly after checking the matching radio.
    ''' </summary>
    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click
        procto_loadnextform()
    End Sub
    Private Sub procto_loadnextform()
        ' Copies the first AdminConfig row into globals that later forms read: the name with its
        ' suffix, the question count (also used as the derived maximum score), the time limit and
        ' the exam code.
        Dim cmd As New OleDbCommand("SELECT ExamName,NofQues,MaxTime,BeginScore,IntScore,ExpScore,ExamNum FROM AdminConfig ", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader()
        If rs.HasRows Then
            rs.Read()
            gstrExamName = rs.Item(0)
            gstrExamName = gstrExamName & " Practice Tests"
            gintExTotQues = CShort(rs.Item(1))
            gintDerMaxScore = gintExTotQues
            gintExamTime = CShort(rs.Item(2))
            gstrexamcode = rs.Item(6)
        End If
        rs.Close()

        ' Learn mode opens frmsettings and disposes this form. Exam mode continues in
        ' proctosetexamcond. Configuration opens modally and hides this form once the dialog
        ' returns. Previous reports open alongside this form.
        If rdolearnmode.Checked = True Then
            Dim simset As New frmsettings
            simset.Show()
            Me.Dispose(False)
        ElseIf rdoexammode.Checked = True Then
            gblnExamMode = True
            proctosetexamcond()
        ElseIf rdoexamconf.Checked = True Then
            Dim axconf As New frmexamconf
            axconf.ShowDialog()
            Me.Hide()
        ElseIf rdoprevreport.Checked = True Then
            Dim rprt As New frmcandresults
            rprt.Show()
        Else
            ' With no option checked, the method returns here, before the date and time are
            ' stamped.
            MsgBox("Please select a option", vbInformation, "Option")
            rs.Close()
            Exit Sub
        End If
        ' The exam date and time are recorded for every chosen option, not only for exam mode.
        gstrExamDate = Today()
        gstrExamTime = TimeOfDay
    End Sub
    ''' <summary>
    ''' Empties QuestIds and AnsIds so a new exam starts with no stored question or answer ids.
    ''' FetchQuest then loads gintExTotQues questions, starting at an id derived from the chosen
    ''' exam.
    ''' </summary>
    Private Sub proctosetexamcond()
        Dim cmd As New OleDbCommand("delete from QuestIds", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete from AnsIds", con)
        cmd.ExecuteNonQuery()
        Dim ctr As Integer
        Dim qid As Short
        Dim i As Integer
        ' If no exam button is checked, the loop runs to completion and leaves ctr equal to
        ' noofexams, which selects the final exam path below.
        For ctr = 0 To noofexams - 1
            If rdoexam(ctr).Checked = True Then
                i = ctr + 1
                Exit For
            End If
        Next
        If ctr = noofexams Then
            gblnFullExam = True
            ' The final exam starts at question id 1 and sets gblnFullExam.
            qid = 1
        Else
            ' Exams use consecutive blocks of ids. With 66 questions per exam, Exam3 (i = 3)
            ' starts at 2*66+1 = 133.
            qid = CShort(((i - 1) * gintExTotQues) + 1)
        End If
        FetchQuest("Questions", gintExTotQues, True, False, qid)

        ' The exam form caption names the chosen exam before the form is shown.
        For ctr = 0 To noofexams - 1
            If rdoexam(ctr).Checked = True Then
                frmexam.Text = "Exam" & (ctr + 1)
                frmexam.Show()
                Me.Dispose(False)

            End If
        Next
        If rdofinalexam.Checked = True Then
            frmexam.Text = "Final Exam"
            frmexam.Show()
            Me.Dispose(False)
        End If

    End Sub
    ''' <summary>
    ''' Loops over the current noofexams, so it must run before that field is reassigned.
    ''' </summary>
    Private Sub remove_but()
        For ctr As Integer = 0 To noofexams - 1
            grpselexam.Controls.Remove(rdoexam(ctr))
        Next
        grpselexam.Controls.Remove(rdofinalexam)
        mnuexammode.DropDownItems.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the selection after configuration changes: it reopens the connection, removes the
    ''' old buttons and menu items, rereads the mode flags and exam count, then recreates the
    ''' buttons. Unlike fetch_admindet, it does not recompute the questions per exam.
    ''' </summary>
    Public Sub setdefcond_Examconf()
        getconn()
        remove_but()
        Dim cmd As New OleDbCommand("select LearnMode,ExamMode,Exams FROM AdminConfig where [Index] = 1 ", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader()
        rs.Read()
        noofexams = CInt(rs.Item(2))
        If rs.Item(0) = True Then
            rdolearnmode.Enabled = True
        Else
            rdolearnmode.Enabled = False
        End If
        If rs.Item(1) = True Then
            rdoexammode.Enabled = True
        Else
            rdoexammode.Enabled = False
        End If
        createradiobut_forexams()
        rs.Close()

    End Sub

    Private Sub mnumanagesavedres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumanagesavedres.Click
        rdoprevreport.Checked = True
        butnext_Click(butnext, New System.EventArgs)
    End Sub

    Private Sub mnulearnmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnulearnmode.Click
        rdolearnmode.Checked = True
        butnext_Click(butnext, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Only a user-initiated close ends the application here. After Application.Exit is requested,
    ''' the handler still posts to a registration endpoint when a network is available. The response
    ''' is read and discarded, and the empty Catch ignores any failure.
    ''' </summary>
    Private Sub frmmode_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Application.Exit()
            Try
                If NetworkInterface.GetIsNetworkAvailable Then

                    Dim stream As Stream = Nothing
                    Dim targetURI As New Uri("http://www.registration.example/myphp.php")
                    Dim request As HttpWebRequest = WebRequest.Create(targetURI)

                    Dim host As String = GetHostName()
                    Dim ipEntry As IPHostEntry = GetHostByName(host)
                    Dim hostname As String = ipEntry.HostName
                    ' Form-encoded body: productidvalue comes from StrPid and hname is this
                    ' machine's host name as resolved through DNS.
                    Dim postdata As String = "productidvalue=" & StrPid & "&hname=" & hostname
                    Dim buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata)
                    request.Method = WebRequestMethods.Http.Post
                    request.ContentType = "application/x-www-form-urlencoded"
                    stream = request.GetRequestStream
                    stream.Write(buffer, 0, buffer.Length)
                    stream.Close()
                    Dim response As WebResponse = request.GetResponse()
                    stream = response.GetResponseStream()
                    Dim reader As StreamReader = New StreamReader(stream)
                    Dim rdrstr As String = reader.ReadToEnd()
                    reader.Close()
                    stream.Close()
                    response.Close()

                End If
            Catch ex As Exception
            End Try

        End If
    End Sub

    Private Sub butinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butinfo.Click
        Dim frinf As New frminfo
        frinf.Show()
    End Sub

    ''' <summary>
    ''' No UserClosing close takes place on this path, so the registration post in FormClosing does
    ''' not run.
    ''' </summary>
    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Dispose(False)
        Application.Exit()
    End Sub
    Private Sub procto_saveuserdata()
        procto_deletefiles()
        Dim userdatpath As String
        Dim apppath As String
        apppath = application_path()
        userdatpath = "d:\userdata"
        CopyDirectory(apppath, userdatpath, True)
    End Sub
    ''' <summary>
    ''' Both path helpers build fixed subfolders of the machine-wide common application data folder.
    ''' </summary>
    Private Function userinfo_path()
        Dim strusinfo_path As String
        strusinfo_path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\MiveMexs.com\ITESetup\SY0-201(Security+)\userinfo"
        Return strusinfo_path
    End Function
    ''' <summary>
    ''' Holds Examsim.mdb, which getconn opens.
    ''' </summary>
    Private Function application_path()
        Dim strapp_path As String
        strapp_path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\MiveMexs.com\ITESetup\SY0-201(Security+)\Security+"
        Return strapp_path
    End Function
    ''' <summary>
    ''' Copies files first, then recurses into each subfolder. The destination is created if
    ''' missing, but its parent must already exist. Recursive calls always meet that rule, because
    ''' the current destination is created before descending. With Overwrite false, existing
    ''' destination files are kept.
    ''' </summary>
    Public Sub CopyDirectory(ByVal SourcePath As String, _
    ByVal DestPath As String, Optional ByVal Overwrite As Boolean = True)

        Dim SourceDir As New System.IO.DirectoryInfo(SourcePath)
        Dim DestDir As New System.IO.DirectoryInfo(DestPath)
        ' the source directory must exist, otherwise throw an exception
        If SourceDir.Exists Then
            ' if destination SubDir's parent SubDir does not exist throw an exception
            If Not DestDir.Parent.Exists Then
                Throw New System.IO.DirectoryNotFoundException _
            ("Destination directory does not exist: " & DestDir.Parent.FullName)
            End If

            If Not DestDir.Exists Then
                DestDir.Create()
            End If

            ' copy all the files into the new destination
            For Each file As System.IO.FileInfo In SourceDir.GetFiles
                If Overwrite Then
                    file.CopyTo(System.IO.Path.Combine(DestDir.FullName, file.Name), True)
                Else
                    If Not System.IO.File.Exists(System.IO.Path.Combine(DestDir.FullName, file.Name)) Then
                        file.CopyTo(System.IO.Path.Combine(DestDir.FullName, file.Name), False)
                    End If
                End If
            Next

            ' copy all the sub-directories by recursively calling this same routine
            For Each subdir As System.IO.DirectoryInfo In SourceDir.GetDirectories
                CopyDirectory(subdir.FullName, _
                        System.IO.Path.Combine(DestDir.FullName, subdir.Name), Overwrite)
            Next
        Else
            Throw New System.IO.DirectoryNotFoundException _
                ("Source directory does not exist: " & SourceDir.FullName)
        End If
    End Sub

    Private Sub procto_deletefiles()

        Dim mydir As New System.IO.DirectoryInfo("d:\userdata")
        Try
            If mydir.Exists Then
                For Each fil As System.IO.FileInfo In mydir.GetFiles
                    fil.Delete()
                Next
                For Each dir As System.IO.DirectoryInfo In mydir.GetDirectories
                    dir.Delete(True)
                Next
            End If
        Catch ex As Exception
            MsgBox("File or directory doesnt exist")
        End Try
    End Sub

    ''' <summary>
    ''' Makes the same registration post as FormClosing, then exits. A network failure is swallowed,
    ''' so it never prevents the exit.
    ''' </summary>
    Private Sub mnuext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuext.Click
        Try
            If NetworkInterface.GetIsNetworkAvailable Then

                Dim stream As Stream = Nothing
                Dim targetURI As New Uri("http://www.registration.example/myphp.php")
                Dim request As HttpWebRequest = WebRequest.Create(targetURI)

                Dim host As String = GetHostName()
                Dim ipEntry As IPHostEntry = GetHostByName(host)
                Dim hostname As String = ipEntry.HostName
                Dim postdata As String = "productidvalue=" & StrPid & "&hname=" & hostname
                Dim buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata)
                request.Method = WebRequestMethods.Http.Post
                request.ContentType = "application/x-www-form-urlencoded"
                stream = request.GetRequestStream
                stream.Write(buffer, 0, buffer.Length)
                stream.Close()
                Dim response As WebResponse = request.GetResponse()
                stream = response.GetResponseStream()
                Dim reader As StreamReader = New StreamReader(stream)
                Dim rdrstr As String = reader.ReadToEnd()
                reader.Close()
                stream.Close()
                response.Close()

            End If
        Catch ex As Exception
        End Try

        Application.Exit()

    End Sub



    ''' <summary>
    ''' Returns to the single-user login form and disposes this one.
    ''' </summary>
    Private Sub mnulogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnulogout.Click

        Dim frmslusr As New frmsingleuser
        frmslusr.Show()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Splits the question bank evenly across the configured exams and stores the result in NofQues
    ''' and Exams. The update has no WHERE clause, so every AdminConfig row receives these values.
    ''' </summary>
    Private Sub validate_noofquesperexam(ByVal intnoofexams As Integer)
        Dim intnoofques As Short
        Dim shrnofques As Short
        Dim inexams As Short
        Dim cmd As New OleDbCommand("select count(*) from questions", con)
        Dim rd As OleDbDataReader = cmd.ExecuteReader()
        rd.Read()
        shrnofques = CShort(rd.Item(0))
        ' Math.Round uses banker's rounding, so 130/4 = 32.5 gives 32. With 200 questions and 3
        ' exams, 66.67 rounds to 67; 67*3 = 201 exceeds 200, so the next check lowers it to 66.
        intnoofques = Math.Round(shrnofques / intnoofexams)
        inexams = intnoofexams
        If (intnoofques * inexams) > shrnofques Then
            intnoofques = intnoofques - 1
        End If

        rd.Close()
        cmd = New OleDbCommand("update AdminConfig set NofQues=" & intnoofques & ", Exams=" & inexams, con)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' The help file is looked up next to the executable, not in the application data folder.
    ''' </summary>
    Private Sub mnuconte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuconte.Click
        Dim filepath As String = My.Application.Info.DirectoryPath
        filepath = filepath & "\Examsim.chm"
        Help.ShowHelp(Me.ParentForm, filepath, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnudiscl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        Dim filepath As String = My.Application.Info.DirectoryPath
        filepath = filepath & "\Examsim.chm"

        ' Opens a named topic inside the same help file used for the contents view.
        Help.ShowHelp(Me.ParentForm, filepath, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnureg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnureg.Click
        Dim filepath As String = My.Application.Info.DirectoryPath
        filepath = filepath & "\Examsim.chm"

        Help.ShowHelp(Me.ParentForm, filepath, HelpNavigator.Topic, "user_registration.htm")
    End Sub

    Private Sub mnuabt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabt.Click
        Dim adab As New frmabout
        adab.ShowDialog()
    End Sub
    ''' <summary>
    ''' Sets both the default and current settings to 65 questions per exam and as many whole exams
    ''' as fit. For 200 questions, Int(200/65) = 3 exams, leaving the remaining 5 questions unused.
    ''' With no rows, the count stays 0 and so does the exam count.
    ''' </summary>
    Private Sub update_admintable()
        Dim cmd As OleDbCommand
        Dim intnoofques As Integer
        Dim intnoofexams As Integer
        intnoofques = 65
        cmd = New OleDbCommand("select count(*) from questions", con)
        Dim rd As OleDbDataReader = cmd.ExecuteReader()
        Dim shrnofques As Integer
        If rd.HasRows Then
            rd.Read()
            shrnofques = CInt(rd.Item(0))
        End If
        intnoofexams = CInt(Int(shrnofques / intnoofques))
        cmd = New OleDbCommand("update AdminDef set NofQuesDef=" & intnoofques & ", ExamsDef=" & intnoofexams, con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("update AdminConfig set NofQues=" & intnoofques & ", Exams=" & intnoofexams, con)
        cmd.ExecuteNonQuery()
    End Sub
End Class
