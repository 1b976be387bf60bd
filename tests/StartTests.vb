Imports System.Reflection

Public Class StartTests

    <Fact>
    Public Sub StartOpensTheMainFormReadyWithThePlaceholder()
        NewFolder()
        Dim app As ZalviVia.My.MyApplication = ZalviVia.My.MyProject.Application
        ' The main form is built through the application framework's own non-public creation step,
        ' as an application start would do, rather than constructed directly.
        GetType(ZalviVia.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        ' MainForm is not public on WindowsFormsApplicationBase, so reflection reads what the
        ' creation step assigned.
        Dim main As ZalviVia.frmMain = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)
        ' The form the framework created must be the project's default instance of frmMain.
        Assert.Same(ZalviVia.My.MyProject.Forms.frmMain, main)
        OpenMain(main)
        Try
            Assert.Equal("Ready...", main.panOperation.Text)
            Assert.Equal(New Size(264, 224), main.imgPreview.Image.Size)
            Assert.False(main.cmdUpload.Enabled)
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the form open for later
            ' tests.
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StartListsCommandLinePathsThatAreNeitherImagesNorFoldersInOneMessage()
        NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            ' The runner's own arguments, the test assembly first, are this process's command line.
            Dim message As String = LoadMessage()
            Assert.StartsWith("The following files could not be opened as images:" & vbCrLf, message)
            ' Index 0 is the executable itself, so index 1 is the first argument; appending vbCrLf
            ' to the message lets the match succeed even when that path is the last line.
            Assert.Contains(vbCrLf & Environment.GetCommandLineArgs()(1) & vbCrLf, message & vbCrLf)
            ' No argument opened, so the tree holds no nodes.
            Assert.Equal(0, main.treFiles.GetNodeCount(False))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsItsMessage()
        NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        Try
            ' The answer is prepared before the click and read after it.
            Dim about As Func(Of String) = AnswerDialog()
            main.cmdAbout.PerformClick()
            Assert.Equal("Copyright © 2006 - 2008 Jane Q. Sample", about())
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CloseSavesTokenSizeAndLocationForTheNextStart()
        NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        main.txtAuthToken.Text = "saved-token"
        main.Size = New Size(1000, 640)
        main.Location = New Point(30, 40)
        ' This Close is the step under test, so it sits outside any Try.
        main.Close()

        ' Reload discards in-memory setting values and rereads the stored ones, so the second form
        ' sees only what Close persisted.
        ZalviVia.My.MySettings.Default.Reload()
        Dim again As ZalviVia.frmMain = OpenMain()
        Try
            Assert.Equal("saved-token", again.txtAuthToken.Text)
            Assert.Equal(New Size(1000, 640), again.Size)
            Assert.Equal(New Point(30, 40), again.Location)
        Finally
            again.Close()
        End Try
    End Sub

End Class
