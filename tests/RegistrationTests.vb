Imports Registration.My

''' <summary>frmReg and the forms it opens, through the program's own default forms.</summary>
Public Class RegistrationTests
    ''' <summary>
    ''' The program reads these two fixed files. The tests write or delete them to set the starting
    ''' state and check what the forms leave behind.
    ''' </summary>
    Private Const PassFile As String = "/usr/share/QuadeRen.com/ITESetup/ITILF-V3(ITIL-Foundation)/ITILFV3/user/PassFile.enc"
    Private Const ProductCodeFile As String = "/usr/share/QuadeRen.com/ITESetup/ITILF-V3(ITIL-Foundation)/User/ProductCode.txt"

    ''' <summary>Shows frmReg and picks Use Full Version, answering its message.</summary>
    Private Shared Function FullVersion() As Registration.frmReg
        ' MyProject.Forms gives each Program.Run thread its own default frmReg, so every test
        ' starts from a newly created form.
        Dim reg = MyProject.Forms.frmReg
        reg.Show()
        ' Checking optFull raises a message box. Answer closes it with OK and the recorded text is
        ' discarded, so callers get a form that is ready for key entry.
        Dialogs.Answer(Sub() reg.optFull.Checked = True)
        Return reg
    End Function

    <Fact>
    Public Sub DemoRunsTheDemoAndComesBack()
        Program.Run(
            Sub()
                Dim reg = MyProject.Forms.frmReg
                reg.Show()
                ' Next with the default option launches the demo. StandInsSaid then rereads the
                ' STUBS_LOG file until the expected line appears, up to 50 tries at 100 ms each,
                ' which is about 5 seconds.
                Dim said = Dialogs.Answer(Sub() reg.cmdNext.PerformClick())
                Assert.Equal({"Launch Demo Version: Launching the demo version"}, said)
                Assert.Contains("ITILF-Examsim-Demo.exe ran", StandInsSaid("ITILF-Examsim-Demo.exe ran"))
                Assert.True(reg.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub FullVersionShowsTheProductIdAndAsksForTheKey()
        Program.Run(
            Sub()
                Dim reg = MyProject.Forms.frmReg
                reg.Show()
                Dim said = Dialogs.Answer(Sub() reg.optFull.Checked = True)
                Assert.Equal({"Activate Full version: please enter the activation key"}, said)
                ' The product id is the prefix followed by the volume number. The regex also
                ' requires that the number is digits only, with nothing after it.
                Assert.Equal("ITILF3" & reg.GetDriveVolumeNumber(), reg.txtProduct.Text)
                Assert.Matches("^ITILF3[0-9]+$", reg.txtProduct.Text)
                Assert.True(reg.TextBox1.Enabled And reg.TextBox4.Enabled)
                Assert.Equal("Submit", reg.cmdNext.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SubmitRefusesAnEmptyOrAWrongKey()
        Program.Run(
            Sub()
                Dim reg = FullVersion()
                ' An empty key gets the first message. Four eight-character groups that do not
                ' match get the second, and no PassFile is written for a refused key.
                Assert.Equal({"Enter the Key: Please enter the Activation Key"}, Dialogs.Answer(Sub() reg.cmdNext.PerformClick()))
                For Each box In {reg.TextBox1, reg.TextBox2, reg.TextBox3, reg.TextBox4}
                    box.Text = "1A2B3C4D"
                Next
                Assert.Equal({"Activation key Error: Please check the Activation Key"}, Dialogs.Answer(Sub() reg.cmdNext.PerformClick()))
                Assert.False(IO.File.Exists(PassFile))
            End Sub)
    End Sub

    <Fact>
    Public Sub AKeyFileThatDoesNotMatchIsRefused()
        ' A PassFile that does not match this machine already disables cmdActivate when the form
        ' loads. Picking Full then reports the key file and falls back to Demo. Finally deletes
        ' the file so other tests start without one.
        IO.File.WriteAllText(PassFile, "not the key of this machine")
        Try
            Program.Run(
                Sub()
                    Dim reg = MyProject.Forms.frmReg
                    reg.Show()
                    Assert.False(reg.cmdActivate.Enabled)
                    Dim said = Dialogs.Answer(Sub() reg.optFull.Checked = True)
                    Assert.Equal({"Key File Error: Key file error.Please contact support for assistance"}, said)
                    Assert.True(reg.optDemo.Checked)
                End Sub)
        Finally
            IO.File.Delete(PassFile)
        End Try
    End Sub

    <Fact>
    Public Sub KeyBoxesMoveOnAfterEightCharacters()
        Program.Run(
            Sub()
                Dim reg = FullVersion()
                ' Seven characters leave the focus in the first box. The eighth moves it to the
                ' next box, and filling the last box moves it to cmdNext.
                reg.TextBox1.Text = "ABCDEFG"
                Assert.Same(reg.TextBox1, reg.ActiveControl)
                reg.TextBox1.Text = "ABCDEFGH"
                Assert.Same(reg.TextBox2, reg.ActiveControl)
                reg.TextBox4.Text = "ABCDEFGH"
                Assert.Same(reg.cmdNext, reg.ActiveControl)
            End Sub)
    End Sub

    <Fact>
    Public Sub PurchaseOpensTheShopOrGoesBackToDemo()
        Program.Run(
            Sub()
                Dim reg = MyProject.Forms.frmReg
                reg.Show()
                ' Yes accepts the purchase prompt. Only the caption is compared because the
                ' assertion splits the recorded entry at the first colon.
                Dim said = Dialogs.Answer(Sub() reg.optPurchase.Checked = True, DialogResult.Yes)
                Assert.Equal("Purchase Full Version", said.Single().Split(":"c)(0))
                Const Shop As String = "explorer.exe ran: http://www.quaderen.com/exam-details/itil-foundation.htm"
                Assert.Contains(Shop, StandInsSaid(Shop))
                ' Both options are cleared first so that checking optPurchase again is a real
                ' change. Answering No then returns the form to Demo.
                reg.optFull.Checked = False
                reg.optPurchase.Checked = False
                Dialogs.Answer(Sub() reg.optPurchase.Checked = True, DialogResult.No)
                Assert.True(reg.optDemo.Checked)
            End Sub)
    End Sub

    ''' <summary>Runs the steps as a program's run, then puts back the online activation page that frmReg rewrites.</summary>
    Private Shared Sub RunKeepingThePage(ByVal steps As Action(Of String))
        ' The page is read from the test's base folder before the run and written back in Finally,
        ' because the activation request rewrites it.
        Dim page As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OnlineActivation.html")
        Dim shipped As String = IO.File.ReadAllText(page)
        Try
            Program.Run(Sub() steps(page))
        Finally
            IO.File.WriteAllText(page, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub OnlineRequestWritesTheProductIdIntoThePageAndOpensIt()
        RunKeepingThePage(
            Sub(page)
                Dim reg = MyProject.Forms.frmReg
                reg.Show()
                ' No modal form appears. The product id and host name are written into the page's
                ' value attributes without quotes around them. frmEmail is shown and frmReg is
                ' hidden.
                Assert.Empty(Dialogs.Answer(Sub() reg.cmdActivate.PerformClick()))
                Dim written As String = IO.File.ReadAllText(page)
                Assert.Contains("""productid"" value=" & reg.GetProdID() & " size=""30""", written)
                Assert.Contains("""nameofhost"" value=" & Net.Dns.GetHostName(), written)
                Assert.True(MyProject.Forms.frmEmail.Visible)
                Assert.False(reg.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub EmailPageTakesTheOrderAndPrintToFileWritesIt()
        ' Both files are deleted first, so leftover output from an earlier test cannot satisfy the
        ' file and log checks. File.Delete does nothing when a file is missing.
        IO.File.Delete(ProductCodeFile)
        IO.File.Delete(Environment.GetEnvironmentVariable("STUBS_LOG"))
        RunKeepingThePage(
            Sub(page)
                Dim reg = MyProject.Forms.frmReg
                reg.Show()
                reg.cmdActivate.PerformClick()
                Dim email = MyProject.Forms.frmEmail
                Dim form = email.WebBrowser1
                ' The browser's document is the rewritten page, so its productid element carries
                ' the same id as GetProdID.
                Assert.Equal(reg.GetProdID(), form.Document.GetElementById("productid").GetAttribute("value"))
                Dim said = Dialogs.Answer(Sub() email.cmdPrintToFile.PerformClick())
                ' With the order field empty the form only warns and writes no file.
                Assert.Equal({"Enter Order Reference Number: Please enter the Order Reference Number"}, said)
                Assert.False(IO.File.Exists(ProductCodeFile))
                form.Controls("Orderid").Text = "ORD-5531"
                form.Controls("email").Text = "jane.doe@mail.example"
                ' Yes answers the confirmation that comes after a valid order and e-mail address.
                Dialogs.Answer(Sub() email.cmdPrintToFile.PerformClick(), DialogResult.Yes)
                Dim written As String = IO.File.ReadAllText(ProductCodeFile)
                For Each line In {"E-mail ID:jane.doe@mail.example", "Order Reference Number:ORD-5531", "Product ID:" & reg.GetProdID()}
                    ' Every field line must end with CRLF, so a match in the middle of another
                    ' line does not count.
                    Assert.Contains(line & vbCrLf, written)
                Next
                ' The dot before ProductCode matches either path separator in the logged path.
                Assert.Matches("notepad ran: .*User.ProductCode.txt", StandInsSaid("ProductCode.txt"))
            End Sub)
    End Sub

    <Fact>
    Public Sub EmailFormContinueAsksForARequestFirstAndExitReturns()
        Program.Run(
            Sub()
                Dim email = MyProject.Forms.frmEmail
                email.Show()
                ' Continuing before any activation request has been made is refused with a
                ' message. Exit then shows frmReg again and disposes the e-mail form.
                Dim said = Dialogs.Answer(Sub() email.cmdActFullVer.PerformClick())
                Assert.Equal({"Activation Key Not Requested: Please request for the activation key first using above form"}, said)
                email.cmdExit.PerformClick()
                Assert.True(MyProject.Forms.frmReg.Visible)
                Assert.True(email.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintToFileWritesTheOrderAndOpensIt()
        IO.File.Delete(ProductCodeFile)
        Program.Run(
            Sub()
                Dim print = MyProject.Forms.frmPrint
                ' The product id label is set before Show, because the checks compare the order
                ' number against it.
                print.lblPid.Text = "ITILF31234"
                print.Show()
                print.TextBox1.Text = "ORD-2041"
                print.TextBox2.Text = "buyer@example.com"
                Dialogs.Answer(Sub() print.cmdPrintFile.PerformClick(), DialogResult.Yes)
                Dim written As String = IO.File.ReadAllText(ProductCodeFile)
                ' Besides the three entered values, the file must also contain fixed country and
                ' locale lines.
                For Each line In {"E-mail ID:buyer@example.com", "Order Reference Number:ORD-2041", "Product ID:ITILF31234",
                                  "Country: United States", "Locale Language: American English"}
                    Assert.Contains(line & vbCrLf, written)
                Next
                Assert.Matches("notepad ran: .*User.ProductCode.txt", StandInsSaid("ProductCode.txt"))
                print.cmdExit.PerformClick()
                Assert.True(MyProject.Forms.frmReg.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintToFileChecksTheOrderAndTheEmail()
        Dim cases = {({"", "", "Enter Order Reference Number: Please enter the Order reference Number"}),
                     ({New String("7"c, 20) & "ABCDEFGHIJK", "", "Invalide Order reference Number: Order Reference Number cannot be greater than 30 digits"}),
                     ({"ITILF31234", "", "Invalid Order Reference Number: Product id and Order Reference Number cannot be same"}),
                     ({"ORD 2041", "", "Invalid Order Reference Number: Please check the Order Reference Number"}),
                     ({"7777", "", "Invalid order Reference Number: All characters in Order Reference Number cannot be same"}),
                     ({"ORD-2041", "", "Enter E-mail id: Please enter the E-mail id"}),
                     ({"ORD-2041", "a@b.com", "Invalid E-mail id: E-mail id cannot be less than 8 characters"}),
                     ({"ORD-2041", New String("b"c, 50) & "@example.com", "Invalid E-mail: E-mail id cannot be greater than 60 characters"}),
                     ({"ORD-2041", "buyer@@example.com", "Invalid E-mail id: Please check the E-mail id"})}
        Program.Run(
            Sub()
                Dim print = MyProject.Forms.frmPrint
                print.lblPid.Text = "ITILF31234"
                print.Show()
                For Each c In cases
                    print.TextBox1.Text = c(0)
                    print.TextBox2.Text = c(1)
                    ' No answers are passed, so each message box is closed with OK and exactly one
                    ' message is expected for each case.
                    Assert.Equal({c(2)}, Dialogs.Answer(Sub() print.cmdPrintFile.PerformClick()))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Program.Run(
            Sub()
                Dim reg = MyProject.Forms.frmReg
                reg.Show()
                reg.cmdExit.PerformClick()
                Assert.True(reg.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub DriveSerialNumberFallsBackToTheVolumeNumber()
        Program.Run(
            Sub()
                Dim reg = MyProject.Forms.frmReg
                Dim serial As String = Nothing
                ' GetDriveSerialNumber shows exactly one message box and then returns the volume
                ' number in place of a serial number.
                Dim said = Dialogs.Answer(Sub() serial = reg.GetDriveSerialNumber())
                Assert.Contains(": Error: ", said.Single())
                Assert.Equal(reg.GetDriveVolumeNumber(), serial)
            End Sub)
    End Sub

    <Fact>
    Public Sub EmailAndOrderChecksOnTheirEdges()
        ' The form is never shown. Its checking helpers are called directly, without any dialog.
        Dim email = New Registration.frmEmail
        For Each good In {"buyer@example.com", "first.last@mail.example.org", "a_b-c@x.io"}
            Assert.True(email.IsValidEmail(good), good)
        Next
        For Each bad In {"buyer@@example.com", "buyer.@example.com", "buyer@.example.com", "buyer@example", "buyer@example.com.",
                         "buyer@exa..com", "buy er@example.com", "buyer#1@example.com", "buyer.example.com"}
            Assert.False(email.IsValidEmail(bad), bad)
        Next
        ' ValidateString accepts letters, digits, underscores and hyphens, and also the empty
        ' string. A dot or a space makes it return False.
        Assert.True(email.ValidateString("ORD_2041-x"))
        Assert.True(email.ValidateString(""))
        Assert.False(email.ValidateString("ORD.2041"))
        Assert.False(email.ValidateString("ORD 2041"))
        ' CountChars is case-sensitive, as the uppercase word shows, and returns 0 for an empty
        ' string.
        Assert.Equal(3L, email.CountChars("banana", "a"))
        Assert.Equal(0L, email.CountChars("", "a"))
        Assert.Equal(0L, email.CountChars("BANANA", "a"))
    End Sub

    <Fact>
    Public Sub EncryptWritesTheSameFileForTheSameProductOnly()
        ' Encrypt is expected to be deterministic. The same product id produces byte-identical
        ' files, and a different id produces a different file.
        Dim reg = New Registration.frmReg
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "encrypt-test")
        IO.Directory.CreateDirectory(folder)
        Try
            Dim files = {"a", "b", "c"}.Select(Function(f) IO.Path.Combine(folder, f)).ToArray()
            reg.Encrypt("ITILF31234", "", files(0))
            reg.Encrypt("ITILF31234", "", files(1))
            reg.Encrypt("ITILF31235", "", files(2))
            Assert.NotEmpty(IO.File.ReadAllText(files(0)))
            Assert.Equal(reg.MD5CalcFile(files(0)), reg.MD5CalcFile(files(1)))
            Assert.NotEqual(reg.MD5CalcFile(files(0)), reg.MD5CalcFile(files(2)))
            IO.File.WriteAllText(files(2), "abc")
            ' Writing a known text makes the digest predictable. MD5CalcFile must therefore return
            ' the file's hash as 32 lowercase hex characters.
            Assert.Equal("900150983cd24fb0d6963f7d28e17f72", reg.MD5CalcFile(files(2)))
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class
