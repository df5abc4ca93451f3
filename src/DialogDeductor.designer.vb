<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogDeductor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPin = New System.Windows.Forms.MaskedTextBox()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.CmbState = New System.Windows.Forms.ComboBox()
        Me.TxtPan = New System.Windows.Forms.TextBox()
        Me.TxtTan = New System.Windows.Forms.TextBox()
        Me.TxtAdd4 = New System.Windows.Forms.TextBox()
        Me.TxtAdd3 = New System.Windows.Forms.TextBox()
        Me.TxtAdd2 = New System.Windows.Forms.TextBox()
        Me.TxtAdd1 = New System.Windows.Forms.TextBox()
        Me.TxtDeductor = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelFY = New System.Windows.Forms.Label()
        Me.ComboBoxYear = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(693, 438)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 5)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 35)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(114, 5)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 35)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.Label39)
        Me.Frame2.Controls.Add(Me.Label37)
        Me.Frame2.Controls.Add(Me.Label36)
        Me.Frame2.Controls.Add(Me.Label33)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.TxtPin)
        Me.Frame2.Controls.Add(Me.TxtCity)
        Me.Frame2.Controls.Add(Me.CmbState)
        Me.Frame2.Controls.Add(Me.TxtPan)
        Me.Frame2.Controls.Add(Me.TxtTan)
        Me.Frame2.Controls.Add(Me.TxtAdd4)
        Me.Frame2.Controls.Add(Me.TxtAdd3)
        Me.Frame2.Controls.Add(Me.TxtAdd2)
        Me.Frame2.Controls.Add(Me.TxtAdd1)
        Me.Frame2.Controls.Add(Me.TxtDeductor)
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(26, 12)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(897, 369)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Deductor Details"
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(628, 328)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(15, 11)
        Me.Label39.TabIndex = 76
        Me.Label39.Text = "*"
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(172, 328)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 11)
        Me.Label37.TabIndex = 74
        Me.Label37.Text = "*"
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.Red
        Me.Label36.Location = New System.Drawing.Point(172, 128)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(15, 11)
        Me.Label36.TabIndex = 73
        Me.Label36.Text = "*"
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(172, 80)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 11)
        Me.Label33.TabIndex = 70
        Me.Label33.Text = "*"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(172, 48)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 11)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "*"
        '
        'TxtPin
        '
        Me.TxtPin.Location = New System.Drawing.Point(646, 315)
        Me.TxtPin.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtPin.Mask = "000000"
        Me.TxtPin.Name = "TxtPin"
        Me.TxtPin.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.TxtPin.Size = New System.Drawing.Size(232, 26)
        Me.TxtPin.TabIndex = 11
        Me.TxtPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtCity
        '
        Me.TxtCity.AcceptsReturn = True
        Me.TxtCity.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCity.Location = New System.Drawing.Point(190, 277)
        Me.TxtCity.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCity.Size = New System.Drawing.Size(688, 26)
        Me.TxtCity.TabIndex = 9
        '
        'CmbState
        '
        Me.CmbState.BackColor = System.Drawing.SystemColors.Window
        Me.CmbState.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA & NAGAR HAVELI", "DAMAN & DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU & KASHMIR", "KARNATAKA", "KERALA", "LAKSHWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND", "OTHERS"})
        Me.CmbState.Location = New System.Drawing.Point(190, 315)
        Me.CmbState.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmbState.Name = "CmbState"
        Me.CmbState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbState.Size = New System.Drawing.Size(344, 28)
        Me.CmbState.TabIndex = 10
        '
        'TxtPan
        '
        Me.TxtPan.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPan.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPan.Location = New System.Drawing.Point(646, 71)
        Me.TxtPan.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtPan.MaxLength = 10
        Me.TxtPan.Name = "TxtPan"
        Me.TxtPan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPan.Size = New System.Drawing.Size(232, 26)
        Me.TxtPan.TabIndex = 2
        '
        'TxtTan
        '
        Me.TxtTan.AcceptsReturn = True
        Me.TxtTan.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTan.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTan.Location = New System.Drawing.Point(190, 74)
        Me.TxtTan.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtTan.MaxLength = 10
        Me.TxtTan.Name = "TxtTan"
        Me.TxtTan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTan.Size = New System.Drawing.Size(194, 26)
        Me.TxtTan.TabIndex = 1
        '
        'TxtAdd4
        '
        Me.TxtAdd4.AcceptsReturn = True
        Me.TxtAdd4.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdd4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAdd4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAdd4.Location = New System.Drawing.Point(190, 237)
        Me.TxtAdd4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtAdd4.MaxLength = 25
        Me.TxtAdd4.Name = "TxtAdd4"
        Me.TxtAdd4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAdd4.Size = New System.Drawing.Size(688, 26)
        Me.TxtAdd4.TabIndex = 8
        '
        'TxtAdd3
        '
        Me.TxtAdd3.AcceptsReturn = True
        Me.TxtAdd3.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdd3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAdd3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAdd3.Location = New System.Drawing.Point(190, 197)
        Me.TxtAdd3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtAdd3.MaxLength = 25
        Me.TxtAdd3.Name = "TxtAdd3"
        Me.TxtAdd3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAdd3.Size = New System.Drawing.Size(688, 26)
        Me.TxtAdd3.TabIndex = 7
        '
        'TxtAdd2
        '
        Me.TxtAdd2.AcceptsReturn = True
        Me.TxtAdd2.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdd2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAdd2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAdd2.Location = New System.Drawing.Point(190, 158)
        Me.TxtAdd2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtAdd2.MaxLength = 25
        Me.TxtAdd2.Name = "TxtAdd2"
        Me.TxtAdd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAdd2.Size = New System.Drawing.Size(688, 26)
        Me.TxtAdd2.TabIndex = 6
        '
        'TxtAdd1
        '
        Me.TxtAdd1.AcceptsReturn = True
        Me.TxtAdd1.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdd1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAdd1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAdd1.Location = New System.Drawing.Point(190, 118)
        Me.TxtAdd1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtAdd1.MaxLength = 25
        Me.TxtAdd1.Name = "TxtAdd1"
        Me.TxtAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAdd1.Size = New System.Drawing.Size(688, 26)
        Me.TxtAdd1.TabIndex = 5
        '
        'TxtDeductor
        '
        Me.TxtDeductor.AcceptsReturn = True
        Me.TxtDeductor.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDeductor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDeductor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDeductor.Location = New System.Drawing.Point(190, 34)
        Me.TxtDeductor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtDeductor.MaxLength = 75
        Me.TxtDeductor.Name = "TxtDeductor"
        Me.TxtDeductor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDeductor.Size = New System.Drawing.Size(688, 26)
        Me.TxtDeductor.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(10, 282)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(35, 20)
        Me.Label17.TabIndex = 66
        Me.Label17.Text = "City"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(588, 80)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 20)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "PAN"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 77)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(160, 31)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "TAN"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(548, 320)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(66, 20)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Pincode"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 320)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(52, 20)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "State "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(10, 242)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(77, 20)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Address4"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 203)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(77, 20)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Address3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 163)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(77, 20)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Address2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 123)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(77, 20)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Address1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 40)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(160, 31)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Deductor Name"
        '
        'LabelFY
        '
        Me.LabelFY.AutoSize = True
        Me.LabelFY.BackColor = System.Drawing.Color.Transparent
        Me.LabelFY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFY.Location = New System.Drawing.Point(22, 443)
        Me.LabelFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelFY.Name = "LabelFY"
        Me.LabelFY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFY.Size = New System.Drawing.Size(198, 20)
        Me.LabelFY.TabIndex = 83
        Me.LabelFY.Text = "Choose Assessment Year:"
        '
        'ComboBoxYear
        '
        Me.ComboBoxYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxYear.FormattingEnabled = True
        Me.ComboBoxYear.Items.AddRange(New Object() {"2018-19"})
        Me.ComboBoxYear.Location = New System.Drawing.Point(268, 438)
        Me.ComboBoxYear.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComboBoxYear.Name = "ComboBoxYear"
        Me.ComboBoxYear.Size = New System.Drawing.Size(180, 28)
        Me.ComboBoxYear.TabIndex = 82
        '
        'DialogDeductor
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(930, 502)
        Me.Controls.Add(Me.LabelFY)
        Me.Controls.Add(Me.ComboBoxYear)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogDeductor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DialogDeductor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPin As System.Windows.Forms.MaskedTextBox
    Public WithEvents TxtCity As System.Windows.Forms.TextBox
    Public WithEvents CmbState As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPan As System.Windows.Forms.TextBox
    Public WithEvents TxtTan As System.Windows.Forms.TextBox
    Public WithEvents TxtAdd4 As System.Windows.Forms.TextBox
    Public WithEvents TxtAdd3 As System.Windows.Forms.TextBox
    Public WithEvents TxtAdd2 As System.Windows.Forms.TextBox
    Public WithEvents TxtAdd1 As System.Windows.Forms.TextBox
    Public WithEvents TxtDeductor As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LabelFY As System.Windows.Forms.Label
    Friend WithEvents ComboBoxYear As System.Windows.Forms.ComboBox

End Class
