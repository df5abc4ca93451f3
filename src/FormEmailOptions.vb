' A Windows Forms dialog that takes the sender, server and message settings and mails each
' employee row of DataTable_Deductee a personalised body with a link built from the row's
' MITRString columns. The OK click walks the rows, fills the "<Employee Name>" and "<drariZaLink>"
' placeholders, and sends through one of three routes: Outlook, SMTP without login, or SMTP with
' login. In live mode a successful send stamps Email_Sent with the current time, and the table is
' written back through DataAdapter_Deductee once the loop ends. The test button sends one mail to
' the sender's own address through the same routes. The send functions report a failure by
' returning False and leaving its text in gErrMail, which the test button then shows.
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Public Class FormEmailOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public fields are read by the caller after the dialog closes. gErrMail holds the most recent
    ''' failure text from any of the send paths.
    ''' </summary>
    Public gIsMakeSysLive As Boolean = False
    ''' <summary>
    ''' Set to True only when the user answers Yes to start mailing; answering No resets it to False
    ''' and clears gCCEmailID.
    ''' </summary>
    Public gStartMailing As Boolean = False
    Public gCCEmailID As String = ""
    Public gErrMail As String = ""
    ''' <summary>
    ''' sBody and sStatus are shared by both click handlers and are overwritten for each row, so
    ''' they hold only the last row's values.
    ''' </summary>
    Dim sBody As String
    Dim sStatus As Boolean
    Dim sAttachment As String
    Dim IsbodyHtml As Boolean

    Public GEmailTable As DataTable
    Dim sSQL As String
    Dim dt As DataTable


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' This is recorded before any validation, so a click that validation rejects still updates
        ' gIsMakeSysLive.
        gIsMakeSysLive = CheckBoxLive.Checked

        If TxtEmailAddress.Text = "" Or TxtEmailName.Text = "" Then
            MsgBox("Please fill the email address and email name of the sender before continuing.", MsgBoxStyle.Information)
            Exit Sub
        Else
            Dim r As New Regex("\S+@\S+\.\S+")
            If r.IsMatch(TxtEmailAddress.Text) = False Then
                MsgBox("Please fill the email address and email name of the sender before continuing.", MsgBoxStyle.Information)
                TxtEmailAddress.Focus()
                Exit Sub
            End If

            ' The BCC address is optional. It is checked against the same pattern only when it is
            ' not blank.
            If txtCCAddress.Text <> "" Then
                If r.IsMatch(txtCCAddress.Text) = False Then
                    MsgBox("Please fill the email address and email name of the BCC before continuing.", MsgBoxStyle.Information)
                    txtCCAddress.Focus()
                    Exit Sub
                End If
            End If

            sBody = TxtEmailBody.Text
            IsbodyHtml = False


            If TxtEmailName.Text = "" Then
                Exit Sub
            End If

            ' A YesNo box returns only Yes or No, so one of the two branches below always runs.
            Dim answer As MsgBoxResult = MsgBox("Do you want to start sending  tax Filing Link to employees?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If answer = MsgBoxResult.Yes Then
                sBody = TxtEmailBody.Text
                IsbodyHtml = False
                gStartMailing = True
                gCCEmailID = txtCCAddress.Text
                ' The loop lets queued clicks through (DoEvents below), so the buttons are off until
                ' it ends.
                OK_Button.Enabled = False
                btnTestSendMail.Enabled = False

                Dim counter As Integer
                ' An empty table runs no iterations, but the finish message, the adapter update
                ' and the close still happen.
                For counter = 0 To DataTable_Deductee.Rows.Count - 1
                    ' With "all emails" checked, every row is taken, including rows with a blank
                    ' address. Otherwise a row needs an address and a blank Email_Sent, so a row
                    ' stamped on an earlier run is skipped. A DBNull value gives "" through
                    ' ToString, so a null Email_Sent counts as blank.
                    If (CheckBoxAllEmails.Checked = True) Or (DataTable_Deductee.Rows(counter).Item("Email_Address").ToString <> "" AndAlso DataTable_Deductee.Rows(counter).Item("Email_Sent").ToString = "") Then
                        LabelStatus.Visible = True

                        ' The link is the three MITRString columns joined in order and quoted
                        ' inside href. Replace is case-sensitive, so the body must contain
                        ' "<Employee Name>" and "<drariZaLink>" exactly.
                        Dim LinkAnchor As String = "<a href=" & """" & DataTable_Deductee.Rows(counter).Item("MITRString1").ToString & DataTable_Deductee.Rows(counter).Item("MITRString2").ToString & DataTable_Deductee.Rows(counter).Item("MITRString3").ToString & """" & ">Click here to File your Income-tax return</a>"
                        ' The body is rebuilt from the trimmed text box for each row, so no row's
                        ' substitutions carry over into the next row.
                        sBody = Replace(Trim(TxtEmailBody.Text), "<Employee Name>", DataTable_Deductee.Rows(counter).Item("Full_Name").ToString)
                        sBody = Replace(sBody, "<drariZaLink>", LinkAnchor)

                        If CheckBoxLive.Checked = True Then
                            ' Email_Sent is cleared only on a row that is sent live, and only a
                            ' successful send stamps it again; test mode leaves the stamps alone.
                            DataTable_Deductee.Rows(counter).Item("Email_Sent") = ""
                            ' Outlook takes priority when its box is checked. Otherwise the
                            ' credentials box chooses between the login and no-login SMTP
                            ' functions.
                            If (cbMSOutlook.Checked = False) Then
                                If Me.CheckBoxSMTPServerCredentials.Checked = False Then
                                    sStatus = sendSMTPMAil(TxtEmailAddress.Text, TxtEmailName.Text, DataTable_Deductee.Rows(counter).Item("Email_Address").ToString, DataTable_Deductee.Rows(counter).Item("Full_Name").ToString, TxtEmailSubject.Text, sBody, sAttachment, Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)
                                Else
                                    sStatus = SendMailCredentials(TxtEmailAddress.Text, TxtEmailName.Text, DataTable_Deductee.Rows(counter).Item("Email_Address").ToString, DataTable_Deductee.Rows(counter).Item("Full_Name").ToString, TxtEmailSubject.Text, sBody, sAttachment, Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)
                                End If
                            Else
                                sStatus = sendMAPImail(TxtEmailAddress.Text, TxtEmailName.Text, DataTable_Deductee.Rows(counter).Item("Email_Address").ToString, DataTable_Deductee.Rows(counter).Item("Full_Name").ToString, TxtEmailSubject.Text, sBody, sAttachment, txtCCAddress.Text)
                            End If

                            If sStatus = True Then

                                ' Because of this stamp, a later run with "all emails" unchecked
                                ' skips the row.
                                DataTable_Deductee.Rows(counter).Item("Email_Sent") = Now

                            End If

                        Else 'Send emails to your own ID
                            If (cbMSOutlook.Checked = False) Then
                                If Me.CheckBoxSMTPServerCredentials.Checked = False Then

                                    ' In test mode the mail goes to the sender's own address under
                                    ' the first row's name. It is still sent once for each
                                    ' selected row, with that row's body.
                                    sStatus = sendSMTPMAil(TxtEmailAddress.Text, TxtEmailName.Text, TxtEmailAddress.Text, DataTable_Deductee.Rows(0).Item("Full_Name").ToString, TxtEmailSubject.Text, sBody, sAttachment, Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)
                                Else
                                    sStatus = SendMailCredentials(TxtEmailAddress.Text, TxtEmailName.Text, TxtEmailAddress.Text, DataTable_Deductee.Rows(0).Item("Full_Name").ToString, TxtEmailSubject.Text, sBody, sAttachment, Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)
                                End If
                            Else
                                sStatus = sendMAPImail(TxtEmailAddress.Text, TxtEmailName.Text, TxtEmailAddress.Text, DataTable_Deductee.Rows(0).Item("Full_Name").ToString, TxtEmailSubject.Text, sBody, sAttachment, txtCCAddress.Text)
                            End If

                        End If

                    End If
                    ' Subtraction binds tighter than &, so the last index is shown. For example,
                    ' with three rows the label reads 0 / 2, 1 / 2 and then 2 / 2.
                    LabelStatus.Text = "Sending Email " & counter & " / " & DataTable_Deductee.Rows.Count - 1
                    ' DoEvents repaints the label and processes queued input between sends.
                    Application.DoEvents()

                Next

                MsgBox("Finished sending Emails", MsgBoxStyle.Information)
                LabelStatus.Visible = False
                OK_Button.Enabled = True
                btnTestSendMail.Enabled = True
                ' The write-back happens only after the loop completes, and it persists both the
                ' cleared and the newly stamped Email_Sent values.
                DataAdapter_Deductee.Update(DataTable_Deductee)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()

            ElseIf answer = MsgBoxResult.No Then

                gStartMailing = False
                gCCEmailID = ""
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        End If

    End Sub



    ''' <summary>
    ''' Sends one message by automating Outlook through COM. The body is set as HTML without the
    ''' CRLF-to-&lt;br /&gt; conversion the SMTP routes apply. It returns True once Send returns,
    ''' and on any exception it returns False and stores the error text in gErrMail.
    ''' </summary>
    Function sendMAPImail(ByVal FromEmail As String, ByVal FromEmailName As String, ByVal sendToEmail As String, ByVal sendToName As String, ByVal Subject As String, ByVal Body As String, Optional ByVal AttachmentFile As String = "", Optional ByVal CCEmailId As String = "") As Boolean
        Try
            Dim OutApp As Outlook._Application    'Object for Ms Outlook
            OutApp = New Outlook.ApplicationClass
            Dim omsg As Outlook._MailItem

            omsg = OutApp.CreateItem(Outlook.OlItemType.olMailItem)
            omsg.Subject = Subject
            omsg.HTMLBody = Body
            omsg.SentOnBehalfOfName = FromEmailName & "<" & FromEmail & ">"
            omsg.To = sendToEmail

            If CCEmailId <> "" Then
                omsg.BCC = CCEmailId
            End If

            Dim attachmentname As String
            Dim intBodyLength As Integer
            ' The body length plus one is passed as the attachment position, which places
            ' attachments after the last character of the body.
            intBodyLength = omsg.HTMLBody.Length
            Dim atts As Outlook.Attachments
            Dim thisAttachment As Outlook.Attachment

            'Attach the Attachement
            atts = omsg.Attachments
            ' AttachmentFile is a comma-separated list. A blank string splits into one empty
            ' piece, which the check skips, so nothing is attached.
            For Each attachmentname In Split(AttachmentFile, ",")
                If attachmentname <> "" Then
                    thisAttachment = atts.Add(attachmentname, , intBodyLength + 1)
                End If
            Next
            omsg.Send()
            OutApp = Nothing
            omsg = Nothing

            thisAttachment = Nothing
            atts = Nothing
            Return True
        Catch ex As Exception
            ' Both branches return False. A message box appears only when the error text contains
            ' "80080005".
            gErrMail = Err.Description
            If InStr(gErrMail, "80080005") > 0 Then
                MsgBox("Error" & vbCrLf & ex.Message)
                Return False
            Else
                Return False
            End If
        End Try

    End Function

    ''' <summary>
    ''' Scans for the first row with an address and sends a single test mail to the sender's own
    ''' address, then reports success with the time, or failure with gErrMail.
    ''' </summary>
    Private Sub btnTestSendMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSendMail.Click

        Dim count As Integer = 0
        ' Goes on through the rows to the first one with an address; with none, or no rows at all,
        ' nothing is sent and the message below says so.
        Do While count < DataTable_Deductee.Rows.Count
            If DataTable_Deductee.Rows(count).Item("Email_Address").ToString <> "" Then
                ' The anchor and the name are taken from the first row of the table.
                Dim LinkAnchor As String = "<a href=" & """" & DataTable_Deductee.Rows(0).Item("MITRString1").ToString & DataTable_Deductee.Rows(0).Item("MITRString2").ToString & DataTable_Deductee.Rows(0).Item("MITRString3").ToString & """" & ">Click here to File your Income-tax return</a>"
                sBody = Replace(Trim(TxtEmailBody.Text), "<Employee Name>", DataTable_Deductee.Rows(0).Item("Full_Name").ToString)
                sBody = Replace(sBody, "<drariZaLink>", LinkAnchor)

                If (cbMSOutlook.Checked = False) Then
                    If Me.CheckBoxSMTPServerCredentials.Checked = False Then
                        ' On the SMTP routes the recipient's display name is "Test Mail". The
                        ' Outlook route below uses the first row's name instead.
                        sStatus = sendSMTPMAil(TxtEmailAddress.Text, TxtEmailName.Text, TxtEmailAddress.Text, "Test Mail", TxtEmailSubject.Text, sBody, sAttachment, Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)
                    Else

                        sStatus = SendMailCredentials(TxtEmailAddress.Text, TxtEmailName.Text, TxtEmailAddress.Text, "Test Mail", TxtEmailSubject.Text, sBody, sAttachment, Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)
                    End If
                Else
                    sStatus = sendMAPImail(TxtEmailAddress.Text, TxtEmailName.Text, TxtEmailAddress.Text, DataTable_Deductee.Rows(0).Item("Full_Name").ToString, TxtEmailSubject.Text, sBody, sAttachment, txtCCAddress.Text)
                End If

                ' Both outcomes exit the handler, so at most one test mail is sent per click.
                If sStatus = True Then
                    MsgBox("Test mail was sent to " & Trim(TxtEmailAddress.Text) & " on " & Date.Now, MsgBoxStyle.Information)
                    Exit Sub
                Else
                    MsgBox("Error while sending test mail. Error :" & gErrMail & vbCrLf, MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            count += 1
        Loop
        MsgBox("No test mail was sent: no employee has an email address.", MsgBoxStyle.Critical)


    End Sub

    'Returns true on successs and false on Failures
    Function sendSMTPMAil(ByVal FromEmail As String, ByVal FromEmailName As String, ByVal sendToEmail As String, ByVal sendToName As String, ByVal Subject As String, ByVal Body As String, Optional ByVal AttachmentFile As String = "", Optional ByVal SMTPServerString As String = "", Optional ByVal SMTPServerPort As String = "", Optional ByVal CCEmailID As String = "") As Boolean
        Try

            ' The host comes from the argument here, and the port is set just before sending.
            Dim smtp As New SmtpClient(SMTPServerString)
            Dim from As New MailAddress(FromEmail, FromEmailName)
            Dim mailTo As New MailAddress(sendToEmail, sendToName)
            Dim message As New MailMessage(from, mailTo)
            If CCEmailID <> "" Then
                message.Bcc.Add(CCEmailID)
            End If

            message.Subject = Subject
            message.IsBodyHtml = True


            ' IsBodyHtml is True, so line breaks become tags. For example, "Dear A" CRLF "Hi"
            ' becomes "Dear A<br />Hi".
            message.Body = Replace(Body, vbCrLf, "<br />")


            ' An empty or non-numeric port makes CInt throw, and False is returned.
            smtp.Port = CInt(SMTPServerPort)
            smtp.Send(message)
            ' Assigning to the function name sets the return value. The Catch below overwrites it
            ' with False on any failure.
            sendSMTPMAil = True

        Catch
            ' This bare Catch covers bad addresses, a bad port and send errors alike. The text
            ' left in gErrMail is what the test button displays.
            gErrMail = Err.Description
            sendSMTPMAil = False
        End Try


    End Function

    ''' <summary>
    ''' Like sendSMTPMAil, but it logs in with the trimmed user name and password from the form and
    ''' sets the sender address without a display name.
    ''' </summary>
    Public Function SendMailCredentials(ByVal FromEmail As String, ByVal FromEmailName As String, ByVal sendToEmail As String, ByVal sendToName As String, ByVal Subject As String, ByVal Body As String, Optional ByVal AttachmentFile As String = "", Optional ByVal SMTPServerString As String = "", Optional ByVal SMTPServerPort As String = "", Optional ByVal CCEmailID As String = "") As Boolean
        Dim myMessage As System.Net.Mail.MailMessage = New System.Net.Mail.MailMessage
        Dim SmtpMail As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient
        Dim myCredential As System.Net.NetworkCredential = New System.Net.NetworkCredential(Trim(txtUserName.Text), Trim(txtPwd.Text))

        Try

            ' To.Add and Bcc.Add parse the address, so a malformed one throws, is caught, and
            ' returns False.
            myMessage.To.Add(sendToEmail)
            If CCEmailID <> "" Then
                myMessage.Bcc.Add(CCEmailID)
            End If
            myMessage.IsBodyHtml = True
            myMessage.From = New System.Net.Mail.MailAddress(FromEmail)
            myMessage.Body = Replace(Body, vbCrLf, "<br/>")
            myMessage.Subject = Subject
            SmtpMail.Host = SMTPServerString
            SmtpMail.Port = CInt(SMTPServerPort)
            SmtpMail.Credentials = myCredential
            ' The user name and password go to the server only inside TLS (STARTTLS).
            SmtpMail.EnableSsl = True
            SmtpMail.Send(myMessage)
            Return True
        Catch
            gErrMail = Err.Description
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Explains that with the live box unchecked, every mail goes to the sender's own address.
    ''' </summary>
    Private Sub LinkLabelWhat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelWhat.LinkClicked
        MsgBox("If you are ready to start sending the emails to your employees then check the box on the left. Incase the box is unchecked then all the emails will go to  YOUR (from) email mentioned above.", MsgBoxStyle.Information)
    End Sub

    Private Sub CheckBoxLive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxLive.CheckedChanged

    End Sub

    ''' <summary>
    ''' Explains that each mail sent is also BCC'd to the address typed here.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("If you wish to send a BCC Email to an account then write the Email Address here. This can be also used for confirming that every Email has been sent." & vbCrLf & "Remember: Every Email that is sent will be BCC'd to this Email Account", MsgBoxStyle.Information)
    End Sub

    Private Sub FormEmailOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Checking Outlook clears the credentials box. Checking credentials does not clear Outlook,
    ''' but the send code tests Outlook first either way.
    ''' </summary>
    Private Sub cbMSOutlook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMSOutlook.CheckedChanged
        If cbMSOutlook.Checked = True Then
            Me.CheckBoxSMTPServerCredentials.Checked = False
        End If
    End Sub
End Class
