Imports System.Xml.Linq

Public Class FlickrTests

    <Fact>
    Public Sub ConfigureStepsPutAnIssuedTokenInTheMainWindowThatUploads()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Dim configure As New ZalviVia.frmAuthenticate
        Try
            ' Emptying the box means any token seen after Step 2 must be the one Step 2 just got.
            main.txtAuthToken.Text = ""
            AddPhotos(main, folder, "cat.png")
            configure.Show()
            ' Removing the record makes WaitForOpened wait for this test's URL rather than return
            ' one left by an earlier test.
            File.Delete(Opened)
            configure.cmdStep1.PerformClick()
            Dim frob As String = Account().Root.Element("frob").Attribute("id").Value
            ' The key in the URL is whatever the main window's API key box holds after OpenMain,
            ' and perms comes from AuthLevel.Write in lower case.
            Assert.Equal("https://www.flickr.com/services/auth/?api_key=YOUR_FLICKR_API_KEY&perms=write&frob=" & frob, WaitForOpened())
            configure.cmdStep2.PerformClick()

            Assert.Equal(Account().Root.Element("token").Attribute("id").Value, main.txtAuthToken.Text)
            main.cmdUpload.PerformClick()
            ' The uploaded title is the file name without its extension, the default title a photo
            ' gets when added.
            Assert.Equal("cat", Account().Root.Element("photo").Attribute("title").Value)
        Finally
            configure.Dispose()
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ConfigureSaysSoWhenAStepFailsAndStartsAgainAtStepOne()
        NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Dim configure As New ZalviVia.frmAuthenticate
        Try
            main.txtAuthToken.Text = "earlier"
            configure.Show()
            ' With no key, every account call in the stub throws before reading the account, and
            ' Configure shows that message under its own first line.
            main.txtAPIKey.Text = ""
            Dim refusal As Func(Of String) = AnswerDialog()
            configure.cmdStep1.PerformClick()
            Assert.Equal("Authentication failed!" & vbCrLf & "An API key is required.", refusal())
            Assert.False(configure.cmdStep2.Enabled)
            main.txtAPIKey.Text = "key"
            configure.cmdStep1.PerformClick()
            ' A new folder points the stub at an empty account, so the frob from the successful
            ' Step 1 is unknown there and Step 2's AuthGetToken throws, which is why only the
            ' first line is compared.
            NewFolder()
            Dim failure As Func(Of String) = AnswerDialog()
            configure.cmdStep2.PerformClick()
            Assert.StartsWith("Authentication failed!" & vbCrLf, failure())
            ' A failed Step 2 leaves the earlier token in place and sends Configure back to Step 1
            ' with Step 2 disabled.
            Assert.Equal("earlier", main.txtAuthToken.Text)
            Assert.True(configure.cmdStep1.Enabled)
            Assert.False(configure.cmdStep2.Enabled)
        Finally
            configure.Dispose()
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UploadStoresEachPhotoWithItsDetailsCreatesANewSetOnceAndAddsToAnExistingSet()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            ' A token the stub's account really issued, so OpenAuthorized accepts the uploads.
            main.txtAuthToken.Text = IssueToken()
            AddPhotos(main, folder, "a.png", "b.png")
            Describe(main, 0, "Alpha", "one", "first", False, "Trip")
            Describe(main, 1, "Beta", "two", "second", True, "Trip")
            main.cmdUpload.PerformClick()

            Dim photos As XElement() = Account().Root.Elements("photo").ToArray()
            ' The stub stores the booleans through XAttribute, so they read back as lower-case
            ' "true" and "false"; Alpha is public, and Beta is private to friends.
            Assert.Equal({"Alpha|one|first|true|false|false", "Beta|two|second|false|false|true"}, photos.Select(Function(photo) String.Join("|", {"title", "tags", "description", "ispublic", "isfamily", "isfriend"}.Select(Function(name) photo.Attribute(name).Value))))
            ' The account folder is the "account" folder under this test's folder, as NewFolder
            ' set FLICKRNET_ACCOUNT, and the stored copy holds the same bytes as b.png.
            Assert.Equal(File.ReadAllBytes(Path.Combine(folder, "b.png")), File.ReadAllBytes(Path.Combine(folder, "account", photos(1).Attribute("file").Value)))
            ' Single fails if a second "Trip" set was made, so both photos had to go into one set,
            ' the first as its primary and the second added to it.
            Dim trip As XElement = Account().Root.Elements("photoset").Single()
            Assert.Equal("Trip", trip.Attribute("title").Value)
            Assert.Equal(photos.Select(Function(photo) photo.Attribute("id").Value), trip.Elements("photo").Select(Function(photo) photo.Attribute("id").Value))

            main.mnuContextRemoveAll.PerformClick()
            AddPhotos(main, folder, "c.png")
            Describe(main, 0, "Gamma", "", "", False, "Trip")
            main.cmdUpload.PerformClick()
            ' After clearing the list, a third photo bound for "Trip" joins the existing set as
            ' photo 3 instead of creating a second set.
            Assert.Equal({"1", "2", "3"}, Account().Root.Elements("photoset").Single().Elements("photo").Select(Function(photo) photo.Attribute("id").Value))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UploadWithATokenTheAccountDidNotIssueStoresNothingAndSaysWhichPhotosFailed()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            ' The account does hold a token, just not "not-issued", so the failure comes from the
            ' token lookup alone.
            IssueToken()
            main.txtAuthToken.Text = "not-issued"
            AddPhotos(main, folder, "a.png")
            Describe(main, 0, "Alpha", "", "", False, "Trip")
            Dim failure As Func(Of String) = AnswerDialog()
            main.cmdUpload.PerformClick()
            Assert.Equal("Errors occured while uploading." & vbCrLf & "Could not upload: a.png", failure())
            Assert.Empty(Account().Root.Elements("photo"))
            Assert.Empty(Account().Root.Elements("photoset"))
            ' OpenAuthorized throws before File.Copy, so the account folder holds nothing but
            ' account.xml.
            Assert.Equal({"account.xml"}, Directory.GetFiles(Path.Combine(folder, "account")).Select(AddressOf Path.GetFileName))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EnteringThePhotosetBoxListsTheAccountsSetsAndThisSessionsNewNames()
        Dim folder As String = NewFolder()
        Dim token As String = IssueToken()
        Dim flickr As New FlickrNet.Flickr("key", "secret", token)
        ' "Existing" is made straight through the stub, so the main window can only learn of it
        ' from the account.
        flickr.PhotosetsCreate("Existing", flickr.UploadPicture(NewPhoto(folder, "x.png"), "x", "", "", True, False, False))
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            main.txtAuthToken.Text = token
            AddPhotos(main, folder, "a.png")
            main.cboPhotoset.Text = "Brand new"
            ' Leaving the box records the typed name, so "Brand new" is known to this session
            ' though not to the account.
            Raise(main.cboPhotoset, "Leave", EventArgs.Empty)
            main.cboPhotoset.Text = "Existing"
            Raise(main.cboPhotoset, "Leave", EventArgs.Empty)
            Raise(main.cboPhotoset, "Enter", EventArgs.Empty)
            ' "Existing" was typed and is also in the account, yet it is listed once.
            Assert.Equal({"Brand new", "Existing"}, main.cboPhotoset.Items.Cast(Of String))
        Finally
            main.Close()
        End Try
    End Sub

End Class
