Imports System.IO
Imports System.Text
Imports System.Management
Imports System.Net
Imports System.Xml

''' <summary>
''' Activation form of the registration program, with two ways to activate. The online way downloads
''' a key file for the product id, compares it with a hash that frmReg derives from that id, reports
''' the activation to the server and runs the full version. The print-to-file way checks the order
''' details typed into the embedded web form and writes them to a text file to be mailed by hand.
''' </summary>
Public Class frmEmail

    ''' <summary>
    ''' Returns the program's folder with a trailing backslash, so callers append a relative path
    ''' such as the full version's executable directly.
    ''' </summary>
    Public Function App_Path() As String
        App_Path = My.Application.Info.DirectoryPath & "\"
    End Function
    ''' <summary>
    ''' Returns the per-machine application data folder that holds the downloaded files and the user
    ''' folder, with no trailing separator.
    ''' </summary>
    Private Function App_path1()
        App_path1 = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\QuadeRen.com\ITESetup\ITILF-V3(ITIL-Foundation)"
    End Function
    ''' <summary>
    ''' Overwrites the file, since append is False, with contents plus one CRLF in the system's
    ''' default code page; the return value is always 0.
    ''' </summary>
    Function writefile(ByVal filename As String, ByVal contents As String)
        Dim AppendToFile As Boolean = False
        Dim objStreamWriter As StreamWriter

        'Pass the file path and the file name to the StreamWriter constructor.
        objStreamWriter = New StreamWriter(filename, AppendToFile, Encoding.Default)

        'Write a line of text.
        objStreamWriter.Write(contents)

        'Write a line break.
        objStreamWriter.Write(vbCrLf)


        'Close the file.
        objStreamWriter.Close()
        writefile = 0
    End Function
    ''' <summary>
    ''' Counts the positions of sText whose single character equals iCharacter, so an iCharacter
    ''' longer than one character never matches and an empty sText gives 0; used to refuse an order
    ''' number made of one repeated character.
    ''' </summary>
    Function CountChars(ByVal sText As String, ByVal iCharacter As String) As Long

        Dim lCharCount As Integer
        Dim lTemp As Integer
        Dim sTemp As String

        For lTemp = 1 To Len(sText)
            sTemp = Mid(sText, lTemp, 1)

            If sTemp = iCharacter Then
                lCharCount = lCharCount + 1
            End If

        Next lTemp

        'then return the number of characters
        CountChars = lCharCount

    End Function

    ''' <summary>
    ''' True when every character is an ASCII letter, digit, underscore or hyphen, and True for an
    ''' empty string because the loop never runs; 'AB-12_x' passes, while 'AB 12' stops at the
    ''' space.
    ''' </summary>
    Function ValidateString(ByVal strString As String) As Boolean
        Dim lCounter As Integer
        Dim strAllowedChars As String
        Dim strChar As String

        'initalise the function to false
        ValidateString = False

        'create a string containing all of the allowed characters
        strAllowedChars = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789_-"

        'check each character in turn against the allowed characters
        For lCounter = 1 To Len(strString)
            strChar = Mid(strString, lCounter, 1)
            If InStr(strAllowedChars, strChar) = 0 Then Exit Function
        Next lCounter

        'made it through, so return true
        ValidateString = True

    End Function
    ''' <summary>
    ''' The Like pattern matches any string holding a character outside digits, letters, dot, @,
    ''' underscore and hyphen, so the Not gives True only when every character is in that set, and
    ''' also for an empty string.
    ''' </summary>
    Function IsAlphaNum(ByVal sString As String) As Boolean
        If Not sString Like "*[!0-9A-Za-z.@_-]*" Then
            IsAlphaNum = True
        Else
            IsAlphaNum = False
        End If
    End Function
    Function IsValidEmail(ByVal Email As String) As Boolean
        Dim Ltr, Pd, Atr, Dt, At, Spc, NC, SpcE As Integer
        If IsAlphaNum(Email) Then
            IsValidEmail = True
            Spc = InStr(1, Email, " ", vbTextCompare)
            Ltr = InStrRev(Email, "@", , vbTextCompare)
            Atr = InStr(1, Email, "@", vbTextCompare)
            Dt = InStr(1, Email, "@.", vbTextCompare)
            At = InStr(1, Email, ".@", vbTextCompare)
            Pd = InStr(Atr + 2, Email, ".", vbTextCompare)
            NC = InStr(Atr + 2, Email, "..", vbTextCompare)
            If (Dt > 0) Or (At > 0) Or (Ltr <> Atr) Or (Spc > 0) Or (Atr = 0) Or (Pd = 0) Or (NC > 0) Or (Microsoft.VisualBasic.Strings.Right(Email, 1) = ".") Then
                IsValidEmail = False
            End If
        Else
            IsValidEmail = False
        End If
    End Function

    ''' <summary>
    ''' frmReg is shown here and again by frmEmail_FormClosing when Close runs.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmReg.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Online activation: needs a network and a key file already on the server for this product id.
    ''' A good key writes PassFile.enc, reports the machine to the server, runs the full version and
    ''' resets frmReg; a bad or absent key only shows a message.
    ''' </summary>
    Private Sub cmdActFullVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActFullVer.Click
        Dim ProdID As String
        Dim Filedata As String
        Dim xmlfile, xmlkey As String
        ProdID = frmReg.GetProdID()
        ' This first download happens before the network check and its result is not checked, so
        ' the steps below go ahead whether or not it arrived.
        Filedata = "http://www.activation.example/EmailFiles/" & ProdID & ".txt"
        xmlfile = App_path1() & "\ITILFV3\user\" & ProdID & ".txt"
        frmReg.GetFile(Filedata, xmlfile)
        ' The key file is saved in the application data folder under the product id and deleted
        ' once read.
        xmlkey = App_path1() & ProdID & ".xml"
        Dim xmlfile1 = "http://www.activation.example/KeysNew/" & ProdID & ".xml"

        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
            ' A failed download is taken to mean that no key was requested yet for this product.
            If frmReg.GetFile(xmlfile1, xmlkey) Then


                Dim xmlDoc As New XmlDocument
                Dim xmlKeyValue As String = ""
                Dim xmlHash As String
                xmlDoc.Load(xmlkey)
                ' Takes the third child of each Order root element; with several, the last one
                ' wins, with none the key stays empty, and fewer than three children make Item(2)
                ' throw.
                Dim xmlnodes As XmlNodeList = xmlDoc.SelectNodes("/Order")

                For Each xmlNode As XmlNode In xmlnodes

                    xmlKeyValue = xmlNode.ChildNodes.Item(2).InnerText
                Next
                ' The expected key is what frmReg.MD5CalcFile returns for the product id encrypted
                ' into a temporary file; both downloaded and temporary files are deleted before
                ' the comparison.
                frmReg.Encrypt(ProdID, "ENCRYPTION_PASSPHRASE_PLACEHOLDER", App_path1() & "temp.enc")
                xmlHash = frmReg.MD5CalcFile(App_path1() & "temp.enc")

                Kill(xmlkey)
                Kill(App_path1() & "temp.enc")

                ' Case and any spaces in the downloaded key, and blanks around the hash, are
                ' ignored, so a key with spaces or in lower case still matches.
                If UCase(frmReg.RemoveAllSpaces(xmlKeyValue)) = UCase(Trim(xmlHash)) Then

                    MsgBox("Launching the full version", vbInformation + vbOKOnly, "Launch Full Version")

                    ' After a match the encrypted product id is also written to PassFile.enc in
                    ' the user folder.
                    frmReg.Encrypt(ProdID, "ENCRYPTION_PASSPHRASE_PLACEHOLDER", App_path1() & "\ITILFV3\user\PassFile.enc")

                    Dim response As String
                    ' Any exception in reporting the activation is caught and ignored, so the full
                    ' version launches whether or not the post succeeds.
                    Try
                        If (System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()) Then
                            Dim stream As Stream = Nothing

                            Dim uri As New Uri("http://www.activation.example/myphp.php")

                            Dim request As HttpWebRequest = WebRequest.Create(uri)
                            Dim postData As String
                            Dim ProdIdValue As String = frmReg.GetProdID()

                            Dim strhostname As String

                            strhostname = Dns.GetHostName()

                            Dim HostEntry As System.Net.IPHostEntry
                            HostEntry = Dns.GetHostByName(strhostname)


                            ' Sends the product id and the host name that DNS resolves for this
                            ' machine as form fields.
                            postData = "productidvalue=" & ProdIdValue & "&hname=" & HostEntry.HostName


                            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)

                            request.Method = "POST"
                            request.ContentType = "application/x-www-form-urlencoded"



                            stream = request.GetRequestStream()
                            stream.Write(byteArray, 0, byteArray.Length)


                            stream.Close()

                            Dim response1 As WebResponse
                            response1 = request.GetResponse()
                            stream = response1.GetResponseStream()

                            Dim reader As StreamReader = New StreamReader(stream)
                            response = reader.ReadToEnd()


                            reader.Close()
                            stream.Close()
                            response1.Close()

                        End If


                    Catch ex As Exception

                    End Try

                    ' The form hides while ShellandWait runs the full version; after it returns,
                    ' frmReg is cleared back to demo mode with its activation controls disabled
                    ' and shown again.
                    Me.Hide()
                    frmReg.ShellandWait(App_Path() & "ITILFV3\ITILF-Examsim-User.exe")
                    frmReg.txtProduct.Text = ""
                    frmReg.TextBox1.Text = ""
                    frmReg.TextBox2.Text = ""
                    frmReg.TextBox3.Text = ""
                    frmReg.TextBox4.Text = ""
                    frmReg.optDemo.Checked = True
                    frmReg.cmdNext.Text = "Next"
                    frmReg.cmdActivate.Enabled = False
                    frmReg.optPurchase.Enabled = False
                    frmReg.SelRegInfo.Enabled = False
                    frmReg.lblActKey.Enabled = False
                    frmReg.lblProduct.Enabled = False
                    frmReg.TextBox1.Enabled = False
                    frmReg.TextBox2.Enabled = False
                    frmReg.TextBox3.Enabled = False
                    frmReg.TextBox4.Enabled = False
                    frmReg.Show()
                    Me.Close()

                Else
                    MsgBox("Activation Key Error.You can use 'Print To File' option for manual activation", MsgBoxStyle.Critical, "Activation key Error")
                End If
            Else
                MsgBox("Please request for the activation key first using above form", vbInformation + vbOKOnly, "Activation Key Not Requested")
            End If
        Else
            MsgBox("Please check your internet connection.You can use 'Print To File' option for manual activation", vbExclamation + vbOKOnly, "No Internet Connection")
        End If
    End Sub
    ''' <summary>
    ''' Manual activation: reads the order number, product id and email from the web form in
    ''' WebBrowser1, checks them in turn, stopping at the first failure with a message, then writes
    ''' a request file and offers to open it.
    ''' </summary>
    Private Sub cmdPrintToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintToFile.Click
        Dim doc As HtmlDocument
        doc = WebBrowser1.Document
        Dim OrderID As String
        Dim ProductID As String
        Dim email As String
        ' When the browser's address equals this one after trimming, nothing is read and the user
        ' is sent to the activation form first.
        If Trim(doc.Url.ToString()) = "http://www.activation.example/submit3.php" Then
            MsgBox("Please go to Online activation form and then use this option", MsgBoxStyle.Exclamation, "Fill the Form")
            Exit Sub
        End If
        Dim elm As HtmlElement
        ' GetElementById gives Nothing when the page has no element with that id, and GetAttribute
        ' on it then throws.
        elm = WebBrowser1.Document.GetElementById("Orderid")
        OrderID = elm.GetAttribute("Value")
        elm = WebBrowser1.Document.GetElementById("productid")
        ProductID = elm.GetAttribute("Value")
        elm = WebBrowser1.Document.GetElementById("email")
        email = elm.GetAttribute("value")

        If OrderID = "" Then
            MsgBox("Please enter the Order Reference Number", vbOKOnly + vbExclamation, "Enter Order Reference Number")
            Exit Sub
        End If
        If ProductID = OrderID Then
            MsgBox("Product id and Order Reference Number cannot be same", vbOKOnly + vbExclamation, "Invalid Order Reference Number")
            Exit Sub
        End If

        ' The length is counted after trimming, but ValidateString below sees the untrimmed text,
        ' so leading or trailing spaces fail there.
        If Len(Trim(OrderID)) > 30 Then
            MsgBox("Order Reference Number cannot be grater than 30 digits", vbOKOnly + vbExclamation, "Invalid Order Reference Number")
            Exit Sub
        End If

        If ValidateString(OrderID) = False Then
            MsgBox("Please check the Order Reference Number", vbOKOnly + vbExclamation, "Invalid Order Reference Number")
            Exit Sub
        End If
        Dim Pc, Ch As String
        Dim lenData As Integer
        Dim NumCh As Integer
        ' For 'AAAA', Pc is 'A' and CountChars gives 4, equal to the trimmed length 4, so it is
        ' refused; 'AAAB' gives 3 and passes.
        lenData = Len(Trim(OrderID))
        Pc = Mid(OrderID, 1, 1)
        NumCh = CountChars(OrderID, Pc)
        If lenData = NumCh Then
            MsgBox("All characters in Order Reference Number cannot be same", vbOKOnly + vbExclamation, "Invalid order Reference Number")
            Exit Sub
        End If


        If email = "" Then
            MsgBox("Please Enter the Email", vbOKOnly + vbExclamation, "Enter Email id")
            Exit Sub
        End If

        ' The 8 to 60 limits apply to the trimmed email, while IsValidEmail sees the untrimmed
        ' one, where any space fails it.
        If Len(Trim(email)) < 8 Then
            MsgBox("Email cannot be less than 8 characters", vbOKOnly + vbExclamation, "Invalid Email id")
            Exit Sub
        End If
        If Len(Trim(email)) > 60 Then
            MsgBox("Email cannot be greater than 60 characters", vbOKOnly + vbExclamation, "Invalid Email id")
            Exit Sub
        End If
        If IsValidEmail(email) = False Then
            MsgBox("Please check the email id", vbOKOnly + vbExclamation, "Invalid Email id")
            Exit Sub
        End If


        Dim lcid As Long ' The local info
        ' Country and language are read for the system's default locale id and go into the request
        ' file with the order details.
        lcid = Locale.GetSystemDefaultLCID()

        Dim Country = Locale.GetUserLocaleInfo(lcid, LOCALE_SENGCOUNTRY)
        Dim Language = Locale.GetUserLocaleInfo(lcid, LOCALE_SENGLANGUAGE)

        Dim msg1 As String = "Please copy and paste the information below in to the e-mail body.Please mention the Subject of the mail as Request for Activation Key For ITIL Foundation"


        Dim msg2 As String = "and send the e-mail to support@activation.example"

        Dim msg3 As String = "You will receive activation key in your e-mail id within 24 hours."


        ' Built the same way as the path written below, so the message, the file's own path line
        ' and Notepad all name one file.
        Dim FilePath As String = App_path1() & "\User\ProductCode.txt"


        ' Each run overwrites the file: the three instruction lines, a blank line, then email,
        ' order number, product id, country, language and the file's path.
        writefile(App_path1() & "\User\ProductCode.txt", msg1 & vbCrLf & msg2 & vbCrLf & msg3 & vbCrLf & vbCrLf & "E-mail ID:" + email & vbCrLf & "Order Reference Number:" + OrderID & vbCrLf & "Product ID:" & ProductID & vbCrLf & "Country: " + Country & vbCrLf & "Locale Language: " + Language & vbCrLf + "File Path: " + FilePath)


        If MsgBox("Details written to file " & vbCrLf & App_path1() & "\User\ProductCode.txt" & vbCrLf & "Do you want to open file to view?", MsgBoxStyle.YesNo, "Print To File") = MsgBoxResult.Yes Then

            ' Shell starts Notepad and returns without waiting for it.
            Shell("notepad " + FilePath, vbNormalFocus)
        Else

        End If
    End Sub

    ''' <summary>
    ''' Closing this form by any means, title bar included, brings frmReg back.
    ''' </summary>
    Private Sub frmEmail_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmReg.Show()
    End Sub
End Class
