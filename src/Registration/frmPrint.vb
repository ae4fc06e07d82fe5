Imports System.IO
''' <summary>
''' Checks an order reference number and an e-mail address typed on the form, then writes an
''' activation-key request to a text file under the shared application-data folder and offers to
''' open it in Notepad. The checks run in a fixed order and stop at the first failure with a message
''' box, so nothing is written until every check passes. The request combines both inputs with the
''' product ID shown in lblPid and the country and language names for the system default locale.
''' Closing the form, by button or otherwise, shows frmReg again.
''' </summary>
Public Class frmPrint
    ''' <summary>
    ''' The returned folder has no trailing backslash, so callers append "\User\ProductCode.txt"
    ''' themselves.
    ''' </summary>
    Private Function App_path1()
        App_path1 = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) + "\QuadeRen.com\ITESetup\ITILF-V3(ITIL-Foundation)"
    End Function
    
    ''' <summary>
    ''' The file is written only when the reference passes five checks and the e-mail passes four;
    ''' any failure shows one message and ends the handler.
    ''' </summary>
    Private Sub cmdPrintFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintFile.Click
        Dim w As String = TextBox1.Text
        Dim m As String = TextBox2.Text
        If w = "" Then
            MsgBox("Please enter the Order reference Number", vbOKOnly, "Enter Order Reference Number")
        ElseIf Len(Trim(w)) > 30 Then
            MsgBox("Order Reference Number cannot be greater than 30 digits", vbOKOnly, "Invalide Order reference Number")
        ElseIf lblPid.Text = w Then
            MsgBox("Product id and Order Reference Number cannot be same", vbOKOnly, "Invalid Order Reference Number")
        ElseIf frmEmail.ValidateString(w) = False Then
            MsgBox("Please check the Order Reference Number", vbOKOnly, "Invalid Order Reference Number")
        Else
            Dim intlength As Integer
            Dim str1 As String
            Dim intch As Integer
            ' The length is taken after trimming, so surrounding spaces do not count towards the
            ' 30-character limit.
            intlength = Len(Trim(w))
            str1 = Mid(w, 1, 1)
            intch = frmEmail.CountChars(w, str1)
            ' Rejects a reference such as "1111": the length is 4 and the first character counts 4
            ' times.
            If intlength = intch Then
                MsgBox("All characters in Order Reference Number cannot be same", vbOKOnly, "Invalid order Reference Number")
            ElseIf m = "" Then
                MsgBox("Please enter the E-mail id", vbOKOnly, "Enter E-mail id")
            ElseIf Len(Trim(m)) < 8 Then
                MsgBox("E-mail id cannot be less than 8 characters", vbOKOnly, "Invalid E-mail id")
            ElseIf Len(Trim(m)) > 60 Then
                MsgBox("E-mail id cannot be greater than 60 characters", vbOKOnly, "Invalid E-mail")
            ElseIf frmEmail.IsValidEmail(m) = False Then
                MsgBox("Please check the E-mail id", vbOKOnly, "Invalid E-mail id")
            Else
                Dim lcid As Long
                Dim cName As String
                Dim eName As String
                Dim message1 As String
                Dim message2 As String
                Dim message3 As String
                Dim filename As String

                ' The country and language are looked up for the system default locale ID, so they
                ' follow that locale.
                lcid = Locale.GetSystemDefaultLCID()
                cName = Locale.GetUserLocaleInfo(lcid, LOCALE_SENGCOUNTRY)
                eName = Locale.GetUserLocaleInfo(lcid, LOCALE_SENGLANGUAGE)

                message1 = "Please copy and paste the information below in to the e-mail body.Please mention the Subject of the mail as Request for Activation Key For ITIL Foundation"
                message2 = "and send the e-mail to cs@orders.example"
                message3 = "You will receive activation key in your e-mail id within 24 hours."
                ' The file also records its own full path under CommonApplicationData.
                filename = App_path1() & "\User\ProductCode.txt"
                ' The body is one string joined with CRLF: three instruction lines, a blank line,
                ' then labelled lines for e-mail, reference, product ID, country, language and
                ' file path.
                frmEmail.writefile(App_path1() & "\User\ProductCode.txt", message1 & vbCrLf & message2 & vbCrLf & message3 & vbCrLf & vbCrLf & "E-mail ID:" & m & vbCrLf & "Order Reference Number:" & w & vbCrLf & "Product ID:" & lblPid.Text & vbCrLf & "Country: " & cName & vbCrLf & "Locale Language: " & eName & vbCrLf & "File Path: " & filename)
                ' On No the file is still written, just not opened.
                If MsgBox("Details written to file " & vbCrLf & App_path1() & "\User\ProductCode.txt" & vbCrLf & "Do you want to open file to view?", vbYesNo, "Print To File") = vbYes Then
                    ' filename holds the same path just written, so Notepad opens the new file.
                    Shell("notepad " & filename, vbNormalFocus)
                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Closing this form also raises FormClosing, which shows frmReg again.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmReg.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closing by any route, including the title-bar button, returns the user to frmReg.
    ''' </summary>
    Private Sub frmPrint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmReg.Show()
    End Sub
End Class
