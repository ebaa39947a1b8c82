''' <summary>
''' A form that crawls a website from the address typed in TextBox1 and writes an HTML sitemap and a
''' plain address list into a folder under My Documents. The click handler resets the display,
''' checks the network and that the address answers, and sets NorverelDir. NorverelSpider then runs
''' Spider, which calls GrabUrls one link level deep, and keeps only addresses whose stripped host
''' matches the start address, writing them into RichTextBox2. sitemap_part_2 and urllist both read
''' RichTextBox2 afterwards, so the rich text boxes carry the data between steps. Both files are
''' opened through the shell, and their paths are kept in Label7 and Label8 for Button3 and Button4.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Set only in Button1_Click_1, so it holds Nothing until the first run passes the address
    ''' check.
    ''' </summary>
    Dim NorverelDir As String
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click

        ' Starts the bar at 3, the same value the wrap in NorverelSpider and Spider resets to.
        ProgressBar1.Value = 3

        ' Clears the boxes left by any earlier run, so RichTextBox2 and RichTextBox3 do not carry
        ' old addresses and HTML into the new files.
        NorverelCleaning()


        If My.Computer.Network.IsAvailable Then

            If Not CheckAddress(TextBox1.Text) Then
                MessageBox.Show("The url you input is not valid; plese input a valid url and try again...", "SolneTia Sitemap Generator", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ProgressBar1.Value = 0
                Exit Sub
            End If

            NorverelStartNavigate.StartNorverelNavigate()
            ' The folder must be set before NorverelSpider and urllist, which both write into it.
            NorverelDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\SolneTia"
            If Not System.IO.Directory.Exists(NorverelDir) Then
                System.IO.Directory.CreateDirectory(NorverelDir)
            End If
            NorverelSpider()
            ' Must run after NorverelSpider, which fills RichTextBox2 with the same-site addresses.
            urllist()
        Else
            MessageBox.Show("You're not connected to a network; plese connect and try again...", "SolneTia Sitemap Generator", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ProgressBar1.Value = 0
        End If

    End Sub

    Function CheckAddress(ByVal URL As String) As Boolean
        Try
            ' Create throws on a malformed address or unsupported scheme, and GetResponse throws
            ' on connection failures and HTTP error statuses; any of these makes the function
            ' return False.
            Dim oRequest As System.Net.WebRequest = System.Net.WebRequest.Create(URL)
            Dim oResponse As System.Net.WebResponse = oRequest.GetResponse()
            ' The body is never read, so this only proves the address answers; the page is
            ' downloaded again later.
            oResponse.Close()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Called on load and before each run. Labels sit in two columns at x 15 and 110, in rows 25
    ''' pixels apart from y 135. RichTextBox4 gets the form height minus 265, so a 700-pixel form
    ''' gives 435.
    ''' </summary>
    Sub NorverelCleaning()

        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100

        Label1.Font = New Font(Label1.Font, FontStyle.Regular)
        Label1.ForeColor = Color.Black

        Dim height As Integer = 135

        Label1.Location = New Point(15, height)
        Label2.Location = New Point(110, height)

        Label3.Location = New Point(15, height + 25)
        Label4.Location = New Point(110, height + 25)

        Label5.Location = New Point(15, height + 50)
        Label6.Location = New Point(110, height + 50)

        RichTextBox4.Location = New Point(15, height + 80)
        RichTextBox4.Height = Me.Height - height - 130
        RichTextBox4.Width = 800

        Label1.Show()
        Label1.Text = "Now Checking:"
        Label2.Show()
        Label2.Text = ""

        Label5.Show()
        Label5.Text = "Page Count:"
        Label6.Show()
        ' The Integer 1 is converted to the text "1" on assignment.
        Label6.Text = 1

        Label3.Show()
        Label3.Text = "Website Title:"
        Label4.Show()
        Label4.Text = ""

        Label7.Text = ""
        ' Buttons 3 and 4 stay disabled until a new file path is stored in Label7 or Label8.
        Button3.Enabled = False

        Label8.Text = ""
        Button4.Enabled = False

        RichTextBox1.Clear()
        RichTextBox2.Clear()
        RichTextBox3.Clear()
        RichTextBox4.Clear()
        Me.Update()

    End Sub
    Sub NorverelSpider()

        Dim count As Integer = 0
        Dim norverelSitemap_part_1 As String
        Dim norverelSitemap_part_3 As String
        Dim norverelResourceName As String
        Dim client As New System.Net.WebClient
        ' The start page is fetched here only for its title, and fetched again inside Spider
        ' through GrabUrls.
        Dim norverelRtxt As String = client.DownloadString(TextBox1.Text)
        ' Leading whitespace inside the tag is skipped, and the lazy group stops at the first
        ' closing tag; with no title, Value is "" and Label4 stays empty.
        Dim norverelUrlTitle As String = System.Text.RegularExpressions.Regex.Match(norverelRtxt, "\<title\b[^>]*\>\s*(?<Title>[\s\S]*?)\</title\>", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Groups("Title").Value

        Label4.Text = norverelUrlTitle

        Dim norverelUrlString As String
        Dim norverelUrlAddress As String = stripUrlNorverel(TextBox1.Text)
        ' Depth 1 means the start page's links plus links newly found on each of those pages.
        Dim norverelAllUrls As ArrayList = Spider(TextBox1.Text, 1)

        For Each norverelProcessUrl As String In norverelAllUrls

            ' The bar steps by 3 and wraps back to 3 once past 97, so Value never exceeds the
            ' Maximum of 100 set in NorverelCleaning. 97 becomes 100, then resets to 3.
            If ProgressBar1.Value <= 97 Then
                ProgressBar1.Value += 3
            End If

            If ProgressBar1.Value > 97 Then
                ProgressBar1.Value = 3
            End If

            norverelUrlString = stripUrlNorverel(norverelProcessUrl)

            If norverelUrlString = norverelUrlAddress Then

                count += 1

                Label2.Text = norverelProcessUrl

                Label6.Text = count
                Me.Update()

                RichTextBox2.AppendText(norverelProcessUrl & Environment.NewLine)
                RichTextBox2.ScrollToCaret()
                RichTextBox4.AppendText(norverelProcessUrl & Environment.NewLine)
                RichTextBox4.ScrollToCaret()

            End If

        Next

        norverelResourceName = "sitemap_part_1"
        ' The resource comes back as Object and is converted to String on assignment, so it must
        ' hold text; parts 1 and 3 are written before and after the body from sitemap_part_2.
        norverelSitemap_part_1 = My.Resources.ResourceManager.GetObject(norverelResourceName)

        RichTextBox3.AppendText(norverelSitemap_part_1)

        ' The page total passed here equals the number of non-empty lines in RichTextBox2.
        sitemap_part_2(count)

        norverelResourceName = "sitemap_part_3"
        norverelSitemap_part_3 = My.Resources.ResourceManager.GetObject(norverelResourceName)

        RichTextBox3.AppendText(norverelSitemap_part_3)

        Dim pathToNorverelHtmlSitemap As String = NorverelDir & "\sitemap.html"

        Dim NorverelSWHtml As System.IO.StreamWriter
        ' False overwrites any sitemap.html left from an earlier run.
        NorverelSWHtml = My.Computer.FileSystem.OpenTextFileWriter(pathToNorverelHtmlSitemap, False)
        NorverelSWHtml.WriteLine(RichTextBox3.Text)
        NorverelSWHtml.Close()

        ProgressBar1.Value = 100

        Label1.Font = New Font(Label1.Font, FontStyle.Bold)
        Label1.ForeColor = Color.Green

        Label1.Text = "SolneTia Spider generated Sitemaps and saved them to Application Folder, ready to be uploaded to website server."
        Label2.Hide()
        Me.Update()

        ShellExecute(pathToNorverelHtmlSitemap)
        Label7.Text = pathToNorverelHtmlSitemap
        Button3.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts a file or address through the shell and returns False if Start throws, for example
    ''' when no program is associated. The Process object is always disposed, which releases it
    ''' without closing the started program.
    ''' </summary>
    Private Function ShellExecute(ByVal File As String) As Boolean

        Dim proc As New Process
        proc.StartInfo.FileName = File
        proc.StartInfo.UseShellExecute = True
        proc.StartInfo.RedirectStandardOutput = False
        Try
            proc.Start()
        Catch ex As Exception
            Return False
        Finally
            proc.Dispose()
        End Try
        Return True

    End Function


    ''' <summary>
    ''' numberOfPages is untyped, so it is an Object and is concatenated as text.
    ''' </summary>
    Sub sitemap_part_2(ByVal numberOfPages)

        RichTextBox3.AppendText("<h1>HTML Site Map</h1>" & Environment.NewLine)

        RichTextBox3.AppendText("<h2>" & HtmlText(Label4.Text) & "</h2>" & Environment.NewLine)

        RichTextBox3.AppendText("<h3><a href=""" & HtmlText(TextBox1.Text) & """>Homepage</a>" & Environment.NewLine)
        ' The "r" specifier formats the time in the RFC 1123 pattern.
        RichTextBox3.AppendText("Last updated: " & String.Format("{0:r}", DateTime.Now) & Environment.NewLine)
        RichTextBox3.AppendText("</h3>" & Environment.NewLine)

        RichTextBox3.AppendText("<table cellpadding=""0"" cellspacing=""0"" border=""0"" width=""100%"">" & Environment.NewLine)
        RichTextBox3.AppendText("<tr valign=""top"">" & Environment.NewLine)
        RichTextBox3.AppendText("<td class=""portionNorverel"" colspan=""100""><div class=""pageTitle"">" & Environment.NewLine)

        RichTextBox3.AppendText("<span class=""pagesMek"">Total Number of Pages: " & numberOfPages & " pages</span></div>" & Environment.NewLine)

        RichTextBox3.AppendText("<table cellpadding=""0"" cellspacing=""0"" border=""0"" width=""100%"">" & Environment.NewLine)


        Dim ln0, ln1, ln2, ln3 As String

        ' Each address ends with a newline, so Lines ends with an empty string, which is skipped.
        For Each norverelProcessUrl As String In RichTextBox2.Lines
            If norverelProcessUrl = "" Then Continue For

            ln0 = "<tr><td class=""lurlMek""><a href="""
            ln1 = """ title="""
            ln2 = """>"
            ln3 = "</a></td></tr>"

            Dim encodedUrl As String = HtmlText(norverelProcessUrl)

            ' The same encoded address serves as href, title and link text.
            RichTextBox3.AppendText(ln0 & encodedUrl & ln1 & encodedUrl & ln2 & encodedUrl & ln3 & Environment.NewLine)

        Next

    End Sub

    ''' <summary>
    ''' Decoding first stops text that is already encoded from being encoded twice: "a &amp;amp; b"
    ''' decodes to "a &amp; b" and encodes back to "a &amp;amp; b", not "a &amp;amp;amp; b".
    ''' </summary>
    Private Function HtmlText(ByVal value As String) As String
        Return System.Net.WebUtility.HtmlEncode(System.Net.WebUtility.HtmlDecode(value))
    End Function

    Sub urllist()

        ' RichTextBox4 held the spider log; clearing it leaves only the kept addresses for the
        ' text file.
        RichTextBox4.Clear()

        For Each norverelProcessUrl As String In RichTextBox2.Lines
            If norverelProcessUrl = "" Then Continue For
            RichTextBox4.AppendText(norverelProcessUrl & Environment.NewLine)
        Next

        Dim pathToNorverelUrlList As String = NorverelDir & "\urllist.txt"

        Dim NorverelSWTxt As System.IO.StreamWriter
        NorverelSWTxt = My.Computer.FileSystem.OpenTextFileWriter(pathToNorverelUrlList, False)
        ' Write adds no newline of its own, so the file ends with the newline after the last
        ' address.
        NorverelSWTxt.Write(RichTextBox4.Text)
        NorverelSWTxt.Close()

        ShellExecute(pathToNorverelUrlList)
        Label8.Text = pathToNorverelUrlList
        Button4.Enabled = True

    End Sub
    Public Function stripUrlNorverel(ByVal norverelProcessUrl As String) As String
        Dim norverelStrippedUrl As String = ""

        If norverelProcessUrl.ToUpper.Contains("HTTP://") Then
            norverelStrippedUrl = norverelProcessUrl.ToUpper.Replace("HTTP://", "")
        Else
            norverelStrippedUrl = norverelProcessUrl.ToUpper
        End If

        If norverelProcessUrl.ToUpper.Contains("WWW.") Then
            norverelStrippedUrl = norverelStrippedUrl.ToUpper.Replace("WWW.", "")
        Else
            norverelStrippedUrl = norverelStrippedUrl.ToUpper
        End If

        Return norverelStrippedUrl.Split(".")(0)

    End Function


    ''' <summary>
    ''' Breadth-first crawl: aLevel holds the pages of the current level, aNew the links first found
    ''' on them, and aReturn everything found so far. A depth below 1 returns only the start page's
    ''' links.
    ''' </summary>
    Private Function Spider(ByVal url As String, ByVal depth As Integer) As ArrayList

        Dim aReturn As New ArrayList

        Dim aLevel As ArrayList = GrabUrls(url)
        Dim aNew As New ArrayList

        aReturn.AddRange(aLevel)

        If depth < 1 Then Return aReturn

        For i As Integer = 1 To depth
            Dim j As Integer = 0
            For Each s As String In aLevel

                If ProgressBar1.Value <= 97 Then
                    ProgressBar1.Value += 3
                End If

                If ProgressBar1.Value > 97 Then
                    ProgressBar1.Value = 3
                End If

                j += 1
                ' The "A" line is logged before a page is fetched and the "B" line after, both
                ' numbered by the page's position j in the level.
                RichTextBox1.AppendText(j & "A - " & s & Environment.NewLine)
                RichTextBox1.ScrollToCaret()
                RichTextBox4.AppendText(j & "A - " & s & Environment.NewLine)
                RichTextBox4.ScrollToCaret()
                Label2.Text = s
                Label6.Text = j
                Me.Update()
                ' Passing aReturn and aNew drops links already found earlier or on this level, so
                ' each address is fetched at most once per crawl.
                Dim aFound As ArrayList = GrabUrls(s, aReturn, aNew)
                RichTextBox1.AppendText(j & "B - " & s & Environment.NewLine)
                RichTextBox1.ScrollToCaret()
                RichTextBox4.AppendText(j & "B - " & s & Environment.NewLine)
                RichTextBox4.ScrollToCaret()
                Label2.Text = s
                Label6.Text = j
                Me.Update()
                aNew.AddRange(aFound)
            Next
            ' A fresh list is made after the merge because aLevel now refers to the old aNew
            ' object, and adding to that object would change the next level.
            aLevel = aNew
            aReturn.AddRange(aNew)
            aNew = New ArrayList
        Next
        Return aReturn

    End Function


    ''' <summary>
    ''' Only double-quoted href values are matched. Because "." does not cross newlines here, an
    ''' anchor split over lines is not found. Any exception, such as a failed download or a bad url,
    ''' returns the links collected up to that point, which is an empty list if the failure came
    ''' before the loop.
    ''' </summary>
    Private Function GrabUrls(ByVal url As String) As ArrayList

        Dim arrUrls As New ArrayList

        Try
            Dim sPattern As String = "<a.*?href=""(.*?)"".*?>(.*?)</a>"

            Dim wc As New Net.WebClient
            Dim sHtml As String = wc.DownloadString(url)
            Dim mRegex As New Text.RegularExpressions.Regex(sPattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Compiled)
            Dim match As Text.RegularExpressions.Match = mRegex.Match(sHtml)
            Dim bUri As New Uri(url)

            While match.Success
                Dim s As String = match.Groups(1).Value
                If Not s.StartsWith("http://") AndAlso Not s.StartsWith("www.") Then
                    Dim nUri As Uri = Nothing
                    If Uri.TryCreate(bUri, s, nUri) Then s = nUri.ToString
                End If
                If Not arrUrls.Contains(s) Then arrUrls.Add(s)
                match = match.NextMatch()
            End While

        Catch ex As Exception

        End Try
        Return arrUrls

    End Function

    ''' <summary>
    ''' The two lists are only read, not reassigned or changed.
    ''' </summary>
    Private Function GrabUrls(ByVal url As String, ByRef aReturn As ArrayList, ByRef aNew As ArrayList) As ArrayList

        Dim arrUrls As ArrayList = GrabUrls(url)
        Dim arrUrls2 As New ArrayList

        For Each s As String In arrUrls
            If Not aReturn.Contains(s) AndAlso Not aNew.Contains(s) Then
                arrUrls2.Add(s)
            End If
        Next

        Return arrUrls2

    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        NorverelCleaning()

        ' The / gives a Double, which is rounded to even on assignment: (1920 - 815) / 2 = 552.5
        ' becomes 552.
        Dim x As Integer = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Dim y As Integer = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2

        Me.Location = New Point(x, y)

        Dim fileExecuting = System.Reflection.Assembly.GetExecutingAssembly.Location
        Dim pinfo As FileVersionInfo
        pinfo = FileVersionInfo.GetVersionInfo(fileExecuting)
        Dim NorverelVersion As String = pinfo.FileVersion
        Me.Text = "SolneTia Sitemap Generator - Version " & NorverelVersion

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ShellExecute("http://www.solnetia.com/")
        FormNorverelVersion.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Label7 holds the path stored at the end of NorverelSpider, the only place that enables
        ' this button.
        ShellExecute(Label7.Text)
        FormNorverelSpider.Show()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ShellExecute(Label8.Text)
        FormNorverelSpider.Show()
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        ' Hiding the label and focusing TextBox1 lets typing start at once.
        Label9.Visible = False
        TextBox1.Focus()
    End Sub

End Class
