' Stand-in for the web for Free's collectors: serves a folder of pages on 127.0.0.1 and searches them.
' Usage: mono WebServer.exe <port> <folder>. GET /<path> gives the file's bytes; GET /search?q=<kw>&in=<subfolder> lists matching pages.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Module WebServer
    Dim root As String

    Sub Main(ByVal args() As String)
        root = Path.GetFullPath(args(1))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("WebServer on 127.0.0.1:" & args(0) & " serving " & root)
        Do
            Dim ctx = listener.GetContext()
            ThreadPool.QueueUserWorkItem(AddressOf Answer, ctx)
        Loop
    End Sub

    Sub Answer(ByVal state As Object)
        Dim ctx As HttpListenerContext = state
        Dim raw As String = ctx.Request.RawUrl
        Dim q As Integer = raw.IndexOf("?"c)
        Dim urlPath As String = Uri.UnescapeDataString(If(q < 0, raw, raw.Substring(0, q)))
        Dim body As Byte()
        Dim charset As String = Nothing
        Try
            If urlPath = "/search" Then
                body = Encoding.UTF8.GetBytes(Search(If(q < 0, "", raw.Substring(q + 1))))
                charset = "utf-8"
            Else
                Dim file As String = Path.Combine(root, urlPath.TrimStart("/"c))
                If Not System.IO.File.Exists(file) Then
                    ctx.Response.StatusCode = 404
                    body = Encoding.UTF8.GetBytes("Not found")
                Else
                    body = System.IO.File.ReadAllBytes(file)
                    charset = MetaCharset(body)
                End If
            End If
            ' Every reply, files of any kind and the 404 text included, is sent as text/html,
            ' unlike a usual web server, which sends a content type matching the file.
            ctx.Response.ContentType = "text/html" & If(charset Is Nothing, "", "; charset=" & charset)
            ctx.Response.ContentLength64 = body.Length
            ctx.Response.OutputStream.Write(body, 0, body.Length)
        Catch ex As Exception
            Console.WriteLine(raw & ": " & ex.Message)
        End Try
        ctx.Response.Close()
    End Sub

    ' The charset a page declares in a meta tag, or Nothing.
    Function MetaCharset(ByVal bytes As Byte()) As String
        Dim m = Regex.Match(Encoding.ASCII.GetString(bytes), "<meta[^>]*charset\s*=\s*[""']?([\w-]+)", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value.ToLower(), Nothing)
    End Function

    ' A results page with a link to each page under the folder "in" whose text holds keyword q.
    Function Search(ByVal query As String) As String
        Dim kw As String = "", folder As String = ""
        For Each pair In query.Split("&"c)
            Dim kv = pair.Split(New Char() {"="c}, 2)
            Dim v As String = If(kv.Length > 1, Uri.UnescapeDataString(kv(1).Replace("+", " ")), "")
            If kv(0) = "q" Then kw = v
            If kv(0) = "in" Then folder = v
        Next
        Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""><title>" & Esc(kw) & " - 搜索</title></head><body><ul>" & vbLf)
        Dim dir As String = Path.Combine(root, folder)
        If kw <> "" AndAlso Directory.Exists(dir) Then
            Dim files = Directory.GetFiles(dir, "*.htm*", SearchOption.AllDirectories)
            Array.Sort(files, StringComparer.Ordinal)
            For Each f In files
                If Not (f.EndsWith(".htm") OrElse f.EndsWith(".html")) Then Continue For
                Dim bytes = File.ReadAllBytes(f)
                Dim html As String = Encoding.GetEncoding(If(MetaCharset(bytes), "utf-8")).GetString(bytes)
                Dim text As String = WebUtility.HtmlDecode(Regex.Replace(html, "<(script|style)[\s\S]*?</\1>|<[^>]*>", " ", RegexOptions.IgnoreCase))
                If text.IndexOf(kw, StringComparison.OrdinalIgnoreCase) < 0 Then Continue For
                Dim t = Regex.Match(html, "<title[^>]*>([\s\S]*?)</title>", RegexOptions.IgnoreCase)
                Dim title As String = If(t.Success, WebUtility.HtmlDecode(t.Groups(1).Value).Trim(), Path.GetFileName(f))
                Dim href As String = String.Join("/", Array.ConvertAll(f.Substring(root.Length).Trim(Path.DirectorySeparatorChar).Split(Path.DirectorySeparatorChar), Function(s) Uri.EscapeDataString(s)))
                sb.Append("<li><a href=""/" & href & """>" & Esc(title) & "</a></li>" & vbLf)
            Next
        End If
        Return sb.Append("</ul></body></html>").ToString()
    End Function

    ' HtmlEncode on Mono turns Chinese into &#...; entities: escape only the markup characters.
    Function Esc(ByVal s As String) As String
        Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function
End Module
