Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' Runs the main window: after a modal login it loads saved social links and personal text,
''' downloads notices and an ad list, and then turns a pasted product link into ready-to-post text.
''' btnGo_Click fetches the product page and pulls the title, image, video and sales figures from
''' its embedded script data into the boxes. Writing txtContent sets txtTitle through
''' txtContent_TextChanged, and btnGo_Click and btnRefreshChanges_Click build an HTML body and a
''' plain-text version from the same boxes and check boxes. Ads are held as title, address and
''' picture lines in the one-pixel lstAdsInSoftware and rotated by tmrNow. Many user actions append
''' to Variables.Globals.Peilut and set PirsometClick, and on closing that log is sent to a mail
''' endpoint only when PirsometClick is 1.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Keeps txtTitle equal to the first line of txtContent on every change, including when
    ''' btnGo_Click or btnClear_Click writes the box. Splitting on both CrLf and Environment.NewLine
    ''' handles either line ending. For example, "Widget Pro", a blank line, then "120 Sales" gives
    ''' "Widget Pro". An empty box splits into a single empty string, so txtTitle is cleared too.
    ''' </summary>
    Private Sub txtContent_TextChanged(sender As Object, e As EventArgs) Handles txtContent.TextChanged
        Dim text As String = txtContent.Text

        ' Split the text into lines
        Dim lines() As String = text.Split(New String() {ControlChars.CrLf, Environment.NewLine}, StringSplitOptions.None)

        ' Check if the lines array has at least one element
        If lines.Length > 0 Then
            ' Get the first line
            Dim firstLine As String = lines(0)

            ' Set the first line as the text for TextBox 1
            txtTitle.Text = firstLine
        Else
            MessageBox.Show("The TextBox is empty.")
        End If
    End Sub

    ''' <summary>
    ''' Copies the item picture only when one is loaded; the Catch turns any clipboard failure into
    ''' the message shown.
    ''' </summary>
    Private Sub btnCopyImage_Click(sender As Object, e As EventArgs) Handles btnCopyImage.Click
        If picItem.Image IsNot Nothing Then
            Try
                Clipboard.SetImage(picItem.Image)
            Catch ex As Exception
                MessageBox.Show("No Image to copy.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clipboard.SetText throws on an empty string, so an empty box ends in the Catch and shows its
    ''' message instead of clearing the clipboard. The copy handlers below follow the same pattern.
    ''' </summary>
    Private Sub btnCopyVideoLink_Click(sender As Object, e As EventArgs) Handles btnCopyVideoLink.Click
        If txtVideo.Text IsNot Nothing Then
            Try
                Clipboard.SetText(txtVideo.Text)
            Catch ex As Exception
                MessageBox.Show("No Video link to copy.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnCopyTitle_Click(sender As Object, e As EventArgs) Handles btnCopyTitle.Click
        If txtTitle.Text IsNot Nothing Then
            Try
                Clipboard.SetText(txtTitle.Text)
            Catch ex As Exception
                MessageBox.Show("No Title to copy.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnCopyContent_Click(sender As Object, e As EventArgs) Handles btnCopyContent.Click
        If txtContent.Text IsNot Nothing Then
            Try
                Clipboard.SetText(txtContent.Text)
            Catch ex As Exception
                MessageBox.Show("No Content to copy.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnCopyImageLink_Click(sender As Object, e As EventArgs) Handles btnCopyImageLink.Click
        If txtImgLink.Text IsNot Nothing Then
            Try
                Clipboard.SetText(txtImgLink.Text)
            Catch ex As Exception
                MessageBox.Show("No Image Link to copy.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Whitespace-only input is refused before any file is touched. The trimmed link goes to
    ''' fblink.txt in the startup folder when that file already exists, and otherwise to the
    ''' app-data folder. KraFbLink checks the two places in the same order, so the next load reads
    ''' the file just written.
    ''' </summary>
    Private Sub btnFbLink_Click(sender As Object, e As EventArgs) Handles btnFbLink.Click
        If String.IsNullOrWhiteSpace(txtFbLink.Text) Then
            MessageBox.Show("Please enter a Facebook link.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Dim linkValue As String = txtFbLink.Text.Trim()

        Try

            ' Get the ApplicationData folder path
            Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

            ' Specify the folder in the ApplicationData folder
            Dim folderPath As String = Path.Combine(appDataPath, "YourAppName")

            ' Create the folder if it doesn't exist
            If Not Directory.Exists(folderPath) Then
                ' The app-data folder is created even when the startup-folder file ends up being
                ' used, because the path is chosen only after this step.
                Directory.CreateDirectory(folderPath)
            End If

            Dim filePath As String = Path.Combine(folderPath, "fblink.txt")
            If File.Exists(Path.Combine(Application.StartupPath, "fblink.txt")) Then filePath = Path.Combine(Application.StartupPath, "fblink.txt") ' the file that KraFbLink reads first

            ' StreamWriter opened with only a path overwrites the file, so only the latest link is
            ' kept. WriteLine adds a line break, which KraFbLink reads back into the box.
            Using writer As New StreamWriter(filePath)
                writer.WriteLine(linkValue)
            End Using

            MessageBox.Show("Facebook link saved", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error saving Facebook link: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Logging runs after the Try, whether or not the save worked, and uses the untrimmed text.
        ' Each entry ends in a line break that the next line turns into <br />. Older entries no
        ' longer hold line breaks, so repeating the Replace changes only the new entry.
        ' PirsometClick = 1 makes frmMain_FormClosing send the report.
        Variables.Globals.Peilut = Variables.Globals.Peilut & "Save facebook link: " & txtFbLink.Text & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
        Variables.Globals.PirsometClick = 1
    End Sub

    ''' <summary>
    ''' Same flow as btnFbLink_Click, but for WpLink.txt. The app-data folder is created only when
    ''' the startup-folder file is absent.
    ''' </summary>
    Private Sub btnWpLink_Click(sender As Object, e As EventArgs) Handles btnWpLink.Click
        If String.IsNullOrWhiteSpace(txtWpLink.Text) Then
            MessageBox.Show("Please enter a Whatsapp link.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim linkValue As String = txtWpLink.Text.Trim()

        Try
            ' Get the directory where the application is running
            Dim appPath As String = Application.StartupPath
            Dim filePathLocal As String = Path.Combine(appPath, "WpLink.txt")

            ' Writing to the startup file only when it already exists keeps this save and
            ' KraWpLink pointed at the same file.
            If File.Exists(filePathLocal) Then
                ' Use the existing file in the application's directory
                Using writer As New StreamWriter(filePathLocal)
                    writer.WriteLine(linkValue)
                End Using
            Else
                ' File not found in the application's directory, proceed with ApplicationData folder
                Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                Dim folderPath As String = Path.Combine(appDataPath, "YourAppName")
                Dim filePath As String = Path.Combine(folderPath, "WpLink.txt")

                ' Create the folder if it doesn't exist
                If Not Directory.Exists(folderPath) Then
                    Directory.CreateDirectory(folderPath)
                End If

                Using writer As New StreamWriter(filePath)
                    writer.WriteLine(linkValue)
                End Using
            End If
            MessageBox.Show("Whatsapp link saved", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error saving Whatsapp link: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Logged even after a failed save, and it marks the session for the closing report.
        Variables.Globals.Peilut = Variables.Globals.Peilut & "Save whatsapp link: " & txtWpLink.Text & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
        Variables.Globals.PirsometClick = 1
    End Sub

    ''' <summary>
    ''' Same flow as btnWpLink_Click, using TgLink.txt.
    ''' </summary>
    Private Sub btnTgLink_Click(sender As Object, e As EventArgs) Handles btnTgLink.Click
        If String.IsNullOrWhiteSpace(txtTgLink.Text) Then
            MessageBox.Show("Please enter a Telegram link.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim linkValue As String = txtTgLink.Text.Trim()

        Try
            ' Get the directory where the application is running
            Dim appPath As String = Application.StartupPath
            Dim filePathLocal As String = Path.Combine(appPath, "TgLink.txt")

            If File.Exists(filePathLocal) Then
                ' Use the existing file in the application's directory
                Using writer As New StreamWriter(filePathLocal)
                    writer.WriteLine(linkValue)
                End Using
            Else
                ' File not found in the application's directory, proceed with ApplicationData folder
                Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                Dim folderPath As String = Path.Combine(appDataPath, "YourAppName")
                Dim filePath As String = Path.Combine(folderPath, "TgLink.txt")

                ' Create the folder if it doesn't exist
                If Not Directory.Exists(folderPath) Then
                    Directory.CreateDirectory(folderPath)
                End If

                Using writer As New StreamWriter(filePath)
                    writer.WriteLine(linkValue)
                End Using
            End If
            MessageBox.Show("Telegram link saved", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error saving Telegram link: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Logged after the Try, so failed saves are recorded as well.
        Variables.Globals.Peilut = Variables.Globals.Peilut & "Save telegram link: " & txtTgLink.Text & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
        Variables.Globals.PirsometClick = 1
    End Sub

    ''' <summary>
    ''' Order matters here. The modal login runs first, and the Variables.Globals values read below
    ''' (Girsa, FullName, UserStatus, UserId) are whatever they hold when it returns. Saved texts
    ''' load before the notices. The UserStatus check comes after KraHodaaot, so its renewal text
    ''' replaces the downloaded notices.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim loginForm = New frmLogin
        loginForm.ShowDialog()
        Me.Enabled = True ' Mono leaves this form disabled when the dialog ends by Hide
        lblCurrentVersion.Text = Variables.Globals.Girsa
        ' A failed banner download is ignored and leaves picTitle as it was.
        Try
            picTitle.Load("https://www.calranix.example/progrun/alifast/koteret.png")
        Catch ex As Exception
        End Try
        lblHodaaot.Text = "Messages for " & Variables.Globals.FullName
        lblAdTitle.Text = ""
        lblAdClickHere.Text = ""

        ' Each loader prefers the startup-folder file over the app-data copy, matching the save
        ' handlers.
        KraFbLink()
        KraWpLink()
        KraTgLink()
        KraPersonalContent()

        KraHodaaot()

        ' Status "Sof" disables btnGo, so no new item can be fetched, and it replaces the notices
        ' with a red renewal message that includes the user id. Copying, saving and refreshing
        ' stay available.
        If Variables.Globals.UserStatus = "Sof" Then
            btnGo.Enabled = False
            lnlContact.Visible = True
            txtHodaaot.ForeColor = Color.Red
            txtHodaaot.Text = "Dear " & Variables.Globals.FullName & ", Your time limit of the software ended. Please contact us to renew your software subscription. Your User Id is: " & Variables.Globals.UserId
        End If

        Try
            ' The list is shrunk to one pixel so it can hold the ad lines without taking space on
            ' the form.
            With lstAdsInSoftware
                .Width = 1
                .Height = 1
                .Location = New Point(20, 20)
            End With

            ' Resets the rotation index and shows a default ad until the first rotation. Only a
            ' failure in this block, such as the default picture not loading, hides the whole ad
            ' panel.
            lstAdsInSoftware.Items.Clear()
            AdsMone = 0
            lblAdTitle.Text = ""
            lblAdClickHere.Text = ""
            picAd.Load("https://i.imgur.com/Mscyej8.png")
            AdUrl = "https://best.calranix.example/"

        Catch ex As Exception
            tlpPirsomot.Visible = False
        End Try

        ' Pirsomot runs after the Clear above, so LoadAdsInSoftware sees an empty list and fills
        ' it.
        Pirsomot()

    End Sub

    ''' <summary>
    ''' Fills txtHodaaot from a text file on the server. &lt;br&gt; tags become CrLf, and each line
    ''' is appended with a CrLf of its own, so the box ends with one extra line break. Any failure,
    ''' network or otherwise, leaves the box empty and shows no message.
    ''' </summary>
    Private Sub KraHodaaot()
        txtHodaaot.Text = ""
        Try
            Using wb = New WebClient()
                wb.Encoding = System.Text.Encoding.UTF8
                Variables.Globals.responseSend = wb.DownloadString("https://www.calranix.example/progrun/alifast/hodaaot-tochna.txt")
                Variables.Globals.responseSend = Variables.Globals.responseSend.Replace("<br>", vbCrLf)

                Dim lines() = Variables.Globals.responseSend.Split({vbCrLf}, StringSplitOptions.None)
                For Each line In lines
                    txtHodaaot.Text += line & vbCrLf
                Next
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared WebClient. Pirsomot replaces it with a new instance, and frmMain_FormClosing reuses
    ''' it to send the report. btnGo_Click declares a local client with the same name, which hides
    ''' this field inside that method.
    ''' </summary>
    Dim client As New System.Net.WebClient

    ''' <summary>
    ''' Asks the server for ad rows whose SoftName equals Variables.Globals.Tochna. Single quotes
    ''' are doubled so the name stays one SQL string literal. urlSend is left set for
    ''' LoadAdsInSoftware, which downloads the same address again. A network failure shows a message
    ''' and skips the ads. A reply of exactly "Invalid" stops tmrNow and hides the clock, so
    ''' tmrNow_Tick no longer rotates ads. Otherwise the list is loaded only while it is still
    ''' empty.
    ''' </summary>
    Private Sub Pirsomot()
        Variables.Globals.sqlSend = "SELECT SoftName, Koteret, Kishur, Tmuna FROM tblPirsomot WHERE SoftName = '" & Replace(Variables.Globals.Tochna, "'", "''") & "'"
        Try
            Variables.Globals.urlSend = "https://mysoft.calranix.example/shorashim/haretzsql.php" & "?sqlqu=" & Variables.Globals.sqlSend
            client = New System.Net.WebClient
            Variables.Globals.responseSend = client.DownloadString(Variables.Globals.urlSend)
        Catch ex As Exception
            MessageBox.Show("חיבור אוןליין נכשל")
            Exit Sub
        End Try

        If Variables.Globals.responseSend <> "Invalid" Then
            If lstAdsInSoftware.Items.Count = 0 Then LoadAdsInSoftware()
        Else
            tmrNow.Enabled = False
            lblTime.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Depends on Pirsomot having set Variables.Globals.urlSend. Reply lines are trimmed, and each
    ''' line equal to Tochna (the SoftName column) is dropped. The rest are read by HatzegAds in
    ''' groups of three: title, address, picture. Exceptions are not caught here or around the call
    ''' in Pirsomot, so they reach frmMain_Load.
    ''' </summary>
    Private Sub LoadAdsInSoftware()
        Using wb = New WebClient()
            wb.Encoding = System.Text.Encoding.UTF8
            Variables.Globals.responseSend = wb.DownloadString(Variables.Globals.urlSend)
            Variables.Globals.responseSend = Variables.Globals.responseSend.Replace("<br>", vbCrLf)
            Dim lines() = Variables.Globals.responseSend.Split(vbCrLf)
            For Each line In lines
                If line.Trim <> Variables.Globals.Tochna Then
                    lstAdsInSoftware.Items.Add(line.Trim)
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Loads the link from the startup-folder file if present, otherwise from the app-data copy,
    ''' otherwise clears the box. ReadAllText keeps the trailing line break written by
    ''' btnFbLink_Click. A read error shows a message and leaves the box unchanged.
    ''' </summary>
    Private Sub KraFbLink()

        ' Get the directory where the application is running
        Dim appPath As String = Application.StartupPath

        ' Specify the file path relative to the application's directory
        Dim filePathLocal As String = Path.Combine(appPath, "fblink.txt")

        Try
            If File.Exists(filePathLocal) Then
                ' Read the Facebook link from the file in the application's directory
                Dim linkValue As String = File.ReadAllText(filePathLocal)

                ' Set the TextBox Text to the loaded Facebook link
                txtFbLink.Text = linkValue
            Else
                ' File not found in the application's directory, proceed with ApplicationData folder
                Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                Dim filePath As String = Path.Combine(appDataPath, "YourAppName", "fblink.txt")

                If File.Exists(filePath) Then
                    ' Read the Facebook link from the file in the ApplicationData folder
                    Dim linkValue As String = File.ReadAllText(filePath)

                    ' Set the TextBox Text to the loaded Facebook link
                    txtFbLink.Text = linkValue
                Else
                    ' Facebook link file not found
                    txtFbLink.Text = Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error loading Facebook link: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup order as KraFbLink, for WpLink.txt; any line break written by the save handler
    ''' comes back with the text.
    ''' </summary>
    Private Sub KraWpLink()
        Try
            ' Get the application's startup directory
            Dim appPath As String = Application.StartupPath
            Dim filePathLocal As String = Path.Combine(appPath, "WpLink.txt")

            If File.Exists(filePathLocal) Then
                ' Read the Whatsapp link from the file in the application's directory
                Dim linkValue As String = File.ReadAllText(filePathLocal)

                ' Set the TextBox Text to the loaded Whatsapp link
                txtWpLink.Text = linkValue
            Else
                ' File not found in the application's directory, proceed with ApplicationData folder
                Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                Dim filePath As String = Path.Combine(appDataPath, "YourAppName", "WpLink.txt")

                If File.Exists(filePath) Then
                    ' Read the Whatsapp link from the file in the ApplicationData folder
                    Dim linkValue As String = File.ReadAllText(filePath)

                    txtWpLink.Text = linkValue
                Else
                    ' Whatsapp link file not found
                    txtWpLink.Text = Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error loading Whatsapp link: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup order as KraFbLink, for TgLink.txt.
    ''' </summary>
    Private Sub KraTgLink()
        Try
            ' Get the application's startup directory
            Dim appPath As String = Application.StartupPath
            Dim filePathLocal As String = Path.Combine(appPath, "TgLink.txt")

            If File.Exists(filePathLocal) Then
                ' Read the Telegram link from the file in the application's directory
                Dim linkValue As String = File.ReadAllText(filePathLocal)

                ' Set the TextBox Text to the loaded Telegram link
                txtTgLink.Text = linkValue
            Else
                ' File not found in the application's directory, proceed with ApplicationData folder
                Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                Dim filePath As String = Path.Combine(appDataPath, "YourAppName", "TgLink.txt")

                If File.Exists(filePath) Then
                    ' Read the Telegram link from the file in the ApplicationData folder
                    Dim linkValue As String = File.ReadAllText(filePath)

                    txtTgLink.Text = linkValue
                Else
                    ' Telegram link file not found
                    txtTgLink.Text = Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error loading Telegram link: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup order, for PersonalContent.txt. btnPersonalContent_Click saves with Write rather
    ''' than WriteLine, so the text comes back exactly as it was saved.
    ''' </summary>
    Private Sub KraPersonalContent()
        Try
            ' Get the application's startup directory
            Dim appPath As String = Application.StartupPath
            Dim filePathLocal As String = Path.Combine(appPath, "PersonalContent.txt")

            If File.Exists(filePathLocal) Then
                ' Read the personal content from the file in the application's directory
                Dim personalContent As String = File.ReadAllText(filePathLocal)
                txtPersonalContent.Text = personalContent
            Else
                ' File not found in the application's directory, proceed with ApplicationData folder
                Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                Dim filePath As String = Path.Combine(appDataPath, "YourAppName", "PersonalContent.txt")

                If File.Exists(filePath) Then
                    ' Read the personal content from the file in the ApplicationData folder
                    Dim personalContent As String = File.ReadAllText(filePath)
                    txtPersonalContent.Text = personalContent
                Else
                    ' Personal content file not found
                    txtPersonalContent.Text = Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error loading Personal Content: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the other copy handlers; an empty txtBody reaches the Catch and shows the
    ''' message.
    ''' </summary>
    Private Sub btnCopyBody_Click(sender As Object, e As EventArgs) Handles btnCopyBody.Click
        If txtBody.Text IsNot Nothing Then
            Try
                Clipboard.SetText(txtBody.Text)
            Catch ex As Exception
                MessageBox.Show("No Content to copy.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as btnCopyBody_Click, for the plain-text version.
    ''' </summary>
    Private Sub btnCopyRegular_Click(sender As Object, e As EventArgs) Handles btnCopyRegular.Click
        If txtRegular.Text IsNot Nothing Then
            Try
                Clipboard.SetText(txtRegular.Text)
            Catch ex As Exception
                MessageBox.Show("No Content to copy.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the fetched and generated fields and the picture, but keeps the social links,
    ''' personal content and check boxes. Clearing txtContent also clears txtTitle through
    ''' txtContent_TextChanged.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        txtAffLink.Text = ""
        txtTitle.Text = ""
        txtContent.Text = ""
        txtVideo.Text = ""
        txtImgLink.Text = ""
        txtBody.Text = ""
        txtRegular.Text = ""
        picItem.Image = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds txtBody and txtRegular from the current boxes without fetching the page again,
    ''' using the same layout as the end of btnGo_Click. Hand edits to txtContent, the links or the
    ''' check boxes therefore show up. It logs to Peilut but does not set PirsometClick.
    ''' </summary>
    Private Sub btnRefreshChanges_Click(sender As Object, e As EventArgs) Handles btnRefreshChanges.Click
        Dim Guf As String = ""
        ' HTML layout: the affiliate link wraps the item picture, followed by the content, a buy
        ' link and two spacer lines. Each social block is added only when its check box is ticked.
        Guf += "<a href='" & txtAffLink.Text & "' target='_blank' rel='noopener'>" & Environment.NewLine
        Guf += "<img class='alignleft' src='" & txtImgLink.Text & "' alt='' width='343' height='327' /></a>" & Environment.NewLine
        Guf += txtContent.Text & Environment.NewLine

        Guf += "<a href='" & txtAffLink.Text & "' target='_blank' rel='noopener'><strong>Click Here to Buy!</strong></a>" & Environment.NewLine
        Guf += " " & Environment.NewLine
        Guf += " " & Environment.NewLine

        If chkFbLink.Checked = True Then
            Guf += "Join To My Facebook!" & Environment.NewLine
            ' Trim drops the line break that a link keeps after WriteLine and ReadAllText, so the
            ' break does not end up inside the href.
            Guf += "<a href='" & txtFbLink.Text.Trim() & "' target='_blank' rel='noopener'><strong>Join Now and Invites Friends ==&gt; Click Here!</strong></a>" & Environment.NewLine
            Guf += " " & Environment.NewLine
        End If

        If chkWpLink.Checked = True Then
            Guf += "Join To My Whatsapp!" & Environment.NewLine
            Guf += "<a href='" & txtWpLink.Text.Trim() & "' target='_blank' rel='noopener'><strong>Join Now and Invites Friends ==&gt; Click Here!</strong></a>" & Environment.NewLine

            Guf += " " & Environment.NewLine
        End If

        If chkTgLink.Checked = True Then
            Guf += "Join To My Telegram!" & Environment.NewLine
            Guf += "<a href='" & txtTgLink.Text.Trim() & "' target='_blank' rel='noopener'><strong>Join Now and Invites Friends ==&gt; Click Here!</strong></a>" & Environment.NewLine

            Guf += " " & Environment.NewLine
        End If

        ' Personal content goes in as typed; its own line breaks become <br /> in the Replace
        ' below.
        If chkPersonalContent.Checked = True Then
            Guf += Environment.NewLine
            Guf += txtPersonalContent.Text
        End If

        ' Every line break becomes <br /> in one pass, so each piece above can use
        ' Environment.NewLine freely. For example, content "A", a break, then "B" becomes "A<br
        ' />B".
        Guf = Guf.Replace(Environment.NewLine, "<br />")
        txtBody.Text = Guf

        ' Plain-text version: Zotee collects the social lines with the links untrimmed. Each line
        ' starts with a line break, and the first with two.
        Dim Zotee As String = ""

        If chkFbLink.Checked = True Then
            Zotee += ControlChars.CrLf & ControlChars.CrLf
            Zotee += "*Join To My Facebook!* "
            Zotee += " Join Now and Invite Friends ===> " & txtFbLink.Text
        End If

        If chkWpLink.Checked = True Then
            Zotee += ControlChars.CrLf
            Zotee += "*Join To My Whatsapp!* "
            Zotee += " Join Now and Invite Friends ===> " & txtWpLink.Text
        End If

        If chkTgLink.Checked = True Then
            Zotee += ControlChars.CrLf
            Zotee += "*Join To My Telegram!* "
            Zotee += " Join Now and Invite Friends ===> " & txtTgLink.Text
        End If

        If chkPersonalContent.Checked = True Then
            Zotee += Environment.NewLine
            Zotee += txtPersonalContent.Text
        End If

        Zotee += ControlChars.CrLf & ControlChars.CrLf
        ' Final layout: the content, two spaces and a break, the affiliate link, the Zotee lines,
        ' two breaks, then the item link again.
        Dim Koteret = txtContent.Text & "  " & ControlChars.CrLf & txtAffLink.Text & Zotee
        Koteret += " *The link to the item* ==> " & txtAffLink.Text
        txtRegular.Text = Koteret

        Variables.Globals.Peilut = Variables.Globals.Peilut & "Click on Refresh Content" & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
    End Sub

    ''' <summary>
    ''' In "HH:mm:ss" the seconds start at index 6, so the ad rotates on ticks whose clock reads
    ''' second 00 or 30. An exception escaping HatzegAds, including one from
    ''' ChoosePirsometRandomalit, lands in the Catch, which shows a fixed title.
    ''' </summary>
    Private Sub tmrNow_Tick(sender As Object, e As EventArgs) Handles tmrNow.Tick
        lblTime.Text = DateTime.Now.ToString("HH:mm:ss")
        Try
            If lblTime.Text.Substring(6, 2) = "00" OrElse lblTime.Text.Substring(6, 2) = "30" Then
                HatzegAds()
            End If
        Catch ex As Exception
            lblAdTitle.Text = "Calranix Softwares - All In One Place."
        End Try
    End Sub

    ''' <summary>
    ''' AdsMone is the list index of the current ad's title line. AdUrl is the address that the ad's
    ''' link and picture open.
    ''' </summary>
    Dim AdsMone As Integer
    Dim AdsFileImported As String
    Dim AdTitle, AdUrl, AdPic As String

    ''' <summary>
    ''' Picks a random group start and reads the title, address and picture from the next three list
    ''' items. If any of the three index reads fails, all three fall back to the built-in default
    ''' ad. A picture that fails to load hides picAd, while the title and link stay shown.
    ''' </summary>
    Private Sub HatzegAds()
        ChoosePirsometRandomalit()
        lblAdClickHere.Visible = True
        Try
            AdTitle = lstAdsInSoftware.Items.Item(AdsMone).ToString.Trim()
            AdUrl = lstAdsInSoftware.Items.Item(AdsMone + 1).ToString.Trim()
            AdPic = lstAdsInSoftware.Items.Item(AdsMone + 2).ToString.Trim()
        Catch ex As Exception
            AdTitle = "Calranix Softwares - All In One Place."
            AdUrl = "https://best.calranix.example/"
            AdPic = "https://i.imgur.com/Mscyej8.png"
        End Try
        lblAdTitle.Text = AdTitle

        Try
            picAd.Visible = True
            picAd.Load(AdPic)
        Catch ex As Exception
            picAd.Visible = False
        End Try
        lblAdClickHere.Text = "Click here for more details"
    End Sub

    ''' <summary>
    ''' Rounds a random index down to a multiple of three so it lands on a title line. Next(1, Count
    ''' - 1) returns 1 to Count - 2; with 10 items that is 1 to 8, and \ 3 then * 3 gives 0, 3 or 6.
    ''' With 2 items the result is always 0. With fewer than 2, Next gets a maximum below its
    ''' minimum and throws, and tmrNow_Tick catches it.
    ''' </summary>
    Private Sub ChoosePirsometRandomalit()
        Dim MyRandom As New Random()
        AdsMone = MyRandom.Next(1, lstAdsInSoftware.Items.Count - 1)
        AdsMone = AdsMone \ 3
        AdsMone = (AdsMone * 3)
    End Sub


    ''' <summary>
    ''' Shows the contact instructions before opening the contact page, and marks the session for
    ''' the closing report.
    ''' </summary>
    Private Sub lnlContact_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnlContact.LinkClicked

        MessageBox.Show("When filling out the contact form, please indicate the name of the software and the email with which you are registered.", "Contact Us", MessageBoxButtons.OK, MessageBoxIcon.Information)
        NavigateWebURL("https://best.calranix.example/contact/")
        Variables.Globals.Peilut = Variables.Globals.Peilut & "Click on Contact Us" & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
        Variables.Globals.PirsometClick = 1
    End Sub

    ''' <summary>
    ''' Opens URL in the named browser, or in the default handler when browser is "default". If the
    ''' named browser fails, it falls back to the default handler, and a failure in that fallback is
    ''' not caught.
    ''' </summary>
    Private Sub NavigateWebURL(URL As String, Optional browser As String = "default")
        If Not browser.Equals("default") Then
            ' Browse using custom browser
            Try
                Process.Start(browser, URL)
            Catch ex As Exception
                Process.Start(URL)
            End Try
        Else
            ' Browse using default browser
            Try
                Process.Start(URL)
            Catch ' Mono finds no shell handler for an address
                Process.Start("xdg-open", URL)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Logs the clicked ad's title before opening AdUrl. Until the first rotation, AdUrl holds the
    ''' default address set in frmMain_Load.
    ''' </summary>
    Private Sub lblAdClickHere_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblAdClickHere.LinkClicked
        Variables.Globals.Peilut = Variables.Globals.Peilut & "Click on Ad Text " & AdTitle & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
        Variables.Globals.PirsometClick = 1
        NavigateWebURL(AdUrl)
    End Sub

    ''' <summary>
    ''' Same logging and navigation as lblAdClickHere_LinkClicked, for clicks on the picture.
    ''' </summary>
    Private Sub picAd_Click(sender As Object, e As EventArgs) Handles picAd.Click
        Variables.Globals.Peilut = Variables.Globals.Peilut & "Click on Ad Image " & AdTitle & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
        Variables.Globals.PirsometClick = 1
        NavigateWebURL(AdUrl)
    End Sub

    ''' <summary>
    ''' Shows a hand cursor over the ad picture; picAd_MouseLeave restores the default cursor.
    ''' </summary>
    Private Sub picAd_MouseMove(sender As Object, e As MouseEventArgs) Handles picAd.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub picAd_MouseLeave(sender As Object, e As EventArgs) Handles picAd.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves txtPersonalContent using the same startup-folder-then-app-data rule as the link
    ''' handlers. It writes with Write, so no line break is added, and whitespace-only text is
    ''' refused. The log entry carries the full text, so frmMain_FormClosing sends it as well.
    ''' </summary>
    Private Sub btnPersonalContent_Click(sender As Object, e As EventArgs) Handles btnPersonalContent.Click
        If String.IsNullOrWhiteSpace(txtPersonalContent.Text) Then
            MessageBox.Show("Please enter your own content.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim contentValue As String = txtPersonalContent.Text

        Try
            ' Get the directory where the application is running
            Dim appPath As String = Application.StartupPath
            Dim filePathLocal As String = Path.Combine(appPath, "PersonalContent.txt")

            If File.Exists(filePathLocal) Then
                ' Use the existing file in the application's directory
                Using writer As New StreamWriter(filePathLocal)
                    writer.Write(contentValue)
                End Using
            Else
                ' File not found in the application's directory, proceed with ApplicationData folder
                Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                Dim folderPath As String = Path.Combine(appDataPath, "YourAppName")
                Dim filePath As String = Path.Combine(folderPath, "PersonalContent.txt")

                ' Create the folder if it doesn't exist
                If Not Directory.Exists(folderPath) Then
                    Directory.CreateDirectory(folderPath)
                End If

                Using writer As New StreamWriter(filePath)
                    writer.Write(contentValue)
                End Using
            End If
            MessageBox.Show("Personal Content saved", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error saving Personal Content: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Variables.Globals.Peilut = Variables.Globals.Peilut & "Save personal contact: " & txtPersonalContent.Text & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
        Variables.Globals.PirsometClick = 1
    End Sub

    ''' <summary>
    ''' Sends the session report only when a handler has set PirsometClick to 1. btnGo_Click and
    ''' btnRefreshChanges_Click log to Peilut without setting it, so their entries go out only along
    ''' with another marked action. The thank-you box appears on every close, and the close is never
    ''' cancelled here.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Cursor = Cursors.WaitCursor

        If Variables.Globals.PirsometClick = 1 Then
            Try
                Dim subject As String = "Software AffiliExpress by: " & Variables.Globals.FullName
                Dim message As String = "Software AffiliExpress by: " & Variables.Globals.FullName & Environment.NewLine
                message += "Email: " & Variables.Globals.EmailAddress & Environment.NewLine
                message += "UserId: " & Variables.Globals.UserId & Environment.NewLine
                message += "Status: " & Variables.Globals.UserStatus & Environment.NewLine
                message += "S-N: " & Variables.Globals.SnInternal & Environment.NewLine
                message += "Version: " & Variables.Globals.Girsa & Environment.NewLine

                message += "Fb Link: " & txtFbLink.Text & Environment.NewLine
                message += "Whatp Link: " & txtWpLink.Text & Environment.NewLine
                message += "Tlgram Link: " & txtTgLink.Text & Environment.NewLine
                message += "Personal: " & txtPersonalContent.Text & Environment.NewLine

                message += Variables.Globals.Peilut & Environment.NewLine

                ' Line breaks become <br /> so the mail body keeps its layout; the Peilut part
                ' already uses <br />.
                message = message.Replace(Environment.NewLine, "<br />")

                Dim from As String = Variables.Globals.SoftwareEmailName & "<" & Variables.Globals.SoftwareEmail & ">"
                ' Each value is escaped with Uri.EscapeDataString so that &, = and spaces in
                ' names, links or the log cannot split the query string. The reply is stored but
                ' not checked, and any failure is swallowed so closing continues.
                Variables.Globals.sqlSend = "emailto=" & Uri.EscapeDataString(Variables.Globals.SoftwareEmail) & "&emailsubject=" & Uri.EscapeDataString(subject) & "&emailmessage=" & Uri.EscapeDataString(message) & "&emailfrom=" & Uri.EscapeDataString(from)
                Variables.Globals.urlSend = "https://mysoft.calranix.example/doar.php" & "?" & Variables.Globals.sqlSend
                Variables.Globals.responseSend = client.DownloadString(Variables.Globals.urlSend)
            Catch ex As Exception
            End Try
        End If
        Dim guf As String = ""
        guf += "Thank you for using the software AffilliExpress" & Environment.NewLine
        guf += Environment.NewLine
        guf += "We hope you will make a lot of money with this software" & Environment.NewLine
        guf += "We would be very happy if you could share with others" & Environment.NewLine
        guf += "and tell them about this excellent software." & Environment.NewLine
        guf += Environment.NewLine
        guf += "https://best.calranix.example/affilliexpress/" & Environment.NewLine
        guf += Environment.NewLine

        MessageBox.Show(guf, "Exit", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Fetches the affiliate link's page and fills the item fields from its embedded data. Only an
    ''' empty box is refused. The steps run in order, and later ones read boxes set by earlier ones:
    ''' txtImgLink feeds the picture and the body, and txtContent feeds txtTitle and both texts. If
    ''' no script contains runParams, scriptNode is Nothing. The exception from reading its text
    ''' goes to the outer Catch before any field is written.
    ''' </summary>
    Private Async Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        If Len(txtAffLink.Text) = 0 Then
            MessageBox.Show("Please Type your Aliexpress Affilliate Link.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAffLink.Focus()
            Exit Sub
        End If
        ' The cursor is reset after both Catch blocks, so it returns to normal on failure too.
        Me.Cursor = Cursors.WaitCursor



        Dim url As String = txtAffLink.Text

        Try
            ' A new HttpClient is made on each click. A non-success status skips all parsing and
            ' shows the failure message instead.
            Dim client As New HttpClient()
            Dim response As HttpResponseMessage = Await client.GetAsync(url)

            If response.IsSuccessStatusCode Then
                Dim htmlContent As String = Await response.Content.ReadAsStringAsync()
                Dim htmlDocument As New HtmlAgilityPack.HtmlDocument()
                htmlDocument.LoadHtml(htmlContent)

                ' 1. Find the script containing window.runParams
                Dim scriptNode As HtmlAgilityPack.HtmlNode = htmlDocument.DocumentNode.SelectSingleNode("//script[contains(., 'window.runParams')]")

                ' Extract the script content
                Dim scriptContent As String = scriptNode.InnerText

                ' 2. Use regex to find "ogTitle" and take the text between the following two "|"
                Dim titleRegex As Match = Regex.Match(scriptContent, "ogTitle"":""\s*(.*?)""")
                ' Keeps the text between the first and second pipe. In "Brand | Widget Pro |
                ' Store" the pipes are at 6 and 19, so Substring(7, 12) trimmed gives "Widget
                ' Pro". With no pipe, both searches return -1, the end becomes the length, and the
                ' whole title is kept. With one pipe, everything after it is kept. itemTitle stays
                ' Nothing when ogTitle is not found.
                Dim itemTitle As String = Nothing
                If titleRegex.Success Then
                    ' Extract the desired text from the match
                    Dim titleValue As String = titleRegex.Groups(1).Value
                    Dim indexOfPipe As Integer = titleValue.IndexOf("|")
                    Dim indexOfSecondPipe As Integer = titleValue.IndexOf("|", indexOfPipe + 1)
                    If indexOfSecondPipe < 0 Then indexOfSecondPipe = titleValue.Length
                    itemTitle = titleValue.Substring(indexOfPipe + 1, indexOfSecondPipe - indexOfPipe - 1).Trim()

                End If

                ' 3. Find and extract the first array element in the "imagePathList"
                Dim startIndex As Integer = scriptContent.IndexOf("imagePathList"":[""") + "imagePathList"":[".Length
                Dim endIndex As Integer = scriptContent.IndexOf(",", startIndex)
                Dim firstElement As String = scriptContent.Substring(startIndex, endIndex - startIndex)

                ' Remove leading/trailing whitespace and quotes from the first element
                firstElement = firstElement.Trim().TrimStart(""""c).TrimEnd(""""c)

                ' Update txtImgLink with the cleaned first element
                txtImgLink.Text = firstElement

                ' LoadAsync loads the picture in the background, so the method carries on before
                ' it appears.
                picItem.LoadAsync(txtImgLink.Text)

                ' Find and extract the videoComponent content
                Dim videoRegex As Match = Regex.Match(htmlContent, "videoComponent"":{([^}]+)}")
                If videoRegex.Success Then
                    Dim videoContent As String = videoRegex.Groups(1).Value

                    ' Extract videoUid and videoId values
                    Dim videoUidRegex As Match = Regex.Match(videoContent, """videoUid"":""(\d+)""")
                    Dim videoIdRegex As Match = Regex.Match(videoContent, """videoId"":(\d+)")

                    If videoUidRegex.Success AndAlso videoIdRegex.Success Then
                        Dim videoUid As String = videoUidRegex.Groups(1).Value
                        Dim videoId As String = videoIdRegex.Groups(1).Value

                        ' Construct the videoSG URL
                        Dim videoSG As String = $"https://video.aliexpress-media.com/play/u/ae_sg_item/{videoUid}/p/1/e/6/t/10301/{videoId}.mp4"
                        txtVideo.Text = videoSG
                    Else
                        txtVideo.Text = ""
                    End If
                Else
                    txtVideo.Text = ""
                End If


                ' Each figure below defaults to "0" when its key is missing, with a note written
                ' to the console. When found, it gets a unit added; for example, a
                ' formatTradeCount of "1,000+" becomes "1,000+ Sales".
                Dim formatTradeCount As String = "0"

                ' Find the "tradeComponent" content in the response
                Dim tradeRegex As Match = Regex.Match(htmlContent, """tradeComponent"":{([^}]+)}")
                If tradeRegex.Success Then
                    Dim tradeContent As String = tradeRegex.Groups(1).Value

                    ' Extract the value of "formatTradeCount"
                    Dim formatTradeCountRegex As Match = Regex.Match(tradeContent, """formatTradeCount""\s*:\s*""([^""]+)""")
                    If formatTradeCountRegex.Success Then
                        formatTradeCount = formatTradeCountRegex.Groups(1).Value & " Sales"

                    Else
                        Console.WriteLine("Value of formatTradeCount not found")
                    End If
                Else
                    Console.WriteLine("tradeComponent content not found")
                End If

                Dim evarageStar As String = "0"

                ' The star value is taken from inside quotes, so any text form is kept as it is,
                ' e.g. "4.8" becomes "4.8 Stars".
                Dim evarageStarRegex As Match = Regex.Match(htmlContent, """evarageStar"":""([^""]+)""")
                If evarageStarRegex.Success Then
                    evarageStar = evarageStarRegex.Groups(1).Value & " Stars"
                Else
                    Console.WriteLine("Evarage Star Value not found")
                End If

                Dim totalValidNum As String = "0"

                ' Matches only when a comma follows the digits directly; otherwise the "0" default
                ' stays.
                Dim totalValidNumRegex As Match = Regex.Match(htmlContent, """totalValidNum"":(\d+),")
                If totalValidNumRegex.Success Then
                    totalValidNum = totalValidNumRegex.Groups(1).Value & " Reviews"

                Else
                    Console.WriteLine("Total Valid Number Value not found")
                End If

                Dim InStock As String = "0"

                ' Same rule as totalValidNum; for example, 57 becomes "In Stock: 57 Pieces".
                Dim availQuantityRegex As Match = Regex.Match(htmlContent, """availQuantity"":(\d+),")
                If availQuantityRegex.Success Then
                    InStock = "In Stock: " & availQuantityRegex.Groups(1).Value & " Pieces"
                Else
                    Console.WriteLine("Available Quantity Value not found")
                End If

                ' The title goes first so txtContent_TextChanged copies it to txtTitle. A Nothing
                ' title leaves that first line empty.
                txtContent.Text = itemTitle & ControlChars.CrLf & ControlChars.CrLf & formatTradeCount & ControlChars.CrLf & evarageStar & ControlChars.CrLf & totalValidNum & ControlChars.CrLf & InStock

                ' From here the body and the plain text are built the same way as in
                ' btnRefreshChanges_Click.
                Dim Guf As String = ""
                Guf += "<a href='" & txtAffLink.Text & "' target='_blank' rel='noopener'>" & Environment.NewLine
                Guf += "<img class='alignleft' src='" & txtImgLink.Text & "' alt='' width='343' height='327' /></a>" & Environment.NewLine
                Guf += txtContent.Text & Environment.NewLine

                Guf += "<a href='" & txtAffLink.Text & "' target='_blank' rel='noopener'><strong>Click Here to Buy!</strong></a>" & Environment.NewLine
                Guf += " " & Environment.NewLine
                Guf += " " & Environment.NewLine

                If chkFbLink.Checked = True Then
                    Guf += "Join To My Facebook!" & Environment.NewLine
                    Guf += "<a href='" & txtFbLink.Text.Trim() & "' target='_blank' rel='noopener'><strong>Join Now and Invites Friends ==&gt; Click Here!</strong></a>" & Environment.NewLine
                    Guf += " " & Environment.NewLine
                End If

                If chkWpLink.Checked = True Then
                    Guf += "Join To My Whatsapp!" & Environment.NewLine
                    Guf += "<a href='" & txtWpLink.Text.Trim() & "' target='_blank' rel='noopener'><strong>Join Now and Invites Friends ==&gt; Click Here!</strong></a>" & Environment.NewLine
                    Guf += " " & Environment.NewLine
                End If

                If chkTgLink.Checked = True Then
                    Guf += "Join To My Telegram!" & Environment.NewLine
                    Guf += "<a href='" & txtTgLink.Text.Trim() & "' target='_blank' rel='noopener'><strong>Join Now and Invites Friends ==&gt; Click Here!</strong></a>" & Environment.NewLine
                    Guf += " " & Environment.NewLine
                End If


                If chkPersonalContent.Checked = True Then
                    Guf += Environment.NewLine
                    Guf += txtPersonalContent.Text
                End If


                Guf = Guf.Replace(Environment.NewLine, "<br />")
                txtBody.Text = Guf

                ' Errors while building the plain text are only written to the console, and the
                ' HTML body already set stays.
                Try
                    Dim Zotee As String = ""

                    If chkFbLink.Checked = True Then
                        Zotee += ControlChars.CrLf & ControlChars.CrLf
                        Zotee += "*Join To My Facebook!* "
                        Zotee += " Join Now and Invite Friends ===> " & txtFbLink.Text
                    End If

                    If chkWpLink.Checked = True Then
                        Zotee += ControlChars.CrLf
                        Zotee += "*Join To My Whatsapp!* "
                        Zotee += " Join Now and Invite Friends ===> " & txtWpLink.Text
                    End If

                    If chkTgLink.Checked = True Then
                        Zotee += ControlChars.CrLf
                        Zotee += "*Join To My Telegram!* "
                        Zotee += " Join Now and Invite Friends ===> " & txtTgLink.Text
                    End If

                    If chkPersonalContent.Checked = True Then
                        Zotee += Environment.NewLine
                        Zotee += txtPersonalContent.Text
                    End If


                    Zotee += ControlChars.CrLf & ControlChars.CrLf
                    Dim Koteret = txtContent.Text & "  " & ControlChars.CrLf & txtAffLink.Text & Zotee
                    Koteret += " *The link to the item* ==> " & txtAffLink.Text

                    txtRegular.Text = Koteret
                Catch ex As Exception
                    Console.WriteLine($"An error occurred: {ex.Message}")
                End Try

            Else
                MessageBox.Show("Failed to retrieve content from the URL.")
            End If
        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message)
        End Try


        Me.Cursor = Cursors.Default

        ' Logged on every attempt, whether it succeeded or failed. PirsometClick is not set here.
        Variables.Globals.Peilut = Variables.Globals.Peilut & "Affiliate Item link: " & txtAffLink.Text & Environment.NewLine
        Variables.Globals.Peilut = Variables.Globals.Peilut.Replace(Environment.NewLine, "<br />")
    End Sub

End Class
