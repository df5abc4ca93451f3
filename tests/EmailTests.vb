''' <summary>
''' Drives FormEmailOptions against the ImportedDb employees. An SmtpListener stands in for the mail
''' server, and the Outlook stub writes into the Outbox folder. Options fills in the form, Click
''' presses a button and collects the message box texts, and Link and Stamps read back the filing
''' link and Email_Sent values. In test mode each mail goes to the sender. In live mode each mail
''' goes to the employee, a BCC becomes an extra recipient, and sent rows are stamped and skipped
''' next time unless all emails are ticked.
''' </summary>
Public Class EmailTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own listener on a fresh
    ''' port, which Dispose stops again.
    ''' </summary>
    Private ReadOnly Smtp As New SmtpListener()
    Private ReadOnly Outbox As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Outbox")

    Public Sub New()
        UseProgramFolder()
        ImportedDb()
        ' This is the folder the Outlook stub writes to; emptying it lets a test expect exactly
        ' its own files.
        If Directory.Exists(Outbox) Then Directory.Delete(Outbox, True)
    End Sub

    ''' <summary>FormEmailOptions as the user fills it in: the sender, and the SMTP server at the listener.</summary>
    Private Function Options(Optional ByVal live As Boolean = False) As FormEmailOptions
        Dim form As New FormEmailOptions()
        form.Show()
        form.TxtEmailName.Text = "Payroll"
        form.TxtEmailAddress.Text = "payroll@example.com"
        form.TxtEmailSubject.Text = "Your tax filing link"
        form.TxtIP.Text = "127.0.0.1"
        form.TxtPort.Text = Smtp.Port.ToString()
        ' Unticked means test mode, in which every mail is sent to the sender's own address.
        form.CheckBoxLive.Checked = live
        Return form
    End Function

    Private Shared Function Click(ByVal button As Button, Optional ByVal answer As DialogResult = DialogResult.Yes) As List(Of String)
        ' Yes/No boxes get the given answer, and the texts come back in the order the boxes
        ' appeared, because the click returns only after they have all closed.
        Using answers As New ModalAnswers() With {.Answer = answer}
            button.PerformClick()
            Return answers.Messages
        End Using
    End Function

    Private Shared Function Link(ByVal row As Integer) As String
        Dim employee As DataRow = DataTable_Deductee.Rows(row)
        ' The link is stored in three pieces, so joining them gives the whole URL.
        Return CStr(employee("MITRString1")) & CStr(employee("MITRString2")) & CStr(employee("MITRString3"))
    End Function

    Private Shared Function Stamps() As String()
        ' Gives one value per employee in ID order; an unsent row reads as an empty string.
        Return GetData("Select Email_Sent from DB1 order by ID").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub SendTestMailBySmtpGoesToTheSenderWithTheFirstEmployeesLink()
        ' The first employee has no address, so the search goes on to the next row.
        Dim said As List(Of String) = Click(Options().btnTestSendMail)
        Assert.StartsWith("Test mail was sent to payroll@example.com on ", said.Single())
        Dim mail As SmtpListener.Message = Smtp.Messages.Single()
        Assert.Equal({"payroll@example.com"}, mail.Recipients)
        Assert.Contains("Dear Asha Rao,<br />", mail.Data)
        Assert.Contains("<a href=""" & Link(0) & """>", mail.Data)
        ' No credentials were set, so the client sent no AUTH and the listener recorded no user.
        Assert.Null(mail.User)
    End Sub

    <Fact>
    Public Sub SendTestMailWithCredentialsLogsInToTheServerOverTls()
        Dim form As FormEmailOptions = Options()
        form.CheckBoxSMTPServerCredentials.Checked = True
        form.txtUserName.Text = "payroll-user"
        form.txtPwd.Text = "secret"
        Assert.StartsWith("Test mail was sent", Click(form.btnTestSendMail).Single())
        Assert.Equal("payroll-user", Smtp.Messages.Single().User)
        ' Secure is set only after a STARTTLS handshake, so the login happened over TLS.
        Assert.True(Smtp.Messages.Single().Secure)
        Assert.Equal({"payroll@example.com"}, Smtp.Messages.Single().Recipients)
    End Sub

    <Fact>
    Public Sub SendTestMailByOutlookWritesTheMessageToTheOutbox()
        Dim form As FormEmailOptions = Options()
        form.cbMSOutlook.Checked = True
        Assert.StartsWith("Test mail was sent", Click(form.btnTestSendMail).Single())
        Dim message As String = File.ReadAllText(Directory.GetFiles(Outbox).Single())
        Assert.StartsWith("To: payroll@example.com", message)
        Assert.Contains("From: Payroll<payroll@example.com>", message)
        Assert.Contains("<a href=""" & Link(0) & """>", message)
        Assert.Empty(Smtp.Messages)
    End Sub

    <Fact>
    Public Sub SendTestMailWithNoEmployeesSaysNoneHasAnAddress()
        Dim file As String = NewPath(".tdb")
        CreateDb(file)
        SelectDb(file)
        Assert.Equal({"No test mail was sent: no employee has an email address."}, Click(Options().btnTestSendMail))
        Assert.Empty(Smtp.Messages)
    End Sub

    <Fact>
    Public Sub SendTestMailToAPortThatIsNotANumberSaysItFailed()
        Dim form As FormEmailOptions = Options()
        form.TxtPort.Text = "smtp"
        ' A port that is not a number is reported in a single message box, and nothing reaches the
        ' listener.
        Assert.StartsWith("Error while sending test mail", Click(form.btnTestSendMail).Single())
        Assert.Empty(Smtp.Messages)
    End Sub

    <Fact>
    Public Sub OkInTestModeSendsEachEmployeesMailToTheSender()
        ' Three employees give only two mails, because Asha Rao has no address and is passed over;
        ' test mode leaves every Email_Sent empty.
        Assert.Equal({"Do you want to start sending  tax Filing Link to employees?", "Finished sending Emails"}, Click(Options().OK_Button))
        Assert.Equal({"payroll@example.com", "payroll@example.com"}, Smtp.Messages.Select(Function(m) m.Recipients.Single()))
        Assert.Contains("Dear Vikram Shah,", Smtp.Messages(0).Data)
        Assert.Contains(Link(1), Smtp.Messages(0).Data)
        Assert.Contains("Dear Meera Iyer,", Smtp.Messages(1).Data)
        Assert.Equal({"", "", ""}, Stamps())
    End Sub

    <Fact>
    Public Sub OkLiveSendsToEachEmployeeWithTheBccStampsThemAndSkipsThemNextTime()
        Dim form As FormEmailOptions = Options(live:=True)
        form.txtCCAddress.Text = "audit@example.com"
        Click(form.OK_Button)
        ' The BCC shows up as a second RCPT TO after the employee, and the first row, which has no
        ' address, gets neither a mail nor a stamp.
        Assert.Equal({"vikram@example.com audit@example.com", "meera@example.com audit@example.com"},
                     Smtp.Messages.Select(Function(m) String.Join(" ", m.Recipients)))
        Assert.Contains("Dear Meera Iyer,", Smtp.Messages(1).Data)
        Dim sent As String() = Stamps()
        Assert.Equal("", sent(0))
        Assert.True(IsDate(sent(1)) AndAlso IsDate(sent(2)))

        form = Options(live:=True)
        ' Both addressed rows are now stamped, so a second live run sends nothing and the count
        ' stays at 2.
        Click(form.OK_Button)
        Assert.Equal(2, Smtp.Messages.Count)

        form = Options(live:=True)
        form.CheckBoxAllEmails.Checked = True
        ' Ticking all emails resends the two stamped rows, so 2 + 2 = 4; the row without an
        ' address is still skipped in live mode.
        Click(form.OK_Button)
        Assert.Equal(4, Smtp.Messages.Count)
    End Sub

    <Fact>
    Public Sub OkInTestModeLeavesTheStampsOfALiveRun()
        Dim form As FormEmailOptions = Options(live:=True)
        Click(form.OK_Button)
        Dim sent As String() = Stamps()
        form = Options()
        form.CheckBoxAllEmails.Checked = True
        ' The 2 live mails plus 3 in test mode with all ticked make 5, and the stamps from the
        ' live run come back unchanged.
        Click(form.OK_Button)
        ' Test mode with "all" ticked sends every row, the one without an address too, to the sender.
        Assert.Equal(5, Smtp.Messages.Count)
        Assert.Equal(sent, Stamps())
    End Sub

    <Fact>
    Public Sub OkLiveWithCredentialsLogsInForEachEmployee()
        Dim form As FormEmailOptions = Options(live:=True)
        form.CheckBoxSMTPServerCredentials.Checked = True
        form.txtUserName.Text = "payroll-user"
        Click(form.OK_Button)
        Assert.Equal({"vikram@example.com", "meera@example.com"}, Smtp.Messages.Select(Function(m) m.Recipients.Single()))
        ' Only a user name is given, yet each mail still logs in with it.
        Assert.All(Smtp.Messages, Sub(m) Assert.Equal("payroll-user", m.User))
    End Sub

    <Fact>
    Public Sub OkLiveByOutlookWritesAMessageForEachEmployee()
        Dim form As FormEmailOptions = Options(live:=True)
        form.cbMSOutlook.Checked = True
        form.txtCCAddress.Text = "audit@example.com"
        Click(form.OK_Button)
        ' Files are named by time and a GUID, so the messages are sorted by their text, which puts
        ' meera before vikram.
        Dim messages As String() = Directory.GetFiles(Outbox).Select(Function(f) File.ReadAllText(f)).OrderBy(Function(m) m).ToArray()
        Assert.Equal(2, messages.Length)
        Assert.StartsWith("To: meera@example.com", messages(0))
        Assert.StartsWith("To: vikram@example.com", messages(1))
        Assert.All(messages, Sub(m) Assert.Contains("BCC: audit@example.com", m))
        Assert.True(IsDate(Stamps()(1)))
    End Sub

    <Fact>
    Public Sub OkRefusesAMissingOrWrongSenderAndBccAndNoSendsNothing()
        Dim form As FormEmailOptions = Options()
        form.TxtEmailName.Text = ""
        Assert.Equal({"Please fill the email address and email name of the sender before continuing."}, Click(form.OK_Button))
        form.TxtEmailName.Text = "Payroll"
        form.TxtEmailAddress.Text = "payroll@example"
        Assert.Equal({"Please fill the email address and email name of the sender before continuing."}, Click(form.OK_Button))
        form.TxtEmailAddress.Text = "payroll@example.com"
        form.txtCCAddress.Text = "audit"
        Assert.Equal({"Please fill the email address and email name of the BCC before continuing."}, Click(form.OK_Button))
        form.txtCCAddress.Text = ""
        ' Answering No closes the form without sending anything; the earlier refusals left it open
        ' for another try.
        Assert.Equal({"Do you want to start sending  tax Filing Link to employees?"}, Click(form.OK_Button, DialogResult.No))
        Assert.True(form.IsDisposed)
        Assert.Empty(Smtp.Messages)
    End Sub

    <Fact>
    Public Sub WhatIsThisLinksExplainAndOutlookUnticksCredentials()
        Dim form As FormEmailOptions = Options()
        Assert.StartsWith("If you are ready to start sending the emails", ClickLink(form.LinkLabelWhat).Single())
        Assert.StartsWith("If you wish to send a BCC Email", ClickLink(form.LinkLabel1).Single())
        form.CheckBoxSMTPServerCredentials.Checked = True
        form.cbMSOutlook.Checked = True
        Assert.False(form.CheckBoxSMTPServerCredentials.Checked)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Smtp.Dispose()
    End Sub
End Class
