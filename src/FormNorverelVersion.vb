''' <summary>
''' Fills the version window's label on load with the file version read from the running assembly's
''' file metadata. The version is followed by four numbered steps for crawling a site and opening
''' the saved sitemap.html and urllist.txt.
''' </summary>
Public Class FormNorverelVersion

    Private Sub FormNorverelVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim fileExecuting = System.Reflection.Assembly.GetExecutingAssembly.Location
        Dim pinfo As FileVersionInfo
        pinfo = FileVersionInfo.GetVersionInfo(fileExecuting)

        Label1.Text = "Version " & pinfo.FileVersion & Environment.NewLine & Environment.NewLine &
            "1. Input the website address in this format: http://www.example.com/" & Environment.NewLine &
            "2. Click Crawl Website." & Environment.NewLine &
            "3. sitemap.html and urllist.txt are saved in the program's folder under your documents folder, ready to be uploaded to the website's server." & Environment.NewLine &
            "4. Click View HTML Sitemap or View urllist.txt to open them."

    End Sub

End Class
