Imports System.IO
Imports System.Windows.Forms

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
        LoadMessage = AnswerMessageBox()
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ' Raises a control's event the way Windows Forms does, through its protected On method.
    Friend Sub Raise(ByVal target As Control, ByVal eventName As String, ByVal args As EventArgs)
        GetType(Control).GetMethod("On" & eventName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    ' Closes the next message box once it shows, and tells its text.
    Friend Function AnswerMessageBox() As Func(Of String)
        Dim seen As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.GetType().Name.Contains("MessageBox") Then
                                           seen = CStr(open.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(open))
                                           timer.Stop()
                                           open.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return Function() seen
    End Function

End Module
