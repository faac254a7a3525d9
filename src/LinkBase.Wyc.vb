Imports System.Data.OleDb
Imports System.Linq
Imports System.Text.RegularExpressions

Namespace LinkBase

    ' 伪原创: applies a scheme (wyc) to an article; reads the program's database.
    Public Module WycFun

        ' Applies the scheme named schemeTitle: the replacement words (badkws) in the content when rpcontent is 1 and in
        ' the title when rptitle is 1; with usemykws, each keyword of the classes in mykwsclass found in the content
        ' becomes a link to its url. Only text outside HTML tags changes. False when there is no such scheme.
        Public Function ApplyWyc(schemeTitle As String, ByRef title As String, ByRef content As String) As Boolean
            Dim rpc, rpt, use As Boolean, classes As String() = Nothing
            Using r As OleDbDataReader = db_record("select * from wyc order by id")
                Do
                    If Not r.Read() Then Return False
                Loop Until r("title") & "" = schemeTitle
                rpc = Val(r("rpcontent") & "") = 1
                rpt = Val(r("rptitle") & "") = 1
                use = Val(r("usemykws") & "") = 1
                classes = (r("mykwsclass") & "").Split("|"c)
            End Using
            Dim words As New Dictionary(Of String, String), links As New Dictionary(Of String, String)
            Using r As OleDbDataReader = db_record("select kws,rpkws from badkws order by id")
                While r.Read()
                    If r(0) & "" <> "" AndAlso Not words.ContainsKey(r(0)) Then words.Add(r(0), r(1) & "")
                End While
            End Using
            If use Then
                Using r As OleDbDataReader = db_record("select kws,url,class from mykws order by id")
                    While r.Read()
                        If r(0) & "" <> "" AndAlso Not links.ContainsKey(r(0)) AndAlso classes.Contains(r(2) & "") Then
                            links.Add(r(0), "<a href=""" & (r(1) & "").Replace("""", "&quot;") & """>" & r(0) & "</a>")
                        End If
                    End While
                End Using
            End If
            If rpt Then title = Swap(title, words, False)
            If rpc Then content = Swap(content, words, False)
            content = Swap(content, links, True)
            Return True
        End Function

        ' Replaces, in one pass and longest first, each key of words found in the text outside tags (and outside
        ' <a>…</a> when skipLinks) by its value.
        Private Function Swap(html As String, words As Dictionary(Of String, String), skipLinks As Boolean) As String
            If words.Count = 0 OrElse html = "" Then Return html
            Dim re As New Regex(String.Join("|", words.Keys.OrderByDescending(Function(k) k.Length).Select(Function(k) Regex.Escape(k))))
            Dim parts As String() = Regex.Split(html, "(<[^>]*>)"), inA As Boolean
            For i As Integer = 0 To parts.Length - 1
                If i Mod 2 = 1 Then
                    If Regex.IsMatch(parts(i), "^<a\b", RegexOptions.IgnoreCase) Then inA = True
                    If Regex.IsMatch(parts(i), "^</a\s*>", RegexOptions.IgnoreCase) Then inA = False
                ElseIf Not (skipLinks AndAlso inA) Then
                    parts(i) = re.Replace(parts(i), Function(m) words(m.Value))
                End If
            Next
            Return String.Concat(parts)
        End Function
    End Module

End Namespace
