' Stand-in for the video site, which can't be had here: a small HTTP server on a loopback port that
' ELTAZA reaches through the http_proxy setting. It serves the search feed, the video info and the
' media files for the videos in catalogue.txt; each media file is a real MP4 of the video's length,
' made with ffmpeg the first time it is asked for.
' Start: mono VideoSite.exe [port]   (8642 when no port is given)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Web

Module VideoSite

    Private Class Video
        Public Id As String
        Public Seconds As Integer
        Public Itags As String()
        Public Title As String
    End Class

    Private ReadOnly catalogue As New List(Of Video)
    Private ReadOnly media As String = Path.Combine(Path.GetTempPath(), "videosite-media")
    Private ReadOnly making As New Object

    Sub Main(ByVal args As String())
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalogue.txt"))
            If line.StartsWith("#") OrElse line.Trim() = "" Then Continue For
            Dim f As String() = line.Split(ControlChars.Tab)
            catalogue.Add(New Video With {.Id = f(0), .Seconds = CInt(f(1)), .Itags = f(2).Split(","c), .Title = f(3)})
        Next
        Directory.CreateDirectory(media)
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 0, CInt(args(0)), 8642))
        listener.Start()
        Console.WriteLine("video site stand-in listening on " & listener.LocalEndpoint.ToString())
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub() Answer(client))
        Loop
    End Sub

    ' Reads one request: an absolute address in the request line (through a proxy), or a path
    ' routed by its Host header. Answers it and closes the connection.
    Private Sub Answer(ByVal client As TcpClient)
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                If target.StartsWith("http://") Then target = target.Substring(target.IndexOf("/"c, 7))
                Dim pathPart As String = target.Split("?"c)(0)
                Dim query = HttpUtility.ParseQueryString(If(target.Contains("?"), target.Substring(target.IndexOf("?"c) + 1), ""))
                If pathPart = "/feeds/api/videos" Then
                    Send(stream, "200 OK", "application/atom+xml; charset=UTF-8", Encoding.UTF8.GetBytes(Feed(query)))
                ElseIf pathPart = "/get_video_info" AndAlso Find(query("video_id")) IsNot Nothing Then
                    Send(stream, "200 OK", "application/x-www-form-urlencoded", Encoding.ASCII.GetBytes(Info(Find(query("video_id")))))
                ElseIf pathPart.StartsWith("/videoplayback/") AndAlso Find(pathPart.Split("/"c)(2)) IsNot Nothing Then
                    Send(stream, "200 OK", "video/mp4", File.ReadAllBytes(MediaFile(Find(pathPart.Split("/"c)(2)))))
                Else
                    Send(stream, "404 Not Found", "text/plain", Encoding.ASCII.GetBytes("not found"))
                End If
            End Using
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

    Private Sub Send(ByVal stream As Stream, ByVal status As String, ByVal type As String, ByVal body As Byte())
        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

    Private Function Find(ByVal id As String) As Video
        Return catalogue.FirstOrDefault(Function(v) v.Id = id)
    End Function

    ' The entries whose titles hold every word of q, max-results at a time from start-index (from
    ' 1), with a next link while more remain.
    Private Function Feed(ByVal query As Specialized.NameValueCollection) As String
        Dim words As String() = If(query("q"), "").ToLowerInvariant().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim hits = catalogue.Where(Function(v) words.All(Function(w) v.Title.ToLowerInvariant().Contains(w))).ToList()
        Dim max As Integer = If(query("max-results") Is Nothing, 25, CInt(query("max-results")))
        Dim start As Integer = If(query("start-index") Is Nothing, 1, CInt(query("start-index")))
        Dim xml As New StringBuilder("<?xml version='1.0' encoding='UTF-8'?><feed xmlns='http://www.w3.org/2005/Atom' xmlns:media='http://search.yahoo.com/mrss/'>")
        xml.Append("<title type='text'>Videos matching: " & Escape(query("q")) & "</title>")
        If start - 1 + max < hits.Count Then
            xml.Append("<link rel='next' type='application/atom+xml' href='http://gdata.youtube.com/feeds/api/videos?start-index=" & (start + max) &
                       "&amp;max-results=" & max & "&amp;q=" & HttpUtility.UrlEncode(query("q")) & "'/>")
        End If
        For Each v As Video In hits.Skip(start - 1).Take(max)
            xml.Append("<entry><id>http://gdata.youtube.com/feeds/api/videos/" & v.Id & "</id><title type='text'>" & Escape(v.Title) &
                       "</title><media:group><media:content url='http://www.youtube.com/v/" & v.Id & "' duration='" & v.Seconds & "'/></media:group></entry>")
        Next
        Return xml.Append("</feed>").ToString()
    End Function

    Private Function Escape(ByVal text As String) As String
        Return System.Security.SecurityElement.Escape(If(text, ""))
    End Function

    ' One entry per stream, "url=<address>&type=<mime>&itag=<n>", joined by commas and URL-encoded
    ' twice. A video with no streams in the catalogue is no longer available: the reply says so.
    Private Function Info(ByVal v As Video) As String
        If v.Itags(0) = "" Then Return "status=fail&reason=This+video+is+unavailable."
        Dim streams = v.Itags.Select(Function(itag) "url=http://www.youtube.com/videoplayback/" & v.Id & "/" & itag & ".mp4&type=video/mp4&itag=" & itag)
        Return "status=ok&url_encoded_fmt_stream_map=" & HttpUtility.UrlEncode(HttpUtility.UrlEncode(String.Join(",", streams)))
    End Function

    Private Function MediaFile(ByVal v As Video) As String
        Dim file As String = Path.Combine(media, v.Id & ".mp4")
        SyncLock making
            If Not IO.File.Exists(file) Then
                Dim ffmpeg As Process = Process.Start(New ProcessStartInfo("ffmpeg", "-y -loglevel error -f lavfi -i testsrc=size=160x120:rate=10:duration=" & v.Seconds &
                    " -f lavfi -i sine=frequency=440:duration=" & v.Seconds & " -c:v libx264 -preset ultrafast -c:a aac -shortest """ & file & ".part.mp4""") With {.UseShellExecute = False})
                ffmpeg.WaitForExit()
                IO.File.Move(file & ".part.mp4", file)
            End If
        End SyncLock
        Return file
    End Function

End Module
