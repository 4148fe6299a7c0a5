''' <summary>
''' Checks startup by calling the application's protected OnCreateMainForm through reflection, then
''' confirming that the main form is the one Form() returns and that its images, its icon, and the
''' about form's icon and text are loaded.
''' </summary>
Public Class StartTests
    <Fact>
    Sub TheStartOpensForm1WithItsResources()
        FreshState()
        Dim app As New Decking_Design.My.MyApplication()
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' Calling OnCreateMainForm directly sets MainForm without starting the application's
        ' message loop.
        GetType(Decking_Design.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Assert.Same(Form(), GetType(Decking_Design.My.MyApplication).GetProperty("MainForm", flags).GetValue(app))
        Assert.NotNull(Form().PictureBox3.Image)
        Assert.NotNull(Form().PictureBox4.Image)
        Assert.NotNull(Form().Icon)
        Dim about As Form3 = Decking_Design.My.MyProject.Forms.Form3
        Assert.NotNull(about.Icon)
        Assert.Contains("engineer", about.RichTextBox1.Text)
    End Sub
End Class
