Imports System.Text

''' <summary>What the main window does itself, through its controls and handlers (its Load is not run).</summary>
Public Class MainWindowTests
    Const Item As String = "<html><head><script>window.runParams = {""data"":{" &
        """metaDataComponent"":{""ogTitle"":""Shop | Blue Mug 300ml | AliExpress""}," &
        """imageComponent"":{""imagePathList"":[""{root}mug.png"",""{root}other.png""]}," &
        """videoComponent"":{""videoUid"":""2207"",""videoId"":9931}," &
        """tradeComponent"":{""formatTradeCount"":""1,024""}," &
        """feedbackComponent"":{""evarageStar"":""4.8"",""totalValidNum"":77,""fiveStarNum"":70}," &
        """inventoryComponent"":{""availQuantity"":12,""limit"":3}}};</script></head><body></body></html>"

    ''' <summary>
    ''' Encodes an 8 by 8 blank bitmap as PNG bytes, so picItem has a real picture to load.
    ''' </summary>
    Shared Function Png() As Byte()
        Using picture As New Bitmap(8, 8), stream As New MemoryStream()
            picture.Save(stream, Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    <Fact>
    Sub Go_builds_the_post_from_the_item_page()
        Using server As New PageServer(), main As New frmMain()
            server.Add("/item.html", Encoding.UTF8.GetBytes(Item.Replace("{root}", server.Root)))
            ' Only mug.png is served; other.png would get a 404, and the expected fields use the
            ' first path only.
            server.Add("/mug.png", Png())
            Dim link = server.Root & "item.html"
            main.txtAffLink.Text = link
            main.txtWpLink.Text = "https://wa.example/group"
            main.chkWpLink.Checked = True
            ' Installs a Windows Forms synchronization context on the test thread, so that
            ' anything the handler posts back to it runs when PumpUntil pumps messages.
            Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
            Raise(main, "btnGo")
            ' Both the text post and the picture must arrive; PumpUntil gives up after its default
            ' ten seconds, and the assertions below then fail.
            PumpUntil(Function() main.txtRegular.Text <> "" AndAlso main.picItem.Image IsNot Nothing)

            ' The title, a blank line, then lines built from formatTradeCount, evarageStar,
            ' totalValidNum and availQuantity; fiveStarNum and limit do not appear.
            Dim content = "Blue Mug 300ml" & vbCrLf & vbCrLf & "1,024 Sales" & vbCrLf & "4.8 Stars" & vbCrLf & "77 Reviews" & vbCrLf & "In Stock: 12 Pieces"
            Assert.Equal(content, main.txtContent.Text)
            Assert.Equal("Blue Mug 300ml", main.txtTitle.Text)
            Assert.Equal(server.Root & "mug.png", main.txtImgLink.Text)
            Assert.NotNull(main.picItem.Image)
            ' The video address embeds videoUid 2207 and videoId 9931 from videoComponent.
            Assert.Equal("https://video.aliexpress-media.com/play/u/ae_sg_item/2207/p/1/e/6/t/10301/9931.mp4", main.txtVideo.Text)
            ' The HTML post: the affiliate link wraps the picture, the content follows with its
            ' line breaks turned into br tags, then the buy link, then the group block, which is
            ' there because chkWpLink is checked.
            Assert.Equal("<a href='" & link & "' target='_blank' rel='noopener'><br /><img class='alignleft' src='" & server.Root & "mug.png' alt='' width='343' height='327' /></a><br />" &
                         content.Replace(Environment.NewLine, "<br />") & "<br /><a href='" & link & "' target='_blank' rel='noopener'><strong>Click Here to Buy!</strong></a><br /> <br /> <br />" &
                         "Join To My Whatsapp!<br /><a href='https://wa.example/group' target='_blank' rel='noopener'><strong>Join Now and Invites Friends ==&gt; Click Here!</strong></a><br /> <br />",
                         main.txtBody.Text)
            ' The plain-text post: the content, the link, the group line, and the item link again
            ' at the end.
            Assert.Equal(content & "  " & vbCrLf & link & vbCrLf & "*Join To My Whatsapp!*  Join Now and Invite Friends ===> https://wa.example/group" &
                         vbCrLf & vbCrLf & " *The link to the item* ==> " & link, main.txtRegular.Text)
        End Using
    End Sub

    <Fact>
    Sub Go_tells_of_an_empty_link_and_of_a_page_not_retrieved()
        Using server As New PageServer(), main As New frmMain()
            Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
            ' An empty link is refused with this box before any page is requested.
            Assert.Equal({"Please Type your Aliexpress Affilliate Link."}, Answer(Sub() Raise(main, "btnGo")))
            ' gone.html was never added to the server, so the request gets a 404.
            main.txtAffLink.Text = server.Root & "gone.html"
            Assert.Equal({"Failed to retrieve content from the URL."}, Answer(Sub()
                                                                                 Raise(main, "btnGo")
                                                                                 ' The cursor returning to Default marks the end of
                                                                                 ' the fetch, so the box is read before Answer
                                                                                 ' returns.
                                                                                 PumpUntil(Function() main.Cursor Is Cursors.Default)
                                                                             End Sub))
            ' On a failed fetch no field is filled.
            Assert.Equal("", main.txtContent.Text)
        End Using
    End Sub

    <Fact>
    Sub Editing_the_content_sets_the_title_to_its_first_line()
        Using main As New frmMain()
            ' Changing the content alone sets the title, which takes the text before the first
            ' line break.
            main.txtContent.Text = "Red Lamp" & vbCrLf & "12 Sales"
            Assert.Equal("Red Lamp", main.txtTitle.Text)
        End Using
    End Sub

    <Fact>
    Sub Refresh_Changes_rebuilds_both_posts_from_the_fields_and_checked_boxes()
        Using main As New frmMain()
            main.txtAffLink.Text = "https://s.click.example/e/abc"
            main.txtImgLink.Text = "https://img.example/lamp.jpg"
            main.txtContent.Text = "Red Lamp"
            main.txtFbLink.Text = "https://fb.example/me"
            main.txtTgLink.Text = "https://t.example/me"
            main.txtPersonalContent.Text = "My own words"
            ' Only the Facebook and own-content boxes are checked, so the Telegram link, though
            ' filled, must not appear in either post.
            main.chkFbLink.Checked = True
            main.chkPersonalContent.Checked = True
            Raise(main, "btnRefreshChanges")
            ' The Facebook block stands where the group block stood in the Go test, and the own
            ' text comes last after an extra br tag.
            Assert.Equal("<a href='https://s.click.example/e/abc' target='_blank' rel='noopener'><br /><img class='alignleft' src='https://img.example/lamp.jpg' alt='' width='343' height='327' /></a><br />" &
                         "Red Lamp<br /><a href='https://s.click.example/e/abc' target='_blank' rel='noopener'><strong>Click Here to Buy!</strong></a><br /> <br /> <br />" &
                         "Join To My Facebook!<br /><a href='https://fb.example/me' target='_blank' rel='noopener'><strong>Join Now and Invites Friends ==&gt; Click Here!</strong></a><br /> <br /><br />My own words",
                         main.txtBody.Text)
            ' The own text is joined with Environment.NewLine, while the other line breaks are
            ' vbCrLf.
            Assert.Equal("Red Lamp  " & vbCrLf & "https://s.click.example/e/abc" & vbCrLf & vbCrLf & "*Join To My Facebook!*  Join Now and Invite Friends ===> https://fb.example/me" &
                         Environment.NewLine & "My own words" & vbCrLf & vbCrLf & " *The link to the item* ==> https://s.click.example/e/abc", main.txtRegular.Text)
        End Using
    End Sub

    <Fact>
    Sub Copy_puts_the_field_or_the_image_on_the_clipboard()
        Using main As New frmMain()
            main.txtVideo.Text = "https://video.example/1.mp4"
            Raise(main, "btnCopyVideoLink")
            Assert.Equal("https://video.example/1.mp4", Clipboard.GetText())
            ' Copying a text field leaves no image on the clipboard, so the image check below
            ' proves btnCopyImage put it there.
            Assert.False(Clipboard.ContainsImage())
            main.picItem.Image = New Bitmap(5, 3)
            Raise(main, "btnCopyImage")
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

    <Fact>
    Sub Save_writes_the_link_and_own_content_that_the_next_start_reads_back()
        ' The folder name is taken as it stands; the saved files are read from it below.
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "YourAppName")
        Using main As New frmMain()
            main.txtFbLink.Text = "https://fb.example/page"
            main.txtPersonalContent.Text = "Best deals daily"
            ' Each save answers with its own box, in the order of the clicks.
            Assert.Equal({"Facebook link saved", "Personal Content saved"}, Answer(Sub()
                                                                                        Raise(main, "btnFbLink")
                                                                                        Raise(main, "btnPersonalContent")
                                                                                    End Sub))
        End Using
        ' The file ends with a line break after the link, which is why the read-back values below
        ' are trimmed.
        Assert.Equal("https://fb.example/page" & Environment.NewLine, File.ReadAllText(Path.Combine(folder, "fblink.txt")))
        Using nextStart As New frmMain()
            ' These readers are what the form's Load would call; Load is not run here, so a second
            ' form calls them by reflection.
            For Each reader In {"KraFbLink", "KraWpLink", "KraTgLink", "KraPersonalContent"}
                CallPrivate(nextStart, reader)
            Next
            Assert.Equal("https://fb.example/page", nextStart.txtFbLink.Text.Trim())
            Assert.Equal("Best deals daily", nextStart.txtPersonalContent.Text.Trim())
        End Using
    End Sub

    <Fact>
    Sub Save_tells_of_an_empty_field()
        Using main As New frmMain()
            Assert.Equal({"Please enter a Telegram link."}, Answer(Sub() Raise(main, "btnTgLink")))
        End Using
    End Sub

    <Fact>
    Sub Contact_Us_shows_the_note_then_opens_the_contact_page()
        Using main As New frmMain()
            ' The main window's contact address differs from the login window's.
            Browser.AssertContactUs(main, "https://best.calranix.example/contact/")
        End Using
    End Sub

    <Fact>
    Sub Clear_All_empties_the_fields_and_the_picture()
        Using main As New frmMain()
            main.txtAffLink.Text = "https://s.click.example/e/abc"
            main.txtContent.Text = "Red Lamp"
            main.txtBody.Text = "<br />"
            main.picItem.Image = New Bitmap(2, 2)
            Raise(main, "btnClear")
            ' Concatenating the four fields checks them all empty at once.
            Assert.Equal("", main.txtAffLink.Text & main.txtTitle.Text & main.txtContent.Text & main.txtBody.Text)
            Assert.Null(main.picItem.Image)
        End Using
    End Sub
End Class
