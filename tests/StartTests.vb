''' <summary>
''' Checks Form1's title, version label, 280 by 50 picture and Data folder at start, and that its
''' first link copies the Excel template into Data under a digits-only name or reports that it is
''' missing.
''' </summary>
Public Class StartTests
    Public Sub New()
        ' xUnit makes a new instance for each test, so the paths are reset before each one.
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

    <Fact>
    Public Sub DownloadTemplateCopiesItIntoData()
        Dim before As String() = Directory.GetFiles(gAppDataPath)
        ClickLink(Program.LinkLabel1)
        ' Single fails unless the click added exactly one file to Data.
        Dim copy As String = Directory.GetFiles(gAppDataPath).Except(before).Single()
        Assert.Matches("^\d+\.xlsx$", Path.GetFileName(copy))
        Assert.Equal(File.ReadAllBytes(gExcelTemplate), File.ReadAllBytes(copy))
        Dim template As String = gExcelTemplate
        ' The changed path names no file, which forces the not-found message; Finally restores it
        ' for later tests.
        gExcelTemplate = template & ".missing"
        Try
            Assert.Equal({"Excel File Template not found"}, ClickLink(Program.LinkLabel1))
        Finally
            gExcelTemplate = template
        End Try
    End Sub
End Class
