Imports System.Net.Mail
Imports System.Management
Imports System.Text.RegularExpressions
Imports HtmlAgilityPack
Imports System.Net
Imports System.Runtime.InteropServices
Imports Variables


Public Class frmLogin

    ''' <summary>
    ''' Form-level WebClient used by the forgot-password handler. AdkenSofZmanUser replaces it with
    ''' a new instance, and the registration handler declares a local of the same name that hides
    ''' it.
    ''' </summary>
    Private client As New WebClient()

#Region "Form"
    ''' <summary>
    ''' Puts the value of Tochna into the window title, then sets the process-wide security protocol
    ''' before any of the HTTPS requests below are made.
    ''' </summary>
    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "The Software " + Tochna + " - Log In"
        ' ServicePointManager settings apply to every later WebClient request in the process, so
        ' all calls to the service negotiate TLS 1.2.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal. For example,
    ''' O'Neil becomes O''Neil. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Login flow. It validates the input and sends a SELECT as a query parameter. A reply of
    ''' "Invalid" means no match. Any other reply is read as a &lt;br&gt;-separated row, loaded into
    ''' the shared globals by position, and turned into a welcome message by status. An expired plan
    ''' may be downgraded to "Sof". The form is then hidden.
    ''' </summary>
    Private Sub btnLogIn_Click(sender As Object, e As EventArgs) Handles btnLogIn.Click

        ' An empty email or password shows the same message as wrong credentials, so the user
        ' cannot tell which check failed.
        If String.IsNullOrEmpty(txtEmailAddress.Text) OrElse String.IsNullOrEmpty(txtPassword.Text) Then

            MessageBox.Show("Email Address or Password is incorrect!")
        Else
            CheckEmailValidation = txtEmailAddress.Text.Trim() ' This the email to verify that an email address is entered
            If Not Regex.IsMatch(CheckEmailValidation, "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then
                MessageBox.Show("A valid email address must be entered")
            Else
                Me.Cursor = Cursors.WaitCursor
                EmailAddress = txtEmailAddress.Text.Trim()
                Sisma = txtPassword.Text.Trim()
                ' The softname condition limits the match to rows for the current value of Tochna.
                ' Only the typed values go through SqlText.
                sqlSend = "SELECT * FROM tblUser WHERE (emailaddress = '" & SqlText(EmailAddress) & "') AND (password = '" & SqlText(Sisma) & "') AND (softname = '" & Tochna & "')"
                Try
                    ' EscapeDataString percent-encodes spaces, quotes, "=" and "&", so the whole
                    ' statement arrives as the single sqlqu parameter.
                    urlSend = "https://service.example/userlogin.php?sqlqu=" & Uri.EscapeDataString(sqlSend)

                    Using checkUser As New WebClient()
                        responseSend = checkUser.DownloadString(urlSend)
                    End Using
                Catch
                    ' Any exception lands here. The cursor is reset before leaving, because the
                    ' wait cursor was set above.
                    MessageBox.Show("Online connection failed")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try

                ' Only the exact text "Invalid" counts as a failed login. Any other reply,
                ' including an empty one, is treated as a found user.
                If responseSend <> "Invalid" Then
                    Using webClient As New WebClient()
                        webClient.Encoding = System.Text.Encoding.UTF8
                        ' The same URL is requested a second time with UTF-8 decoding, so
                        ' non-ASCII names are read correctly. The first reply only served the
                        ' "Invalid" test.
                        responseSend = webClient.DownloadString(urlSend)

                        ' Format the response
                        responseSend = responseSend.Replace("<br>", Environment.NewLine)

                        ' RemoveEmptyEntries drops blank lines. An empty column in the row would
                        ' therefore shift every later value up one slot.
                        Dim strValues As String() = responseSend.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)

                        ' The line position decides the field: 1 is UserId, 2 EmailAddress, 3
                        ' FullName, 4 Sisma, 5 Tochna, 6 UserStatus, 7 StartDate, 8 EndDate. Lines
                        ' past eight are ignored. A shorter reply leaves the remaining globals at
                        ' their earlier values.
                        Dim countt As Integer = 0
                        For Each strValue In strValues
                            countt += 1
                            Select Case countt
                                Case 1
                                    UserId = strValue.Trim
                                Case 2
                                    EmailAddress = strValue
                                Case 3
                                    FullName = strValue
                                Case 4
                                    Sisma = strValue
                                Case 5
                                    ' Tochna is overwritten with the server's value, which every
                                    ' later message and query in this form uses.
                                    Tochna = strValue
                                Case 6
                                    UserStatus = strValue
                                Case 7
                                    StartDate = strValue
                                Case 8
                                    EndDate = strValue
                            End Select
                        Next
                    End Using

                    ' DateTime.Parse uses the current culture and throws if EndDate is not a
                    ' readable date. Nothing in this handler catches that.
                    Dim theEndingDate As DateTime = DateTime.Parse(EndDate)
                    Dim theToDay As DateTime = DateTime.Now
                    Dim welcomeMessage As String = FullName & Environment.NewLine
                    welcomeMessage = welcomeMessage + "Welcome to the software AffilliExpress" + Environment.NewLine
                    ' A status not listed here adds nothing after the greeting line, and no expiry
                    ' check runs for it.
                    Select Case UserStatus
                        Case "Free"
                            welcomeMessage = welcomeMessage + "The software is free for unlimited use"

                        Case "Demo"
                            ' A parsed date with no time part means midnight at its start. The
                            ' plan therefore counts as ended for the whole of its end day.
                            If theEndingDate > theToDay Then
                                welcomeMessage = welcomeMessage + "Trial version - the software for use until: " + theEndingDate.ToString("MMMM dd, yyyy")
                            Else
                                welcomeMessage = welcomeMessage + "The use of the software in the trial version ended in: " + theEndingDate.ToString("MMMM dd, yyyy") + Environment.NewLine
                                welcomeMessage = welcomeMessage + "Contact us to renew your software subscription"
                                ' The downgrade is stored both locally and on the server through
                                ' AdkenSofZmanUser, so the next login takes the "Sof" branch.
                                UserStatus = "Sof"
                                AdkenSofZmanUser()
                            End If

                        Case "Year" ' Here you need to check if the use of the software has ended
                            If theEndingDate > theToDay Then
                                welcomeMessage = welcomeMessage + "The software for use until: " + theEndingDate.ToString("MMMM dd, yyyy")
                            Else
                                welcomeMessage = welcomeMessage + "The use of the software ended in: " + theEndingDate.ToString("MMMM dd, yyyy") + Environment.NewLine
                                welcomeMessage = welcomeMessage + "Contact us to renew your software subscription"
                                UserStatus = "Sof"
                                AdkenSofZmanUser()
                            End If


                        ' An already-downgraded user gets the trial-ended wording whichever plan
                        ' they had before.
                        Case "Sof"
                            welcomeMessage = welcomeMessage + "The use of the software in the trial version ended in: " + theEndingDate.ToString("MMMM dd, yyyy") + Environment.NewLine
                            welcomeMessage = welcomeMessage + "Contact us to renew your software subscription"


                        Case "Lifetime"
                            welcomeMessage = welcomeMessage + "The software is for unlimited use"

                    End Select
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(welcomeMessage, "Welcome!", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' SnInternal is filled from the processor-based identifier so later code can
                    ' use it for this session.
                    SnInternal = GenerateUniqueIdentifier()
                    ' Peilut is a running activity text. Each entry ends with a NewLine.
                    Peilut = Peilut & "Login to software by " & FullName & " Status: " & UserStatus & Environment.NewLine
                    ' Every NewLine in the whole accumulated Peilut becomes "<br />". Earlier
                    ' entries are already converted, so only the new one changes.
                    Peilut = Peilut.Replace(Environment.NewLine, "<br />")

                    txtEmailAddress.Text = ""
                    txtPassword.Text = ""
                    ' The form is hidden rather than closed, because FormClosed ends the whole
                    ' application.
                    Me.Hide()


                Else

                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Email Address or Password is incorrect!")
                End If


            End If
        End If

    End Sub

    Private Sub AdkenSofZmanUser()
        ' Builds the UPDATE from the UserStatus and UserId globals that btnLogIn_Click just set.
        ' UserId is inserted unquoted, as a number.
        sqlSend = "UPDATE tblUser SET userstatus = '" & UserStatus & "' WHERE userId = " & UserId
        urlSend = "https://service.example/shorashim/haretzsql.php?sqlqu=" & sqlSend
        ' Replaces the form-level client, so the forgot-password handler later uses this new
        ' instance.
        client = New WebClient()
        ' There is no Try here. A failed request raises out through btnLogIn_Click, which does not
        ' catch it at this point.
        responseSend = client.DownloadString(urlSend)
    End Sub

    ''' <summary>
    ''' Registration flow. It validates the input, refuses an email already used for this software,
    ''' then refuses a machine identifier already on file. It sets dates from UserStatus, inserts
    ''' the row, emails the user and then sends a notice to SoftwareEmail.
    ''' </summary>
    Private Sub btnNewRegistration_Click(sender As Object, e As EventArgs) Handles btnNewRegistration.Click

        If String.IsNullOrEmpty(txtEmailAddressNew.Text) OrElse String.IsNullOrEmpty(txtPasswordNew.Text) OrElse String.IsNullOrEmpty(txtFullName.Text) Then
            MessageBox.Show("Email Address or Password is incorrect!")
        Else
            CheckEmailValidation = txtEmailAddressNew.Text.Trim()
            If Not Regex.IsMatch(CheckEmailValidation, "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then
                MessageBox.Show("Please enter an email address.")
            Else
                ' The length is checked before trimming, while the stored value is trimmed. For
                ' example, "  ab" passes with length 4 but is saved as "ab".
                If txtPasswordNew.Text.Length < 4 Then
                    MessageBox.Show("The password must be a minimum of 4 characters")
                Else
                    Me.Cursor = Cursors.WaitCursor
                    EmailAddress = txtEmailAddressNew.Text.Trim()
                    Sisma = txtPasswordNew.Text.Trim()
                    FullName = txtFullName.Text
                    sqlSend = "SELECT * FROM tblUser WHERE (emailaddress = '" & SqlText(EmailAddress) & "') AND (softname = '" & Tochna & "')"
                    Dim urlCheck As String = "https://service.example/userlogin.php?sqlqu=" & Uri.EscapeDataString(sqlSend)
                    ' This local WebClient hides the form-level field for the rest of the handler.
                    Dim client As New WebClient()
                    Try
                        responseSend = client.DownloadString(urlCheck)
                    Catch
                        MessageBox.Show("Online connection failed")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End Try
                    ' Any reply other than "Invalid" means the email already exists for this
                    ' software. The handler returns the user to the login panel.
                    If responseSend <> "Invalid" Then
                        MessageBox.Show("New registration failed. the email: " + EmailAddress + " already exists in this software")
                        pnlNewRegistration.Visible = False
                        txtEmailAddress.Text = ""
                        txtPassword.Text = ""
                        pnlLogin.Visible = True
                        Me.Cursor = Cursors.Default
                        Peilut = Peilut & "Click on Register with email: " & EmailAddress & Environment.NewLine
                        Peilut = Peilut.Replace(Environment.NewLine, "<br />")
                        Exit Sub
                    End If
                    ' The machine identifier is looked up next, so a second registration from the
                    ' same computer is refused.
                    SnInternal = GenerateUniqueIdentifier()
                    sqlSend = "SELECT * FROM tblUser WHERE (sninternal = '" & SnInternal & "') AND (softname = '" & Tochna & "')"
                    urlCheck = "https://service.example/userlogin.php?sqlqu=" & sqlSend
                    client = New WebClient()
                    ' Unlike the first lookup, this request has no Try, so a network failure
                    ' raises out of the handler.
                    responseSend = client.DownloadString(urlCheck)
                    If responseSend <> "Invalid" Then
                        MessageBox.Show("You can't register to the software without payment first", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        pnlNewRegistration.Visible = False
                        txtEmailAddress.Text = ""
                        txtPassword.Text = ""
                        pnlLogin.Visible = True
                        Me.Cursor = Cursors.Default
                        Peilut = Peilut & "Error message for new register with email: " & EmailAddress & Environment.NewLine
                        Peilut = Peilut.Replace(Environment.NewLine, "<br />")
                        Exit Sub
                    End If
                    Dim toDay As DateTime = DateTime.Now
                    ' UserStatus is not set in this handler, so it holds whatever an earlier step
                    ' left. Any value other than the four listed keeps the previous StartDate and
                    ' EndDate. Demo adds 30 days, Year adds 365 days, and Free and Lifetime add 20
                    ' years.
                    Select Case UserStatus
                        Case "Free"
                            ' In .NET format strings "/" is the culture's date separator. On a
                            ' culture that uses dots, the text comes out with dots instead.
                            StartDate = toDay.ToString("yyyy/MM/dd")
                            Dim newDateEnd As DateTime = toDay.AddYears(20)
                            EndDate = newDateEnd.ToString("yyyy/MM/dd")
                        Case "Demo"
                            StartDate = toDay.ToString("yyyy/MM/dd")
                            Dim newDateEnd As DateTime = toDay.AddDays(30)
                            EndDate = newDateEnd.ToString("yyyy/MM/dd")
                        Case "Year"
                            StartDate = toDay.ToString("yyyy/MM/dd")
                            Dim newDateEnd As DateTime = toDay.AddDays(365)
                            EndDate = newDateEnd.ToString("yyyy/MM/dd")
                        Case "Lifetime"
                            StartDate = toDay.ToString("yyyy/MM/dd")
                            Dim newDateEnd As DateTime = toDay.AddYears(20)
                            EndDate = newDateEnd.ToString("yyyy/MM/dd")

                    End Select

                    ' SnInternal is stored with the row, so the machine check above finds it on
                    ' any later attempt.
                    sqlSend = "INSERT INTO tblUser (emailaddress, fullname, password, softname, userstatus, startdate, enddate, sninternal) VALUES ('" & SqlText(EmailAddress) & "', '" & SqlText(FullName) & "', '" & SqlText(Sisma) & "', '" & Tochna & "', '" & UserStatus & "', '" & StartDate & "', '" & EndDate & "', '" & SnInternal & "')"
                    urlSend = "https://service.example/newuserlogin.php?sqlqu=" & Uri.EscapeDataString(sqlSend)
                    responseSend = client.DownloadString(urlSend)
                    ' Only the exact reply "New record" counts as success. Anything else is
                    ' reported as a database problem.
                    If responseSend = "New record" Then
                        MessageBox.Show("Registration has been successfully completed")
                        Dim emailSubject As String = "Welcome to the software " & Tochna
                        Dim emailMessage As String = "Enjoy the software " & Tochna & ". The password is: " & Sisma
                        Dim emailFrom As String = SoftwareEmailName & "<" & SoftwareEmail & ">"
                        ' Each parameter is escaped separately, and sqlSend is reused here to hold
                        ' the query string.
                        sqlSend = "emailto=" & Uri.EscapeDataString(EmailAddress) & "&emailsubject=" & Uri.EscapeDataString(emailSubject) & "&emailmessage=" & Uri.EscapeDataString(emailMessage) & "&emailfrom=" & Uri.EscapeDataString(emailFrom)
                        urlSend = "https://service.example/doar.php?" & sqlSend
                        responseSend = client.DownloadString(urlSend)
                        If responseSend = "Email sent!" Then
                            MessageBox.Show("An email has been sent to you right now.")
                        Else
                            ' A failed user email stops the handler before the notice to
                            ' SoftwareEmail is sent.
                            MessageBox.Show("Failed to send email to you.")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        Dim emailSubjectTwo As String = "New registration for the software " & Tochna
                        Dim emailMessageTwo As String = "New registration for the software " & Tochna & Environment.NewLine
                        emailMessageTwo = emailMessageTwo & "Email: " & EmailAddress & Environment.NewLine
                        emailMessageTwo = emailMessageTwo & "Full Name: " & FullName & Environment.NewLine

                        Dim emailFromTwo As String = SoftwareEmailName & "<" & SoftwareEmail & ">"
                        sqlSend = "emailto=" & Uri.EscapeDataString(SoftwareEmail) & "&emailsubject=" & Uri.EscapeDataString(emailSubjectTwo) & "&emailmessage=" & Uri.EscapeDataString(emailMessageTwo) & "&emailfrom=" & Uri.EscapeDataString(emailFromTwo)
                        urlSend = "https://service.example/doar.php?" & sqlSend
                        ' The reply to the notice email is not checked. The form switches back to
                        ' login either way.
                        responseSend = client.DownloadString(urlSend)
                        pnlLogin.Visible = True
                        pnlNewRegistration.Visible = False
                        Me.Cursor = Cursors.Default
                    Else
                        MessageBox.Show("Registration failed due to a database connection problem")
                        Me.Cursor = Cursors.Default
                    End If
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads ProcessorId from the first Win32_Processor instance through WMI and returns the string
    ''' hash of it. With no instance, the hash of String.Empty is returned. A Nothing ProcessorId
    ''' makes ToString throw.
    ''' </summary>
    Public Shared Function GenerateUniqueIdentifier() As String
        Dim realCode As String = String.Empty
        Dim query = New ManagementClass("Win32_Processor")
        Dim info As ManagementObjectCollection = query.GetInstances()

        For Each item As ManagementObject In info
            realCode = item.Properties("ProcessorId").Value.ToString()
            Exit For
        Next
        '' then we hash it. Reason: Even though you can find it in the task manager.
        '' In order to proctect the actual one, we need to hash it    

        Return realCode.GetHashCode().ToString()
    End Function
    ''' <summary>
    ''' Forgot-password flow. A found email has its fourth reply line read as the password and
    ''' mailed to the user. An unknown email opens the registration panel with the address
    ''' prefilled.
    ''' </summary>
    Private Sub lnkForgotPassword_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkForgotPassword.LinkClicked
        If String.IsNullOrEmpty(txtEmailAddress.Text) Then 'check all field is not empty
            MessageBox.Show("Invalid email address")
        Else
            CheckEmailValidation = txtEmailAddress.Text.Trim() ' This the email to verify that an email address is entered
            If Not Regex.IsMatch(CheckEmailValidation, "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then
                MessageBox.Show("An email address must be typed.")
            Else
                ' The regex checked the trimmed text, but this line keeps the raw text. A trailing
                ' space therefore reaches the query.
                EmailAddress = txtEmailAddress.Text
                sqlSend = "SELECT * FROM tblUser WHERE (emailaddress = '" & SqlText(EmailAddress) & "') AND (softname = '" & Tochna & "')"
                urlSend = "https://service.example/userlogin.php?sqlqu=" & Uri.EscapeDataString(sqlSend)
                Try
                    ' Uses the form-level client, which may be the instance AdkenSofZmanUser
                    ' created.
                    responseSend = client.DownloadString(urlSend)
                Catch
                    MessageBox.Show("Online connection failed")
                    Exit Sub
                End Try
                If responseSend <> "Invalid" Then
                    Using webClient As New WebClient()
                        responseSend = webClient.DownloadString(urlSend)

                        ' Format the response
                        responseSend = responseSend.Replace("<br>", vbCrLf)

                        Dim strValues As String() = responseSend.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                        ' Index 3 is the fourth non-empty line, the same slot that btnLogIn_Click
                        ' reads into Sisma. A reply with fewer than four lines throws
                        ' IndexOutOfRangeException.
                        Sisma = strValues(3)
                    End Using
                Else
                    MessageBox.Show("This email: " & EmailAddress & " is not exists in database")
                    pnlLogin.Visible = False
                    pnlNewRegistration.Visible = True
                    txtEmailAddressNew.Text = EmailAddress
                    Peilut = Peilut & "Click on forgot password with email: " & EmailAddress & Environment.NewLine
                    Peilut = Peilut.Replace(Environment.NewLine, "<br />")
                    ' PirsometClick is set to 1 on this path and on both email outcomes below.
                    PirsometClick = 1
                    Exit Sub

                End If
                ' Cursor.Current holds only while this handler blocks the UI thread. It is reset
                ' on both outcomes.
                Cursor.Current = Cursors.WaitCursor
                Dim emailSubject As String = "Your Password for " & Tochna & " Software"
                Dim emailMessage As String = "This is your password for " & Tochna & " Software: " & Sisma
                Dim emailFrom As String = SoftwareEmailName & " <" & SoftwareEmail & ">"
                sqlSend = "emailto=" & Uri.EscapeDataString(EmailAddress) & "&emailsubject=" & Uri.EscapeDataString(emailSubject) & "&emailmessage=" & Uri.EscapeDataString(emailMessage) & "&emailfrom=" & Uri.EscapeDataString(emailFrom)
                urlSend = "https://service.example/doar.php?" & sqlSend
                ' This request has no Try, unlike the lookup above.
                responseSend = client.DownloadString(urlSend)
                If responseSend = "Email sent!" Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("The password has been sent to your email address." & vbCrLf & "If you don't see it, check your spam folder")
                    Peilut = Peilut & "Email sent to user: " & EmailAddress & Environment.NewLine
                    Peilut = Peilut.Replace(Environment.NewLine, "<br />")
                    PirsometClick = 1
                Else
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Sending the password to your email failed.")
                    Peilut = Peilut & "Error message to send email: " & EmailAddress & Environment.NewLine
                    Peilut = Peilut.Replace(Environment.NewLine, "<br />")
                    PirsometClick = 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the fields of both panels, so nothing from an earlier attempt carries into the new
    ''' registration.
    ''' </summary>
    Private Sub lnkNewUser_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNewUser.LinkClicked
        txtEmailAddress.Text = ""
        txtPassword.Text = ""
        pnlLogin.Visible = False
        txtEmailAddressNew.Text = ""
        txtPasswordNew.Text = ""
        txtFullName.Text = ""
        pnlNewRegistration.Visible = True
        Peilut = Peilut & "Click on create new user" & Environment.NewLine
        Peilut = Peilut.Replace(Environment.NewLine, "<br />")
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        pnlNewRegistration.Visible = False
        txtEmailAddress.Text = ""
        txtPassword.Text = ""
        pnlLogin.Visible = True
        ' EmailAddress may still hold a value from an earlier action, and that value is what gets
        ' logged.
        Peilut = Peilut & "Click on Cancel for new registratiom with email: " & EmailAddress & Environment.NewLine
        Peilut = Peilut.Replace(Environment.NewLine, "<br />")
    End Sub

    ''' <summary>
    ''' Shows instructions first, then opens the contact page and logs the click.
    ''' </summary>
    Private Sub lnlContact_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnlContact.LinkClicked
        MessageBox.Show("When filling out the contact form, please indicate the name of the software and the email with which you are registered.", "Contact Us", MessageBoxButtons.OK, MessageBoxIcon.Information)
        NavigateWebURL("https://site.example/contact/")
        Peilut = Peilut & "Click on Contact Us" & Environment.NewLine
        Peilut = Peilut.Replace(Environment.NewLine, "<br />")
        PirsometClick = 1
    End Sub

    ''' <summary>
    ''' With a browser name, it tries that executable and falls back to shell-opening the URL. With
    ''' "default", it shell-opens the URL and falls back to xdg-open. Every caller in this form uses
    ''' "default".
    ''' </summary>
    Private Sub NavigateWebURL(ByVal URL As String, Optional ByVal browser As String = "default")

        If Not browser.Equals("default") Then

            Try

                Process.Start(browser, URL)

            Catch

                Process.Start(URL) ' incase the specified browser doesn't exist

            End Try

        Else

            Try
                Process.Start(URL)
            Catch ' Mono finds no shell handler for an address
                ' If xdg-open also fails, the exception leaves this method uncaught.
                Process.Start("xdg-open", URL)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Closing the login form ends the application, which is why a successful login hides the form
    ''' instead.
    ''' </summary>
    Private Sub frmLogin_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

#End Region

End Class
