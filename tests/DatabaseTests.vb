''' <summary>
''' Covers database creation and selection through helpers. CreateDb writes a .tdb that holds one
''' Deductor row and an empty DB1, or it refuses a bad TAN without creating the file. SelectDb loads
''' DB1 into DataTable_Deductee and sets the file label; a failed selection clears the label, and
''' Import then refuses. DatabaseRuleTests covers the TAN, PAN and PIN checks, key lookup, paging
''' and the column helpers.
''' </summary>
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
        ' Passing Nothing leaves the previous selection in place: the active file and the label
        ' keep their values.
        SelectDb(Nothing)
        Assert.Equal(file, gActiveDeductorFile)
        Assert.Equal("Selected File: " & Path.GetFileName(file), Program.LabelFileName.Text)

        Dim empty As String = NewPath(".tdb")
        ' A zero-byte file opens as an empty SQLite database, so the failure comes from the
        ' missing DB1 table rather than from opening the file.
        IO.File.WriteAllText(empty, "")
        Assert.Contains("no such table: DB1", SelectDb(empty).Single())
        Assert.Equal("Selected File: ", Program.LabelFileName.Text)
        Assert.Equal({"Please select a DB from Step 2 above before continuing."}, Import(Employees))
    End Sub
End Class

Public Class DatabaseRuleTests
    Public Sub New()
        UseProgramFolder()
    End Sub

    <Fact>
    Public Sub TanPanAndPinChecks()
        Assert.True(Sko_CheckTAN("MUMA12345B"))
        Assert.False(Sko_CheckTAN("muma12345b"))
        Assert.True(Sko_CheckPAN("ABCPE1234F"))
        Assert.False(Sko_CheckPAN("ABCXE1234F"))
        Assert.True(Sko_CheckPIN("400001"))
        Assert.False(Sko_CheckPIN("40001"))
    End Sub

    <Fact>
    Public Sub MaxKeyPagingAndColumnsOfDb1()
        Dim file As String = NewPath(".tdb")
        CreateDb(file)
        SelectDb(file)
        Assert.Equal(0, GetMaxPrimaryKey("ID", "DB1"))
        ' ModalAnswers records the error box, and GetMaxPrimaryKey reports 0 rather than throwing
        ' when the table is missing.
        Using answers As New ModalAnswers()
            Assert.Equal(0, GetMaxPrimaryKey("ID", "Employees"))
            Assert.Contains("no such table: Employees", answers.Messages.Single())
        End Using
        Import(Employees)
        Assert.Equal(3, GetMaxPrimaryKey("ID", "DB1"))
        Dim pageSize As Integer = gRecordsPerPage
        gRecordsPerPage = 2
        Try
            ' With 2 rows to a page, page 1 is the second page and holds only the third row, so
            ' pages count from 0.
            Assert.Equal({"Meera Iyer"}, GetData("Select * from DB1 order by ID", True, 1).Rows.Cast(Of DataRow)().Select(Function(r) r("Full_Name")))
            Assert.Equal(3, GetData("Select * from DB1", False, 1).Rows.Count)
        Finally
            ' gRecordsPerPage is shared state, so it is restored even when an assertion fails.
            gRecordsPerPage = pageSize
        End Try
        ' True asks ReadMapFile for the key side of each entry in the DB1 section, and
        ' GetTableColumnNames turns those keys into DB1's column names.
        Dim format As String() = CType(ReadMapFile(gXLFilePath, "DB1", True), String())
        Assert.StartsWith("Employee_Serial_Number,Full_Name,Email_Address,", GetTableColumnNames(format, "DB1"))
        ' 61 matches the number of sheet values that ImportTests reads after the ID column.
        Assert.Equal(61, StoreDataSizeDeductee.Length)
        Assert.Equal(1, ExecuteSQL("Delete from DB1 where ID = 2"))
        Assert.Equal(2, GetData("Select * from DB1").Rows.Count)
    End Sub
End Class
