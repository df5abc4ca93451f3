''' <summary>The program's steps as a user takes them, with the modal windows answered.</summary>
Friend Module Steps
    Public ReadOnly Employees As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "samples", "Employees.xlsx")

    ''' <summary>Form1's default instance, the one that ModuleMain's file dialogs and progress label belong to.</summary>
    Public ReadOnly Property Program As Form1
        Get
            Dim form As Form1 = Employee_drariZa_Link_Email.My.MyProject.Forms.Form1
            form.Show()
            Return form
        End Get
    End Property

    ''' <summary>
    ''' The test runner's application domain names its folder without the closing separator that
    ''' ModuleMain's paths expect, so they are set again from the folder as the program sees it.
    ''' </summary>
    Public Sub UseProgramFolder()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        gAppFormatPath = folder & "Formats\"
        gAppDataPath = folder & "Data\"
        gFormatDatabaseFile = gAppFormatPath & "TaxFiling_LinkDB_Blank.tdb"
        gExcelTemplate = gAppFormatPath & "Data_Template.xlsx"
        gXLFilePath = gAppFormatPath & "ImportXL.inf"
        Program.Refresh() ' Form1 opens first, as when the program starts, and its Load makes the Data folder.
    End Sub

    Public Function NewPath(ByVal extension As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "drariZa-tests")
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, Guid.NewGuid().ToString("N") & extension)
    End Function

    ''' <summary>Clicks a link label, answering what it opens; returns the messages shown.</summary>
    Public Function ClickLink(ByVal label As LinkLabel, Optional ByVal fileName As String = Nothing) As List(Of String)
        Using answers As New ModalAnswers(fileName)
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(label, {New LinkLabelLinkClickedEventArgs(label.Links(0))})
            Return answers.Messages
        End Using
    End Function

    ''' <summary>Step 2, Create a new DB: types a deductor into DialogDeductor and saves it as file.</summary>
    Public Function CreateDb(ByVal file As String, Optional ByVal tan As String = "MUMA12345B") As List(Of String)
        isEditMode = False
        Dim dialog As New DialogDeductor()
        dialog.Show()
        dialog.TxtDeductor.Text = "A.B Traders"
        dialog.TxtTan.Text = tan
        dialog.TxtPan.Text = "ABCPE1234F"
        dialog.TxtAdd1.Text = "12 Hill Road"
        dialog.TxtCity.Text = "Mumbai"
        dialog.CmbState.SelectedIndex = 18
        dialog.TxtPin.Text = "400001"
        Using answers As New ModalAnswers(file)
            dialog.OK_Button.PerformClick()
            dialog.Close()
            Return answers.Messages
        End Using
    End Function

    ''' <summary>Step 2, Select an existing DB.</summary>
    Public Function SelectDb(ByVal file As String) As List(Of String)
        Using answers As New ModalAnswers(file)
            Program.Button4.PerformClick()
            Return answers.Messages
        End Using
    End Function

    ''' <summary>Step 3, Import Data; the program's restart that ends it cannot run under the test runner.</summary>
    Public Function Import(ByVal sheet As String) As List(Of String)
        Using answers As New ModalAnswers(sheet)
            Try
                Program.Button1.PerformClick()
            Catch restart As NotSupportedException
            End Try
            Return answers.Messages
        End Using
    End Function

    ''' <summary>A new DB with the deductor and the sample sheet imported, selected again as after the restart.</summary>
    Public Function ImportedDb() As String
        Dim file As String = NewPath(".tdb")
        CreateDb(file)
        SelectDb(file)
        Import(Employees)
        SelectDb(file)
        Return file
    End Function
End Module
