Module NorverelStartNavigate

    ''' <summary>
    ''' Marks the start of the crawl on the main window: the entered address is the page now
    ''' being checked.
    ''' </summary>
    Sub StartNorverelNavigate()
        Form1.Label2.Text = Form1.TextBox1.Text
        Form1.Update()
    End Sub

End Module
