' Stand-in for the etree site on this machine, which reaches no such site: a small HTTP server on
' 127.0.0.1 that answers md5_lookup.php?md5=X from a tab-separated file of md5 and shnid lines, the
' way the program's LookupChecksumAtEtree reads the answer: no shnid gives a page saying "No sources
' found with that checksum", one a redirect to shninfo_detail.php?shnid=N, several a page listing them.
' Usage: mono etree_stand_in.exe PORT DATA_FILE
Imports System.Net

Module etree_stand_in

    Sub Main(ByVal args() As String)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim page As String = ""
            Select Case context.Request.Url.AbsolutePath
                Case "/md5_lookup.php"
                    Dim md5 As String = context.Request.QueryString("md5")
                    Dim shnids As New Collections.Generic.List(Of String)
                    For Each line As String In IO.File.ReadAllLines(args(1))
                        Dim fields() As String = Split(line, vbTab)
                        If UBound(fields) >= 1 AndAlso LCase(Trim(fields(0))) = LCase(md5) Then shnids.Add(Trim(fields(1)))
                    Next
                    If shnids.Count = 0 Then
                        page = "No sources found with that checksum: " & md5
                    ElseIf shnids.Count = 1 Then
                        context.Response.Redirect("/shninfo_detail.php?shnid=" & shnids(0))
                    Else
                        For Each shnid As String In shnids
                            page = page & "<a href=""/shninfo_detail.php?shnid=" & shnid & """>" & shnid & "</a><br>" & vbLf
                        Next
                    End If
                Case "/shninfo_detail.php"
                    page = "shnid " & context.Request.QueryString("shnid")
                Case Else
                    context.Response.StatusCode = 404
            End Select
            Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes("<html><body>" & page & "</body></html>")
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
