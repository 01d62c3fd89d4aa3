Imports System.Net
Imports System.Net.Sockets

Public Class VersionTests
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the system pick a free loopback port.
    ''' </summary>
    Private ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)
    Private RequestLine As String

    Public Sub New()
        Listener.Start()
        ' Routes the program's web requests through the listener, so the version check reaches it
        ' whatever host it names.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", CType(Listener.LocalEndpoint, IPEndPoint).Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Stop()
        WebRequest.DefaultWebProxy = Nothing
    End Sub

    ''' <summary>
    ''' Answers the next request with text, as the version server would through the proxy.
    ''' </summary>
    Private Sub Answer(ByVal text As String)
        ' Accepts one connection in the background, reads the request line, skips the headers up
        ' to the blank line, and replies with text. ASCII gives one byte per character, so
        ' text.Length is also the body's byte count.
        Listener.BeginAcceptTcpClient(
            Sub(result)
                Using client As TcpClient = Listener.EndAcceptTcpClient(result), stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    RequestLine = reader.ReadLine()
                    ' ReadLine gives Nothing at the end of the stream, and VB compares Nothing as
                    ' equal to "", so the loop ends there too.
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim reply As Byte() = System.Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & text.Length & vbCrLf & vbCrLf & text)
                    stream.Write(reply, 0, reply.Length)
                End Using
            End Sub, Nothing)
    End Sub

    <Fact>
    Public Sub NewerVersionIsShownOnLoadAndNoServerGivesNothing()
        Answer("2.5")
        ' Load checks the version only while CheckedOnce is empty.
        CheckedOnce = ""
        RaiseLoad()

        Assert.Equal("2.5", CheckedOnce)
        ' A request through a proxy carries the full address in its request line, so the test
        ' looks only for the path.
        Assert.Contains("/crawlnotes/version.txt", RequestLine)
        Assert.Contains("2.5", window_Data.lbl_NewVersion.Text)
        Assert.DoesNotContain("notes-site", window_Data.lbl_NewVersion.Text)
        Assert.Equal(Color.Green, window_Data.lbl_NewVersion.ForeColor)

        ' With the listener stopped the proxy refuses connections, and the check is expected to
        ' give "".
        Listener.Stop()
        Assert.Equal("", CheckForNewVersion())
    End Sub
End Class
