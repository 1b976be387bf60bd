Imports System.Drawing
Imports System.Reflection
Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub StartOpensTheMainFormReadyWithThePlaceholder()
        NewFolder()
        Dim app As ZalviVia.My.MyApplication = ZalviVia.My.MyProject.Application
        GetType(ZalviVia.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim main As ZalviVia.frmMain = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)
        Assert.Same(ZalviVia.My.MyProject.Forms.frmMain, main)
        OpenMain(main)
        Try
            Assert.Equal("Ready...", main.panOperation.Text)
            Assert.Equal(New Size(264, 224), main.imgPreview.Image.Size)
            Assert.False(main.cmdUpload.Enabled)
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
        main.Close()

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
