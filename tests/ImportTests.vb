Imports System.Text

Public Class ImportTests
    Public Sub New()
        UseProgramFolder()
    End Sub

    <Fact>
    Public Sub ImportAppendsTheSheetsEmployeesAfterTheLargestId()
        Dim file As String = NewPath(".tdb")
        CreateDb(file)
        SelectDb(file)
        Assert.Equal({"Finished Importing 3 rows. Please restart."}, Import(Employees))
        ' The second import appends the same rows after the largest ID, 3, which gives IDs 4 to 6;
        ' SelectDb reloads DataTable_Deductee so that it shows the stored rows.
        Import(Employees)
        SelectDb(file)
        ' The sheet's row without an Employee_Serial_Number is left out.
        Assert.Equal({1, 2, 3, 4, 5, 6}, DataTable_Deductee.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("ID"))))
        ' Row 5 is the sixth row, Meera Iyer from the second import, and Skip(1) passes over its
        ' ID.
        Dim meera As DataRow = DataTable_Deductee.Rows(5)
        Assert.Equal({"3", "Meera Iyer", "meera@example.com", "CDEPI3456M", "Engineer"}, meera.ItemArray.Skip(1).Take(5).Select(Function(v) v.ToString()))
        Assert.Equal("Maharashtra", meera("State"))
        Assert.StartsWith("https://drariZa.example/Form16.htm?RID=MUMA12345B&Input=", CStr(meera("MITRString1")))
        Assert.Equal("", meera("Email_Sent").ToString())
    End Sub

    <Fact>
    Public Sub LinkCarriesTheRowAndTheDeductorInBase64CutInto255CharacterPieces()
        ImportedDb()
        Dim asha As DataRow = DataTable_Deductee.Rows(0)
        ' The first two pieces are full 255-character pieces, and the third holds whatever is
        ' left.
        Assert.Equal(255, CStr(asha("MITRString1")).Length)
        Assert.Equal(255, CStr(asha("MITRString2")).Length)
        Dim link As String = CStr(asha("MITRString1")) & CStr(asha("MITRString2")) & CStr(asha("MITRString3"))
        ' "&Input=" is 7 characters long, so the Base64 payload starts right after it.
        Dim payload As String = Encoding.ASCII.GetString(Convert.FromBase64String(link.Substring(link.IndexOf("&Input=") + 7)))
        Dim sheetValues As String = String.Join("^", asha.ItemArray.Skip(1).Take(61).Select(Function(v) v.ToString())) & "^"
        ' The payload is the 61 sheet values, each ended by ^, followed by the deductor's fields
        ' and the trailing values shown, all separated by ^.
        Assert.Equal(sheetValues & "^A.B Traders^ABCPE1234F^MUMA12345B^12 Hill Road^^^^Mumbai^19^400001^2018-19^" &
                     "ELINK-1.0.0.0^MUMA12345B^3^", payload)
    End Sub

    <Fact>
    Public Sub ImportWithNoDbSelectedOrNoSheetChosenImportsNothing()
        ' An empty DataTable_Deductee counts as no DB selected.
        DataTable_Deductee = New DataTable()
        Assert.Equal({"Please select a DB from Step 2 above before continuing."}, Import(Employees))
        Dim file As String = NewPath(".tdb")
        CreateDb(file)
        SelectDb(file)
        ' With no sheet chosen, Import shows nothing and stores no row, so the largest ID stays at
        ' 0.
        Assert.Empty(Import(Nothing))
        Assert.Equal(0, GetMaxPrimaryKey("ID", "DB1"))
    End Sub

    <Fact>
    Public Sub ReadMapFileReadsOneSectionInUpperCase()
        Dim map As String = NewPath(".inf")
        File.WriteAllLines(map, {"[Other]", "1=Skipped", "[db1]", "2=Employee_Serial_Number", "3=Full_Name", "", "4=After_A_Blank", "[DB2]", "5=Other"})
        ' Section names match without regard to case, and the section ends at a blank line, so
        ' entry 4 is not read; False gives the values in upper case instead of the keys.
        Assert.Equal({"2", "3"}, ReadMapFile(map, "Db1", True))
        Assert.Equal({"EMPLOYEE_SERIAL_NUMBER", "FULL_NAME"}, ReadMapFile(map, "DB1", False))
        map = NewPath(".inf")
        File.WriteAllLines(map, {"[DB1]", "2=Employee_Serial_Number", "[DB2]", "5=Other"})
        ' Here the section ends at the next header.
        Assert.Equal({"2"}, ReadMapFile(map, "DB1", True))
        Assert.Empty(ReadMapFile(map, "DB3", True))
    End Sub
End Class
