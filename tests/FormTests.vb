''' <summary>
''' The form tests share the program's default instances, so they stay in one class and never
''' run in parallel.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Returns the project's default Form1 instance after showing it, so its Load handler has run
    ''' and TextBox1 can take focus; every test gets this same instance.
    ''' </summary>
    Private Shared Function Form1() As Sitemap_Generator.Form1
        Dim form = Sitemap_Generator.My.MyProject.Forms.Form1
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartTitlesTheWindowWithTheFileVersion()
        ' Holds only while the assembly's file version is 1.0.0.0.
        Assert.EndsWith("- Version 1.0.0.0", Form1().Text)
    End Sub

    <Fact>
    Public Sub ClickOnTheHintUncoversTheAddressBox()
        Dim form = Form1()
        form.Label9.Visible = True
        ' OnClick is protected on Control, so reflection is used to raise the label's Click event
        ' the way a user click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.Label9, {EventArgs.Empty})
        Assert.False(form.Label9.Visible)
        ' Focus can only be reported because Form1() showed the window.
        Assert.True(form.TextBox1.Focused)
    End Sub

    ''' <summary>
    ''' Binding port 0 makes the system pick an unused loopback port, and stopping the listener
    ''' right away frees that number for the caller.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Serves a small site on 127.0.0.1 until disposed: the start page links to a page, to a
    ''' page in a subfolder that links one level deeper, and to localhost on another port.
    ''' </summary>
    Private Shared Function ServeSite(ByVal root As String) As Net.HttpListener
        ' Keys are request paths as Url.AbsolutePath gives them. The third start-page link names
        ' another host and an unserved port. Both a.html and the start page link sub/b.html, and
        ' c.html is reached only through b.html's relative link.
        Dim pages As New Dictionary(Of String, String) From {
            {"/", "<html><head><title>Tom &amp; Jerry</title></head><body>" & vbLf &
                  "<a href=""a.html"">A</a>" & vbLf & "<a href=""sub/b.html"">B</a>" & vbLf &
                  "<a href=""http://localhost:" & FreePort() & "/"">Other</a></body></html>"},
            {"/a.html", "<a href=""sub/b.html"">B</a>" & vbLf & "<a href=""/"">Home</a>"},
            {"/sub/b.html", "<a href=""c.html"">C</a>"},
            {"/sub/c.html", "<p>C</p>"}}
        Dim listener As New Net.HttpListener
        ' HttpListener prefixes must end with a slash, and the addresses built by the callers do.
        listener.Prefixes.Add(root)
        listener.Start()
        Dim serve As New Threading.Thread(
            Sub()
                While listener.IsListening
                    Try
                        ' GetContext blocks until a request arrives; once the listener is disposed
                        ' it throws, the Catch swallows that, and the loop ends because
                        ' IsListening is then false.
                        Dim context = listener.GetContext()
                        Dim body As String = Nothing
                        ' Unknown paths such as /missing.html get 404 with an empty body.
                        context.Response.StatusCode = If(pages.TryGetValue(context.Request.Url.AbsolutePath, body), 200, 404)
                        Dim bytes = Text.Encoding.UTF8.GetBytes(If(body, ""))
                        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                        context.Response.Close()
                    Catch ex As Exception
                    End Try
                End While
            End Sub)
        ' A background thread cannot keep the test process alive after the tests finish.
        serve.IsBackground = True
        serve.Start()
        Return listener
    End Function

    Private Shared Function CrawlLocalSite() As Sitemap_Generator.Form1
        Dim form = Form1()
        ' The same string is both the crawl start and the listener prefix.
        form.TextBox1.Text = "http://127.0.0.1:" & FreePort() & "/"
        Using site = ServeSite(form.TextBox1.Text)
            ' The assertions after this call need the crawl to be finished when the click returns,
            ' because End Using closes the site.
            form.Button1.PerformClick()
        End Using
        Return form
    End Function

    <Fact>
    Public Sub CrawlListsTheSameSitePagesAndSavesBothFiles()
        Dim form = CrawlLocalSite()
        Dim root = form.TextBox1.Text
        ' This is the order the crawl lists pages in. Each page appears once, and the localhost
        ' link is left out.
        Dim pages = {root & "a.html", root & "sub/b.html", root, root & "sub/c.html"}

        ' Carriage returns are removed so that only the LF-separated list, with its trailing
        ' newline, is compared.
        Assert.Equal(String.Join(vbLf, pages) & vbLf, form.RichTextBox2.Text.Replace(vbCr, ""))
        Assert.Equal("4", form.Label6.Text)
        ' The title keeps the &amp; entity as it was written in the page.
        Assert.Equal("Tom &amp; Jerry", form.Label4.Text)
        Assert.True(form.Button3.Enabled AndAlso form.Button4.Enabled)

        Dim folder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\SolneTia"
        Dim html = IO.File.ReadAllText(folder & "\sitemap.html")
        Dim resources = Sitemap_Generator.My.Resources.ResourceManager
        ' TrimEnd drops any whitespace written after the closing resource part.
        Assert.StartsWith(resources.GetString("sitemap_part_1"), html)
        Assert.EndsWith(resources.GetString("sitemap_part_3"), html.TrimEnd())
        Assert.Contains("<h2>Tom &amp; Jerry</h2>", html)
        For Each page In pages
            ' Assert.Single proves each page is linked exactly once.
            Assert.Single(Text.RegularExpressions.Regex.Matches(html, "class=""lurlMek""><a href=""" & page & """"))
        Next
        ' Counting every absolute link with this class rules out extra entries, such as the
        ' localhost page.
        Assert.Equal(pages.Length, Text.RegularExpressions.Regex.Matches(html, "class=""lurlMek""><a href=""http").Count)
        Assert.Equal(pages, IO.File.ReadAllLines(folder & "\urllist.txt").Where(Function(line) line <> ""))
    End Sub

    <Fact>
    Public Sub CrawlRulesForAddressesAndSiteKeys()
        Dim root = "http://127.0.0.1:" & FreePort() & "/"
        Dim form = Form1()
        Using site = ServeSite(root)
            ' CheckAddress is called inside the Using block because it reaches the server: a 404
            ' counts as false and a 200 as true.
            Assert.False(form.CheckAddress(""))
            Assert.False(form.CheckAddress("http//no address"))
            Assert.False(form.CheckAddress(root & "missing.html"))
            Assert.True(form.CheckAddress(root & "a.html"))
        End Using
        Assert.Equal(form.stripUrlNorverel("http://www.example.com/a.html"), form.stripUrlNorverel("http://example.com/"))
        Assert.NotEqual(form.stripUrlNorverel("http://example.com/"), form.stripUrlNorverel("http://other.com/"))
    End Sub

    <Fact>
    Public Sub ViewButtonsOpenTheCrawlLog()
        Dim form = CrawlLocalSite()
        Dim root = form.TextBox1.Text
        ' Both view buttons open the same crawl log window.
        For Each button In {form.Button3, form.Button4}
            button.PerformClick()
            Dim log = Sitemap_Generator.My.MyProject.Forms.FormNorverelSpider
            Assert.True(log.Visible)
            Assert.Contains("1A - " & root & "a.html" & vbLf & "1B - " & root & "a.html", log.RichTextBox1.Text)
            Assert.Contains("2B - " & root & "sub/b.html", log.RichTextBox1.Text)
            ' Closing the default instance disposes it, so the next loop gets a new one from
            ' My.Forms.
            log.Close()
        Next
    End Sub

    <Fact>
    Public Sub HelpAndVersionOpensTheVersionForm()
        Form1().Button2.PerformClick()
        Dim version = Sitemap_Generator.My.MyProject.Forms.FormNorverelVersion
        Assert.True(version.Visible)
        ' The expected version is read the same way the version form reads it.
        Assert.Contains(FileVersionInfo.GetVersionInfo(GetType(Sitemap_Generator.Form1).Assembly.Location).FileVersion, version.Label1.Text)
        version.Close()
    End Sub

End Class
