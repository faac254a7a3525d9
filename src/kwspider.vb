Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.kwspider

    ''' <summary>
    ''' The keyword spider's shared filter settings, copied from the form before a run starts.
    ''' </summary>
    Public Class kwspider
        Public Shared chkkwsmustin As Boolean
        Public Shared chkkwsmustover As Boolean
        Public Shared chkkwsmustoversize As Integer
    End Class

    ''' <summary>Fetching pages and taking their links, title and main text.</summary>
    Public Class Spider
        Const Opt As RegexOptions = RegexOptions.IgnoreCase

        ''' <summary>The page as text in charset; without one, the server's or the page's own charset, else UTF-8.</summary>
        Public Shared Function GetHtml(ByVal url As String, Optional ByVal charset As String = "") As String
            Using wc As New WebClient
                wc.Proxy = Nothing
                Dim b As Byte() = wc.DownloadData(url)
                If charset = "" Then charset = Regex.Match(wc.ResponseHeaders("Content-Type") & "", "charset=([\w-]+)", Opt).Groups(1).Value
                If charset = "" Then charset = Regex.Match(Encoding.ASCII.GetString(b), "<meta[^>]*charset\s*=\s*[""']?([\w-]+)", Opt).Groups(1).Value
                Return Encoding.GetEncoding(If(charset = "", "utf-8", charset)).GetString(b)
            End Using
        End Function

        ''' <summary>The keyword as UTF-8 for an address.</summary>
        Public Shared Function UrlEncode(ByVal s As String) As String
            Return Uri.EscapeDataString(s)
        End Function

        ''' <summary>The absolute http addresses the page links to, relative ones resolved against baseUrl.</summary>
        Public Shared Function GetLinks(ByVal html As String, ByVal baseUrl As String) As List(Of String)
            Dim list As New List(Of String)
            For Each m As Match In Regex.Matches(html, "<a\s[^>]*href\s*=\s*[""']?([^""'\s>]+)", Opt)
                Dim u As Uri = Nothing
                If Uri.TryCreate(New Uri(baseUrl), WebUtility.HtmlDecode(m.Groups(1).Value), u) AndAlso u.Scheme.StartsWith("http") AndAlso Not list.Contains(u.AbsoluteUri) Then list.Add(u.AbsoluteUri)
            Next
            Return list
        End Function

        ''' <summary>The page's &lt;title&gt;, or its first &lt;h1&gt;.</summary>
        Public Shared Function GetTitle(ByVal html As String) As String
            Dim m As Match = Regex.Match(html, "<title[^>]*>([\s\S]*?)</title>", Opt)
            If Not m.Success OrElse GetText(m.Groups(1).Value) = "" Then m = Regex.Match(html, "<h1[^>]*>([\s\S]*?)</h1>", Opt)
            Return GetText(m.Groups(1).Value)
        End Function

        ''' <summary>The HTML of the block holding the most text, blocks being what lies between container tags.</summary>
        Public Shared Function GetMain(ByVal html As String) As String
            html = Regex.Replace(html, "<(head|script|style)[\s\S]*?</\1>|<!--[\s\S]*?-->", "", Opt)
            Dim best As String = "", bestLen As Integer = 0
            For Each part As String In Regex.Split(html, "</?(?:html|body|div|td|tr|table|article|section|header|footer|nav|ul|ol|li|form)\b[^>]*>", Opt)
                Dim n As Integer = GetText(part).Length
                If n > bestLen Then best = part.Trim() : bestLen = n
            Next
            Return best
        End Function

        ''' <summary>Plain text: tags dropped, entities decoded, white space collapsed.</summary>
        Public Shared Function GetText(ByVal html As String) As String
            Return Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(html & "", "<[^>]*>", " ")), "\s+", " ").Trim()
        End Function
    End Class

End Namespace
