''' <summary>
''' Checks how folders and files reach the photo list: AddFile with and without recursion and what
''' it returns for paths it cannot add, the Add Folder button with its remembered path and subfolder
''' setting, and the hand-off of the previewed photo to the system opener. Each test works in a
''' fresh folder from NewFolder.
''' </summary>
Public Class FolderTests

    <Fact>
    Public Sub FolderAddsItsImagesAndWithRecursionThoseOfItsSubfolders()
        Dim folder As String = NewFolder()
        NewPhoto(folder, "cat.jpg")
        NewPhoto(folder, "dog.png")
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "not a photo")
        NewPhoto(Directory.CreateDirectory(Path.Combine(folder, "sub")).FullName, "tree.png")
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            ' An empty string means nothing failed; the second argument 0 leaves subfolders out,
            ' and notes.txt is passed over without a report.
            Assert.Equal("", main.AddFile(folder, 0))
            Assert.Equal({"cat.jpg", "dog.png"}, Names(main))
            Assert.Equal(Path.Combine(folder, "cat.jpg"), main.treFiles.Nodes(0).Name)
            Assert.Equal("cat", main.treFiles.Nodes(0).Tag.Title)

            ' Adding the same folder again with recursion adds only tree.png, so cat.jpg and
            ' dog.png are not listed twice.
            Assert.Equal("", main.AddFile(folder, 1))
            Assert.Equal({"cat.jpg", "dog.png", "tree.png"}, Names(main))

            Dim missing As String = Path.Combine(folder, "missing.jpg")
            ' Each path that cannot be added comes back preceded by a line break, so one string
            ' can collect several failures.
            Assert.Equal(vbCrLf & missing, main.AddFile(missing, 1))
            Assert.Equal(vbCrLf & Path.Combine(folder, "notes.txt"), main.AddFile(Path.Combine(folder, "notes.txt"), 0))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddFolderOpensAtTheLastFolderAndAddsTheChosenOne()
        Dim folder As String = NewFolder()
        NewPhoto(folder, "cat.jpg")
        NewPhoto(Directory.CreateDirectory(Path.Combine(folder, "sub")).FullName, "tree.png")
        ZalviVia.My.MySettings.Default.UploaderPreviousPath = folder
        ZalviVia.My.MySettings.Default.UploaderIncludeSubFolders = CheckState.Unchecked
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            ' The box starts unchecked from the settings, so this Click checks it, and closing the
            ' window saves that.
            Raise(main.chkRecurseSubdirectories, "Click", EventArgs.Empty)
            ' OK is taken in the folder dialog, which opens at UploaderPreviousPath, so that
            ' folder is the one added.
            AnswerDialog()
            main.cmdAddFolder.PerformClick()
            Assert.Equal({"cat.jpg", "tree.png"}, Names(main))
        Finally
            main.Close()
        End Try
        Assert.Equal(folder, ZalviVia.My.MySettings.Default.UploaderPreviousPath)
        Assert.Equal(CheckState.Checked, ZalviVia.My.MySettings.Default.UploaderIncludeSubFolders)
    End Sub

    <Fact>
    Public Sub OpenHandsTheSelectedPhotoToTheSystemsOpener()
        Dim folder As String = NewFolder()
        Dim photo As String = NewPhoto(folder, "cat.jpg")
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            main.AddFile(photo)
            main.DefaultImage()
            File.Delete(Opened)
            Raise(main.imgPreview, "DoubleClick", EventArgs.Empty)
            Assert.Equal(photo, WaitForOpened())
        Finally
            main.Close()
        End Try
    End Sub

End Class
