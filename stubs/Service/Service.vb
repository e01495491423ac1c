' Stand-in for the maker's web services, which can't be reached here: the sign-in service
' (userlogin.php, newuserlogin.php, shorashim/haretzsql.php), the mail relay (doar.php), and the pages
' that serve the title picture, the messages text and the ads' pictures. stubs/start points their host
' names at this machine; this program answers them on https://*:443/ as FastAli's calls expect. The path
' decides, whatever the host. The data is an SQLite database held in memory; mails go to the output.
Imports Mono.Data.Sqlite

Module Service
    ReadOnly db As New SqliteConnection("Data Source=:memory:")

    Sub Main(args As String())
        db.Open()
        RunSql("CREATE TABLE tblUser (userId INTEGER PRIMARY KEY AUTOINCREMENT, emailaddress TEXT, fullname TEXT, password TEXT, softname TEXT, userstatus TEXT, startdate TEXT, enddate TEXT, sninternal TEXT)")
        RunSql("CREATE TABLE tblPirsomot (SoftName TEXT, Koteret TEXT, Kishur TEXT, Tmuna TEXT)")
        For Each ad In {({"AliFast", "Post faster with AffilliExpress", "https://best.calranix.example/affilliexpress/", "https://www.calranix.example/progrun/ads/ad1.png"}),
                        ({"AliFast", "All our softwares in one place", "https://best.calranix.example/", "https://www.calranix.example/progrun/ads/ad2.png"}),
                        ({"OtherSoft", "Another software's ad", "https://best.calranix.example/other/", "https://www.calranix.example/progrun/ads/ad3.png"})}
            Using insert As New SqliteCommand("INSERT INTO tblPirsomot (SoftName, Koteret, Kishur, Tmuna) VALUES (@soft, @title, @link, @picture)", db)
                insert.Parameters.AddWithValue("@soft", ad(0))
                insert.Parameters.AddWithValue("@title", ad(1))
                insert.Parameters.AddWithValue("@link", ad(2))
                insert.Parameters.AddWithValue("@picture", ad(3))
                insert.ExecuteNonQuery()
            End Using
        Next

        Dim listener As New HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "https://*:443/"))
        listener.Start()
        Console.WriteLine("Listening on " & listener.Prefixes(0))
        While True
            Dim context = listener.GetContext()
            Try
                Dim body = Answer(context.Request)
                If body Is Nothing Then
                    context.Response.StatusCode = 404
                Else
                    context.Response.OutputStream.Write(body, 0, body.Length)
                End If
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        End While
    End Sub

    ''' <summary>The answer to one request, by its path; Nothing where there is no such file.</summary>
    Function Answer(request As HttpListenerRequest) As Byte()
        Dim query = request.QueryString
        Select Case request.Url.AbsolutePath
            Case "/userlogin.php", "/shorashim/haretzsql.php"
                Return Encoding.UTF8.GetBytes(RunSql(query("sqlqu")))
            Case "/newuserlogin.php"
                RunSql(query("sqlqu"))
                Return Encoding.UTF8.GetBytes("New record")
            Case "/doar.php"
                Console.WriteLine("Mail to: " & query("emailto") & Environment.NewLine &
                                  "Subject: " & query("emailsubject") & Environment.NewLine &
                                  "Message: " & query("emailmessage") & Environment.NewLine &
                                  "From: " & query("emailfrom"))
                Return Encoding.UTF8.GetBytes("Email sent!")
            Case Else
                Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www", request.Url.AbsolutePath.TrimStart("/"c))
                Return If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
        End Select
    End Function

    ''' <summary>Runs the statement. A SELECT answers every field of every row, each followed by "&lt;br&gt;",
    ''' or "Invalid" where no row is found; any other statement answers "Done".</summary>
    Function RunSql(sql As String) As String
        Using command As New SqliteCommand(sql, db)
            If Not sql.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                command.ExecuteNonQuery()
                Return "Done"
            End If
            Dim rows As New StringBuilder()
            Using reader = command.ExecuteReader()
                While reader.Read()
                    For field = 0 To reader.FieldCount - 1
                        rows.Append(reader(field).ToString()).Append("<br>")
                    Next
                End While
            End Using
            Return If(rows.Length = 0, "Invalid", rows.ToString())
        End Using
    End Function
End Module
