Public Class FormNorverelSpider

    ''' <summary>
    ''' Shows the crawl log that Spider writes into the hidden RichTextBox1 of the main window.
    ''' </summary>
    Private Sub FormNorverelSpider_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RichTextBox1.Text = Form1.RichTextBox1.Text
    End Sub

End Class
