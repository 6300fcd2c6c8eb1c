' Form6's jobs, run through its own controls. Message boxes and dialogs are answered from a
' timer, as a user would click them; each test opens the form in a fresh working folder.
Public Class Form6Tests

    ''' <summary>
    ''' Both captions are answered with OK by the timer, and each appearance is recorded in
    ''' answered, so tests can check which boxes came up and in what order.
    ''' </summary>
    Private Const TrialNotice As String = "評価版の制限について"
    Private Const Done As String = " 完了"

    ' Captions of the boxes and dialogs answered, in order.
    Private ReadOnly answered As New List(Of String)

    ' Answers each box or dialog whose caption is given by clicking the button named after it.
    Private Function Answer(ByVal ParamArray captionThenButton() As String) As Timer
        ' A timer with a Tick event ticks on the UI thread even while a modal box runs its own
        ' message loop, so it can click inside a box that is still blocking PerformClick.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Copied with ToArray because clicking a button closes the box, which changes
                ' OpenForms while it is being walked.
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    ' Captions sit at even positions. In Answer(TrialNotice, "OK", Done, "OK"), a
                    ' window titled "OK" matches position 1 and the Mod 2 check skips it.
                    Dim i As Integer = Array.IndexOf(captionThenButton, box.Text)
                    If i >= 0 AndAlso i Mod 2 = 0 AndAlso box.Visible Then
                        answered.Add(box.Text)
                        ' First throws if the box has no button with the paired text.
                        box.Controls.OfType(Of Button)().First(Function(b) b.Text = captionThenButton(i + 1)).PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        ' The caller disposes it with Using, so nothing is answered after the test ends.
        Return timer
    End Function

    Private Shared Sub EnterFreshFolder()
        ' A random folder keeps the tests' files apart. Relative paths used later, such as the
        ' drive path checked in the first test, resolve against this folder.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
    End Sub

    ' Form6 shown as the program shows it, beside the stand-in for drive C: that Mono needs.
    Private Shared Function OpenForm() As Form6
        EnterFreshFolder()
        ' Made here because OpenForm never runs the entry point, and the first test shows that the
        ' entry point creates this folder.
        Directory.CreateDirectory("C:/k8h7nka6h")
        Dim form As New Form6()
        form.Show()
        Return form
    End Function

    Private Shared Function FreePort() As Integer
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        ' Port 0 lets the system choose a free port. It is released at once so the listener, or in
        ' the failure test nobody at all, can take it.
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ' The blog site on this machine: the program's download reaches it through the default proxy.
    Private Shared Function Serve(ByVal page As String) As HttpListener
        Dim port As Integer = FreePort()
        Dim site As New HttpListener()
        ' The "+" prefix accepts any Host, since proxied requests still name the blog site's host.
        site.Prefixes.Add("http://+:" & port & "/")
        site.Start()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        Threading.Tasks.Task.Run(
            Sub()
                ' Serves exactly one request with the page, whatever path it asks for.
                Dim context As HttpListenerContext = site.GetContext()
                Dim body() As Byte = Text.Encoding.UTF8.GetBytes(page)
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.Close()
            End Sub)
        Return site
    End Function

    Private Shared Function ResultFile(ByVal form As Form6) As String
        Return form.MyDocumentfilePath & "\rakutenID\楽天ブログＩＤ＿全てのジャンル.txt"
    End Function

    <Fact>
    Public Sub ProgramOpensForm6WithItsIconAndCreatesItsFolders()
        EnterFreshFolder()
        Dim shown As Form6 = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    shown = Application.OpenForms.OfType(Of Form6)().FirstOrDefault()
                    ' Stopping first keeps the tick from firing again. Closing the main form ends
                    ' the program's message loop, so Invoke returns.
                    If shown IsNot Nothing Then timer.Stop() : shown.Close()
                End Sub
            timer.Start()
            GetType(Form6).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
        ' The icon actually shown must be transparent at pixel (8, 8).
        Assert.Equal(0, shown.Icon.ToBitmap().GetPixel(8, 8).A)
        Assert.True(Directory.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "rakutenID")))
        Assert.True(Directory.Exists("C:\k8h7nka6h"))
    End Sub

    <Fact>
    Public Sub LinkOpensTheFileDialog()
        Using form As Form6 = OpenForm(), answering As Timer = Answer("ファイルを選択してください", "Cancel")
            Dim link As LinkLabel = CType(form.Controls("LinkLabel1"), LinkLabel)
            ' OnLinkClicked is not public, so it is called through reflection to raise LinkClicked
            ' for the first link, as a user's click would.
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        End Using
        Assert.Equal({"ファイルを選択してください"}, answered)
    End Sub

    <Fact>
    Public Sub GenreButtonSavesTheBlogIdsOfThePageInOrder()
        ' Diary links are mixed with navigation links, and some share a line. Only the diary IDs
        ' are expected, in page order, with "-" and "_" kept.
        Dim page As String = String.Join(vbLf,
            "<html><head><title>新着ブログ</title></head><body>",
            "<div><a href=""/new/"">新着</a> <a href=""/help/"">ヘルプ</a></div>",
            "<a href=""/alpha/diary/"">alpha</a>",
            "<p>日記</p>",
            "<a href=""/beta-2/diary/"">beta</a>",
            "<a href=""/gamma_3/diary/"">gamma</a>",
            "<a href=""/delta/diary/"">delta</a> <a href=""/new/"">新着</a> <a href=""/epsilon/diary/"">epsilon</a>",
            "</body></html>")
        Using site As HttpListener = Serve(page), form As Form6 = OpenForm(), answering As Timer = Answer(TrialNotice, "OK", Done, "OK")
            CType(form.Controls("Button5"), Button).PerformClick()
            Assert.Equal({TrialNotice, Done}, answered)
            Assert.Equal({"alpha", "beta-2", "gamma_3", "delta", "epsilon"}, File.ReadAllLines(ResultFile(form)))
        End Using
    End Sub

    <Fact>
    Public Sub ExtractionWithNoSiteReportsTheFailureAndKeepsTheLastResult()
        ' Nothing listens on this port, so the download cannot connect.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", FreePort())
        Using form As Form6 = OpenForm(), answering As Timer = Answer(TrialNotice, "OK", Done, "OK", " 失敗", "OK")
            ' A previous result that has to survive the failure.
            File.WriteAllText(ResultFile(form), "alpha")
            CType(form.Controls("Button24"), Button).PerformClick()
            ' Done is answerable but must not appear; the failure box comes after the notice.
            Assert.Equal({TrialNotice, " 失敗"}, answered)
            Assert.Equal("alpha", File.ReadAllText(ResultFile(form)))
            Assert.Equal(0, CType(form.Controls("ProgressBar1"), ProgressBar).Value)
        End Using
    End Sub

    <Theory>
    <InlineData("Yes", "停止")>
    <InlineData("No", "")>
    Public Sub StopButtonSetsTheStopFlagOnlyOnYes(ByVal button As String, ByVal flag As String)
        Using form As Form6 = OpenForm(), answering As Timer = Answer("停止", button)
            CType(form.Controls("Button222"), Button).PerformClick()
            ' The flag holds "停止" after Yes and stays empty after No.
            Assert.Equal(flag, form.stoping)
        End Using
    End Sub

End Class
