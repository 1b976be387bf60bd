' Shared by the tests: a temporary folder for photos and the FlickrNet stand-in's account, and a
' fake xdg-open first on PATH that records what the program asked the system to open.
Friend Module Sandbox

    Friend ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "zalvivia-tests-" & Guid.NewGuid().ToString("N"))
    Friend ReadOnly Opened As String = Path.Combine(Root, "opened.txt")

    Sub New()
        Directory.CreateDirectory(Root)
        Dim opener As String = Path.Combine(Root, "xdg-open")
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Opened & "'" & vbLf)
        Process.Start("chmod", "+x " & opener).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Root & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ' What the fake xdg-open was last given, once it has run.
    Friend Function WaitForOpened() As String
        For attempt As Integer = 1 To 100
            If File.Exists(Opened) Then Return File.ReadAllLines(Opened).Last()
            Threading.Thread.Sleep(50)
        Next
        Return Nothing
    End Function

    ' A new empty folder, and the stand-in's account pointed at a new one.
    Friend Function NewFolder() As String
        Dim folder As String = Path.Combine(Root, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("FLICKRNET_ACCOUNT", Path.Combine(folder, "account"))
        Return folder
    End Function

    Friend Function NewPhoto(ByVal folder As String, ByVal name As String, Optional ByVal width As Integer = 40, Optional ByVal height As Integer = 30) As String
        Dim file As String = Path.Combine(folder, name)
        Using photo As New Drawing.Bitmap(width, height)
            photo.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ' What the runner's own command line made the main window's Load report.
    Friend LoadMessage As Func(Of String)

    ' The main window as the program makes it: My.Forms' default instance, shown and loaded.
    ' Load reads the runner's command line as photo paths, so the message it shows is answered.
    Friend Function OpenMain(Optional ByVal main As ZalviVia.frmMain = Nothing) As ZalviVia.frmMain
        If main Is Nothing Then main = ZalviVia.My.MyProject.Forms.frmMain
        LoadMessage = AnswerDialog()
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ' The stand-in's account as it stands on disk.
    Friend Function Account() As Xml.Linq.XDocument
        Return Xml.Linq.XDocument.Load(Path.Combine(Environment.GetEnvironmentVariable("FLICKRNET_ACCOUNT"), "account.xml"))
    End Function

    ' A token the stand-in's account issued, got the way Configure gets it.
    Friend Function IssueToken() As String
        Dim flickr As New FlickrNet.Flickr("key", "secret")
        Dim frob As String = flickr.AuthGetFrob()
        flickr.AuthCalcUrl(frob, FlickrNet.AuthLevel.Write)
        Return flickr.AuthGetToken(frob).Token
    End Function

    ' Gives a photo its details the way a user does in the Photo Information box.
    Friend Sub Describe(ByVal main As ZalviVia.frmMain, ByVal index As Integer, ByVal title As String, ByVal tags As String, ByVal description As String, ByVal privateToFriends As Boolean, ByVal photoset As String)
        main.treFiles.SelectedNode = main.treFiles.Nodes(index)
        main.txtTitle.Text = title
        main.txtTags.Text = tags
        main.txtDescription.Text = description
        ' Clicking a public photo's Friends box makes it private and visible to friends.
        If privateToFriends Then Raise(main.chkFriends, "Click", EventArgs.Empty)
        main.cboPhotoset.Text = photoset
        Raise(main.cboPhotoset, "Leave", EventArgs.Empty)
    End Sub

    Friend Function Names(ByVal main As ZalviVia.frmMain) As String()
        Return main.treFiles.Nodes.Cast(Of TreeNode).Select(Function(node) node.Text).ToArray()
    End Function

    ' Adds new photos of these names in the folder, as the command line does, and selects the first.
    Friend Sub AddPhotos(ByVal main As ZalviVia.frmMain, ByVal folder As String, ByVal ParamArray names As String())
        For Each name As String In names
            main.AddFile(NewPhoto(folder, name))
        Next
        main.DefaultImage()
    End Sub

    ' Raises a control's event the way Windows Forms does, through its protected On method.
    Friend Sub Raise(ByVal target As Control, ByVal eventName As String, ByVal args As EventArgs)
        GetType(Control).GetMethod("On" & eventName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    ' Answers the next modal dialog once it shows with its OK button, and tells what it said.
    Friend Function AnswerDialog() As Func(Of String)
        Dim seen As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.Modal AndAlso open.Visible Then
                                           timer.Stop()
                                           Dim message As Reflection.FieldInfo = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                           seen = If(message Is Nothing, open.Text, CStr(message.GetValue(open)))
                                           FindButton(open, "OK").PerformClick()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return Function() seen
    End Function

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each child As Control In parent.Controls
            If TypeOf child Is Button AndAlso child.Text = text Then Return child
            Dim found As Button = FindButton(child, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

End Module
