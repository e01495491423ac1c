''' <summary>What the login window does, through its controls and handlers.</summary>
Public Class LoginWindowTests
    <Fact>
    Sub Contact_Us_shows_the_note_then_opens_the_contact_page()
        ' Using disposes the window even when an assertion fails, so no leftover login form is
        ' visible to later tests that walk Application.OpenForms.
        Using login As New frmLogin()
            Browser.AssertContactUs(login, "https://site.example/contact/")
        End Using
    End Sub

    <Fact>
    Sub Forgot_password_mails_the_users_password()
        ' OnlyUser leaves exactly one row in tblUser, so the password looked up for this email can
        ' only be pass1.
        OnlyUser("ron@mail.example", "pass1", "Ron Bar", "Year", New DateTime(2030, 5, 1))
        Dim texts As List(Of String) = Nothing
        ' Mails keeps only what the service log gained while the action ran, so the window is
        ' created and disposed inside it to count every mail the link sends.
        Dim mailed = Mails(Sub()
                               Using window As New frmLogin()
                                   Ctl(Of TextBox)(window, "txtEmailAddress").Text = "ron@mail.example"
                                   ' Answer reads and closes each message box the handler opens;
                                   ' without it the modal box would block the test thread.
                                   texts = Answer(Sub() Raise(window, "lnkForgotPassword", "LinkClicked"))
                               End Using
                           End Sub)
        Assert.Equal({"The password has been sent to your email address." & vbCrLf & "If you don't see it, check your spam folder"}, texts)
        ' Contains rather than Equal, because the captured log slice goes on with a From line
        ' after the message.
        Assert.Contains("Mail to: ron@mail.example" & Environment.NewLine & "Subject: Your Password for AliFast Software" & Environment.NewLine &
                        "Message: This is your password for AliFast Software: pass1" & Environment.NewLine, mailed)
    End Sub

    <Fact>
    Sub Forgot_password_of_an_unknown_email_opens_the_registration_with_it()
        OnlyUser("ron@mail.example", "pass1", "Ron Bar", "Year", New DateTime(2030, 5, 1))
        Using window As New frmLogin()
            ' A child control reports Visible as False while its form is not shown, so the panel
            ' checks need the window shown.
            window.Show()
            ' The email field is still empty here, and the handler answers with this box.
            Assert.Equal({"Invalid email address"}, Answer(Sub() Raise(window, "lnkForgotPassword", "LinkClicked")))
            Ctl(Of TextBox)(window, "txtEmailAddress").Text = "dan@mail.example"
            ' An address missing from tblUser gives this box and then switches to the registration
            ' panel, carrying the typed email into txtEmailAddressNew.
            Assert.Equal({"This email: dan@mail.example is not exists in database"}, Answer(Sub() Raise(window, "lnkForgotPassword", "LinkClicked")))
            Assert.True(Ctl(Of Panel)(window, "pnlNewRegistration").Visible)
            Assert.False(Ctl(Of Panel)(window, "pnlLogin").Visible)
            Assert.Equal("dan@mail.example", Ctl(Of TextBox)(window, "txtEmailAddressNew").Text)
            ' Offline renames tblUser for the duration, so the lookup fails and the handler
            ' reports a failed connection instead of an unknown email.
            Offline(Sub() Assert.Equal({"Online connection failed"}, Answer(Sub() Raise(window, "lnkForgotPassword", "LinkClicked"))))
        End Using
    End Sub

    <Fact>
    Sub Create_New_User_and_Cancel_switch_between_the_panels()
        Using window As New frmLogin()
            window.Show()
            ' Filling the name first proves that following lnkNewUser empties it.
            Ctl(Of TextBox)(window, "txtFullName").Text = "Old Name"
            Raise(window, "lnkNewUser", "LinkClicked")
            Assert.True(Ctl(Of Panel)(window, "pnlNewRegistration").Visible)
            Assert.False(Ctl(Of Panel)(window, "pnlLogin").Visible)
            Assert.Equal("", Ctl(Of TextBox)(window, "txtFullName").Text)
            Raise(window, "btnCancel")
            Assert.True(Ctl(Of Panel)(window, "pnlLogin").Visible)
            Assert.False(Ctl(Of Panel)(window, "pnlNewRegistration").Visible)
        End Using
    End Sub
End Class
