' Stand-in for the weather feed server that the weather plug-in reads. It listens on 127.0.0.1 and
' answers as the program's HTTP proxy (http_proxy points at it): a request for
' .../stations/<code>.xml gets an RSS document whose item description holds that station's
' readings, taken from a plain data file (one line per station: the code, then the readings),
' read again on every request. A station the file does not list gets 404.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions

Module Program

    Sub Main(ByVal args() As String)
        Dim port As Integer = CInt(args(0))
        Dim dataFile As String = args(1)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Weather feed stand-in on 127.0.0.1:" & port & ", stations from " & dataFile)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream(), dataFile)
                Catch ex As IOException
                    Console.WriteLine("Connection lost: " & ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As NetworkStream, ByVal dataFile As String)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine As String = reader.ReadLine()
        ' The headers are read to the blank line that ends them; none of them matters here.
        Do While reader.ReadLine() <> String.Empty
        Loop
        Dim station As Match = Regex.Match(requestLine, "/stations/([^/?. ]+)\.xml")
        Dim readings As String = Nothing
        If station.Success Then readings = FindReadings(dataFile, station.Groups(1).Value)
        Dim status As String = "200 OK"
        Dim body As String
        If readings Is Nothing Then
            status = "404 Not Found"
            body = "No such station"
        Else
            body = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf &
                "<rss version=""2.0""><channel><title>Station " & station.Groups(1).Value & "</title>" &
                "<description>Current conditions</description>" &
                "<item><title>Current Conditions</title><description><![CDATA[" & readings & "]]></description></item>" &
                "</channel></rss>" & vbCrLf
        End If
        Console.WriteLine(requestLine & " -> " & status)
        Dim content() As Byte = Encoding.UTF8.GetBytes(body)
        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf &
            "Content-Type: text/xml; charset=utf-8" & vbCrLf &
            "Content-Length: " & content.Length & vbCrLf &
            "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(content, 0, content.Length)
    End Sub

    ''' <summary>
    ''' The readings of the station's line, or Nothing when the file has none. Blank lines and
    ''' lines starting with # are skipped.
    ''' </summary>
    Private Function FindReadings(ByVal dataFile As String, ByVal code As String) As String
        For Each line As String In File.ReadAllLines(dataFile)
            line = line.Trim()
            If line = String.Empty OrElse line.StartsWith("#") Then Continue For
            Dim parts() As String = line.Split(New Char() {" "c, ControlChars.Tab}, 2)
            If parts(0) = code AndAlso parts.Length = 2 Then Return parts(1).Trim()
        Next
        Return Nothing
    End Function

End Module
