' Stand-in for the Flickr service and its FlickrNet client library, which cannot be had here.
' It keeps one account in the folder named by the FLICKRNET_ACCOUNT environment variable (by
' default FlickrNet under the user's application data): account.xml holds the frobs, tokens,
' photos and photosets it issued, and each uploaded photo's file is copied beside it.
Imports System.IO
Imports System.Xml.Linq

Public Class Flickr

    Private ReadOnly apiKey As String
    Private ReadOnly token As String

    Public Sub New(ByVal apiKey As String, ByVal sharedSecret As String)
        Me.New(apiKey, sharedSecret, Nothing)
    End Sub

    ''' <summary>
    ''' The shared secret is dropped here, so no call is ever signed, or refused over a wrong
    ''' secret; the FlickrNet client uses it to sign its authenticated requests.
    ''' </summary>
    Public Sub New(ByVal apiKey As String, ByVal sharedSecret As String, ByVal token As String)
        Me.apiKey = apiKey
        Me.token = token
    End Sub

    Public Function AuthGetFrob() As String
        Dim account As XDocument = OpenAccount()
        Dim frob As String = Guid.NewGuid().ToString("N")
        account.Root.Add(New XElement("frob", New XAttribute("id", frob), New XAttribute("granted", False)))
        SaveAccount(account)
        Return frob
    End Function

    ' The sign-in is a plain stand-in: the grant counts as given once its URL has been made.
    Public Function AuthCalcUrl(ByVal frob As String, ByVal authLevel As AuthLevel) As String
        Dim account As XDocument = OpenAccount()
        FindElement(account, "frob", frob).SetAttributeValue("granted", True)
        SaveAccount(account)
        Return "https://www.flickr.com/services/auth/?api_key=" & Uri.EscapeDataString(apiKey) & "&perms=" & authLevel.ToString().ToLowerInvariant() & "&frob=" & frob
    End Function

    Public Function AuthGetToken(ByVal frob As String) As Auth
        Dim account As XDocument = OpenAccount()
        If Not CBool(FindElement(account, "frob", frob).Attribute("granted")) Then Throw New FlickrException("Frob not granted: " & frob)
        Dim issued As New Auth With {.Token = Guid.NewGuid().ToString("N")}
        account.Root.Add(New XElement("token", New XAttribute("id", issued.Token)))
        SaveAccount(account)
        Return issued
    End Function

    Public Function UploadPicture(ByVal filename As String, ByVal title As String, ByVal description As String, ByVal tags As String, ByVal isPublic As Boolean, ByVal isFamily As Boolean, ByVal isFriend As Boolean) As String
        Dim account As XDocument = OpenAuthorized()
        ' Photo ids here count up from 1 in upload order, and photoset ids do the same, which the
        ' tests' expected ids rest on; Flickr itself assigns its own ids.
        Dim photoId As String = (account.Root.Elements("photo").Count() + 1).ToString()
        Dim copy As String = photoId & Path.GetExtension(filename)
        File.Copy(filename, Path.Combine(AccountFolder(), copy))
        account.Root.Add(New XElement("photo", New XAttribute("id", photoId), New XAttribute("file", copy), _
            New XAttribute("title", title), New XAttribute("description", description), New XAttribute("tags", tags), _
            New XAttribute("ispublic", isPublic), New XAttribute("isfamily", isFamily), New XAttribute("isfriend", isFriend)))
        SaveAccount(account)
        Return photoId
    End Function

    Public Function PhotosetsGetList() As Photosets
        Dim account As XDocument = OpenAuthorized()
        Return New Photosets With {.PhotosetCollection = account.Root.Elements("photoset").Select(AddressOf ToPhotoset).ToArray()}
    End Function

    Public Function PhotosetsCreate(ByVal title As String, ByVal primaryPhotoId As String) As Photoset
        Dim account As XDocument = OpenAuthorized()
        FindElement(account, "photo", primaryPhotoId)
        Dim created As New XElement("photoset", New XAttribute("id", (account.Root.Elements("photoset").Count() + 1).ToString()), _
            New XAttribute("title", title), New XElement("photo", New XAttribute("id", primaryPhotoId)))
        account.Root.Add(created)
        SaveAccount(account)
        Return ToPhotoset(created)
    End Function

    Public Sub PhotosetsAddPhoto(ByVal photosetId As String, ByVal photoId As String)
        Dim account As XDocument = OpenAuthorized()
        Dim photoset As XElement = FindElement(account, "photoset", photosetId)
        FindElement(account, "photo", photoId)
        If photoset.Elements("photo").Any(Function(member) member.Attribute("id").Value = photoId) Then Throw New FlickrException("Photo already in set: " & photoId)
        photoset.Add(New XElement("photo", New XAttribute("id", photoId)))
        SaveAccount(account)
    End Sub

    Private Shared Function ToPhotoset(ByVal element As XElement) As Photoset
        Return New Photoset With {.PhotosetId = element.Attribute("id").Value, .Title = element.Attribute("title").Value}
    End Function

    Private Shared Function AccountFolder() As String
        Dim folder As String = Environment.GetEnvironmentVariable("FLICKRNET_ACCOUNT")
        If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FlickrNet")
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Private Function OpenAccount() As XDocument
        If String.IsNullOrEmpty(apiKey) Then Throw New FlickrException("An API key is required.")
        Dim accountFile As String = Path.Combine(AccountFolder(), "account.xml")
        If File.Exists(accountFile) Then Return XDocument.Load(accountFile)
        Return New XDocument(New XElement("account"))
    End Function

    Private Function OpenAuthorized() As XDocument
        Dim account As XDocument = OpenAccount()
        FindElement(account, "token", token)
        Return account
    End Function

    Private Shared Sub SaveAccount(ByVal account As XDocument)
        account.Save(Path.Combine(AccountFolder(), "account.xml"))
    End Sub

    Private Shared Function FindElement(ByVal account As XDocument, ByVal kind As String, ByVal id As String) As XElement
        Dim found As XElement = account.Root.Elements(kind).FirstOrDefault(Function(element) element.Attribute("id").Value = id)
        If found Is Nothing Then Throw New FlickrException("Unknown " & kind & ": " & id)
        Return found
    End Function

End Class
