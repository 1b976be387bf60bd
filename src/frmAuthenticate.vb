' Runs Flickr's two-click desktop authorization, with the frob field carrying state between
' clicks: step one gets a frob, opens the approval page and enables step two, and step two trades
' that frob for a token placed on the main form.
Imports FlickrNet

Public Class frmAuthenticate

  Dim frob As String    ' required for authentication with Flickr

#Region "Button Events"

  Private Sub Step1Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStep1.Click

    Dim f As FlickrNet.Flickr = New Flickr(frmMain.txtAPIKey.Text, frmMain.txtSharedSecret.Text)

    Try
      frob = f.AuthGetFrob
      Dim url As String = f.AuthCalcUrl(frob, AuthLevel.Write)
      StartWithDefaultProgram(New ProcessStartInfo(url))
      ' Step two becomes clickable only after a frob was obtained here.
      cmdStep1.Enabled = False
      cmdStep2.Enabled = True
    Catch fe As FlickrNet.FlickrException
      MessageBox.Show("Authentication failed!" & vbCrLf & fe.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try

  End Sub

  Private Sub Step2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStep2.Click

    Dim f As FlickrNet.Flickr = New Flickr(frmMain.txtAPIKey.Text, frmMain.txtSharedSecret.Text)

    Try
      Dim auth As Auth = f.AuthGetToken(frob)
      frmMain.txtAuthToken.Text = auth.Token
    Catch fe As FlickrNet.FlickrException
      MessageBox.Show("Authentication failed!" & vbCrLf & fe.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try

    ' Runs even after a failed exchange, so the buttons reset and the form closes either way.
    cmdStep1.Enabled = True
    cmdStep2.Enabled = False
    Me.Close()

  End Sub

#End Region

End Class
