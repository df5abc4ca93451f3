' Stand-in for System.Data.OleDb, whose classes Mono does not implement, and for the two
' providers the program names, which cannot be had here: the Access database engine
' (Provider=Microsoft.Jet.OLEDB.4.0, the .tdb files) and its Excel driver
' (Provider=Microsoft.ACE.OLEDB.12.0, the .xlsx import). Only the members that src/ calls are here.
' A .tdb is a SQLite database opened through Mono.Data.Sqlite; an .xlsx is read with ExcelDataReader
' and the sheet range a query names is loaded into an in-memory SQLite table, so that the query's
' WHERE runs there as given. Access's dialect (TOP n, + between strings, CSTR) is put into SQLite's.
Imports System.IO
Imports System.Text.RegularExpressions
Imports ExcelDataReader
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Provider As String
        Friend ReadOnly DataSource As String
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Dim value As Object = Nothing
            If builder.TryGetValue("Provider", value) Then Provider = CStr(value)
            If builder.TryGetValue("Data Source", value) Then DataSource = CStr(value)
            If IsExcel Then
                Sqlite = New SqliteConnection("Data Source=:memory:")
            Else
                Sqlite = New SqliteConnection("Data Source=" & DataSource & ";FailIfMissing=True")
            End If
        End Sub

        Friend ReadOnly Property IsExcel As Boolean
            Get
                Return Provider IsNot Nothing AndAlso Provider.StartsWith("Microsoft.ACE.OLEDB", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ''' <summary>The given SQL as a SQLite command; opens the connection and loads the sheets it names.</summary>
        Friend Function Prepare(ByVal sql As String) As SqliteCommand
            ' Unlike System.Data.OleDb, where running a command on a closed connection throws
            ' InvalidOperationException, this stub opens the connection itself and leaves it open.
            If Sqlite.State <> ConnectionState.Open Then Open()
            If IsExcel Then
                ' Each call reloads every sheet range it names, dropping and rebuilding its table,
                ' so changes made through the connection do not last; the ACE provider works on
                ' the workbook itself.
                For Each sheet As Match In Regex.Matches(sql, "\[([^\]$]+)\$([A-Z]+):([A-Z]+)\]", RegexOptions.IgnoreCase)
                    LoadSheet(sheet.Groups(1).Value, sheet.Groups(2).Value, sheet.Groups(3).Value, sheet.Value.Trim("["c, "]"c))
                Next
            End If
            Return New SqliteCommand(ToSqliteDialect(sql), Sqlite)
        End Function

        Friend Shared Function ToSqliteDialect(ByVal sql As String) As String
            sql = Regex.Replace(sql, "\bCSTR\(([^()]*)\)", "CAST($1 AS TEXT)", RegexOptions.IgnoreCase)
            Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*?)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If top.Success Then sql = "SELECT " & top.Groups(2).Value & " LIMIT " & top.Groups(1).Value
            ' String literals are passed over whole; a + beside one joins strings.
            Return Regex.Replace(sql, "('(?:[^']|'')*')(\s*\+)?|\+(?=\s*')",
                Function(m) If(m.Groups(1).Success, m.Groups(1).Value & If(m.Groups(2).Success, "||", ""), "||"))
        End Function

        ''' <summary>
        ''' Loads columns FirstColumn to LastColumn of a sheet into a table named as the query names
        ''' the range: first row = column names, empty cells NULL, a column of numbers only as REAL.
        ''' </summary>
        Private Sub LoadSheet(ByVal sheetName As String, ByVal firstColumn As String, ByVal lastColumn As String, ByVal tableName As String)
            Dim first As Integer = ColumnIndex(firstColumn)
            Dim columnCount As Integer = ColumnIndex(lastColumn) - first + 1
            Dim rows As New List(Of Object())
            Using stream As FileStream = File.Open(DataSource, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                    Do While reader.Name <> sheetName
                        If Not reader.NextResult() Then Throw New InvalidOperationException("'" & sheetName & "$' is not a valid name.")
                    Loop
                    While reader.Read()
                        Dim values(columnCount - 1) As Object
                        For i As Integer = 0 To columnCount - 1
                            If first + i < reader.FieldCount Then values(i) = reader.GetValue(first + i)
                        Next
                        rows.Add(values)
                    End While
                End Using
            End Using
            Dim columns As New List(Of String)
            For i As Integer = 0 To columnCount - 1
                Dim name As Object = If(rows.Count > 0, rows(0)(i), Nothing)
                Dim isNumber As Boolean = True
                ' Every row decides the column type here, whereas the ACE driver guesses it from
                ' the first rows only (TypeGuessRows, 8 by default).
                For r As Integer = 1 To rows.Count - 1
                    If rows(r)(i) IsNot Nothing AndAlso Not TypeOf rows(r)(i) Is Double Then isNumber = False
                Next
                columns.Add("[" & If(name Is Nothing, "F" & (i + 1), CStr(name)) & "] " & If(isNumber, "REAL", "TEXT"))
            Next
            Using create As New SqliteCommand("DROP TABLE IF EXISTS [" & tableName & "]; CREATE TABLE [" & tableName & "] (" & String.Join(", ", columns) & ")", Sqlite)
                create.ExecuteNonQuery()
            End Using
            Dim marks As New List(Of String)
            For i As Integer = 0 To columnCount - 1
                marks.Add("?")
            Next
            Using insert As New SqliteCommand("INSERT INTO [" & tableName & "] VALUES (" & String.Join(", ", marks) & ")", Sqlite)
                For r As Integer = 1 To rows.Count - 1
                    insert.Parameters.Clear()
                    For Each value As Object In rows(r)
                        insert.Parameters.Add(New SqliteParameter With {.Value = If(value Is Nothing, DBNull.Value, If(TypeOf value Is Double, value, CStr(value)))})
                    Next
                    insert.ExecuteNonQuery()
                Next
            End Using
        End Sub

        Private Shared Function ColumnIndex(ByVal letters As String) As Integer
            Dim index As Integer = 0
            For Each letter As Char In letters.ToUpperInvariant()
                index = index * 26 + (AscW(letter) - AscW("A"c) + 1)
            Next
            Return index - 1
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = Connection.Prepare(CommandText)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Connection.Prepare(CommandText).ExecuteReader())
        End Function
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.Reader = reader
        End Sub

        Public Function GetSchemaTable() As DataTable
            Return Reader.GetSchemaTable()
        End Function

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

    Public Class OleDbRowUpdatingEventArgs
        Inherits Common.RowUpdatingEventArgs

        Friend Sub New(ByVal e As Common.RowUpdatingEventArgs)
            MyBase.New(e.Row, e.Command, e.StatementType, e.TableMapping)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private Inner As SqliteDataAdapter
        Public Property SelectCommand As OleDbCommand
        Public Event RowUpdating(ByVal sender As Object, ByVal e As OleDbRowUpdatingEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>The SQLite adapter that does the work, made from SelectCommand on first use.</summary>
        Friend Function Sqlite() As SqliteDataAdapter
            ' The inner adapter is built once from the SelectCommand of that moment, so a later
            ' change to SelectCommand is ignored, unlike OleDbDataAdapter, which always uses its
            ' current SelectCommand.
            If Inner Is Nothing Then
                Inner = New SqliteDataAdapter(SelectCommand.Connection.Prepare(SelectCommand.CommandText))
                AddHandler Inner.RowUpdating, Sub(sender, e) RaiseEvent RowUpdating(Me, New OleDbRowUpdatingEventArgs(e))
            End If
            Return Inner
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            ' OleDbDataAdapter.Fill closes a connection it had to open itself; here Prepare has
            ' opened it, and it stays open.
            Return Sqlite().Fill(dataTable)
        End Function

        Public Function Fill(ByVal startRecord As Integer, ByVal maxRecords As Integer, ByVal ParamArray dataTables() As DataTable) As Integer
            Return Sqlite().Fill(startRecord, maxRecords, dataTables)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Sqlite().Update(dataTable)
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Private ReadOnly Inner As SqliteCommandBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Inner = New SqliteCommandBuilder(adapter.Sqlite())
        End Sub

        Public Function GetInsertCommand() As Common.DbCommand
            Return Inner.GetInsertCommand()
        End Function
    End Class

End Namespace
