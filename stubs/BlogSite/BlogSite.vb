' Stand-in for the blog site, which cannot be reached here: serves the "new blogs" page
' (/new/?Paging=N) from a plain text list of blog IDs, one per line, 20 blogs a page, each
' link on its own line. Any other path gets 404.
' Usage: mono BlogSite.exe LIST PORT, then point the program at it with http_proxy.
Module BlogSite

    Const PageSize As Integer = 20

    Sub Main(ByVal args() As String)
        Dim ids() As String = System.IO.File.ReadAllLines(args(0))
        Dim listener As New HttpListener()
        ' Requests come through the proxy setting with the site's own Host, so any host is taken.
        listener.Prefixes.Add("http://+:" & args(1) & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim page As New System.Text.StringBuilder()
            If context.Request.Url.AbsolutePath = "/new/" Then
                page.AppendLine("<html><head><meta charset=""utf-8""><title>新着ブログ</title></head><body>")
                Dim first As Integer = CInt(Val(context.Request.QueryString("Paging"))) * PageSize
                For i As Integer = first To Math.Min(first + PageSize, ids.Length) - 1
                    page.AppendLine("<a href=""/" & ids(i) & "/diary/"">" & ids(i) & "</a>")
                Next
                page.AppendLine("</body></html>")
            Else
                context.Response.StatusCode = 404
            End If
            Dim body() As Byte = System.Text.Encoding.UTF8.GetBytes(page.ToString())
            context.Response.ContentType = "text/html; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
