' Drives an Excel-to-database import from button and link handlers. Some buttons open dialogs, and
' one link copies the Excel template to a fresh file and opens it for filling in.
' ImportDataFrom_Excel reads the chosen sheet through OLE DB and builds a link string for each row
' from the single Deductor record. It then appends every row to DataTable_Deductee and saves them
' all in one adapter update. Both the import and the email step refuse to run until
' DataTable_Deductee has a table name, and a finished import restarts the application.
Option Explicit On

Imports System.Data.OleDb 'Excel Imports 
Imports System.IO

Public Class Form1


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogBrowse.ShowDialog()
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' An empty table name is taken to mean no database was chosen, the same guard
        ' ImportDataFrom_Excel uses.
        If DataTable_Deductee.TableName = "" Then
            MsgBox("Please select a DB from Step 2 above before continuing.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        FormEmailOptions.ShowDialog()

    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim MyFileExist As Boolean = My.Computer.FileSystem.FileExists(gExcelTemplate)
        If MyFileExist = True Then

            Dim TempFilePath As String = My.Computer.FileSystem.GetTempFileName & ".xlsx"
            ' The copy is named from the current UTC file time, so repeated clicks give distinct
            ' files and the template itself is never opened.
            TempFilePath = gAppDataPath & Now.ToFileTimeUtc.ToString & ".xlsx"

            My.Computer.FileSystem.CopyFile(gExcelTemplate, TempFilePath, True)

            System.Windows.Forms.Application.DoEvents()
            ' Opens the copied .xlsx with whatever program the shell associates with that
            ' extension.
            Process.Start(TempFilePath) 'Open Excel File Import data
        Else

            MsgBox("Excel File Template not found", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ImportDataFrom_Excel()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = My.Application.Info.Title
        ToolStripStatusLabel2.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)

        Start_Function()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The flag is set before the dialog opens so the dialog sees it from the start.
        isEditMode = False
        DialogDeductor.ShowDialog()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        CheckFile()
        isEditMode = True

        LabelFileName.Text = "Selected File: " & System.IO.Path.GetFileName(gActiveDeductorFile)

        ' GetFileName returns an empty string when no file is active, so the message only appears
        ' after a file was chosen.
        If System.IO.Path.GetFileName(gActiveDeductorFile) <> "" Then
            MsgBox("File: " & System.IO.Path.GetFileName(gActiveDeductorFile) & " selected.")

        End If
    End Sub

    Private Sub ImportDataFrom_Excel()

        If DataTable_Deductee.TableName = "" Then
            MsgBox("Please select a DB from Step 2 above before continuing.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' An empty path ends the import before the progress bar or any table is touched.
        Dim sFilePath As String = ChooseDallalinExcelTemplatetoImport(False, False)

        If sFilePath = "" Then
            Exit Sub
        End If


        Dim DBTableName As String = ""

        Dim MyCounter As Integer = 0
        Dim MaxID As Integer = 0

        ProgressBar1.Visible = True

        ' The ACE provider reads .xlsx files and by default takes the first sheet row as headers,
        ' which lets the query name the Employee_Serial_Number column.
        Dim xlcon As String = "provider=Microsoft.ACE.OLEDB.12.0;data source=" & sFilePath & ";Extended Properties=Excel 12.0;"
        Dim xlConnection As New OleDbConnection(xlcon)

        Dim MapSection As String = ""

        DBTableName = "DB1"
        MapSection = DBTableName


        ' Reads columns A through BI and keeps only rows whose serial number is neither empty nor
        ' null.
        Dim query As String = "[drariZa$A:BI] where [Employee_Serial_Number] <> '' and [Employee_Serial_Number] IS NOT NULL"

        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter("select * From " & query, xlConnection)
        da.Fill(dt)

        Application.DoEvents()

        ' The map is read from section DB1, the same name passed as the table to
        ' GetTableColumnNames.
        Dim ColumnNumbers As String() = CType(ReadMapFile(gXLFilePath, MapSection, True), String())


        ' Check Existing DB
        GetTableColumnNames(ColumnNumbers, DBTableName)

        ' Joins the deductor fields with carets; the double caret leaves an empty field between
        ' street and town. Rows(0) means an empty Deductor table raises an error here.
        Dim DrariZaString As String = GetData("Select '^'+Deductor.NameofDeductorSellerEmployer+'^'+PANNumberofTAN+'^'+Deductor.TANofDeductorSeller+'^'+  Deductor.FlatDoorBlockNo+'^'+  Deductor.NameofpremisesBuildingVillage+'^'+ Deductor.RoadStreetLanePostOffice+'^^'+ Deductor.TownCityDistrict+'^'+Deductor.StateoftheDeductorEmployerSeller+'^'+ CSTR(Deductor.PINoftheDeductorEmployerSeller)+'^'+Deductor.AYear+'^' As drariZaString FROM Deductor;", False, 0).Rows(0).Item(0).ToString

        Dim sDeductorTAN As String = GetData("Select Deductor.TANofDeductorSeller FROM Deductor;", False, 0).Rows(0).Item(0).ToString

        DeductorTAN = sDeductorTAN
        ' New IDs continue from the current maximum: with MaxID 40, sheet rows 0, 1 and 2 get IDs
        ' 41, 42 and 43.
        MaxID = GetMaxPrimaryKey("ID", DBTableName)

        ProgressBar1.Visible = True
        ' The count is zero-based, so for 10 rows the bar and the label both run from 0 to 9. A
        ' sheet with no rows gives 0, as the bar takes no negative maximum.
        ProgressBar1.Maximum = Math.Max(dt.Rows.Count - 1, 0)
        ' These four columns come after all sheet columns, so the copy loop puts them last in each
        ' deductee row.
        dt.Columns.Add("MITRString1", GetType(String))
        dt.Columns.Add("MITRString2", GetType(String))
        dt.Columns.Add("MITRString3", GetType(String))
        dt.Columns.Add("EmailSent", GetType(String))

        For MyCounter = 0 To dt.Rows.Count - 1


            Dim TotalRows As String = dt.Rows.Count.ToString

            'Updating the label
            Labelprogress.Text = "Reading: " & MyCounter & " / " & ProgressBar1.Maximum

            'setting the progress bar value
            ProgressBar1.Value = MyCounter
            System.Windows.Forms.Application.DoEvents()


            Dim MitrLink As String = CreatedrariZaLink(CStr(dt.Rows(MyCounter).Item(0)), dt, sDeductorTAN, DrariZaString, TotalRows)


            ' The link is stored in 255-character pieces: a 600-character link gives characters 1
            ' to 255, 256 to 510 and 511 to 600. The third column takes the whole remainder.
            dt.Rows.Item(MyCounter)("MITRString1") = Strings.Mid(MitrLink, 1, 255)

            If MitrLink.Length > 255 Then
                dt.Rows.Item(MyCounter)("MITRString2") = Strings.Mid(MitrLink, 256, 255)
            End If

            If MitrLink.Length > 510 Then
                dt.Rows.Item(MyCounter)("MITRString3") = Strings.Mid(MitrLink, 511)
            End If


            ' Column 0 gets the ID and sheet column k goes to column k+1. DataTable_Deductee
            ' therefore needs at least one more column than dt, in matching order.
            Dim myr As DataRow = DataTable_Deductee.NewRow
            myr.Item(0) = MyCounter + MaxID + 1
            For counter As Integer = 0 To dt.Columns.Count - 1
                myr.Item(counter + 1) = dt.Rows(MyCounter).Item(counter)
            Next
            DataTable_Deductee.Rows.Add(myr)
            Cmd_Builder_Deductee.GetInsertCommand()


        Next

        ' Rows are written in one update after the loop, so nothing reaches the database if any
        ' row failed earlier.
        DataAdapter_Deductee.Update(DataTable_Deductee)

        Labelprogress.Text = ""
        ProgressBar1.Visible = False
        MsgBox("Finished Importing " & dt.Rows.Count & " rows. Please restart.", MsgBoxStyle.Information)
        ' The restart reloads the form, so Form1_Load and Start_Function run again on the new
        ' data.
        Application.Restart()

    End Sub

    ''' <summary>
    ''' Joins every parameter value of the command about to run, each followed by a comma, into a
    ''' local string.
    ''' </summary>
    Public Sub DataAdapter_Deductee_RowUpdating(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbRowUpdatingEventArgs)
        Dim Y As String = ""
        For Each Item As OleDbParameter In e.Command.Parameters
            Y += Item.Value & ","
        Next
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Dim x As String = InputBox("Which record number do you want to check the link for", "Enter record number", 1)

    End Sub
End Class
