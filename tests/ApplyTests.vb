''' <summary>
''' Checks the Apply window, which copies chosen details of the selected photo to every photo in the
''' main window's list. ThreePhotos builds a list whose first, selected photo carries the details to
''' copy. Details flattens each photo's details to one string. The two tests compare those strings
''' after Apply and after Cancel.
''' </summary>
Public Class ApplyTests

    ' Three photos, the first described and private to friends, each with tags of its own.
    Private Function ThreePhotos() As ZalviVia.frmMain
        Dim folder As String = NewFolder()
        Dim main As ZalviVia.frmMain = OpenMain()
        AddPhotos(main, folder, "a.png", "b.png", "c.png")
        ' The first photo is described last because Describe selects the node it fills, so photo 0
        ' ends selected and is the one frmApply copies from.
        Describe(main, 2, "Third", "own-c", "", False, "")
        Describe(main, 1, "Second", "own-b", "", False, "")
        Describe(main, 0, "Shared", "own-a", "about", True, "Trip")
        Return main
    End Function

    Private Function Details(ByVal main As ZalviVia.frmMain) As String()
        ' Flags come in the order private, friends, family, so the first photo, made private to
        ' friends, reads True|True|False.
        Return main.treFiles.Nodes.Cast(Of TreeNode).Select(Function(node) String.Join("|", node.Tag.Title, node.Tag.Tags, node.Tag.PrivatePhoto, node.Tag.Friends, node.Tag.Family, node.Tag.Photoset)).ToArray()
    End Function

    <Fact>
    Public Sub ApplyCopiesTheCheckedDetailsOfTheSelectedPhotoToEveryPhoto()
        ' The setting starts checked so that the Click below unchecks Tags; the remaining boxes
        ' are left as the window opens them.
        ZalviVia.My.MySettings.Default.UploaderApplyTags = CheckState.Checked
        Dim main As ZalviVia.frmMain = ThreePhotos()
        Dim apply As New ZalviVia.frmApply
        Try
            apply.Show()
            Raise(apply.chkTags, "Click", EventArgs.Empty)
            apply.cmdApply.PerformClick()
            ' Title, privacy and set spread from the first photo while each photo keeps its own
            ' tags, because Tags was unchecked.
            Assert.Equal({"Shared|own-a|True|True|False|Trip", "Shared|own-b|True|True|False|Trip", "Shared|own-c|True|True|False|Trip"}, Details(main))
            Assert.True(apply.IsDisposed)
            ' The unchecked Tags box is stored in the settings, and a fresh Apply window opens
            ' with it unchecked.
            Assert.Equal(CheckState.Unchecked, ZalviVia.My.MySettings.Default.UploaderApplyTags)
            Assert.False(New ZalviVia.frmApply().chkTags.Checked)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelChangesNoPhoto()
        Dim main As ZalviVia.frmMain = ThreePhotos()
        Dim apply As New ZalviVia.frmApply
        Try
            Dim before As String() = Details(main)
            apply.Show()
            apply.cmdCancel.PerformClick()
            Assert.Equal(before, Details(main))
            Assert.True(apply.IsDisposed)
        Finally
            main.Close()
        End Try
    End Sub

End Class
