Public Class StartTests
    Public Sub New()
        UseProgramFolder()
    End Sub

    <Fact>
    Public Sub Form1OpensWithTitleVersionAndPicture()
        Dim form As New Form1()
        form.Show()
        Assert.Equal("Employee drariZa Link Email", form.Text)
        Assert.Equal("Version 1.0.0.0", form.ToolStripStatusLabel2.Text)
        Assert.Equal(New Drawing.Size(280, 50), form.PictureBox1.Image.Size)
        Assert.True(Directory.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")))
        form.Close()
    End Sub
End Class
