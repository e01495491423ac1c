Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the forms as a user would: raises control events and answers message boxes.</summary>
Module UI
    Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Function Ctl(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Raises the named event of a control through its protected On(Event) method.</summary>
    Sub Raise(form As Form, name As String, Optional eventName As String = "Click")
        Dim c = form.Controls.Find(name, True)(0)
        Dim args As EventArgs = If(eventName = "LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing), EventArgs.Empty)
        c.GetType().GetMethod("On" & eventName, Hidden).Invoke(c, {args})
    End Sub

    ''' <summary>Calls a form's private method, as the form itself does.</summary>
    Sub CallPrivate(form As Form, name As String)
        form.GetType().GetMethod(name, Hidden).Invoke(form, Nothing)
    End Sub

    ''' <summary>Runs the action; each message box it opens is read and closed, and any other
    ''' form that opens is handed to onForm once. Returns the message boxes' texts.</summary>
    Function Answer(action As Action, Optional onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form).ToList()
                        If f.GetType().Name = "MessageBoxForm" Then
                            texts.Add(CStr(f.GetType().GetField("msgbox_text", Hidden).GetValue(f)))
                            f.Close()
                        ElseIf onForm IsNot Nothing AndAlso f.Visible AndAlso seen.Add(f) Then
                            onForm(f)
                        End If
                    Next
                End Sub
            t.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>Pumps the message loop until the condition holds or the seconds pass.</summary>
    Sub PumpUntil(condition As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim limit = DateTime.Now.AddSeconds(seconds)
        While Not condition() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub
End Module

''' <summary>What the stand-in browser (stubs/xdg-open, first on PATH) was given.</summary>
Module Browser
    Function LogPath() As String
        Dim folder = Environment.GetEnvironmentVariable("PATH").Split(":"c).First(Function(d) File.Exists(Path.Combine(d, "xdg-open")))
        Return Path.Combine(folder, "browser.log")
    End Function

    ''' <summary>Runs the action and waits until the stand-in browser has been given the address.</summary>
    Function Opened(address As String, action As Action) As Boolean
        Dim log = LogPath()
        File.Delete(log)
        action()
        PumpUntil(Function() File.Exists(log) AndAlso File.ReadAllText(log).Contains(address))
        Return File.Exists(log) AndAlso File.ReadAllLines(log).Contains(address)
    End Function

    ''' <summary>Contact Us of either window: its note, then the contact page in the browser.</summary>
    Sub AssertContactUs(form As Form, address As String)
        Dim texts As List(Of String) = Nothing
        Assert.True(Opened(address, Sub() texts = Answer(Sub() Raise(form, "lnlContact", "LinkClicked"))))
        Assert.Equal({"When filling out the contact form, please indicate the name of the software and the email with which you are registered."}, texts)
    End Sub
End Module

''' <summary>The service stand-in (stubs/start): its data and the mails in its log.</summary>
Module Service
    Function Sql(statement As String) As String
        Using client As New Net.WebClient()
            Return client.DownloadString("https://service.example/shorashim/haretzsql.php?sqlqu=" & Uri.EscapeDataString(statement))
        End Using
    End Function

    ''' <summary>Runs the action and returns what the stand-in's log gained meanwhile: the mails it relayed.</summary>
    Function Mails(action As Action) As String
        Dim log = Path.Combine(Path.GetDirectoryName(Browser.LogPath()), "service.log")
        Dim before = File.ReadAllText(log).Length
        action()
        Return File.ReadAllText(log).Substring(before)
    End Function

    ''' <summary>Runs the action while the service fails each query of its users, as when it can't be reached.</summary>
    Sub Offline(action As Action)
        Sql("ALTER TABLE tblUser RENAME TO tblOffline")
        Try
            action()
        Finally
            Sql("ALTER TABLE tblOffline RENAME TO tblUser")
        End Try
    End Sub

    ''' <summary>Empties tblUser, adds one user, and sets the program's globals as a new start has them.</summary>
    Sub OnlyUser(email As String, password As String, name As String, status As String, endDate As DateTime)
        Sql("DELETE FROM tblUser")
        Sql("INSERT INTO tblUser (emailaddress, fullname, password, softname, userstatus, startdate, enddate, sninternal) VALUES ('" &
            email & "', '" & name & "', '" & password & "', 'AliFast', '" & status & "', '2020/01/01', '" & endDate.ToString("yyyy/MM/dd") & "', 'x')")
        Variables.Globals.Tochna = "AliFast"
        Variables.Globals.UserStatus = "Demo"
        Variables.Globals.PirsometClick = 0
    End Sub

    ''' <summary>Logs in through the login window's fields and button.</summary>
    Function LogIn(window As Form, email As String, password As String) As List(Of String)
        Ctl(Of TextBox)(window, "txtEmailAddress").Text = email
        Ctl(Of TextBox)(window, "txtPassword").Text = password
        Return Answer(Sub() Raise(window, "btnLogIn"))
    End Function

    ''' <summary>Shows a new main window; its login dialog is answered with the email and password.</summary>
    Function StartMain(email As String, password As String) As frmMain
        Dim main As New frmMain()
        Answer(Sub() main.Show(), Sub(f)
                                      If TypeOf f Is frmLogin Then
                                          Ctl(Of TextBox)(f, "txtEmailAddress").Text = email
                                          Ctl(Of TextBox)(f, "txtPassword").Text = password
                                          f.BeginInvoke(Sub() Raise(f, "btnLogIn"))
                                      End If
                                  End Sub)
        Return main
    End Function
End Module
