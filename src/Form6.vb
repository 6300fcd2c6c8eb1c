' Scrapes one listing page of Rakuten blogs, pulls each blog's path ID out of the diary links in
' it and saves the IDs to a text file under Documents\rakutenID. Button24_Click drives the run: it
' downloads into C:\k8h7nka6h\VBTest.txt, then Button2_Click writes the matching anchors to
' test1.txt, and Button3_Click strips their prefix into test.txt. Button24_Click then strips the
' suffix into the final file and deletes the scratch files. The field stoping is shared between
' the run loop and Button222_Click, and MyDocumentfilePath must be set by Form6_Load before any
' run or dialog uses it.
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Net


Public Class Form6
    ''' <summary>
    ''' Documents folder path, set on load and used both for the output file and as the starting
    ''' folder of the file dialog.
    ''' </summary>
    Public MyDocumentfilePath As String
    ''' <summary>
    ''' Stop flag; the run loop ends once this equals "停止", and 初期設定_Click clears it at the start of
    ''' each run.
    ''' </summary>
    Public stoping As String = ""
    ''' <summary>
    ''' Creates the output folder and the scratch folder up front so the later StreamWriter calls
    ''' have somewhere to write.
    ''' </summary>
    Sub Form6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        MyDocumentfilePath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        System.IO.Directory.CreateDirectory(MyDocumentfilePath & "\rakutenID")
        System.IO.Directory.CreateDirectory("C:\k8h7nka6h")

    End Sub
    ''' <summary>
    ''' Stage one: reads the downloaded HTML (UTF-8, code page 65001) and writes every diary anchor
    ''' it finds to test1.txt, one per line.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With no local handler, an error here goes back to the caller, so during a run it reaches
        ' Button24_Click's 失敗 handler.
        On Error GoTo 0

        'ファイルを読み込む
        Dim sr As New System.IO.StreamReader("C:\k8h7nka6h\VBTest.txt", System.Text.Encoding.GetEncoding(65001))
        ' 全てを読み込む
        Dim strz = sr.ReadToEnd
        sr.Close()


        Dim sw As New StreamWriter("C:\k8h7nka6h\test1.txt")

        ' 正規表現にマッチした文字列を取得
        Dim reg As Regex = New Regex("<a href=""/[^""]*/diary/"">", RegexOptions.IgnoreCase)
        ' If nothing matches, the loop body never runs and test1.txt is left empty, so the final
        ' output file is empty too.
        Dim m As MatchCollection = reg.Matches(strz)
        Dim ma As Match
        Dim stdout As TextWriter = Console.Out
        For Each ma In m
            sw.AutoFlush = True
            Dim writer As System.IO.TextWriter = _
              TextWriter.Synchronized(sw)
            ' Console output is pointed at the file writer, so each Console.WriteLine below lands
            ' in test1.txt with a trailing newline.
            Console.SetOut(writer)

            Console.WriteLine(ma.Value)
        Next
        sw.Close()
        ' Puts back the console writer saved before the loop so later Console output goes to the
        ' normal stream again.
        Console.SetOut(stdout)

    End Sub

    ''' <summary>
    ''' Stage two: removes the leading `&lt;a href="/` from each line of test1.txt, so `&lt;a
    ''' href="/abc/diary/"&gt;` becomes `abc/diary/"&gt;` in test.txt.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo 0

        'ファイルを読み込む
        Dim sr As New System.IO.StreamReader("C:\k8h7nka6h\test1.txt", System.Text.Encoding.GetEncoding(65001))
        ' 全てを読み込む
        Dim strz = sr.ReadToEnd
        sr.Close()
        ' Replace( <a href="/の箇所を削除)
        Dim replaced As String = System.Text.RegularExpressions.Regex.Replace(strz, "<a href=""/", "")

        Dim fn As String = "C:\k8h7nka6h\test.txt"
        Dim enc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(65001)
        Dim sw As New System.IO.StreamWriter(fn, False, enc)
        sw.Write(replaced)
        sw.Close()
    End Sub


    ''' <summary>
    ''' Same suffix strip as the last step of Button24_Click, but its result goes to testend.txt in
    ''' the scratch folder.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next

        'ファイルを読み込む
        Dim sr As New System.IO.StreamReader("C:\k8h7nka6h\test.txt", System.Text.Encoding.GetEncoding(65001))
        ' 全てを読み込む
        Dim strz = sr.ReadToEnd
        sr.Close()
        ' Replace( /diary/">の箇所を削除)
        Dim replaced As String = System.Text.RegularExpressions.Regex.Replace(strz, "/diary/"">", "")

        Dim fn As String = "C:\k8h7nka6h\testend.txt"
        Dim enc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(65001)
        Dim sw As New System.IO.StreamWriter(fn, False, enc)
        sw.Write(replaced)
        sw.Close()

    End Sub

    ''' <summary>
    ''' Each of these genre buttons runs the same full scrape through Button24_Click.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        ' A failed download or file step ends the run at 失敗, which reports it, keeps the last
        ' result and deletes the scratch files.
        On Error GoTo 失敗

        初期設定_Click(Nothing, Nothing)
        ' Page counter; since max is 0, the loop fetches only Paging=0, so one page is downloaded.
        Dim i1 As Long
        ' 総ページ数を指定
        Dim max = 0

        For i1 = 0 To max 'い１が０からマックスまでの間
            ' The page number is appended to the query string, so i1 = 0 gives ...?Paging=0.
            Dim url As String = "http://plaza.rakuten.co.jp/new/?Paging=" & i1

            ' Webクライアントの作成（http(s)以外から取得する場合はここも工夫すればOK）
            Dim webClient As New WebClient()

            ' 文字コードを指定
            webClient.Encoding = System.Text.Encoding.GetEncoding(65001)

            ' ダウンロードを実行
            Dim html As String = webClient.DownloadString(url)

            ' Webクライアントの破棄
            webClient.Dispose()

            'プログレスバー進捗
            ProgressBar1.Maximum = 100
            ' Lets the form handle pending clicks during the run, which is how a Button222 stop
            ' request can set stoping before the check below.
            Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(5)
            ' The range was set to 0–100 just above, so i1 must stay within 100 here or the
            ' assignment raises an error and jumps to 失敗.
            ProgressBar1.Value = i1

            Dim fn As String = "C:\k8h7nka6h\VBTest.txt"
            Dim enc As System.Text.Encoding = _
                System.Text.Encoding.GetEncoding(65001)


            ' Opened in append mode so that each page's HTML is added to the end of VBTest.txt
            ' rather than replacing what an earlier page wrote.
            Dim sw As New System.IO.StreamWriter(fn, True, enc)
            sw.Write(html)
            sw.Close()
            'ここに停止button
            If stoping = "停止" Then
                ' Setting the counter to max makes Next step past the limit, so the current page
                ' is kept and the loop ends.
                i1 = max
            End If

        Next

        ' These two steps must run in this order, because each one reads the file the previous
        ' step wrote.
        Button2_Click(Nothing, Nothing)
        Button3_Click(Nothing, Nothing)
        'ファイルを読み込む
        Dim sr As New System.IO.StreamReader("C:\k8h7nka6h\test.txt", System.Text.Encoding.GetEncoding(65001))
        ' 全てを読み込む
        Dim strz = sr.ReadToEnd
        sr.Close()
        ' Replace( /diary/">の箇所を削除)
        Dim replaced As String = System.Text.RegularExpressions.Regex.Replace(strz, "/diary/"">", "")

        ' Final step: removes `/diary/">`, so `abc/diary/">` ends as `abc`, and overwrites the
        ' output file with the list of bare IDs.
        Dim fn2 As String = MyDocumentfilePath & "\rakutenID\楽天ブログＩＤ＿全てのジャンル.txt"
        Dim enc2 As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(65001)
        Dim sw2 As New System.IO.StreamWriter(fn2, False, enc2)
        sw2.Write(replaced)
        sw2.Close()
        ' Scratch files are removed only after the result is written, so the next run starts with
        ' an empty VBTest.txt to append to.
        System.IO.File.Delete("C:\k8h7nka6h\VBTest.txt")
        System.IO.File.Delete("C:\k8h7nka6h\test.txt")
        System.IO.File.Delete("C:\k8h7nka6h\test1.txt")
        終了設定_Click(Nothing, Nothing)
        Exit Sub
失敗:
        ' Err.Description holds the message of whichever step failed, from this method or from
        ' Button2 or Button3.
        MsgBox(Err.Description, MsgBoxStyle.Critical, " 失敗")
        ProgressBar1.Value = 0
        System.IO.File.Delete("C:\k8h7nka6h\VBTest.txt")
        System.IO.File.Delete("C:\k8h7nka6h\test.txt")
        System.IO.File.Delete("C:\k8h7nka6h\test1.txt")


    End Sub

    ''' <summary>
    ''' Another genre button that runs the same full scrape through Button24_Click.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)


    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error Resume Next

        Button24_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, so pressing Enter does not stop the
    ''' run.
    ''' </summary>
    Private Sub Button222_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button222.Click
        On Error Resume Next

        Dim result As DialogResult
        result = MessageBox.Show("本当に停止しますか？", _
                             "停止", _
                             MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button2)

        ' Only sets the flag; the run stops at its next check, after the current page is saved.
        If result = DialogResult.Yes Then
            stoping = "停止"

        ElseIf result = DialogResult.No Then
            '　何も処理はしない

        End If

        ' ガベコレが発生するから
        ' 不要なメモリを回収する
        GC.Collect()

        ' 総メモリ使用量を表示する
        Console.WriteLine(GC.GetTotalMemory(False))
    End Sub
    ''' <summary>
    ''' Shows the trial-version notice, then resets the stop flag and progress bar for a fresh run.
    ''' </summary>
    Private Sub 初期設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next

        Dim result As DialogResult
        result = MessageBox.Show("評価版のエクスポート機能は全てのジャンルのブログＩＤ20名分に制限" & vbLf & _
                                 "されております。もし、お試し頂きお気に召しましたら制限を解除した" & vbLf & _
                                 "フル機能をご利用頂けます正式版のご購入をお勧めいたします。", _
                            "評価版の制限について", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2)

        If result = DialogResult.Yes Then

        End If

        'プログレス
        stoping = ""
        ProgressBar1.Minimum = 0
        ' The download loop sets Maximum to 100 afterwards, so this 200 applies only until the
        ' first page is fetched.
        ProgressBar1.Maximum = 200
        ProgressBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Sets the progress bar back to 0.
    ''' </summary>
    Private Sub タイマーループ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next

        'プログレス
        ProgressBar1.Value = 0

    End Sub

    ''' <summary>
    ''' Reports completion and clears the progress bar; it is called only after the output file is
    ''' written.
    ''' </summary>
    Private Sub 終了設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next

        MsgBox(" 完了しました。　 ", , " 完了")

        'プログレス
        ProgressBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Lets the user pick a saved ID file, starting in the rakutenID folder, and opens it with the
    ''' program the system associates with that file type.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next

        'ファイルを開くダイアログボックスの作成
        Dim ofd As New System.Windows.Forms.OpenFileDialog()
        'タイトル名決定
        ofd.Title = "ファイルを選択してください"
        'デフォルトフォルダ選択
        ofd.InitialDirectory = MyDocumentfilePath & "\rakutenID"
        '初期表示するファイル名を選択
        ofd.FileName = "初期表示するファイル名をココに書く"
        'ファイルの種類
        ofd.Filter = _
            "テキスト ファイル|*.txt;*.log"
        'ファイルの種類の初期選択
        ofd.FilterIndex = 2
        'ダイアログを閉じる前に現在のディレクトリを復元する
        ofd.RestoreDirectory = True
        'ヘルプボタンを表示する
        ofd.ShowHelp = True
        '読み取り専用ファイルを開く
        ofd.ShowReadOnly = True
        '初期状態で、読み取り専用ファイルを開く
        ofd.ReadOnlyChecked = True
        'ファイルの存在を確認する
        ofd.CheckFileExists = True
        'パスの存在を確認する
        ofd.CheckPathExists = True
        '無効な文字が含まれている時に警告する
        ofd.ValidateNames = True
        'ダイアログを表示する
        If ofd.ShowDialog() = _
                System.Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイルを開く
            System.Diagnostics.Process.Start(ofd.FileName)
        End If
        'リソースを解放する
        ofd.Dispose()
    End Sub

End Class
