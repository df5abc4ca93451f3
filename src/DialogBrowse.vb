''' <summary>
''' Shows the shared DataTable_Deductee in a grid when the dialog loads, with the row count in the
''' title bar. The link saves that table as XML to a path the user picks. The suggested file name is
''' built from the current time, with slashes and colons replaced. An empty path means the user
''' cancelled, and nothing is written.
''' </summary>
Public Class DialogBrowse
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = DataTable_Deductee
        Me.Text = "Imported Records: " & DataTable_Deductee.Rows.Count
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim strExportToPath As String = GetFileSaveWhere({"Dallalin TDS Suite  (*.xml)", "*.xml"}, gAppDataPath, "Exported_Data" & Replace(Replace(Now, "/", "_"), ":", "-"))
        If strExportToPath = "" Then Exit Sub
        DataTable_Deductee.WriteXml(strExportToPath)
        MsgBox("Done exporting", MsgBoxStyle.Information)
    End Sub
End Class
