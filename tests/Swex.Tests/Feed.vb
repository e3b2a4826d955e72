Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' Runs the weather feed stand-in on a free port of 127.0.0.1 as the proxy of this process's web
''' requests, with a data file that the tests write, and keeps the request lines it logs.
''' </summary>
Public Class Feed
    Implements IDisposable

    Public ReadOnly DataFile As String = Path.GetTempFileName()
    Private ReadOnly _requests As New List(Of String)
    Private ReadOnly _process As Process
    Private ReadOnly _port As Integer

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        _port = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "WeatherFeed", "WeatherFeed.exe") & """ " & _port & " """ & DataFile & """")
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        _process = Process.Start(start)
        AddHandler _process.OutputDataReceived, Sub(sender, e)
                                                    If e.Data Is Nothing Then Return
                                                    SyncLock _requests
                                                        _requests.Add(e.Data)
                                                    End SyncLock
                                                End Sub
        _process.BeginOutputReadLine()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", _port)
        WaitFor("Weather feed stand-in on")
    End Sub

    Public Sub SetStation(ByVal code As String, ByVal readings As String)
        File.WriteAllText(DataFile, code & " " & readings & vbLf)
    End Sub

    ''' <summary>
    ''' The stations asked for since the last call. The stand-in answers one request after another,
    ''' so a marker request of our own, once logged, follows every earlier one.
    ''' </summary>
    Public Function TakeRequests() As List(Of String)
        Dim marker As String = "marker" & Guid.NewGuid().ToString("N")
        Try
            WebRequest.Create("http://feed.invalid/stations/" & marker & ".xml").GetResponse().Close()
        Catch ex As WebException
        End Try
        WaitFor(marker)
        SyncLock _requests
            Dim stations As List(Of String) = _requests.FindAll(Function(line) line.StartsWith("GET") AndAlso Not line.Contains(marker))
            _requests.Clear()
            Return stations
        End SyncLock
    End Function

    Private Sub WaitFor(ByVal text As String)
        For attempt As Integer = 1 To 200
            SyncLock _requests
                If _requests.Exists(Function(line) line.Contains(text)) Then Return
            End SyncLock
            Threading.Thread.Sleep(50)
        Next
        Throw New TimeoutException("The weather feed stand-in did not log " & text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _process.Kill()
        File.Delete(DataFile)
    End Sub

End Class

<CollectionDefinition("Feed")>
Public Class FeedCollection
    Implements ICollectionFixture(Of Feed)
End Class
