' This dialog collects a deductor's details, validates them and writes them as one row of the
' Deductor table. Pressing OK validates first, then saves. The dialog closes with OK only when
' both steps succeed. For a new deductor, saving asks where to put the file, copies the template
' database there, makes that file active, connects to it and loads its Deductor table before
' adding the row. In edit mode the shared adapter and table must already hold the deductor record,
' and row 0 is updated in place.
Imports Employee_drariZa_Link_Email.ModuleMain
Imports System.Data.OleDb

Public Class DialogDeductor

    ''' <summary>
    ''' Validation runs before SaveData, so a rejected field leaves no copied file behind. On any
    ''' False result the dialog stays open for correction.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '// - Validate Deductor Details
        If ValidateDeductor() = False Then Exit Sub
        If SaveData() = False Then Exit Sub
        DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Fields are checked in screen order and checking stops at the first failure. That control
    ''' gets focus so the user lands on it. The result stays True only when every check passes.
    ''' </summary>
    Private Function ValidateDeductor() As Boolean
        ValidateDeductor = True

        If TxtDeductor.Text = "" Then
            MsgBox("Please check Name Of Deductor.", MsgBoxStyle.Critical)
            TxtDeductor.Focus()
            ValidateDeductor = False
            Exit Function
        End If

        If Sko_CheckTAN(TxtTan.Text) = False Then
            MsgBox("Please check TAN.", MsgBoxStyle.Critical)
            TxtTan.Focus()
            ValidateDeductor = False
            Exit Function
        End If

        If Sko_CheckPAN(TxtPan.Text) = False Then
            MsgBox("Please check PAN.", MsgBoxStyle.Critical)
            TxtPan.Focus()
            ValidateDeductor = False
            Exit Function
        End If

        If Trim(TxtAdd1.Text) = "" Then
            MsgBox("Please check Address1.", MsgBoxStyle.Critical)
            TxtAdd1.Focus()
            ValidateDeductor = False
            Exit Function
        End If

        If Trim(CmbState.Text) = "" Then
            MsgBox("Please check State.", MsgBoxStyle.Critical)
            CmbState.Focus()
            ValidateDeductor = False
            Exit Function
        End If


        If Sko_CheckPIN(TxtPin.Text) = False Then
            MsgBox("Please check PIN.", MsgBoxStyle.Critical)
            TxtPin.Focus()
            ValidateDeductor = False
            Exit Function
        End If
    End Function
    Private Function SaveData() As Boolean
        Dim SerialNumber As Integer = 0

        If Not isEditMode Then
            '.. Save Dialog Ask file
            Dim filename As String
            ' The suggested name drops dots from the deductor name and appends the year in
            ' brackets, so "A.B. Traders" with year text "Y1" becomes "AB Traders [Y1]".
            filename = GetFileSaveWhere(New String() _
                    {"Dallalin TDS Suite  (*.tdb)", "*.tdb"}, gAppDataPath, Replace(TxtDeductor.Text, ".", "") & " [" & ComboBoxYear.Text & "]")

            ' An empty result means no file was chosen, and returning False keeps the dialog open.
            ' Otherwise the template is copied over the chosen path and becomes the active file,
            ' so the new connection opens a fresh copy.
            If filename = "" Then Return False

            '.. Copy File 
            My.Computer.FileSystem.CopyFile(gFormatDatabaseFile, filename, True)
            Application.DoEvents()

            '.. Active Db File
            gActiveDeductorFile = filename
            Application.DoEvents()

            '.. Make New Connection
            MakeNewConnection(gActiveDeductorFile, gDBPassword, True)
            Application.DoEvents()

            '.. Set Temp Adapters
            Dim TableName As String = "Deductor"
            ' Clearing before Fill keeps rows from a previously opened file out of the table.
            DataTableTemp_Deductor.Clear()
            QueryString_FormListView = "Select * from " & TableName

            DataAdapter_Deductor = New OleDbDataAdapter(QueryString_FormListView, Con)
            ' The command builder derives insert and update commands from the Select, which the
            ' final Update call needs.
            Cmd_Builder_Deductor = New OleDbCommandBuilder(DataAdapter_Deductor)
            DataAdapter_Deductor.Fill(DataTableTemp_Deductor)
        End If

        ' New mode appends a fresh row, while edit mode changes Rows(0) directly, assuming the
        ' record is already loaded.
        Dim NewRow As DataRow = Nothing
        If isEditMode = False Then
            NewRow = DataTableTemp_Deductor.NewRow
        Else
            NewRow = DataTableTemp_Deductor.Rows(0)
        End If

        '.. Save Data to Temp DataTable
        NewRow(0) = TxtTan.Text
        NewRow(1) = TxtPan.Text
        NewRow(2) = TxtDeductor.Text

        NewRow(5) = TxtAdd1.Text
        NewRow(6) = TxtAdd2.Text
        NewRow(7) = TxtAdd3.Text
        NewRow(8) = TxtAdd4.Text
        NewRow(9) = TxtCity.Text
        ' State is stored as its 1-based position in the list, so the third item is saved as 3.
        ' LoadValues subtracts 1 to restore it.
        NewRow(10) = CmbState.SelectedIndex + 1
        NewRow(11) = Val(TxtPin.Text)

        NewRow(12) = ComboBoxYear.Text

        If isEditMode = False Then
            DataTableTemp_Deductor.Rows.Add(NewRow)
            ' Update writes pending changes: the added row is inserted and a modified row 0 is
            ' updated.
            DataAdapter_Deductor.Update(DataTableTemp_Deductor)
        Else
            DataAdapter_Deductor.Update(DataTableTemp_Deductor)
        End If

        Application.DoEvents()

        Return True
    End Function
    ''' <summary>
    ''' Fills the controls from Rows(0) using the same column positions SaveData writes. The year in
    ''' column 12 is not read back.
    ''' </summary>
    Private Sub LoadValues()
        TxtTan.Text = DataTableTemp_Deductor.Rows(0).Item(0)
        TxtPan.Text = DataTableTemp_Deductor.Rows(0).Item(1)
        TxtDeductor.Text = DataTableTemp_Deductor.Rows(0).Item(2)

        TxtAdd1.Text = DataTableTemp_Deductor.Rows(0).Item(5)
        TxtAdd2.Text = DataTableTemp_Deductor.Rows(0).Item(6)
        TxtAdd3.Text = DataTableTemp_Deductor.Rows(0).Item(7)
        TxtAdd4.Text = DataTableTemp_Deductor.Rows(0).Item(8)
        TxtCity.Text = DataTableTemp_Deductor.Rows(0).Item(9)
        CmbState.SelectedIndex = Val(DataTableTemp_Deductor.Rows(0).Item(10)) - 1
        TxtPin.Text = DataTableTemp_Deductor.Rows(0).Item(11)
    End Sub

    Private Sub DialogDeductor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting the first year by default gives the file name and column 12 a value.
        ComboBoxYear.SelectedIndex = 0
    End Sub
End Class
