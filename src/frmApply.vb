Public Class frmApply

#Region "Button Events"

  ' Copies the checked details of the photo selected in the main window to every photo in its list.
  Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click

    Dim lvSource As Object = frmMain.treFiles.SelectedNode.Tag    'Holds the details being copied
    Dim lvNode As TreeNode                                        'Holds the photo being changed

    For Each lvNode In frmMain.treFiles.Nodes

      If chkTitle.Checked Then frmMain.SetPhotoStringData(lvNode, 0, lvSource.Title)
      If chkTags.Checked Then frmMain.SetPhotoStringData(lvNode, 1, lvSource.Tags)
      If chkDescription.Checked Then frmMain.SetPhotoStringData(lvNode, 2, lvSource.Description)
      If chkPhotoset.Checked Then frmMain.SetPhotoStringData(lvNode, 6, lvSource.Photoset)

      ' Privacy carries the private, friends and family flags together.
      If chkPrivacy.Checked Then
        frmMain.SetPhotoData(lvNode, 3, lvSource.PrivatePhoto)
        frmMain.SetPhotoData(lvNode, 4, lvSource.Friends)
        frmMain.SetPhotoData(lvNode, 5, lvSource.Family)
      End If

    Next lvNode

    Me.Close()

  End Sub

  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

    Me.Close()

  End Sub

#End Region

End Class
