' Downloads a short text from a fixed web address and returns it decoded as ASCII, or an empty
' string if the request throws; the WebClient is disposed in either case.
Imports System.Net
Public Module VersionCheck
    Public CheckedOnce As String = ""

    Public Function CheckForNewVersion() As String

        Dim client As WebClient = Nothing
        Try
            client = New WebClient()
            client.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            Dim responseArray As Byte() = client.DownloadData("http://downloads.example/crawlnotes/version.txt")

            CheckForNewVersion = System.Text.Encoding.ASCII.GetString(responseArray)
        Catch
            CheckForNewVersion = ""
        Finally
            If client IsNot Nothing Then client.Dispose()
        End Try
    End Function
End Module
