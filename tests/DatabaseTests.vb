Public Class DatabaseTests
    Public Sub New()
        UseProgramFolder()
    End Sub

    <Fact>
    Public Sub CreateNewDbStoresTheDeductor()
        Dim file As String = NewPath(".tdb")
        CreateDb(file)
        MakeNewConnection(file, "")
        Dim deductor As DataRow = GetData("Select * from Deductor").Rows.Cast(Of DataRow)().Single()
        Assert.Equal({"MUMA12345B", "ABCPE1234F", "A.B Traders", "", "", "12 Hill Road", "", "", "", "Mumbai", "19", "400001", "2018-19"},
                     deductor.ItemArray.Select(Function(v) v.ToString()))
        Assert.Empty(GetData("Select * from DB1").Rows)
    End Sub

    <Fact>
    Public Sub CreateNewDbRefusesAWrongTan()
        Dim file As String = NewPath(".tdb")
        Assert.Equal({"Please check TAN."}, CreateDb(file, tan:="MUM12345B"))
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub SelectExistingDbLoadsDb1()
        Dim file As String = NewPath(".tdb")
        CreateDb(file)
        Assert.Equal({"File: " & Path.GetFileName(file) & " selected."}, SelectDb(file))
        Assert.Equal("Selected File: " & Path.GetFileName(file), Program.LabelFileName.Text)
        Assert.Equal("DB1", DataTable_Deductee.TableName)
        Assert.Equal(66, DataTable_Deductee.Columns.Count)
    End Sub
End Class
