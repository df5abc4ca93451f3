' Keeps the program-wide state and helpers for a Windows Forms tool that holds deductee records in
' a password-protected Jet database opened through OLE DB. CheckFile gets a file through the
' shared open dialog, MakeNewConnection replaces the one shared connection Con, and LoadDB fills
' the shared DB1 table and binds it to the main form's list view. GetData and ExecuteSQL run SQL
' over that same connection, so a database must be opened first. Spreadsheet rows are imported by
' calling GetTableColumnNames, which caches column types and sizes, and then GetGridColumnValues,
' which reads that cache to build typed rows. The Sko_ functions check single field values against
' regular expressions.
Imports System
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Data
Imports System.Windows.Forms.Application
Imports System.Globalization



Module ModuleMain
    '*********************Defining Global Variable for Program Level use
    Public gAppFormatPath As String = AppDomain.CurrentDomain.BaseDirectory & "Formats\"
    Public gAppDataPath As String = AppDomain.CurrentDomain.BaseDirectory & "Data\"

    Public gFormatDatabaseFile As String = gAppFormatPath & "TaxFiling_LinkDB_Blank.tdb"
    Public gExcelTemplate As String = gAppFormatPath & "Data_Template.xlsx"
    ''' <summary>
    ''' Path of the open database; CheckFile sets it after a successful pick and clears it to empty
    ''' when loading fails.
    ''' </summary>
    Public gActiveDeductorFile As String = ""

    Public DeductorTAN As String
    '********************************************
    Public gDeductorString As String = ""
    Public gDBPassword As String = ""
    ''' <summary>
    ''' Built when the module starts, before any database is chosen; MakeNewConnection rebuilds this
    ''' string and replaces Con each time a file is opened.
    ''' </summary>
    Public sConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gActiveDeductorFile & ";Persist Security Info=False;OLE DB Services = -1; Jet OLEDB:Database Password='" & gDBPassword & "'"
    ''' <summary>
    ''' The single connection used by LoadDB, GetData, ExecuteSQL and GetTableColumnNames; each of
    ''' them expects it to have been opened by MakeNewConnection.
    ''' </summary>
    Public Con As New OleDb.OleDbConnection(sConStr)
    '********************************************************
    Public cmd As New OleDbCommand
    Public adapter As New OleDbDataAdapter
    '***************USED FOR SHOWING THE DATA ON THE FORM LISTVIEW PANEL
    Public QueryString_FormListView As String = ""
    '***********************
    '*********** for Deductee In Main_Form 
    Public DataTable_Deductee As New DataTable
    ''' <summary>
    ''' LoadDB replaces this adapter and its command builder on each load; the builder derives
    ''' insert, update and delete commands from the adapter's select, so changes to
    ''' DataTable_Deductee can be written back with Update.
    ''' </summary>
    Public DataAdapter_Deductee As New OleDb.OleDbDataAdapter
    Public Cmd_Builder_Deductee As New OleDb.OleDbCommandBuilder
    ''' <summary>
    ''' LoadDB binds this to DataTable_Deductee so the main form's list view shows the loaded rows.
    ''' </summary>
    Public gDataSourceListView_Deductee As New System.Windows.Forms.BindingSource()
    Public DataTableTemp_Deductor As New DataTable
    Public DataAdapter_Deductor As New OleDb.OleDbDataAdapter
    Public Cmd_Builder_Deductor As New OleDb.OleDbCommandBuilder
    Public gDataSourceListView_Deductor As New System.Windows.Forms.BindingSource()
    '**************************************
    Public isEditMode As Boolean = False
    Public gXLFilePath As String = gAppFormatPath & "ImportXL.inf"
    ''' <summary>
    ''' GetTableColumnNames fills these with the .NET type name and the schema column size of each
    ''' imported column, in import order, and GetGridColumnValues reads them back.
    ''' </summary>
    Public StoreDeducteeDataTypes() As String
    Public StoreDataSizeDeductee() As String
    ''' <summary>
    ''' Working copy of the sizes for the table being imported, given one slot more than the source
    ''' array.
    ''' </summary>
    Public StoreDataSize() As String
    '******************For main_form Progress Bar Display
    Public AdapterProgress As Integer = 0
    ''' <summary>
    ''' Page size that GetData uses when paging is on.
    ''' </summary>
    Public gRecordsPerPage As Integer = 25000
    '******************************************************
    Sub Start_Function()
        ' Makes sure the data folder exists, since the open dialog starts there; creating a folder
        ' that already exists does nothing.
        My.Computer.FileSystem.CreateDirectory(gAppDataPath)
    End Sub

    Public Sub CheckFile()
        Try
            Dim IsFileThere As Boolean
            Dim FileName As String
            ' An empty name means the dialog was cancelled, and nothing changes. An exception
            ' raised while loading is shown, and no DB is left selected.
            FileName = ChooseDallalinTDBTemplate()
            If FileName = "" Then Exit Sub
            ' The path is checked before it becomes active, and a missing file leaves the current
            ' state unchanged.
            IsFileThere = My.Computer.FileSystem.FileExists(FileName)
            If IsFileThere = True Then
                gActiveDeductorFile = FileName
                ' The connection has to be replaced before LoadDB, which reads through Con.
                MakeNewConnection(gActiveDeductorFile, gDBPassword)
                LoadDB()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            gActiveDeductorFile = ""
            DataTable_Deductee.TableName = ""
        End Try
    End Sub

    Public Sub MakeNewConnection(ByVal DatabaseFile As String, ByVal DatabasePassword As String,
        Optional ByVal isNewDeductor As Boolean = False)

        '*******MAKING THE CONNECTION********
        Try
            sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseFile & ";Persist Security Info=False;OLE DB Services = -1;Jet OLEDB:Database Password='" & DatabasePassword & "'"
            ' The old connection is closed before it is replaced so it is not left open; closing
            ' one that is already closed does nothing.
            Con.Close()
            Con = New OleDbConnection(sConStr)
            Con.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' If the file cannot be opened, for example because the password is wrong, the whole
            ' application restarts instead of returning to the caller.
            Restart()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the chosen path, or an empty string if the dialog is cancelled; isTDSFile wins over
    ''' isFVU when both are set, and with neither the database extensions are offered.
    ''' </summary>
    Public Function ChooseDallalinTDBTemplate(Optional ByVal isFVU As Boolean = False, Optional ByVal isTDSFile As Boolean = False) As String
        Dim FileExtension(1) As String
        If isTDSFile = True Then
            FileExtension(0) = "NSDL TDS Files (*.tds)"
            FileExtension(1) = "*.tds"
        Else
            If isFVU = True Then
                FileExtension(0) = "NSDL FVU Files (*.fvu)"
                FileExtension(1) = "*.fvu"
            Else
                FileExtension(0) = "Tax Filing Link DB (*.tdb;*.tdbs;*.tdbm)"
                FileExtension(1) = "*.tdb;*.tdbs;*.tdbm"
            End If

        End If
        ChooseDallalinTDBTemplate = GetOpenWhichFile(FileExtension)
    End Function

    ''' <summary>
    ''' Works like ChooseDallalinTDBTemplate, except that the default filter offers .xlsx files for
    ''' import.
    ''' </summary>
    Public Function ChooseDallalinExcelTemplatetoImport(Optional ByVal isFVU As Boolean = False, Optional ByVal isTDSFile As Boolean = False) As String
        Dim FileExtension(1) As String
        If isTDSFile = True Then
            FileExtension(0) = "NSDL TDS Files (*.tds)"
            FileExtension(1) = "*.tds"
        Else
            If isFVU = True Then
                FileExtension(0) = "NSDL FVU Files (*.fvu)"
                FileExtension(1) = "*.fvu"
            Else
                FileExtension(0) = "Tax Filing Link DB (*.xlsx)"
                FileExtension(1) = "*.xlsx"
            End If
        End If
        ChooseDallalinExcelTemplatetoImport = GetOpenWhichFile(FileExtension)
    End Function

    ''' <summary>
    ''' FileExtension holds pairs of description and pattern, joined into the dialog filter as
    ''' description | pattern with another bar between pairs; one pair gives "Tax Filing Link DB
    ''' (*.tdb;*.tdbs;*.tdbm) | *.tdb;*.tdbs;*.tdbm".
    ''' </summary>
    Public Function GetOpenWhichFile(ByVal FileExtension() As String, Optional ByVal DefaultDirectory As String = "") As String
        Dim FileName As String
        Dim I As Integer
        Dim FileFilter As String = ""
        '*************For FileDialog
        With Form1.OpenFileDialog1
            FileName = ""
            For I = 0 To UBound(FileExtension) - 1 Step 2
                If I > 1 Then
                    FileFilter += " | "
                End If
                FileFilter += FileExtension(I) & " | " & FileExtension(I + 1)
            Next I
            ' The dialog opens in the data folder that Start_Function creates.
            If InStr(FileFilter, "tdb") > 0 Then
                .InitialDirectory = gAppDataPath
            Else
                .InitialDirectory = gAppDataPath
            End If

            ' Clearing the name keeps the previous pick from being offered again.
            .FileName = ""

            .Filter = FileFilter
            ' Any result other than OK leaves FileName empty, and callers treat that as a cancel.
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                FileName = .FileName
            End If
        End With
        GetOpenWhichFile = FileName
    End Function

    Public Sub LoadDB()
        Dim T_Name As String
        Dim PK(0) As DataColumn

        T_Name = "DB1"
        ' Clear removes the rows but keeps the existing columns, which Fill reuses when the same
        ' table is loaded again.
        DataTable_Deductee.Clear()
        DataTable_Deductee.TableName = T_Name
        QueryString_FormListView = "Select * from " & T_Name
        ' The adapter is tied to the shared connection, so MakeNewConnection must have run first.
        DataAdapter_Deductee = New OleDb.OleDbDataAdapter(QueryString_FormListView, Con)
        Cmd_Builder_Deductee = New OleDbCommandBuilder(DataAdapter_Deductee)
        DataAdapter_Deductee.Fill(DataTable_Deductee)
        gDataSourceListView_Deductee.DataSource = DataTable_Deductee
        ' Making the first column the primary key lets rows be looked up by that value with
        ' Rows.Find.
        PK(0) = DataTable_Deductee.Columns(0)
        DataTable_Deductee.PrimaryKey = PK
        ' The handler is attached to the adapter created in this call, so each load wires one
        ' handler to its own adapter.
        AddHandler DataAdapter_Deductee.RowUpdating, AddressOf DataAdapter_Deductee_Updating


    End Sub

    Public Sub DataAdapter_Deductee_Updating(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbRowUpdatingEventArgs)
        ' The count passed is the value before CallAdapterUpdate increments it, so the label shows
        ' 0 for the first row, 1 for the second, and so on.
        CallAdapterUpdate("Deductee", e.StatementType.ToString, AdapterProgress)
    End Sub
    Public Sub CallAdapterUpdate(ByVal DataAdapterName As String, ByVal CommandType As String, ByVal Progress As Integer)
        ' Runs once for each row during an adapter Update; DoEvents below lets the label repaint
        ' while the update keeps the UI thread busy.
        AdapterProgress += 1
        '*********Displaying in the window
        Form1.Labelprogress.Text = "Inserting in database record: " & Progress
        '***************to refresh the label
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Works like GetOpenWhichFile but uses the save dialog; InitialDirectory is applied only when
    ''' given, FileNameinTextBox is offered as the suggested name, and a cancel returns an empty
    ''' string.
    ''' </summary>
    Public Function GetFileSaveWhere(ByVal FileExtension() As String, Optional ByVal InitialDirectory As String = "", Optional ByVal FileNameinTextBox As String = "") As String
        Dim FileName As String
        Dim I As Integer
        Dim FileFilter As String = ""
        '*************For FileDialog
        With Form1.SaveFileDialog1
            FileName = ""
            If Not InitialDirectory = "" Then .InitialDirectory = InitialDirectory
            .FileName = FileNameinTextBox
            For I = 0 To UBound(FileExtension) - 1 Step 2
                If I > 1 Then
                    FileFilter += " | "
                End If
                FileFilter += FileExtension(I) & " | " & FileExtension(I + 1)
            Next I
            .Filter = FileFilter
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                FileName = .FileName
            End If
        End With
        GetFileSaveWhere = FileName
    End Function

    Public Function Sko_CheckPAN(ByVal PAN As String) As Boolean
        ' Case-sensitive match of ten characters: three letters, a fourth from the listed set, a
        ' letter, four digits and a letter; "ABCPD1234E" passes and its lowercase form fails.
        Dim pattern As String = "^(?-i:[A-Z]{3}[CPHFATBLJG][A-Z]\d{4}[A-Z])$"
        Dim r As New Regex(pattern)
        Sko_CheckPAN = r.IsMatch(PAN)
    End Function
    Public Function Sko_CheckTAN(ByVal TAN As String) As Boolean
        ' Ten characters: four uppercase letters, five digits and one uppercase letter, such as
        ' "ABCD12345E".
        Dim pattern As String = "^(?-i:[A-Z]{4}\d{5}[A-Z])$"
        Dim r As New Regex(pattern)
        Sko_CheckTAN = r.IsMatch(TAN)
    End Function
    Public Function Sko_CheckPIN(ByVal PIN As String) As Boolean
        Dim pattern As String = "^\d{6}$"
        Dim r As New Regex(pattern)
        Sko_CheckPIN = r.IsMatch(PIN)
    End Function

    Public Function Sko_CheckMobile(ByVal Mobile As String) As Boolean
        ' A leading zero is refused before the pattern runs, so "0123456789" fails even though it
        ' has ten digits; an empty string has an empty first character and then fails the pattern.
        If Mid(Mobile, 1, 1) = "0" Then Return False
        Dim pattern As String = "^\d{10}$"
        Dim r As New Regex(pattern)
        Sko_CheckMobile = r.IsMatch(Mobile)
    End Function
    Public Function Sko_CheckNumber(ByVal Number As String, ByVal NumberLength As Integer) As Boolean
        ' Accepts from one up to NumberLength digits, so with 5 both "7" and "12345" pass and
        ' "123456" fails; NumberLength must be at least 1, because {1,0} is not a valid quantifier
        ' and the Regex constructor throws.
        Dim pattern As String = "^\d{1," & NumberLength & "}$"
        Dim r As New Regex(pattern)
        Sko_CheckNumber = r.IsMatch(Number)
    End Function
    Public Function Sko_CheckFileSequenceNumber(ByVal FileNumber As String) As Boolean
        Dim pattern As String = "^\d{8}$"
        Dim r As New Regex(pattern)
        Sko_CheckFileSequenceNumber = r.IsMatch(FileNumber)
    End Function

    Public Function Sko_CheckAck(ByVal Acknumber As String) As Boolean
        Dim pattern As String = "^\d{15}$"
        Dim r As New Regex(pattern)
        Sko_CheckAck = r.IsMatch(Acknumber)
    End Function

    Public Function Sko_CheckAlpha(ByVal StrVal As String, ByVal lenStr As Integer) As Boolean
        ' Exactly lenStr uppercase letters; lowercase letters are rejected.
        Dim pattern As String = "^(?-i:[A-Z]{" & lenStr & "})$"
        Dim r As New Regex(pattern)
        Sko_CheckAlpha = r.IsMatch(StrVal)
    End Function
    '12 INTEGER Two decimal Allowed
    Public Function Sko_CheckAmount(ByVal Amount As String) As Boolean
        ' The decimal point may have zero to two digits after it, so "12." and "12.34" pass while
        ' ".5" and "1.234" fail.
        Dim pattern As String = "^\d{1,12}(\.\d{0,2})?$"
        Dim r As New Regex(pattern)
        Sko_CheckAmount = r.IsMatch(Amount)
    End Function
    '12 INTEGER Two decimal Negative included Allowed
    Public Function Sko_CheckNegativeAmount(ByVal Amount As String) As Boolean
        ' Adds only an optional leading minus to the amount rule, so "-12.5" passes and "+12.5"
        ' fails.
        Dim pattern As String = "^-{0,1}\d{1,12}(\.\d{0,2})?$"
        Dim r As New Regex(pattern)
        Sko_CheckNegativeAmount = r.IsMatch(Amount)
    End Function

    '2 INTEGER 4 Decimal places allowed
    Public Function Sko_CheckRate(ByVal Amount As String) As Boolean
        ' At most two whole digits are allowed, so "18.5" passes and "100" fails.
        Dim pattern As String = "^\d{1,2}(\.\d{0,4})?$"
        Dim r As New Regex(pattern)
        Sko_CheckRate = r.IsMatch(Amount)
    End Function

    Public Function Sko_Check_Email(ByVal EmailString As String) As Boolean
        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim r As New Regex(pattern)
        Sko_Check_Email = r.IsMatch(EmailString)
    End Function

    Public Function Sko_CheckInternalIdentfier(ByVal IIString As String) As Boolean
        ' Zero to ten letters or digits, so an empty identifier is accepted.
        Dim pattern As String = "^[0-9a-zA-Z]{0,10}$"
        Dim r As New Regex(pattern)
        Sko_CheckInternalIdentfier = r.IsMatch(IIString)
    End Function
    Public Function Sko_CheckBSR(ByVal BSRCode As String) As Boolean
        ' The code is padded with zeros to seven characters before matching, so "1234" is checked
        ' as "0001234" and passes, while eight or more digits still fail.
        BSRCode = StuffPreZero(BSRCode, 7)
        Dim pattern As String = "^^\d{7}$"
        Dim r As New Regex(pattern)
        Sko_CheckBSR = r.IsMatch(BSRCode)
    End Function


    Public Function Sko_CheckChallan(ByVal ChallanString As String) As Boolean
        ' One to five digits; the doubled caret matches the same start position twice and changes
        ' nothing.
        Dim pattern As String = "^^\d{1,5}$"
        Dim r As New Regex(pattern)
        Sko_CheckChallan = r.IsMatch(ChallanString)
    End Function
    Public Function Sko_CheckCheque(ByVal ChallanString As String) As Boolean
        ' One to fifteen digits.
        Dim pattern As String = "^^\d{1,15}$"
        Dim r As New Regex(pattern)
        Sko_CheckCheque = r.IsMatch(ChallanString)
    End Function
    Public Function Sko_Acknowledgment(ByVal ChallanString As String) As Boolean
        Dim pattern As String = "^^\d{15}$"
        Dim r As New Regex(pattern)
        Sko_Acknowledgment = r.IsMatch(ChallanString)
    End Function


    ''' <summary>
    ''' Pads on the left to lenOfstring by adding spaces and then turning every space into a zero,
    ''' so "123" with 7 gives "0000123"; spaces already inside Value become zeros as well. Nothing,
    ''' or a value longer than lenOfstring, is returned unchanged.
    ''' </summary>
    Public Function StuffPreZero(ByVal Value As String, ByVal lenOfstring As Integer) As String
        If Value Is Nothing Then
            Return Value
        ElseIf Value.Length > lenOfstring Then
            Return Value
        Else
            Return Replace(Space(lenOfstring - Value.Length) & Value, " ", "0")
        End If
    End Function

    Public Function GetMaxPrimaryKey(ByVal PrimaryKeyColumnName As String, ByVal TableName As String) As Integer
        Dim tempTable As DataTable
        tempTable = GetData("Select Max(" & PrimaryKeyColumnName & ") from " & TableName)
        ' MAX over an empty table returns NULL, which reads as "", so the first key is then 0. A
        ' failed query, already reported by GetData, gives no row and also 0.
        If tempTable.Rows.Count = 0 OrElse tempTable.Rows(0).Item(0).ToString = "" Then
            Return 0
        Else
            Return CInt(tempTable.Rows(0).Item(0))
        End If
    End Function


    ''' <summary>
    ''' Runs a statement on the shared connection and returns the number of affected rows. On error
    ''' it shows the message and returns 0, the same result as a statement that matched no rows.
    ''' </summary>
    Public Function ExecuteSQL(ByVal sSQL As String) As Integer
        Try
            Dim comm As New OleDb.OleDbCommand
            comm.CommandType = CommandType.Text
            comm.CommandText = sSQL
            comm.Connection = Con
            '*************************************
            ExecuteSQL = comm.ExecuteNonQuery()
        Catch exp As Exception
            ExecuteSQL = 0

            MsgBox(exp.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Runs a query on the shared connection into a new table with invariant locale. With paging,
    ''' PageCount is a zero-based page index: page 2 skips 50000 records and returns up to the next
    ''' 25000.
    ''' </summary>
    Public Function GetData(ByVal sSQL As String, Optional ByVal PagingEnabled As Boolean = False, Optional ByVal PageCount As Integer = 0) As DataTable
        Try
            Dim comm As New OleDbCommand(sSQL, Con)
            Dim adapter As New OleDbDataAdapter
            Dim data As New DataTable
            adapter.SelectCommand = comm
            data.Locale = CultureInfo.InvariantCulture
            If PagingEnabled Then
                adapter.Fill(PageCount * gRecordsPerPage, gRecordsPerPage, data)
            Else
                adapter.Fill(data)
            End If
            Return data
        Catch exp As Exception
            ' On failure the error is shown, and an empty table is returned.
            MsgBox(exp.Message, MsgBoxStyle.Critical)
            Return New DataTable
        End Try
    End Function

    ''' <summary>
    ''' Reads an INI-style map file. The section whose header equals [HeaderName], compared in
    ''' uppercase, runs until the next line that starts with [ or the first blank line after an
    ''' entry. Each kept line is split at = and either the left or the right sides are returned,
    ''' uppercased and in file order. For section DB1 with lines A=NAME and B=PAN, GetFromPart True
    ''' gives {"A","B"}. A missing section gives an empty array.
    ''' </summary>
    Public Function ReadMapFile(ByVal MapFileName As String, ByVal HeaderName As String, ByVal GetFromPart As Boolean) As Array
        HeaderName = "[" & UCase(HeaderName) & "]"
        Dim Mapline(100) As String
        Dim MapOut As StreamReader = File.OpenText(MapFileName)
        Dim EntryCount As Integer = 0
        Dim ThisLine As String
        Dim HeaderFound As Boolean = False
        '***********
        Do While MapOut.Peek() <> -1
            ThisLine = UCase(MapOut.ReadLine())
            If ThisLine = HeaderName Then HeaderFound = True
            If HeaderFound Then
                ' Reaching another section header ends the read.
                If Mid(ThisLine, 1, 1) = "[" And ThisLine <> HeaderName Then
                    HeaderFound = False
                    Exit Do
                End If
                If ThisLine <> HeaderName Then
                    ' A blank line ends the section only after at least one entry is stored; a
                    ' blank line directly after the header is kept as an entry.
                    If EntryCount > 0 Then
                        If ThisLine = "" Then Exit Do
                    End If
                    Mapline(EntryCount) = ThisLine
                    EntryCount += 1
                End If
            End If
        Loop
        MapOut.Close()
        '**************
        Dim FromPart(EntryCount - 1) As String
        Dim ToPart(EntryCount - 1) As String
        For i As Integer = 0 To EntryCount - 1
            ' Keeps only the text before the first = and the text between the first and second =.
            FromPart(i) = Split(Mapline(i), "=")(0)
            ToPart(i) = Split(Mapline(i), "=")(1)
        Next i

        If GetFromPart Then
            Return FromPart
        Else
            Return ToPart
        End If

    End Function

    ''' <summary>
    ''' Turns 1-based column numbers into a comma-separated list of DB1 column names, so {"1","3"}
    ''' gives the first and third names. It also stores each column's .NET type name and schema size
    ''' in StoreDeducteeDataTypes and StoreDataSizeDeductee, which GetGridColumnValues needs, so
    ''' this has to run first and after LoadDB has filled DataTable_Deductee.
    ''' </summary>
    Public Function GetTableColumnNames(ByVal ColumnNumbers() As String, ByVal TableName As String) As String
        Dim i As Integer
        Dim tempDTable As DataTable = Nothing
        Dim tempColumnSchema As DataTable = Nothing
        Dim sQL As String = "Select Top 1 *  from " & TableName
        Dim cmd As New OleDbCommand(sQL, Con)
        ' A one-row reader is enough to get the column schema, including ColumnSize, without
        ' loading the data.
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        tempColumnSchema = reader.GetSchemaTable
        reader.Close()
        Select TableName
            Case "DB1"
                ' Column types come from the loaded deductee table, so its columns must already
                ' exist.
                tempDTable = DataTable_Deductee.Clone
        End Select
        Dim DataTypes(UBound(ColumnNumbers)) As String
        Dim DataSize(UBound(ColumnNumbers)) As String
        Dim FoundType() As System.Data.DataRow
        Dim ColumnNames As String = ""
        For i = 0 To UBound(ColumnNumbers)
            DataTypes(i) = tempDTable.Columns(CInt(ColumnNumbers(i)) - 1).DataType.Name

            ColumnNames += tempDTable.Columns(CInt(ColumnNumbers(i)) - 1).ColumnName & ","
            ' The schema row is matched by name to read the column's size; if no row matches, that
            ' size stays Nothing.
            FoundType = tempColumnSchema.Select("ColumnName ='" _
                        & tempDTable.Columns(CInt(ColumnNumbers(i)) - 1).ColumnName & "'")
            If FoundType.Length > 0 Then DataSize(i) = CStr(FoundType(0).Item("ColumnSize"))
        Next
        ' Drops the trailing comma.
        ColumnNames = Mid(ColumnNames, 1, ColumnNames.Length - 1)
        Select TableName
            Case "DB1"
                ReDim StoreDeducteeDataTypes(UBound(ColumnNumbers))
                Array.Copy(DataTypes, StoreDeducteeDataTypes, DataTypes.Length)
                ReDim StoreDataSizeDeductee(UBound(ColumnNumbers))
                Array.Copy(DataSize, StoreDataSizeDeductee, DataSize.Length)

            Case Else

        End Select
        GetTableColumnNames = ColumnNames
    End Function

    ''' <summary>
    ''' Builds one new deductee row from row RowNumber of DTable. Each listed 1-based source column
    ''' is converted by the cached type at the same position and stored under the matching name in
    ''' ColumnNames. If any conversion fails, it shows the failing row, column and value and returns
    ''' Nothing.
    ''' </summary>
    Public Function GetGridColumnValues(ByVal ColumnNumbers() As String, ByVal DTable As DataTable, ByVal RowNumber As Integer, ByVal TargetTable As DataTable, ByVal ColumnNames As String) As DataRow
        Dim i As Integer
        Dim DataRow As DataRow = Nothing
        Dim GivenValue As String = ""
        Dim ColumnNameArray() As String = Split(ColumnNames, ",")
        Try
            Dim DataTypes(UBound(ColumnNumbers)) As String
            Dim TempTableName As String = Split(TargetTable.TableName, "_")(0)
            Select TempTableName
                Case "DB1"
                    DataRow = DataTable_Deductee.NewRow
                    ' Copies the cache filled by GetTableColumnNames, keeping the position order
                    ' of ColumnNumbers.
                    Array.Copy(StoreDeducteeDataTypes, DataTypes, StoreDeducteeDataTypes.Length)
                    ReDim StoreDataSize(StoreDataSizeDeductee.Length)
                    Array.Copy(StoreDataSizeDeductee, StoreDataSize, StoreDataSizeDeductee.Length)
                    '*******************
            End Select
            Dim vals As String = ""
            Dim CVal As Date
            Dim Bval As Boolean
            For i = 0 To UBound(ColumnNumbers)
                vals = ""
                GivenValue = Trim(DTable.Rows(RowNumber)(CInt(ColumnNumbers(i)) - 1).ToString)
                ' For the Payment table, the eighteenth listed value is treated as a rate, and one
                ' below 1 is scaled to a percentage, so 0.05 becomes "5.0000" and an empty value
                ' becomes "0.0000".
                If Split(TargetTable.TableName, "_")(0) = "Payment" AndAlso i = 17 Then
                    If Val(GivenValue) < 1 Then
                        GivenValue = Format(Val(GivenValue) * 100, "0.0000")
                    End If
                End If
                Select Case DataTypes(i)
                    Case "Double"
                        ' Empty cells are stored as 0, and CDbl parses the text using the current
                        ' culture.
                        If GivenValue = "" Then GivenValue = "0"
                        If GivenValue = "" Then
                            vals += " " & 0 & ", "
                        Else
                            vals += " " & CDbl(GivenValue) & ", "
                        End If
                        DataRow(ColumnNameArray(i)) = CDbl(GivenValue)
                    Case "Boolean"
                        If GivenValue = "" Then GivenValue = "0"
                        ' Only "True", "1", "Yes", and Y in either case count as true; anything
                        ' else, including "yes" or "False", is stored as False.
                        If GivenValue = "True" Or GivenValue = "1" Or
                            GivenValue = "Yes" Or UCase(GivenValue) = "Y" Then
                            Bval = True
                        Else
                            Bval = False
                        End If
                        DataRow(ColumnNameArray(i)) = Bval
                    Case "Int32"
                        ' The text is assigned as it is and the row converts it to the column
                        ' type; an empty cell becomes 0.
                        If GivenValue = "" Then GivenValue = "0"
                        vals += " " & GivenValue & ", "
                        DataRow(ColumnNameArray(i)) = GivenValue

                    Case "DateTime"
                        ' An empty date cell becomes DBNull; otherwise CDate parses the text using
                        ' the current culture.
                        If GivenValue <> "" Then
                            CVal = CDate(GivenValue)
                            vals += " #" & CVal & "#, "
                            DataRow(ColumnNameArray(i)) = CVal
                        Else
                            DataRow(ColumnNameArray(i)) = DBNull.Value
                        End If

                    Case "String"
                        If GivenValue = Nothing Then GivenValue = ""
                        If GivenValue = "N" Then
                            vals += " 0, "
                        ElseIf GivenValue = "Y" Then
                            vals += " 1, "
                        Else
                            vals += " '" & GivenValue & "', "
                        End If
                        ' Text longer than the cached column size is cut to fit, so with a size of
                        ' 10 only the first 10 characters are kept.
                        DataRow(ColumnNameArray(i)) = Mid(GivenValue, 1, StoreDataSize(i))
                    Case "DBNull"
                        vals += " 0, "
                        DataRow(ColumnNameArray(i)) = DBNull.Value
                    Case Else
                        vals += " '" & GivenValue & "', "
                        ' For other types, text that is too long raises an error, and the handler
                        ' below reports it with the row and column.
                        If GivenValue.Length > StoreDataSize(i) Then Throw New Exception("Check Length of Field. Max Length allowed is: " & StoreDataSize(i))
                        DataRow(ColumnNameArray(i)) = GivenValue

                End Select

            Next
            If vals.Length >= 2 Then
                vals = Mid(vals, 1, vals.Length - 2)
            End If

            Return DataRow
        Catch ex As Exception
            ' Row numbers are shown 1-based, and the column number becomes a sheet letter by
            ' adding 64, so column 3 shows as C; this holds for columns 1 to 26.
            MsgBox("Importing cannot continue. Please check Row " & RowNumber + 1 & " in Column [" & Chr(ColumnNumbers(i) + 64) & "] " & " - '" & ColumnNameArray(i) & "' with value " & GivenValue & " of your Excel Sheet" & vbCrLf & "Error Type: " & ex.Message, MsgBoxStyle.Critical)
            ' Changes to TargetTable since its last AcceptChanges are discarded before Nothing is
            ' returned.
            TargetTable.RejectChanges()
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Builds a link for one deductee. The first row whose Employee_Serial_Number equals ID, with
    ''' single quotes doubled for the filter expression, supplies its first 61 column values, each
    ''' trimmed and followed by ^. DeductorString comes next, then an ELINK marker with the program
    ''' version, DeductorTAN and CountRow. At least one matching row with 61 columns is required.
    ''' </summary>
    Public Function CreatedrariZaLink(ByVal ID As String, ByVal ThisDataTable As DataTable, ByVal TAN As String, ByVal DeductorString As String, ByVal CountRow As String) As String
        Dim i As Integer = 0
        Dim LinkQuery As String = ""
        Dim LinkString As String = ""
        Dim MyDataRow_Deductee() As DataRow = ThisDataTable.Select("Employee_Serial_Number='" & Replace(ID, "'", "''") & "'")
        Dim RowString As String = ""
        Dim Payload As String
        '***
        Dim bytes As Byte()


        For i = 0 To 60
            RowString += Trim(MyDataRow_Deductee(0)(i).ToString) & "^"
        Next

        Payload = RowString & DeductorString

        Payload += "ELINK-" & My.Application.Info.Version.ToString & "^" & DeductorTAN & "^" & CountRow & "^"
        '****************************

        bytes = System.Text.Encoding.ASCII.GetBytes(Payload)
        ' ASCII encoding turns each character outside that range into a question mark; the Base64
        ' text goes into Input and the trimmed TAN into RID.
        LinkQuery = "?RID=" & Trim(TAN) & "&Input=" & Convert.ToBase64String(bytes)
        ' The query is appended to a fixed page address.
        LinkString = "https://drariZa.example/Form16.htm" & LinkQuery

        Return LinkString
    End Function

End Module
