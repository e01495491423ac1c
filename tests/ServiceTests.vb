''' <summary>The actions that go through the maker's services: the stand-in of stubs/start answers them.</summary>
Public Class ServiceTests
    ReadOnly NL As String = Environment.NewLine

    <Fact>
    Sub Log_in_welcomes_the_user_by_status_and_hides_the_window()
        ' The end date is in the future and the status Year, so login succeeds with a welcome that
        ' shows the end date as month name, day and year.
        OnlyUser("ron@mail.example", "pass1", "Ron Bar", "Year", New DateTime(2030, 5, 1))
        Using window As New frmLogin()
            window.Show()
            Assert.Equal({"Ron Bar" & NL & "Welcome to the software AffilliExpress" & NL & "The software for use until: May 01, 2030"},
                         LogIn(window, "ron@mail.example", "pass1"))
            ' A successful login hides the login window.
            Assert.False(window.Visible)
            ' OnlyUser set UserStatus to Demo, so Year here shows the login copied the status from
            ' the service row.
            Assert.Equal("Year", Variables.Globals.UserStatus)
        End Using
    End Sub

    <Fact>
    Sub Log_in_of_an_ended_Demo_makes_the_user_Sof_on_the_service()
        ' A Demo status whose end date has passed takes the trial-ended path.
        OnlyUser("ron@mail.example", "pass1", "Ron Bar", "Demo", New DateTime(2024, 3, 9))
        Using window As New frmLogin()
            Assert.Equal({"Ron Bar" & NL & "Welcome to the software AffilliExpress" & NL & "The use of the software in the trial version ended in: March 09, 2024" & NL &
                          "Contact us to renew your software subscription"}, LogIn(window, "ron@mail.example", "pass1"))
        End Using
        ' The login wrote the new status back to the service, and the single row now reads Sof.
        Assert.Equal("Sof<br>", Sql("SELECT userstatus FROM tblUser"))
    End Sub

    <Fact>
    Sub Log_in_tells_of_an_empty_field_an_invalid_email_and_a_wrong_password()
        OnlyUser("ron@mail.example", "pass1", "Ron Bar", "Year", New DateTime(2030, 5, 1))
        Using window As New frmLogin()
            ' An empty password gets the same box as a wrong one.
            Assert.Equal({"Email Address or Password is incorrect!"}, LogIn(window, "ron@mail.example", ""))
            ' An address without a dot in its domain gets its own box, unlike the wrong-password
            ' case below.
            Assert.Equal({"A valid email address must be entered"}, LogIn(window, "ron@mail", "pass1"))
            Assert.Equal({"Email Address or Password is incorrect!"}, LogIn(window, "ron@mail.example", "pass2"))
        End Using
    End Sub

    ''' <summary>
    ''' Fills the three registration fields and clicks the button, returning every box text in
    ''' order.
    ''' </summary>
    Shared Function Register(window As Form, email As String, password As String, name As String) As List(Of String)
        Ctl(Of TextBox)(window, "txtEmailAddressNew").Text = email
        Ctl(Of TextBox)(window, "txtPasswordNew").Text = password
        Ctl(Of TextBox)(window, "txtFullName").Text = name
        Return Answer(Sub() Raise(window, "btnNewRegistration"))
    End Function

    <Fact>
    Sub Register_stores_a_Demo_user_for_30_days_and_mails_the_user_and_the_software()
        OnlyUser("ron@mail.example", "pass1", "Ron Bar", "Year", New DateTime(2030, 5, 1))
        Dim texts As List(Of String) = Nothing
        Dim mailed = Mails(Sub()
                               Using window As New frmLogin()
                                   texts = Register(window, "tal@mail.example", "pass1", "Tal Gil")
                               End Using
                           End Sub)
        Assert.Equal({"Registration has been successfully completed", "An email has been sent to you right now."}, texts)
        ' The new row is a Demo starting today and ending 30 days later, both dates written as
        ' yyyy/MM/dd.
        Assert.Equal("Tal Gil<br>pass1<br>Demo<br>" & DateTime.Today.ToString("yyyy/MM/dd") & "<br>" & DateTime.Today.AddDays(30).ToString("yyyy/MM/dd") & "<br>",
                     Sql("SELECT fullname, password, userstatus, startdate, enddate FROM tblUser WHERE emailaddress = 'tal@mail.example'"))
        ' Two mails go out: the welcome to the new user with the password, and a notice to the
        ' fixed address below with the email and name.
        Assert.Contains("Mail to: tal@mail.example" & NL & "Subject: Welcome to the software AliFast" & NL & "Message: Enjoy the software AliFast. The password is: pass1", mailed)
        Assert.Contains("Mail to: info@softwares.example" & NL & "Subject: New registration for the software AliFast" & NL &
                        "Message: New registration for the software AliFast" & NL & "Email: tal@mail.example" & NL & "Full Name: Tal Gil", mailed)

        ' Deleting the Demo row lets a second registration from this machine go through, which the
        ' next test shows is otherwise refused.
        Sql("DELETE FROM tblUser WHERE userstatus = 'Demo'")
        Using window As New frmLogin()
            ' Plus, hash and ampersand must reach the service intact through the query string, as
            ' the row read back below shows.
            Assert.Equal({"Registration has been successfully completed", "An email has been sent to you right now."}, Register(window, "tal+shop@mail.example", "p+ss#1&", "Tal & Gil"))
        End Using
        Assert.Equal("tal+shop@mail.example<br>Tal & Gil<br>p+ss#1&<br>", Sql("SELECT emailaddress, fullname, password FROM tblUser WHERE userstatus = 'Demo'"))
    End Sub

    <Fact>
    Sub Register_refuses_bad_fields_a_known_email_and_a_second_email_from_this_machine()
        OnlyUser("ron@mail.example", "pass1", "Ron Bar", "Year", New DateTime(2030, 5, 1))
        Using window As New frmLogin()
            ' An empty full name gets the same box as a bad login.
            Assert.Equal({"Email Address or Password is incorrect!"}, Register(window, "tal@mail.example", "pass1", ""))
            Assert.Equal({"Please enter an email address."}, Register(window, "tal@mail", "pass1", "Tal Gil"))
            Assert.Equal({"The password must be a minimum of 4 characters"}, Register(window, "tal@mail.example", "abc", "Tal Gil"))
            Assert.Equal({"Registration has been successfully completed", "An email has been sent to you right now."}, Register(window, "tal@mail.example", "pass1", "Tal Gil"))
            ' After the success above, the same email is refused as existing.
            Assert.Equal({"New registration failed. the email: tal@mail.example already exists in this software"}, Register(window, "tal@mail.example", "pass1", "Tal Gil"))
            ' A different email is refused too, since this machine already holds a Demo
            ' registration.
            Assert.Equal({"You can't register to the software without payment first"}, Register(window, "gal@mail.example", "pass1", "Gal Gil"))
        End Using
        ' The service answers Invalid when a SELECT finds no row, so nothing was stored for the
        ' refused email.
        Assert.Equal("Invalid", Sql("SELECT * FROM tblUser WHERE emailaddress = 'gal@mail.example'"))
        Using window As New frmLogin()
            Offline(Sub() Assert.Equal({"Online connection failed"}, Register(window, "gal@mail.example", "pass1", "Gal Gil")))
            ' After the failed query the cursor is back to Default.
            Assert.Equal(Cursors.Default, window.Cursor)
        End Using
    End Sub

    <Fact>
    Sub Main_window_start_shows_the_messages_and_ads_for_the_logged_in_user()
        OnlyUser("noa@mail.example", "pass1", "Noa Cohen", "Lifetime", DateTime.Today.AddYears(20))
        ' StartMain fills the login dialog that the main window opens and clicks its button.
        Using main = StartMain("noa@mail.example", "pass1")
            Assert.True(main.Enabled)
            Assert.NotNull(main.picTitle.Image)
            Assert.Equal("Messages for Noa Cohen", main.lblHodaaot.Text)
            Assert.Contains("Welcome to AffilliExpress!", main.txtHodaaot.Text)
            ' Each ad of this software adds three entries, title, link and picture, and a final
            ' empty entry closes the list; the third seeded ad belongs to another software and is
            ' left out.
            Assert.Equal({"Post faster with AffilliExpress", "https://best.calranix.example/affilliexpress/", "https://www.calranix.example/progrun/ads/ad1.png",
                          "All our softwares in one place", "https://best.calranix.example/", "https://www.calranix.example/progrun/ads/ad2.png", ""},
                         main.lstAdsInSoftware.Items.Cast(Of String))
            Assert.True(main.btnGo.Enabled)
            Assert.False(Ctl(Of LinkLabel)(main, "lnlContact").Visible)
            ' Closing without any action mails no report.
            Assert.DoesNotContain("Mail to:", Mails(Sub() Answer(Sub() main.Close())))
        End Using
    End Sub

    <Fact>
    Sub Main_window_start_for_a_Sof_user_disables_Go_and_offers_Contact_Us()
        OnlyUser("noa@mail.example", "pass1", "Noa Cohen", "Sof", New DateTime(2024, 3, 9))
        ' The service ends each field with a br tag, which is stripped to leave the bare id.
        Dim id = Sql("SELECT userId FROM tblUser").Replace("<br>", "")
        Using main = StartMain("noa@mail.example", "pass1")
            Assert.False(main.btnGo.Enabled)
            Assert.True(Ctl(Of LinkLabel)(main, "lnlContact").Visible)
            Assert.Equal(Color.Red, main.txtHodaaot.ForeColor)
            ' A Sof user gets a red notice naming their user id in place of the messages.
            Assert.Equal("Dear Noa Cohen, Your time limit of the software ended. Please contact us to renew your software subscription. Your User Id is: " & id, main.txtHodaaot.Text)
            Answer(Sub() main.Close())
        End Using
        ' Moving the service's alifast pages folder away makes those requests get a 404; Go must
        ' stay disabled for a Sof user even then.
        Dim pages = Path.Combine(Path.GetDirectoryName(Browser.LogPath()), "Service", "bin", "Debug", "net48", "www", "progrun", "alifast")
        Directory.Move(pages, pages & ".gone")
        Try
            Using main = StartMain("noa@mail.example", "pass1")
                Assert.False(main.btnGo.Enabled)
                Answer(Sub() main.Close())
            End Using
        Finally
            ' Finally puts the folder back, so later tests see the pages again.
            Directory.Move(pages & ".gone", pages)
        End Try
    End Sub

    <Fact>
    Sub Rotating_ad_shows_at_the_half_minute_and_its_picture_opens_its_address()
        OnlyUser("noa@mail.example", "pass1", "Noa Cohen", "Lifetime", DateTime.Today.AddYears(20))
        Using main = StartMain("noa@mail.example", "pass1")
            ' Clearing the label makes PumpUntil wait for the next rotation to set it again.
            main.lblAdClickHere.Text = ""
            ' 35 seconds covers at least one half-minute mark.
            PumpUntil(Function() main.lblAdClickHere.Text = "Click here for more details", 35)
            ' The ad appears at second 0 or 30; 1 and 31 allow for the pumping delay.
            Assert.Contains(DateTime.Now.Second, {0, 1, 30, 31})
            Dim ads = main.lstAdsInSoftware.Items.Cast(Of String).ToList()
            Dim shown = ads.IndexOf(main.lblAdTitle.Text)
            ' Titles sit at every third entry, so 0 and 3 are the two ads of this software.
            Assert.Contains(shown, {0, 3})
            Assert.True(main.picAd.Visible)
            Assert.NotNull(main.picAd.Image)
            ' The entry after a title is its link, which clicking the picture must open.
            Assert.True(Browser.Opened(ads(shown + 1), Sub() Raise(main, "picAd")))
            Answer(Sub() main.Close())
        End Using
    End Sub

    <Fact>
    Sub Exit_after_an_action_mails_the_report_then_thanks_the_user()
        OnlyUser("noa@mail.example", "pass1", "Noa Cohen", "Lifetime", DateTime.Today.AddYears(20))
        Using main = StartMain("noa@mail.example", "pass1")
            ' Clicking the ad label opens the general address and counts as an action, which the
            ' exit report below names as Click on Ad Text.
            Browser.Opened("https://best.calranix.example/", Sub() Raise(main, "lblAdClickHere", "LinkClicked"))
            Dim texts As List(Of String) = Nothing
            ' Answer closes the thank-you box that closing the window shows, while Mails captures
            ' the report sent meanwhile.
            Dim mailed = Mails(Sub() texts = Answer(Sub() main.Close()))
            Assert.Contains("Mail to: info@softwares.example" & NL & "Subject: Software AffiliExpress by: Noa Cohen" & NL &
                            "Message: Software AffiliExpress by: Noa Cohen<br />Email: noa@mail.example<br />", mailed)
            Assert.Contains("Click on Ad Text", mailed)
            ' Exactly one box appears on exit.
            Assert.Equal(1, texts.Count)
            Assert.StartsWith("Thank you for using the software AffilliExpress", texts(0))
        End Using
    End Sub
End Class
