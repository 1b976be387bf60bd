' Stand-in for the types of the FlickrNet client library that the program uses; see Flickr.vb.

Public Enum AuthLevel
    Write
End Enum

Public Class Auth
    Public Property Token As String
End Class

Public Class Photoset
    Public Property PhotosetId As String
    Public Property Title As String
End Class

Public Class Photosets
    Public Property PhotosetCollection As Photoset()
End Class

Public Class FlickrException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
