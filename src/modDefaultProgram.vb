Module modDefaultProgram

    ' With UseShellExecute, Windows opens a URL or a document with the program associated with it.
    ' Mono here does not hand it on to xdg-open and throws, so on Unix xdg-open is started itself.
    Public Sub StartWithDefaultProgram(ByVal pvStartInfo As ProcessStartInfo)

        If Environment.OSVersion.Platform = PlatformID.Unix Then
            pvStartInfo.Arguments = """" & pvStartInfo.FileName & """"
            pvStartInfo.FileName = "xdg-open"
        End If

        Process.Start(pvStartInfo)?.Dispose()

    End Sub

End Module
