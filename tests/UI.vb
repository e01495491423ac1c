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

    ''' <summary>Pumps the message loop until the condition holds or ten seconds pass.</summary>
    Sub PumpUntil(condition As Func(Of Boolean))
        Dim limit = DateTime.Now.AddSeconds(10)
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
End Module
