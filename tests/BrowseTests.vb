''' <summary>
''' Checks DialogBrowse against the three-employee database that the constructor sets up. Its title
''' and its grid both report three stored rows. Its export link, answered with a new .xml path,
''' writes table DB1 to that file, and the file reads back with the full names in the order
''' asserted.
''' </summary>
Public Class BrowseTests
    Public Sub New()
        UseProgramFolder()
        ImportedDb()
    End Sub

    <Fact>
    Public Sub BrowseShowsDb1WithItsRowCount()
        Dim browse As New DialogBrowse()
        browse.Show()
        Assert.Equal("Imported Records: 3", browse.Text)
        Assert.Equal(3, browse.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        browse.Close()
    End Sub

    <Fact>
    Public Sub ExportWritesDb1ToTheChosenXmlFile()
        Dim browse As New DialogBrowse()
        browse.Show()
        Dim file As String = NewPath(".xml")
        Assert.Equal({"Done exporting"}, ClickLink(browse.LinkLabel1, file))
        Dim exported As New DataSet()
        exported.ReadXml(file)
        Assert.Equal({"Asha Rao", "Vikram Shah", "Meera Iyer"}, exported.Tables("DB1").Rows.Cast(Of DataRow)().Select(Function(r) r("Full_Name")))
        browse.Close()
    End Sub
End Class
