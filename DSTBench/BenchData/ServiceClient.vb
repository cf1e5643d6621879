Imports System.Globalization
Imports System.Net

''' <summary>
''' Talks to the bench service over HTTP: requests are form-encoded, answers are plain text
''' ("key=value" lines, or the ranking page URL for an upload). The program sets ServiceUrl from its
''' settings at start.
''' </summary>
Public NotInheritable Class ServiceClient

    Public Shared Property ServiceUrl As String = "http://localhost:8642/"

    ''' <summary>True when the bench service answers at ServiceUrl (any HTTP reply counts).</summary>
    Public Shared Function IsInternet() As Boolean
        Try
            Send("")
            Return True
        Catch ex As WebException
            Return ex.Response IsNot Nothing
        End Try
    End Function

    ''' <summary>GET when body is Nothing, else POST of the form-encoded body. Returns the reply text.</summary>
    Friend Shared Function Send(path As String, Optional body As String = Nothing) As String
        Dim req = CType(WebRequest.Create(New Uri(New Uri(ServiceUrl), path)), HttpWebRequest)
        req.Timeout = 10000
        If body IsNot Nothing Then
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            Dim bytes = Text.Encoding.UTF8.GetBytes(body)
            Using s = req.GetRequestStream()
                s.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Using resp = req.GetResponse(), reader As New StreamReader(resp.GetResponseStream())
            Return reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>Form-encodes values under the names of t's constructor parameters, each name followed by suffix.</summary>
    Friend Shared Function Encode(t As Type, values As Object(), Optional suffix As String = "") As String
        Dim parameters = t.GetConstructors()(0).GetParameters()
        Return String.Join("&", parameters.Select(Function(p, i) p.Name & suffix & "=" & Uri.EscapeDataString(Convert.ToString(values(i), CultureInfo.InvariantCulture))))
    End Function

    ''' <summary>Reads "key=value" lines of an answer.</summary>
    Friend Shared Function Answer(text As String) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each line In text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim eq = line.IndexOf("="c)
            If eq > 0 Then values(line.Substring(0, eq)) = line.Substring(eq + 1)
        Next
        Return values
    End Function

    ''' <summary>Logs in to the service for one product ("dbd" or "dst"). An empty answer when it can't be reached.</summary>
    Friend Shared Function Login(product As String, email As String, password As String) As Dictionary(Of String, String)
        Try
            Return Answer(Send("login", "product=" & product & "&email=" & Uri.EscapeDataString(If(email, "")) & "&password=" & Uri.EscapeDataString(If(password, ""))))
        Catch ex As WebException
            Return New Dictionary(Of String, String)
        End Try
    End Function

    ''' <summary>The licence named by the answer, or NOLicensed (0) when it names none.</summary>
    Friend Shared Function License(Of T As Structure)(values As Dictionary(Of String, String)) As T
        Dim value As T = Nothing
        If values.ContainsKey("license") AndAlso [Enum].TryParse(values("license"), value) Then Return value
        Return Nothing
    End Function
End Class
