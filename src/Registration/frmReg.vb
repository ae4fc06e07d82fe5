Imports System.Net
Imports System.Net.NetworkInformation
Imports System.IO
Imports System.Xml
Imports System.Data.OleDb
Imports System.Text
Imports System.Security.Cryptography
Imports System.Management


''' <summary>
''' Registration form that chooses between the demo, purchase and full-version launch, and activates
''' the full version by tying it to this machine's product ID. Activation state is kept in
''' PassFile.enc under the data folder. The file passes only while its MD5 equals the MD5 of a fresh
''' encoding of the current product ID, so a copy made on a drive with another volume serial does
''' not match.
''' </summary>
Public Class frmReg
    Dim objwriter As System.IO.StreamWriter
    ''' <summary>
    ''' Returns the executable's folder with a trailing backslash, so callers append relative names
    ''' such as "ITILFV3\..." directly.
    ''' </summary>
    Public Function App_Path() As String
        App_Path = My.Application.Info.DirectoryPath & "\"
    End Function

    ''' <summary>
    ''' Returns a folder under the common application data folder without a trailing backslash, so
    ''' callers begin any subpath with "\". It holds ProductInfo.mdb, the user folder with
    ''' PassFile.enc, and the temporary and downloaded files.
    ''' </summary>
    Private Function App_path1()
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\QuadeRen.com\ITESetup\ITILF-V3(ITIL-Foundation)"
    End Function

    ''' <summary>
    ''' Builds the machine-bound product ID from the product code in the Jet database followed by
    ''' the volume serial of the executable's drive; code "AB" with serial 1234 gives "AB1234".
    ''' Every activation check recomputes this value, so running from another drive changes the
    ''' expected key.
    ''' </summary>
    Public Function GetProdID() As String
        Dim Code As String = ""
        Dim VolumeNum As String = ""
        Dim ProductID As String = ""
        Dim objreader As OleDbDataReader
        Dim dbconnection As OleDbConnection
        Dim objcommand As OleDbCommand
        Dim Sql_Query As String
        dbconnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_path1() & "\ProductInfo.mdb;Persist Security Info=True;Jet OLEDB:Database Password=" & "DB_PASSWORD_PLACEHOLDER")
        dbconnection.Open()
        Sql_Query = "Select Product_Code from CodeInfo where product_Name ='ITILF'"
        objcommand = New OleDbCommand(Sql_Query, dbconnection)
        objreader = objcommand.ExecuteReader
        ' If several rows match, the loop keeps the last code. If none match, Code stays empty and
        ' the ID is the serial alone.
        While objreader.Read
            Code = objreader.Item(0)
        End While
        dbconnection.Close()
        VolumeNum = GetDriveVolumeNumber()
        ProductID = Trim(Code) & Trim(VolumeNum)
        Return Trim(ProductID)
    End Function

    ''' <summary>
    ''' Reads a drive's volume serial through the late-bound scripting FileSystemObject. When no
    ''' letter is given, it uses the drive of the running executable.
    ''' </summary>
    Public Function GetDriveVolumeNumber(Optional ByVal DriveLetter As String = "") As String
        Dim fso, FileObject, DriveObject, VolumeSerial
        fso = CreateObject("Scripting.FileSystemObject")
        If DriveLetter <> "" Then
            FileObject = fso.GetDrive(DriveLetter)
        Else
            FileObject = fso.GetDrive(fso.GetDriveName(Application.ExecutablePath))
        End If
        DriveObject = FileObject
        ' The raw serial can be negative, so its absolute value is taken, which keeps a minus sign
        ' out of the product ID. A drive that is not ready yields -1, returned as the string "-1".
        If DriveObject.IsReady Then VolumeSerial = Math.Abs(DriveObject.SerialNumber) Else VolumeSerial = -1
        DriveObject = Nothing
        FileObject = Nothing
        fso = Nothing
        Return VolumeSerial
    End Function
    ''' <summary>
    ''' Keeps the serial of the last WMI physical-media entry that has one. If no entry has a
    ''' serial, or the query fails after showing its error, it falls back to the volume serial from
    ''' GetDriveVolumeNumber.
    ''' </summary>
    Public Function GetDriveSerialNumber() As String
        Dim sDriveSerialNumber As String = "" : Dim sID As String = ""
        Try
            Dim objManagementObjectSearcher As New _
            System.Management.ManagementObjectSearcher("Select * from Win32_PhysicalMedia")
            Dim iCounter As Integer = 0
            For Each objManagementObject As ManagementObject In _
            objManagementObjectSearcher.Get()
                If objManagementObject("SerialNumber") Is Nothing Then
                    sID = ""
                Else : sDriveSerialNumber = objManagementObject("SerialNumber").ToString()
                End If
            Next
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
        ' sID is only ever assigned an empty string, so the fallback depends on sDriveSerialNumber
        ' alone.
        If sID = "" And sDriveSerialNumber = "" Then sDriveSerialNumber = GetDriveVolumeNumber()
        Return sDriveSerialNumber
    End Function
    ''' <summary>
    ''' Appends text to a file in the system's default ANSI code page and creates the file if
    ''' needed. Encrypt relies on this append mode to build its output one piece per call. Always
    ''' returns 0.
    ''' </summary>
    Public Function writefile(ByVal filename As String, ByVal contents As String)
        Dim used_append As Boolean = True
        Dim myWriter As New System.IO.StreamWriter(filename, used_append, System.Text.Encoding.Default)
        myWriter.Write(contents)
        myWriter.Close()
        Return 0
    End Function

    ''' <summary>
    ''' Works like writefile but overwrites any existing content; processHtml uses it to replace the
    ''' activation page.
    ''' </summary>
    Public Function writefile1(ByVal filename As String, ByVal contents As String)
        Dim used_append As Boolean = False
        Dim myWriter As New System.IO.StreamWriter(filename, used_append, System.Text.Encoding.Default)
        myWriter.Write(contents)
        myWriter.Close()
        Return 0
    End Function
    ''' <summary>
    ''' Removes ordinary spaces only; tabs and other whitespace remain.
    ''' </summary>
    Public Function RemoveAllSpaces(ByVal InputString As String) As String
        Dim S As String
        S = Replace(InputString, " ", vbNullString)
        RemoveAllSpaces = S
    End Function
    ''' <summary>
    ''' Produces a key-dependent file that callers then hash with MD5; activation keys are compared
    ''' against that hash, not against the returned string. A number K is derived from the key
    ''' characters. Each plain character code is shifted by K and written in decimal, and the digits
    ''' are regrouped into pairs that each become one character.
    ''' </summary>
    Public Function Encrypt(ByVal Plain As String, ByVal sEncKey As String, ByVal filename As String) As String
        Dim bos(), K As Long, temp, i As Integer, sTemp As String
        Dim Z As Integer, retu As String, ii As String, es As String, la As String
        Dim de As String = ""
        On Error GoTo Error_H
        ' An empty key is replaced by the built-in default, so K is always derived from at least
        ' one character.
        If sEncKey = "" Then sEncKey = "ENCRYPTION_KEY_PLACEHOLDER"
        ReDim bos(Len(sEncKey))
        ' K starts at the first character's code. Each later character is subtracted when it is
        ' not above its predecessor and K stays non-negative, and added when it is not below its
        ' predecessor. For key "BA", "B" sets K = 66. "A" (65) is at most 66 and 66 - 65 >= 0, so
        ' K = 1. The repeated subtraction test then fails because 1 - 65 < 0, and neither addition
        ' fires because 65 < 66.
        For i = 1 To Len(sEncKey)
            sTemp = Mid(sEncKey, i, 1)
            bos(i) = AscW(sTemp)
            If i = 1 Then
                K = bos(i)
            Else
                ' The same subtraction test is evaluated twice in a row, so one character can
                ' lower K twice when K stays non-negative after the first step.
                If i >= 2 And K - bos(i) >= 0 And bos(i) <= bos(i - 1) Then K = K - bos(i)
                If i >= 2 And K - bos(i) >= 0 And bos(i) <= bos(i - 1) Then K = K - bos(i)
                ' The second addition test reads the K already raised by the first, so both can
                ' fire for the same character.
                If i >= 2 And bos(i) >= K And bos(i) >= bos(i - 1) Then K = K + bos(i)
                If i >= 2 And bos(i) < K And bos(i) >= bos(i - 1) Then K = K + bos(i)
            End If
        Next
        ' Each shifted code is written in decimal followed by a space, with a leading "0" on codes
        ' under 100. With K = 1, "A" (65) gives "066 ". Codes of 1000 or more take four digits, so
        ' the groups are not all the same width.
        For i = 1 To Len(Plain)
            ii = Mid(Plain, i, 1)
            Z = AscW(ii) + K
            If Not Z < 100 Then de = de & AscW(ii) + K & " "
            If Not Z > 99 Then de = de & "0" & AscW(ii) + K & " "
        Next
        retu = de
        retu = Trim(retu)
        ' The first two digits of the trimmed text become the first output character, at their
        ' value plus 100. For "066" that value is 6, giving ChrW(106). This character goes into
        ' the return value but is never written to the file.
        temp = CInt(Mid(retu, 1, 2))
        la = ChrW(temp + 100)
        If Len(temp) >= 2 Then es = Str(temp)
        If Len(temp) = 1 Then es = "0" & Trim(Str(temp))
        Encrypt = la
        ' The remaining digits, with spaces removed, are read two at a time starting at the third
        ' digit, and a final lone digit is read as a one-digit number. For "066" the only pair is
        ' "6", which becomes 106.
        For i = 3 To Len(RemoveAllSpaces(retu)) Step 2
            temp = CInt(Mid(RemoveAllSpaces(retu), i, 2))
            la = ChrW(temp + 100)
            ' This test uses the length of retu with its spaces, whereas the loop bound uses the
            ' length without them.
            If i = Len(retu) Then
                es = Str(temp)
            Else
                If Len(temp) = 2 Then es = Str(temp)
                If Len(Trim(Str(temp))) = 1 Then
                    es = "0" & Trim(Str(temp))
                    ' A one-digit negative value raises error 20000, which jumps to Error_H.
                    If Microsoft.VisualBasic.Left(Trim(Str(temp)), 1) = "-" Then Err.Raise(20000, , "Unexpected Error")
                End If
            End If
            ' Each output character is appended to the file as its decimal code with no separator,
            ' so "066" leaves the file containing "106". Because writefile appends, the target
            ' file must not exist beforehand, or older content stays in front and the MD5 changes.
            writefile(filename, AscW(la))
            Encrypt = Encrypt & la
        Next i
        Exit Function
' Any error shows three message boxes and returns whatever had been assigned to Encrypt so far,
' leaving any partly written file in place.
Error_H:
        MsgBox("Error description: " & Err.Description)
        MsgBox("Error source: " & Err.Source)
        MsgBox("Error Number: " & Err.Number)
    End Function

    ''' <summary>
    ''' Hashes a file's bytes with MD5 and returns 32 lowercase hex characters, the same form as the
    ''' 32-character activation key.
    ''' </summary>
    Public Function MD5CalcFile(ByVal filepath As String) As String
        Using reader As New System.IO.FileStream(filepath, IO.FileMode.Open, IO.FileAccess.Read)
            Using md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
                Dim hash() As Byte = md5.ComputeHash(reader)
                Return ByteArrayToString(hash)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Formats each byte as two uppercase hex digits and then lowercases the whole string; bytes
    ''' 0x0A and 0xFF give "0aff".
    ''' </summary>
    Private Function ByteArrayToString(ByVal arrInput() As Byte) As String
        Dim sb As New StringBuilder(arrInput.Length * 2)
        For i As Integer = 0 To arrInput.Length - 1
            sb.Append(arrInput(i).ToString("X2"))
        Next
        Return sb.ToString().ToLower
    End Function
    ''' <summary>
    ''' Downloads a URL into newFile and reports success. A failure during the response, the read or
    ''' the write returns False, which cmdActivate_Click treats as "no key issued yet".
    ''' </summary>
    Public Function GetFile(ByVal filename As String, ByVal newFile As String) As Boolean
        Dim myHttpWebRequest As HttpWebRequest = WebRequest.Create(filename)
        Try
            Dim myHttpWebResponse As HttpWebResponse = myHttpWebRequest.GetResponse
            Dim SResponse As Stream = myHttpWebResponse.GetResponseStream()
            ' The buffer holds 1,000,001 bytes (upper bound 1000000). Reading stops when the
            ' buffer is full or the stream ends, so a longer response is cut at that size.
            Dim byteArray(1000000) As Byte
            Dim sizeCount As Integer = byteArray.Length
            Dim startPoint As Integer = 0
            Dim readSize As Integer
            While (sizeCount > 0)
                readSize = SResponse.Read(byteArray, startPoint, sizeCount)
                If readSize = 0 Then Exit While
                startPoint += readSize
                sizeCount -= readSize
            End While
            ' Only the startPoint bytes actually read are written.
            Dim fs As New FileStream(newFile, FileMode.OpenOrCreate, FileAccess.Write)
            fs.Write(byteArray, 0, startPoint)
            SResponse.Close()
            fs.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Application.Exit closes every open form, not just this one.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Starts a program and blocks the UI thread until it exits, so callers hide the form first and
    ''' show it again afterwards. If the program cannot start, a message is shown and the method
    ''' returns normally, so callers continue as if it had run.
    ''' </summary>
    Public Sub ShellandWait(ByVal ProcessPath As String)
        Try
            Dim myProcess As New Process
            myProcess.StartInfo.FileName = ProcessPath
            myProcess.Start()
            myProcess.WaitForExit()
            myProcess.Close()
        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Handles the main button, whose caption switches between "Next" and "Submit". Demo launches
    ''' the demo program. Full either re-checks an existing PassFile.enc or, when there is none,
    ''' checks the typed four-part key and then creates the file.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim WelrovioKey As String
        Dim EnterKey As String
        Dim Product_ID As String
        Dim Product_Code As String
        If optDemo.Checked = True Then
            MsgBox("Launching the demo version", MsgBoxStyle.Information, "Launch Demo Version")
            Me.Hide()
            ShellandWait(App_Path() & "ITILFV3\ITILF-Examsim-Demo.exe")
            Me.Show()
        End If
        If optFull.Checked = True Then
            ' For an existing activation, the expected hash is recomputed from this machine's
            ' product ID and compared with the hash of the stored file.
            If File.Exists(App_path1() & "\ITILFV3\user\PassFile.enc") Then
                Product_Code = GetProdID().ToString
                ' Encrypt writes temp.enc, which is hashed and then deleted. The deletion matters
                ' because Encrypt appends and the next check would otherwise hash stale content
                ' too.
                Encrypt(Product_Code, "ENCRYPTION_KEY_PLACEHOLDER", App_path1() & "temp.enc")
                WelrovioKey = MD5CalcFile(App_path1() & "temp.enc")
                File.Delete(App_path1() & "temp.enc")
                EnterKey = MD5CalcFile(App_path1() & "\ITILFV3\user\PassFile.enc")
                If UCase(Trim(EnterKey)) = UCase(Trim(WelrovioKey)) Then
                    MsgBox("Launching the full version", 0, "Launch Full Version")
                    Me.Hide()
                    ShellandWait(App_Path() & "ITILFV3\ITILF-Examsim-User.exe")
                    Me.Show()
                Else
                    MsgBox("Key file error.Please contact support for assistance.", MsgBoxStyle.Critical, "Key File Error")
                End If
            Else
                ' All four 8-character boxes are required; together they hold the 32 hex
                ' characters of an MD5 digest.
                If TextBox1.Text = "" Or TextBox2.Text = "" Or TextBox3.Text = "" Or TextBox4.Text = "" Then
                    MsgBox("Please enter the Activation Key", 0, "Enter the Key")
                    Exit Sub
                End If
                EnterKey = RemoveAllSpaces(Trim(TextBox1.Text & TextBox2.Text & TextBox3.Text & TextBox4.Text))
                ' The key is checked against the product ID shown in txtProduct, which
                ' optFull_CheckedChanged fills with GetProdID, rather than against a recomputed
                ' ID.
                Encrypt(txtProduct.Text, "ENCRYPTION_KEY_PLACEHOLDER", App_path1() & "temp.enc")
                WelrovioKey = MD5CalcFile(App_path1() & "temp.enc")
                Kill(App_path1() & "temp.enc")
                ' Case is ignored because the digest is lowercase and users may type uppercase.
                If UCase(Trim(WelrovioKey)) = UCase(Trim(EnterKey)) Then
                    ' Writing PassFile.enc from the same product ID makes later checks hash to the
                    ' same value, so they pass without the key being typed again.
                    Encrypt(txtProduct.Text, "ENCRYPTION_KEY_PLACEHOLDER", App_path1() & "\ITILFV3\user\PassFile.enc")
                    MsgBox("Activation Key is valid.Launching the full version", 0, "Launch full version")
                    Try
                        ' Posts the product ID and host name to the remote server. The response is
                        ' read and discarded, and any failure is swallowed so activation continues
                        ' without a connection.
                        If NetworkInterface.GetIsNetworkAvailable() Then
                            Dim stream As System.IO.Stream = Nothing
                            Dim objRequest As HttpWebRequest
                            ' We set our requested page address 
                            Dim pageAddress As New System.Uri("http://www.dalnofen.com/myphp.php")
                            ' This creates a request based on the page address 
                            objRequest = CType(WebRequest.Create(pageAddress), HttpWebRequest)
                            ' Our data for sending to the webpage 
                            Product_ID = GetProdID()
                            Dim Myhostname = System.Net.Dns.GetHostName
                            ' Resolves the local host name to its fully qualified name through
                            ' DNS.
                            Dim Myhost = System.Net.Dns.GetHostByName(Myhostname)
                            Dim Myhostname1 = Myhost.HostName
                            Dim postData As String = "productidvalue=" & Product_ID & "&hname=" & Myhostname1
                            ' Encode the POST data into a byte array. This is done to make the data into a more networkable form. 
                            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
                            ' Change the method of WebRequest to POST. 
                            objRequest.Method = "POST"
                            ' Set the content type of the data being posted. 
                            objRequest.ContentType = "application/x-www-form-urlencoded"
                            ' Get the request stream 
                            stream = objRequest.GetRequestStream()
                            ' Write the data to be posted to the Request Stream. 
                            stream.Write(byteArray, 0, byteArray.Length)
                            stream.Close()

                            'RESPONSE TO POST 
                            Dim objResponse As WebResponse = objRequest.GetResponse()
                            ' Get the response stream object. This is a stream of bytes from the page. 
                            stream = objResponse.GetResponseStream()
                            Dim reader As New System.IO.StreamReader(stream)
                            Dim pageContent As String
                            pageContent = reader.ReadToEnd()
                            reader.Close()
                            ' Close them all down 
                            stream.Close()
                            objResponse.Close()
                        End If
                    Catch ex As Exception

                    End Try
                    ' After the full program exits, the form is reset to Demo with the activation
                    ' controls disabled. Setting optDemo.Checked also runs optDemo_CheckedChanged,
                    ' which clears and disables the key boxes again.
                    Me.Hide()
                    ShellandWait(App_Path() & "ITILFV3\ITILF-Examsim-User.exe")
                    Me.Show()
                    txtProduct.Text = ""
                    TextBox1.Text = ""
                    TextBox2.Text = ""
                    TextBox3.Text = ""
                    TextBox4.Text = ""
                    optDemo.Checked = True
                    cmdNext.Text = "Next"
                    cmdActivate.Enabled = False
                    optPurchase.Enabled = False
                    SelRegInfo.Enabled = False
                    lblActKey.Enabled = False
                    lblProduct.Enabled = False
                    TextBox1.Enabled = False
                    TextBox2.Enabled = False
                    TextBox3.Enabled = False
                    TextBox4.Enabled = False

                Else
                    ' On a wrong key the boxes keep their text and focus returns to the first box
                    ' so the user can correct it.
                    MsgBox("Please check the Activation Key", 0, "Activation key Error")
                    TextBox1.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub
    Private Sub frmReg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    ''' <summary>
    ''' Selects Demo by default. When PassFile.enc already exists it disables the activation and
    ''' key-entry controls so only launching remains; otherwise it enables the online activation
    ''' button.
    ''' </summary>
    Private Sub frmReg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dbconnection As OleDbConnection
        Dim DirectoryString As Object
        optDemo.Checked = True

        ' Opening the database throws if ProductInfo.mdb is absent, so a missing installation
        ' shows up before the form appears.
        dbconnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_path1() & "\ProductInfo.mdb;Persist Security Info=True;Jet OLEDB:Database Password=" & "DB_PASSWORD_PLACEHOLDER")
        dbconnection.Open()
        DirectoryString = App_path1() & ("\ITILFV3\user\PassFile.enc")
        If File.Exists(DirectoryString) Then
            cmdActivate.Enabled = False
            SelRegInfo.Enabled = False
            Label1.Enabled = False
            lblActKey.Enabled = False
            lblProduct.Enabled = False
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            TextBox3.Enabled = False
            TextBox4.Enabled = False
            txtProduct.Enabled = False
            cmdNext.Text = "Next"
            optPurchase.Enabled = False
            txtProduct.Text = ""
        Else
            cmdActivate.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the local activation page with this machine's data. The product-ID field whose value
    ''' is 0 receives the product ID, the host-name field whose value is 0 receives the host name,
    ''' and the result overwrites OnlineActivation.html.
    ''' </summary>
    Public Function processHtml(ByVal strTxt As String) As Boolean
        Dim strTxt2 As String
        Dim strTxt3 As String
        Dim textProductId As String
        Dim strTextToSearch1 As String
        Dim strTextToSearch2 As String
        Dim textHostName As String

        Dim lines As String
        ' get the computer name
        Dim Myhostname = System.Net.Dns.GetHostName
        Dim Myhost = System.Net.Dns.GetHostByName(Myhostname)
        textHostName = Myhost.HostName
        Dim sPID As String = GetProdID()
        ' Bare LF line endings become CRLF before the search.
        lines = Replace(strTxt, vbLf, vbCrLf)
        strTextToSearch1 = Chr(34) & "productid" & Chr(34) & " value=0 size=" & Chr(34) & "30" & Chr(34)
        ' The file is written only when both placeholders are found. The output replaces the same
        ' page that cmdActivate_Click reads, so a later call finds no "value=0" placeholders and
        ' leaves the page unchanged.
        If InStr(lines, strTextToSearch1) Then
            textProductId = Chr(34) & "productid" & Chr(34) & " value=" & sPID & " size=" & Chr(34) & "30" & Chr(34)
            strTxt2 = Replace(lines, strTextToSearch1, textProductId)
            strTextToSearch2 = Chr(34) & "nameofhost" & Chr(34) & " value=0"
            If InStr(strTxt2, strTextToSearch2) Then
                textHostName = Chr(34) & "nameofhost" & Chr(34) & " value=" & textHostName
                strTxt3 = Replace(strTxt2, strTextToSearch2, textHostName)
                writefile1(App_Path() & "OnlineActivation.html", strTxt3)
            End If
        End If

        ' Always returns True, whether or not the page was rewritten.
        Return True
    End Function
    ''' <summary>
    ''' Online activation. With a network, it downloads "&lt;product ID&gt;.xml" and takes the third
    ''' child of its Order element as the key, comparing that with the MD5 of the encoded product
    ''' ID. A match writes PassFile.enc, reports to the server and launches the full version. A
    ''' failed download opens the e-mail page, and a mismatch or no network offers manual
    ''' activation.
    ''' </summary>
    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        Dim ProductId As String = GetProdID()
        Dim RequestKey As String
        Dim FilenamePath As String = App_path1() & ProductId & ".xml"
        Dim remoteUri As String
        Dim WelrovioKey As String
        ' Without an available network interface, control jumps straight to the manual-activation
        ' offer.
        If Not NetworkInterface.GetIsNetworkAvailable() Then GoTo Not_Internet_connection
        remoteUri = "http://www.dalnofen.com/KeysNew/" & ProductId & ".xml"
        ' A failed download is taken to mean no key has been issued yet, so control goes to the
        ' e-mail path.
        If Not GetFile(remoteUri, FilenamePath) Then GoTo search_for_Key_sent
        Dim Xmldoc As New XmlDocument
        RequestKey = ""
        Xmldoc.Load(FilenamePath)
        ' Only the root Order element matches. Item(2) is its third child, so the document must
        ' give Order at least three children.
        Dim Searchlist As XmlNodeList = Xmldoc.SelectNodes("/Order")
        For Each MyXmlNode As Xml.XmlNode In Searchlist
            RequestKey = MyXmlNode.ChildNodes.Item(2).InnerText
        Next
        Encrypt(ProductId, "ENCRYPTION_KEY_PLACEHOLDER", App_path1() & "temp.enc")
        WelrovioKey = MD5CalcFile(App_path1() & "temp.enc")
        ' The downloaded key file and temp.enc are both deleted before the comparison, so neither
        ' remains whatever the result.
        Kill(FilenamePath)
        Kill(App_path1() & "temp.enc")
        ' Spaces are stripped from the downloaded key and case is ignored, in the same way as
        ' typed keys in cmdNext_Click.
        If UCase(RemoveAllSpaces(RequestKey)) = UCase(Trim(WelrovioKey)) Then
            Dim _remoteUri = "http://www.dalnofen.com/EmailFiles/" & _
            ProductId & ".txt"
            Dim FilenamePath1 As String = App_path1() & "\ITILFV3\user\" & ProductId & ".txt"
            ' Also fetches a text file named after the product ID into the user folder; its result
            ' is ignored.
            GetFile(_remoteUri, FilenamePath1)
            MsgBox("You have already requested for the key.Launching the full version", MsgBoxStyle.Information, "Launch full version")
            ' Creates PassFile.enc the same way as cmdNext_Click, so later launches pass the
            ' stored-file check.
            Encrypt(ProductId, "ENCRYPTION_KEY_PLACEHOLDER", App_path1() & "\ITILFV3\user\PassFile.enc")
            Try
                If NetworkInterface.GetIsNetworkAvailable() Then
                    Dim stream As System.IO.Stream = Nothing
                    Dim objRequest As HttpWebRequest
                    ' We set our requested page address 
                    Dim pageAddress As New System.Uri("http://www.dalnofen.com/myphp.php")
                    ' This creates a request based on the page address 
                    objRequest = CType(WebRequest.Create(pageAddress), HttpWebRequest)
                    ' Our data for sending to the webpage 
                    Dim Product_ID As String = GetProdID()

                    Dim Myhostname = System.Net.Dns.GetHostName
                    Dim Myhost = System.Net.Dns.GetHostByName(Myhostname)
                    Dim Myhostname1 = Myhost.HostName

                    Dim postData As String = "productidvalue=" & Product_ID & "&hname=" & Myhostname1
                    ' Encode the POST data into a byte array. This is done to make the data into a more networkable form. 
                    Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
                    ' Change the method of WebRequest to POST. 
                    objRequest.Method = "POST"
                    ' Set the content type of the data being posted. 
                    objRequest.ContentType = "application/x-www-form-urlencoded"
                    ' Get the request stream 
                    stream = objRequest.GetRequestStream()
                    ' Write the data to be posted to the Request Stream. 
                    stream.Write(byteArray, 0, byteArray.Length)
                    stream.Close()

                    'RESPONSE TO POST 
                    Dim objResponse As WebResponse = objRequest.GetResponse()
                    ' Get the response stream object. This is a stream of bytes from the page. 
                    stream = objResponse.GetResponseStream()
                    Dim reader As New StreamReader(stream)
                    Dim pageContent As String
                    pageContent = reader.ReadToEnd()
                    reader.Close()
                    ' Close them all down 
                    stream.Close()
                    objResponse.Close()
                End If
            Catch ex As Exception

            End Try

            ' Uses the same launch and reset sequence as after manual key entry.
            Me.Hide()
            ShellandWait(App_Path() & "ITILFV3\ITILF-Examsim-User.exe")
            Me.Show()
            txtProduct.Text = ""
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            optDemo.Checked = True
            cmdNext.Text = "Next"
            cmdActivate.Enabled = False
            optPurchase.Enabled = False
            SelRegInfo.Enabled = False
            lblActKey.Enabled = False
            lblProduct.Enabled = False
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            TextBox3.Enabled = False
            TextBox4.Enabled = False
        Else
            ' The product ID is placed in frmPrint's label before the form is shown, so a manual
            ' request carries this machine's ID.
            If MsgBox("Activation key Error contact support for assistance.Would you like to do manual activation now?", MsgBoxStyle.YesNo, "Activation Key Error") = MsgBoxResult.Yes Then
                frmPrint.lblPid.Text = ProductId
                frmPrint.Show()
                Me.Hide()
            Else
            End If
            Exit Sub
        End If
        Exit Sub
Not_Internet_connection:
        If MsgBox("you need internet connection to use this option.Would you like to do manual activation now?", MsgBoxStyle.YesNo, "No Internet Connection") = MsgBoxResult.Yes Then
            frmPrint.lblPid.Text = ProductId
            frmPrint.Show()
            Me.Hide()
        Else

        End If

        Exit Sub
' Reached only when the key download failed. The stored page is read, filled with the product ID
' and host name by processHtml, and shown in frmEmail's browser, while this form is hidden but
' stays loaded.
search_for_Key_sent:
        Dim HtmlContentString As String
        Dim objReader As System.IO.StreamReader
        ' OpenText throws unless OnlineActivation.html exists beside the executable.
        objReader = System.IO.File.OpenText(App_Path() & "OnlineActivation.html")
        HtmlContentString = objReader.ReadToEnd()
        objReader.Close()
        processHtml(HtmlContentString)
        frmEmail.Show()
        frmEmail.WebBrowser1.Navigate(App_Path() & "OnlineActivation.html")
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Fires on both checking and unchecking, but only checking acts. With a stored PassFile.enc it
    ''' verifies and launches like cmdNext_Click. Otherwise it enables the key boxes, shows the
    ''' product ID the key must match, and sets the button caption to "Submit".
    ''' </summary>
    Private Sub optFull_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFull.CheckedChanged
        Dim WelrovioKey As String
        Dim EnterKey As String
        Dim Product_ID As String, Product_Code As String
        If optFull.Checked = True Then
            Dim FilePath As Object = App_path1() & "\ITILFV3\user\PassFile.enc"
            If File.Exists(FilePath) Then
                Product_Code = GetProdID().ToString
                Product_ID = Product_Code
                Encrypt(Product_Code, "ENCRYPTION_KEY_PLACEHOLDER", App_path1() & "temp.enc")
                WelrovioKey = MD5CalcFile(App_path1() & "temp.enc")
                Kill(App_path1() & "temp.enc")
                EnterKey = MD5CalcFile(App_path1() & "\ITILFV3\user\PassFile.enc")
                If UCase(Trim(WelrovioKey)) = UCase(Trim(EnterKey)) Then
                    MsgBox("Launching the full version", MsgBoxStyle.Information, "Launching Full Version")
                    Dim UserName As String
                    Dim IsNotGuest As Boolean
                    ' String.Compare returns 0 for an exact match, which converts to False. Any
                    ' other result, including for an empty variable, counts as not Guest, and the
                    ' comparison is case-sensitive.
                    UserName = Environ("Username")
                    IsNotGuest = String.Compare(UserName, "Guest")
                    ' Only the reporting POST depends on this test; both branches then launch and
                    ' reset in the same way.
                    If IsNotGuest Then
                        Try
                            If NetworkInterface.GetIsNetworkAvailable() Then
                                Dim stream As System.IO.Stream = Nothing
                                Dim objRequest As HttpWebRequest
                                ' We set our requested page address 
                                Dim pageAddress As New System.Uri("http://www.dalnofen.com/myphp.php")
                                ' This creates a request based on the page address 
                                objRequest = CType(WebRequest.Create(pageAddress), HttpWebRequest)
                                ' Our data for sending to the webpage 
                                Dim Myhostname = System.Net.Dns.GetHostName
                                Dim Myhost = System.Net.Dns.GetHostByName(Myhostname)
                                Dim Myhostname1 = Myhost.HostName
                                ' Product_ID was copied from Product_Code above, so the post
                                ' carries the same ID used for verification.
                                Dim postData As String = "productidvalue=" & Product_ID & "&hname=" & Myhostname1
                                ' Encode the POST data into a byte array. This is done to make the data into a more networkable form. 
                                Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
                                ' Change the method of WebRequest to POST. 
                                objRequest.Method = "POST"
                                ' Set the content type of the data being posted. 
                                objRequest.ContentType = "application/x-www-form-urlencoded"
                                ' Get the request stream 
                                stream = objRequest.GetRequestStream()
                                ' Write the data to be posted to the Request Stream. 
                                stream.Write(byteArray, 0, byteArray.Length)
                                stream.Close()

                                'RESPONSE TO POST 
                                Dim objResponse As WebResponse = objRequest.GetResponse()
                                ' Get the response stream object. This is a stream of bytes from the page. 
                                stream = objResponse.GetResponseStream()
                                Dim reader As New System.IO.StreamReader(stream)
                                Dim pageContent As String
                                pageContent = reader.ReadToEnd()
                                reader.Close()
                                ' Close them all down 
                                stream.Close()
                                objResponse.Close()
                            End If
                        Catch ex As Exception
                        End Try
                        Me.Hide()
                        ShellandWait(App_Path() & "ITILFV3\ITILF-Examsim-User.exe")
                        Me.Show()
                        txtProduct.Text = ""
                        TextBox1.Text = ""
                        TextBox2.Text = ""
                        TextBox3.Text = ""
                        TextBox4.Text = ""
                        optDemo.Checked = True
                        cmdNext.Text = "Next"
                        Label1.Enabled = False
                        cmdActivate.Enabled = False
                        optPurchase.Enabled = False
                        SelRegInfo.Enabled = False
                        lblActKey.Enabled = False
                        lblProduct.Enabled = False
                        TextBox1.Enabled = False
                        TextBox2.Enabled = False
                        TextBox3.Enabled = False
                        TextBox4.Enabled = False
                    Else
                        Me.Hide()
                        ShellandWait(App_Path() & "ITILFV3\ITILF-Examsim-User.exe")
                        Me.Show()
                        txtProduct.Text = ""
                        TextBox1.Text = ""
                        TextBox2.Text = ""
                        TextBox3.Text = ""
                        TextBox4.Text = ""
                        optDemo.Checked = True
                        cmdNext.Text = "Next"
                        Label1.Enabled = False
                        cmdActivate.Enabled = False
                        optPurchase.Enabled = False
                        SelRegInfo.Enabled = False
                        lblActKey.Enabled = False
                        lblProduct.Enabled = False
                        TextBox1.Enabled = False
                        TextBox2.Enabled = False
                        TextBox3.Enabled = False
                        TextBox4.Enabled = False

                    End If
                Else
                    ' A stored file that fails the hash check, for example after the program moves
                    ' to another drive, sends the selection back to Demo.
                    MsgBox("Key file error.Please contact support for assistance", MsgBoxStyle.Critical, "Key File Error")
                    optDemo.Checked = True
                    cmdNext.Text = "Next"
                End If
            Else
                SelRegInfo.Enabled = True
                lblActKey.Enabled = True
                lblProduct.Enabled = True
                TextBox1.Enabled = True
                TextBox2.Enabled = True
                TextBox3.Enabled = True
                TextBox4.Enabled = True
                txtProduct.Enabled = True
                Label1.Enabled = True
                TextBox1.Focus()
                cmdNext.Text = "Submit"
                ' txtProduct shows the ID the user quotes when requesting a key; cmdNext_Click
                ' encodes this text for the comparison.
                txtProduct.Text = GetProdID().ToString
                MsgBox("please enter the activation key", MsgBoxStyle.Information, "Activate Full version")
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Clears and disables key entry, then offers to open the purchase page in a minimized window.
    ''' Declining returns the selection to Demo.
    ''' </summary>
    Private Sub optPurchase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPurchase.CheckedChanged
        If optPurchase.Checked = True Then
            SelRegInfo.Enabled = False
            lblActKey.Enabled = False
            lblProduct.Enabled = False
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            TextBox3.Enabled = False
            TextBox4.Enabled = False
            txtProduct.Enabled = False
            txtProduct.Text = ""
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            If MsgBox("You will be now directed to Quaderen.com where you can buy full version.Do you want to continue?", MsgBoxStyle.YesNo, "Purchase Full Version") = MsgBoxResult.Yes Then
                ' Shell returns without waiting, so the form stays usable while the page opens.
                Shell("explorer.exe http://www.quaderen.com/exam-details/itil-foundation.htm", AppWinStyle.MinimizedFocus)
            Else
                optDemo.Checked = True
                cmdNext.Enabled = True
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the next box once 8 characters are entered, so the four boxes together take
    ''' the 32-character key.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim LetterLength As Integer
        LetterLength = Len(TextBox1.Text)
        If LetterLength = 8 Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim LetterLength As Integer
        LetterLength = Len(TextBox2.Text)
        If LetterLength = 8 Then
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Dim LetterLength As Integer
        LetterLength = Len(TextBox3.Text)
        If LetterLength = 8 Then
            TextBox4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The last box passes focus to the main button once it holds 8 characters.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        Dim LetterLength As Integer
        LetterLength = Len(TextBox4.Text)
        If LetterLength = 8 Then
            cmdNext.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs whether Demo is being checked or unchecked, and disables and clears key entry either
    ''' way. When Full is chosen with no stored file, optFull_CheckedChanged is what enables entry
    ''' again.
    ''' </summary>
    Private Sub optDemo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDemo.CheckedChanged
        SelRegInfo.Enabled = False
        lblActKey.Enabled = False
        lblProduct.Enabled = False
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        TextBox4.Enabled = False
        txtProduct.Enabled = False
        txtProduct.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
    End Sub

End Class
