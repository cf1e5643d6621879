' Stands in for the bench service (licence, machine registration, result upload and ranking), on this machine only.
' Start: mono stubs/BenchService/bin/Debug/BenchService.exe [port]   (port 8642 by default, as DSTBench's BenchServiceUrl setting)
' The licence answer always refuses. Registration hands out increasing IDs; uploads are kept in memory
' and ranked by bandwidth on the page whose URL the upload answers.
Imports System.Net
Imports System.Text

''' <summary>
''' Serves requests one at a time: Main hands each to Answer, which reads the url-encoded body
''' through ReadForm and picks a reply by path, and any exception becomes a 400 reply with its
''' message. Ids holds both per-prefix counters ("env", "osm", "com") and the ID already given to
''' each full name. An upload splits its fields by the suffix after the last underscore into samples
''' tagged with the upload's number, which the ranking page groups by upload and cre_ID and
''' averages.
''' </summary>
Module BenchService

    Private ReadOnly Ids As New Dictionary(Of String, Long)
    Private ReadOnly Samples As New List(Of Dictionary(Of String, String))
    Private Uploads As Integer

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 8642)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Console.WriteLine("Bench service stand-in on http://localhost:" & port & "/")
        Do
            Dim ctx = listener.GetContext()
            Dim reply As String
            Try
                reply = Answer(ctx.Request, ctx.Response)
            Catch ex As Exception
                ctx.Response.StatusCode = 400
                reply = ex.Message
            End Try
            Dim bytes = Encoding.UTF8.GetBytes(reply)
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Private Function Answer(request As HttpListenerRequest, response As HttpListenerResponse) As String
        Dim form = ReadForm(request)
        response.ContentType = "text/plain; charset=utf-8"
        Select Case request.Url.AbsolutePath
            Case "/"
                Return "Bench service stand-in"
            Case "/login"
                Return "license=NOLicensed" & vbLf & "id=0" & vbLf & "ip=" & request.RemoteEndPoint.Address.ToString
            Case "/register"
                Return "env=" & NextId("env") & vbLf &
                       "osm=" & IdOf("osm:" & form("OSName")) & vbLf &
                       "com=" & IdOf("com:" & form("OSName") & "/" & form("OSCompilation"))
            Case "/upload"
                Uploads += 1
                ' Each value is named <parameter>_<sample index>.
                For Each sample In form.Keys.GroupBy(Function(k) k.Substring(k.LastIndexOf("_"c) + 1))
                    Samples.Add(sample.ToDictionary(Function(k) k.Substring(0, k.LastIndexOf("_"c)), Function(k) form(k)))
                    Samples.Last()("upload") = CStr(Uploads)
                Next
                Return request.Url.GetLeftPart(UriPartial.Authority) & "/ranking/" & Uploads & "/"
        End Select
        If request.Url.AbsolutePath.StartsWith("/ranking/") Then
            response.ContentType = "text/html; charset=utf-8"
            Return Ranking()
        End If
        response.StatusCode = 404
        Return "Not found"
    End Function

    ''' <summary>One row per uploaded command (upload and cre_ID), its samples averaged, best bandwidth first.</summary>
    Private Function Ranking() As String
        Dim html As New StringBuilder("<html><body><h1>Ranking</h1><table border=""1""><tr><th>#</th><th>Upload</th><th>Drive</th><th>Letter</th><th>Preset</th><th>Command</th><th>Samples</th><th>MiB/s</th><th>IOPS</th><th>Latency (usec)</th></tr>")
        Dim rows = Samples.GroupBy(Function(s) s("upload") & "/" & s("cre_ID")).
            Select(Function(g) New With {.First = g.First, .Count = g.Count,
                                         .Bw = g.Average(Function(s) Val(s("Bw"))) / 1000, .Iops = g.Average(Function(s) Val(s("Iops"))), .Lat = g.Average(Function(s) Val(s("Lat")))}).
            OrderByDescending(Function(r) r.Bw).ToList
        For n = 0 To rows.Count - 1
            Dim r = rows(n)
            html.Append("<tr><td>" & n + 1 & "</td><td>" & r.First("upload") & "</td><td>" & WebUtility.HtmlEncode(r.First("Vendor") & " " & r.First("Product")) &
                        "</td><td>" & WebUtility.HtmlEncode(r.First("Letter")) & "</td><td>" & WebUtility.HtmlEncode(r.First("prs_ID")) & "</td><td>" & WebUtility.HtmlEncode(r.First("cre_ID")) &
                        "</td><td>" & r.Count & "</td><td>" & r.Bw.ToString("0.00") & "</td><td>" & r.Iops.ToString("0") & "</td><td>" & r.Lat.ToString("0.00") & "</td></tr>")
        Next
        Return html.Append("</table></body></html>").ToString
    End Function

    Private Function NextId(key As String) As Long
        Ids(key) = If(Ids.ContainsKey(key), Ids(key), 0) + 1
        Return Ids(key)
    End Function

    ''' <summary>The same ID for the same name, a new one for a new name.</summary>
    Private Function IdOf(name As String) As Long
        If Not Ids.ContainsKey(name) Then Ids(name) = NextId(name.Substring(0, 3))
        Return Ids(name)
    End Function

    Private Function ReadForm(request As HttpListenerRequest) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        If Not request.HasEntityBody Then Return form
        Using reader As New IO.StreamReader(request.InputStream, Encoding.UTF8)
            For Each pair In reader.ReadToEnd().Split("&"c)
                Dim eq = pair.IndexOf("="c)
                If eq > 0 Then form(Uri.UnescapeDataString(pair.Substring(0, eq))) = Uri.UnescapeDataString(pair.Substring(eq + 1).Replace("+", " "))
            Next
        End Using
        Return form
    End Function
End Module
