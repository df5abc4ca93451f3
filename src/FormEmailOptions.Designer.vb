<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEmailOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEmailOptions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBoxAllEmails = New System.Windows.Forms.CheckBox
        Me.LabelStatus = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCCAddress = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.btnTestSendMail = New System.Windows.Forms.Button
        Me.TxtIP = New System.Windows.Forms.MaskedTextBox
        Me.TxtPort = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBoxSMTPServerCredentials = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LinkLabelWhat = New System.Windows.Forms.LinkLabel
        Me.CheckBoxLive = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TxtEmailBody = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtEmailSubject = New System.Windows.Forms.TextBox
        Me.TxtEmailName = New System.Windows.Forms.TextBox
        Me.TxtEmailAddress = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cbMSOutlook = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.CheckBoxAllEmails)
        Me.GroupBox1.Controls.Add(Me.LabelStatus)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtCCAddress)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.LinkLabelWhat)
        Me.GroupBox1.Controls.Add(Me.CheckBoxLive)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.TxtEmailBody)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtEmailSubject)
        Me.GroupBox1.Controls.Add(Me.TxtEmailName)
        Me.GroupBox1.Controls.Add(Me.TxtEmailAddress)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(525, 499)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "             Select Email Options"
        '
        'CheckBoxAllEmails
        '
        Me.CheckBoxAllEmails.AutoSize = True
        Me.CheckBoxAllEmails.Location = New System.Drawing.Point(27, 469)
        Me.CheckBoxAllEmails.Name = "CheckBoxAllEmails"
        Me.CheckBoxAllEmails.Size = New System.Drawing.Size(284, 17)
        Me.CheckBoxAllEmails.TabIndex = 29
        Me.CheckBoxAllEmails.Text = "Send To all Emails (even if email has been sent before)"
        Me.CheckBoxAllEmails.UseVisualStyleBackColor = True
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Location = New System.Drawing.Point(390, 445)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(57, 13)
        Me.LabelStatus.TabIndex = 3
        Me.LabelStatus.Text = "Email Sent"
        Me.LabelStatus.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(453, 74)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(68, 13)
        Me.LinkLabel1.TabIndex = 28
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "What is this?"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(48, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Send BCC To"
        '
        'txtCCAddress
        '
        Me.txtCCAddress.Location = New System.Drawing.Point(122, 71)
        Me.txtCCAddress.Name = "txtCCAddress"
        Me.txtCCAddress.Size = New System.Drawing.Size(325, 20)
        Me.txtCCAddress.TabIndex = 26
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtPwd)
        Me.GroupBox2.Controls.Add(Me.txtUserName)
        Me.GroupBox2.Controls.Add(Me.btnTestSendMail)
        Me.GroupBox2.Controls.Add(Me.TxtIP)
        Me.GroupBox2.Controls.Add(Me.TxtPort)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.CheckBoxSMTPServerCredentials)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(122, 314)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(399, 126)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SMTP Email Configuration"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(26, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Password"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(26, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "User Name"
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(100, 98)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Size = New System.Drawing.Size(91, 20)
        Me.txtPwd.TabIndex = 23
        Me.txtPwd.UseSystemPasswordChar = True
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(100, 72)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(91, 20)
        Me.txtUserName.TabIndex = 22
        '
        'btnTestSendMail
        '
        Me.btnTestSendMail.Location = New System.Drawing.Point(282, 96)
        Me.btnTestSendMail.Name = "btnTestSendMail"
        Me.btnTestSendMail.Size = New System.Drawing.Size(94, 23)
        Me.btnTestSendMail.TabIndex = 21
        Me.btnTestSendMail.Text = "Send Test Mail"
        Me.btnTestSendMail.UseVisualStyleBackColor = True
        '
        'TxtIP
        '
        Me.TxtIP.Location = New System.Drawing.Point(100, 46)
        Me.TxtIP.Name = "TxtIP"
        Me.TxtIP.Size = New System.Drawing.Size(91, 20)
        Me.TxtIP.TabIndex = 6
        '
        'TxtPort
        '
        Me.TxtPort.Location = New System.Drawing.Point(233, 46)
        Me.TxtPort.Name = "TxtPort"
        Me.TxtPort.Size = New System.Drawing.Size(51, 20)
        Me.TxtPort.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(201, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Port"
        '
        'CheckBoxSMTPServerCredentials
        '
        Me.CheckBoxSMTPServerCredentials.AutoSize = True
        Me.CheckBoxSMTPServerCredentials.Location = New System.Drawing.Point(29, 23)
        Me.CheckBoxSMTPServerCredentials.Name = "CheckBoxSMTPServerCredentials"
        Me.CheckBoxSMTPServerCredentials.Size = New System.Drawing.Size(338, 17)
        Me.CheckBoxSMTPServerCredentials.TabIndex = 17
        Me.CheckBoxSMTPServerCredentials.Text = "Use SMTP Server Credentials (for advanced users/Relay Servers)"
        Me.CheckBoxSMTPServerCredentials.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "IP Address"
        '
        'LinkLabelWhat
        '
        Me.LinkLabelWhat.AutoSize = True
        Me.LinkLabelWhat.Location = New System.Drawing.Point(156, 447)
        Me.LinkLabelWhat.Name = "LinkLabelWhat"
        Me.LinkLabelWhat.Size = New System.Drawing.Size(68, 13)
        Me.LinkLabelWhat.TabIndex = 24
        Me.LinkLabelWhat.TabStop = True
        Me.LinkLabelWhat.Text = "What is this?"
        '
        'CheckBoxLive
        '
        Me.CheckBoxLive.AutoSize = True
        Me.CheckBoxLive.BackColor = System.Drawing.Color.LightYellow
        Me.CheckBoxLive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxLive.Location = New System.Drawing.Point(27, 446)
        Me.CheckBoxLive.Name = "CheckBoxLive"
        Me.CheckBoxLive.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxLive.TabIndex = 23
        Me.CheckBoxLive.Text = "Make system live"
        Me.CheckBoxLive.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(389, 461)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(130, 29)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(59, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(68, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(59, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TxtEmailBody
        '
        Me.TxtEmailBody.Location = New System.Drawing.Point(122, 126)
        Me.TxtEmailBody.Multiline = True
        Me.TxtEmailBody.Name = "TxtEmailBody"
        Me.TxtEmailBody.Size = New System.Drawing.Size(399, 128)
        Me.TxtEmailBody.TabIndex = 16
        Me.TxtEmailBody.Text = resources.GetString("TxtEmailBody.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(53, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Your Name"
        '
        'TxtEmailSubject
        '
        Me.TxtEmailSubject.Location = New System.Drawing.Point(122, 97)
        Me.TxtEmailSubject.Name = "TxtEmailSubject"
        Me.TxtEmailSubject.Size = New System.Drawing.Size(399, 20)
        Me.TxtEmailSubject.TabIndex = 2
        Me.TxtEmailSubject.Text = "Tax Filing Link "
        '
        'TxtEmailName
        '
        Me.TxtEmailName.Location = New System.Drawing.Point(122, 17)
        Me.TxtEmailName.Name = "TxtEmailName"
        Me.TxtEmailName.Size = New System.Drawing.Size(399, 20)
        Me.TxtEmailName.TabIndex = 0
        '
        'TxtEmailAddress
        '
        Me.TxtEmailAddress.Location = New System.Drawing.Point(122, 44)
        Me.TxtEmailAddress.Name = "TxtEmailAddress"
        Me.TxtEmailAddress.Size = New System.Drawing.Size(399, 20)
        Me.TxtEmailAddress.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Your (From) Email"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 141)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mail Body" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Write the text in the box provided on the r" & _
            "ight" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(70, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Subject"
        '
        'OpenFileDialog1
        '
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbMSOutlook)
        Me.GroupBox3.Location = New System.Drawing.Point(121, 261)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(398, 47)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "MS Outlook Mail "
        '
        'cbMSOutlook
        '
        Me.cbMSOutlook.AutoSize = True
        Me.cbMSOutlook.Location = New System.Drawing.Point(30, 20)
        Me.cbMSOutlook.Name = "cbMSOutlook"
        Me.cbMSOutlook.Size = New System.Drawing.Size(188, 17)
        Me.cbMSOutlook.TabIndex = 0
        Me.cbMSOutlook.Text = "Send using MS Outlook Mail client"
        Me.cbMSOutlook.UseVisualStyleBackColor = True
        '
        'FormEmailOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(549, 514)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEmailOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxSMTPServerCredentials As System.Windows.Forms.CheckBox
    Friend WithEvents TxtEmailBody As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtEmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents TxtPort As System.Windows.Forms.TextBox
    Friend WithEvents TxtIP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtEmailName As System.Windows.Forms.TextBox
    Friend WithEvents TxtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnTestSendMail As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents LinkLabelWhat As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxLive As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCCAddress As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAllEmails As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbMSOutlook As System.Windows.Forms.CheckBox
End Class
