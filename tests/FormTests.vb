''' <summary>
''' The form tests share the program's default instances, so they stay in one class and never
''' run in parallel.
''' </summary>
Public Class FormTests

    Private Shared Function Form1() As Sitemap_Generator.Form1
        Dim form = Sitemap_Generator.My.MyProject.Forms.Form1
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartTitlesTheWindowWithTheFileVersion()
        Assert.EndsWith("- Version 1.0.0.0", Form1().Text)
    End Sub

    <Fact>
    Public Sub ClickOnTheHintUncoversTheAddressBox()
        Dim form = Form1()
        form.Label9.Visible = True
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.Label9, {EventArgs.Empty})
        Assert.False(form.Label9.Visible)
        Assert.True(form.TextBox1.Focused)
    End Sub

End Class
