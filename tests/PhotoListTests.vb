''' <summary>
''' Checks the main window's photo list and Photo Information box: preview sizing and placement,
''' ResizeDimensions' fit, removal of unreadable or unwanted photos, details and privacy flags kept
''' per photo, drops of files and text, and when Upload is enabled. Each test drives the window by
''' setting control properties or raising events, then reads back control state or the photo objects
''' held in node tags.
''' </summary>
Public Class PhotoListTests

    <Fact>
    Public Sub SelectingAPhotoPreviewsItScaledAndCentredWithItsPlaceAndDimensions()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            ' The placeholder is centred in the preview box, which Mono's scaling may have widened.
            Dim placeholder As Rectangle = main.imgPreview.Bounds
            ' The fit box is a private field of the form, read by reflection so the expected size
            ' matches whatever box the form uses.
            Dim box As Size = GetType(ZalviVia.frmMain).GetField("fvDefaultImageSize", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(main)
            main.AddFile(NewPhoto(folder, "land.png", 800, 600))
            main.AddFile(NewPhoto(folder, "port.png", 300, 500))
            main.DefaultImage()
            ' The first photo is previewed at its fitted size, and the status panels count from 1.
            Assert.Equal(main.ResizeDimensions(New Size(800, 600), box, False), main.imgPreview.Size)
            Assert.Equal("1 of 2", main.panProgress.Text)
            Assert.Equal("Dimensions: 800 x 600 pixels ", main.panDescription.Text)

            main.treFiles.SelectedNode = main.treFiles.Nodes(1)
            ' The 500-pixel height limits the fit: 224/500 = 0.448, and 300 × 0.448 = 134.4 gives
            ' 134 wide by 224 high.
            Assert.Equal(New Size(134, 224), main.imgPreview.Size)
            Assert.Equal("2 of 2", main.panProgress.Text)
            Assert.Equal("Dimensions: 300 x 500 pixels ", main.panDescription.Text)
            ' 67 is half of 134 and 132 half of the 264-pixel placeholder width, so the preview's
            ' centre must match the placeholder's within one pixel of rounding.
            Assert.InRange(main.imgPreview.Left + 67 - (placeholder.Left + 132), -1, 1)
            Assert.Equal(placeholder.Top, main.imgPreview.Top)
        Finally
            main.Close()
        End Try
    End Sub

    ' The worked example of the comments, a portrait photo, and each with the sideways fit.
    <Theory>
    <InlineData(800, 600, False, 264, 198)>
    <InlineData(800, 600, True, 264, 198)>
    <InlineData(300, 500, False, 134, 224)>
    <InlineData(300, 500, True, 158, 264)>
    Public Sub ResizeDimensionsFitsTheBoxWithThePhotosProportions(ByVal width As Integer, ByVal height As Integer, ByVal sideways As Boolean, ByVal fitWidth As Integer, ByVal fitHeight As Integer)
        Using main As New ZalviVia.frmMain
            ' With sideways, the photo's long side takes the box's long side: 500 goes to 264, and
            ' 300 × 264/500 = 158.4 gives 158. Without it, 224 limits the height, giving 134 ×
            ' 224. An 800 × 600 photo fits 264 × 198 either way.
            Assert.Equal(New Size(fitWidth, fitHeight), main.ResizeDimensions(New Size(width, height), New Size(264, 224), sideways))
        End Using
    End Sub

    <Fact>
    Public Sub APhotoThatCanNoLongerBeReadIsReportedAndRemovedWhenSelected()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            main.AddFile(NewPhoto(folder, "a.png"))
            Dim gone As String = NewPhoto(folder, "b.png")
            main.AddFile(gone)
            main.DefaultImage()
            ' The file goes only after it was added, so the failure surfaces when the photo is
            ' selected and read for its preview.
            File.Delete(gone)
            Dim report As Func(Of String) = AnswerDialog()
            main.treFiles.SelectedNode = main.treFiles.Nodes(1)
            ' The missing path sits on a line of its own in the report, and the photo is then
            ' taken off the list.
            Assert.Contains(vbCrLf & gone & vbCrLf, report())
            Assert.Equal({"a.png"}, Names(main))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DetailsTypedForAPhotoStayWithIt()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            AddPhotos(main, folder, "a.png", "b.png")
            Describe(main, 0, "Title A", "tag-a", "Text A", False, "")
            main.treFiles.SelectedNode = main.treFiles.Nodes(1)
            ' The second photo shows its default title from the file name and empty tags and
            ' description, so nothing typed for the first leaks over.
            Assert.Equal({"b", "", ""}, {main.txtTitle.Text, main.txtTags.Text, main.txtDescription.Text})
            main.treFiles.SelectedNode = main.treFiles.Nodes(0)
            Assert.Equal({"Title A", "tag-a", "Text A"}, {main.txtTitle.Text, main.txtTags.Text, main.txtDescription.Text})
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrivacyFollowsTheFriendsFamilyPrivateAndPublicRules()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            AddPhotos(main, folder, "a.png", "b.png")
            Dim photo As Object = main.treFiles.Nodes(0).Tag
            ' A public photo shows the Family and Friends boxes as indeterminate, since they do
            ' not apply.
            Assert.Equal(CheckState.Indeterminate, main.chkFamily.CheckState)

            ' A public photo's Family box makes it private, visible to family alone.
            Raise(main.chkFamily, "Click", EventArgs.Empty)
            Assert.True(main.optPrivate.Checked)
            Assert.Equal({CheckState.Checked, CheckState.Unchecked}, {main.chkFamily.CheckState, main.chkFriends.CheckState})
            ' The flags are stored on the photo object in the node's Tag, not only in the boxes.
            Assert.Equal({True, True, False}, {photo.PrivatePhoto, photo.Family, photo.Friends})

            ' A private photo's boxes toggle.
            Raise(main.chkFriends, "Click", EventArgs.Empty)
            Raise(main.chkFamily, "Click", EventArgs.Empty)
            ' On a private photo each Click flips its flag: Friends goes on and Family goes off.
            Assert.Equal({False, True}, {photo.Family, photo.Friends})
            main.treFiles.SelectedNode = main.treFiles.Nodes(1)
            ' Selecting another photo and coming back reloads the boxes from the stored flags.
            main.treFiles.SelectedNode = main.treFiles.Nodes(0)
            Assert.Equal({CheckState.Unchecked, CheckState.Checked}, {main.chkFamily.CheckState, main.chkFriends.CheckState})

            ' Public shows both boxes as not applying, and private again shows them and the
            ' stored flags off.
            main.optPublic.Checked = True
            Assert.Equal({CheckState.Indeterminate, CheckState.Indeterminate}, {main.chkFamily.CheckState, main.chkFriends.CheckState})
            main.optPrivate.Checked = True
            Assert.Equal({CheckState.Unchecked, CheckState.Unchecked}, {main.chkFamily.CheckState, main.chkFriends.CheckState})
            ' Going public and back to private clears both stored flags, leaving the photo private
            ' to no one.
            Assert.Equal({True, False, False}, {photo.PrivatePhoto, photo.Family, photo.Friends})
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UncheckDelShiftDelAndTheMenuRemovePhotosAndAnEmptyListIsReadyAgain()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            ' A token is filled in so that, with the default key and secret, Upload is enabled
            ' once photos are listed.
            main.txtAuthToken.Text = "token"
            AddPhotos(main, folder, "a.png", "b.png", "c.png", "d.png", "e.png")
            Assert.True(main.cmdUpload.Enabled)

            ' Unchecking a node removes its photo outright.
            main.treFiles.Nodes(1).Checked = False
            Assert.Equal({"a.png", "c.png", "d.png", "e.png"}, Names(main))
            main.treFiles.SelectedNode = main.treFiles.Nodes(1)
            ' After the removal above, index 1 is c.png, which Delete removes.
            Raise(main.treFiles, "KeyDown", New KeyEventArgs(Keys.Delete))
            Assert.Equal({"a.png", "d.png", "e.png"}, Names(main))
            ' Index 2 is now e.png, removed through the context menu.
            main.treFiles.SelectedNode = main.treFiles.Nodes(2)
            main.mnuContextRemove.PerformClick()
            Assert.Equal({"a.png", "d.png"}, Names(main))

            ' Shift with Delete removes every photo, whichever is selected.
            Raise(main.treFiles, "KeyDown", New KeyEventArgs(Keys.Delete Or Keys.Shift))
            Assert.Empty(Names(main))
            Assert.Equal("Ready...", main.panOperation.Text)
            ' The empty list brings back the 264 × 224 placeholder, and Upload and the Photo
            ' Information box are disabled.
            Assert.Equal(New Size(264, 224), main.imgPreview.Image.Size)
            Assert.False(main.cmdUpload.Enabled)
            Assert.False(main.fraPhotoInfo.Enabled)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FilesDroppedOnTheListAreAddedAndTheRestReported()
        Dim folder As String = NewFolder()
        NewPhoto(Directory.CreateDirectory(Path.Combine(folder, "dropped")).FullName, "b.png")
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            Dim dropped As New DataObject(DataFormats.FileDrop, {NewPhoto(folder, "a.png"), Path.Combine(folder, "dropped"), Path.Combine(folder, "none.png")})
            Dim report As Func(Of String) = AnswerDialog()
            ' A dropped folder adds its photos, as b.png from "dropped" shows, while a path that
            ' is not an image is listed in the report.
            Raise(main.treFiles, "DragDrop", New DragEventArgs(dropped, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            Assert.Equal({"a.png", "b.png"}, Names(main))
            Assert.Equal("The following files could not be opened as images:" & vbCrLf & Path.Combine(folder, "none.png"), report())
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TextDroppedOnATextBoxReplacesItAndWithShiftAloneIsAppended()
        NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            main.txtAuthToken.Text = "old"
            ' Each pair is a drag KeyState and whether appending is expected: 0 is no key, 4 is
            ' Shift alone, and 12 is Shift with Ctrl, which replaces.
            For Each drop As Integer() In {New Integer() {0, 0}, New Integer() {4, 1}, New Integer() {12, 0}}
                Raise(main.txtAuthToken, "DragDrop", New DragEventArgs(New DataObject(DataFormats.StringFormat, "new"), drop(0), 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                Assert.Equal(If(drop(1) = 1, "new new", "new"), main.txtAuthToken.Text)
            Next
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UploadIsEnabledOnlyWithPhotosAndTheKeySecretAndToken()
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            main.txtAuthToken.Text = "token"
            Assert.False(main.cmdUpload.Enabled)
            AddPhotos(main, folder, "a.png")
            Assert.True(main.cmdUpload.Enabled)
            ' Emptying any one of the three credential boxes disables Upload, and restoring it
            ' enables Upload again.
            For Each credential As TextBox In {main.txtAPIKey, main.txtSharedSecret, main.txtAuthToken}
                Dim kept As String = credential.Text
                credential.Text = ""
                Assert.False(main.cmdUpload.Enabled)
                credential.Text = kept
                Assert.True(main.cmdUpload.Enabled)
            Next
        Finally
            main.Close()
        End Try
    End Sub

End Class
