''' <summary>The login window's jobs, through its controls and handlers.</summary>
Public Class LoginWindowTests
    <Fact>
    Sub Contact_Us_shows_the_note_then_opens_the_contact_page()
        Using login As New frmLogin()
            Dim texts As List(Of String) = Nothing
            Assert.True(Browser.Opened("https://site.example/contact/", Sub() texts = Answer(Sub() Raise(login, "lnlContact", "LinkClicked"))))
            Assert.Equal({"When filling out the contact form, please indicate the name of the software and the email with which you are registered."}, texts)
        End Using
    End Sub
End Class
