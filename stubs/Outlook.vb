' Stand-in for MS Outlook's interop (Microsoft.Office.Interop.Outlook), which cannot be had here,
' with only the members that FormEmailOptions.sendMAPImail calls. Send writes the message (to, BCC,
' sender, subject, body, attachments) as a file into the Outbox folder beside the program.
Imports System.IO

Namespace Global.Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Class _Application
        ''' <summary>
        ''' CreateItem ignores ItemType and always returns a mail item, whereas Outlook returns an
        ''' item of the type asked for.
        ''' </summary>
        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            Return New _MailItem()
        End Function
    End Class

    Public Class ApplicationClass
        Inherits _Application
    End Class

    Public Class _MailItem
        Public Property Subject As String = ""
        Public Property HTMLBody As String = ""
        Public Property SentOnBehalfOfName As String = ""
        Public Property [To] As String = ""
        Public Property BCC As String = ""
        Public ReadOnly Property Attachments As New Attachments()

        Public Sub Send()
            Dim outbox As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Outbox")
            Directory.CreateDirectory(outbox)
            Dim message As New Text.StringBuilder()
            message.AppendLine("To: " & [To])
            message.AppendLine("BCC: " & BCC)
            message.AppendLine("From: " & SentOnBehalfOfName)
            message.AppendLine("Subject: " & Subject)
            For Each attachment As Attachment In Attachments.Items
                message.AppendLine("Attachment: " & attachment.PathName)
            Next
            message.AppendLine()
            message.Append(HTMLBody)
            File.WriteAllText(Path.Combine(outbox, DateTime.Now.ToString("yyyyMMddHHmmssfff") & "-" & Guid.NewGuid().ToString("N") & ".txt"), message.ToString())
        End Sub
    End Class

    Public Class Attachments
        Friend ReadOnly Items As New List(Of Attachment)

        ''' <summary>
        ''' Only Source is kept; Type, Position and DisplayName are ignored here, though Outlook
        ''' applies them.
        ''' </summary>
        Public Function Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal DisplayName As Object = Nothing) As Attachment
            Dim attachment As New Attachment With {.PathName = CStr(Source)}
            Items.Add(attachment)
            Return attachment
        End Function
    End Class

    Public Class Attachment
        Public Property PathName As String
    End Class

End Namespace
