Partial Class formPreferencesDB
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpDefJobTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbRefIDP As System.Windows.Forms.ComboBox
    Friend WithEvents btnResetAllRefPriv As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnResetInternetPasswords As System.Windows.Forms.Button
    Friend WithEvents txtDefPassword As System.Windows.Forms.TextBox
    Friend WithEvents cmbPayMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkNotifyAssConflicts As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableTeams As System.Windows.Forms.CheckBox
    Friend WithEvents gbEmails As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudReminderDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSendAssignmentEmails As System.Windows.Forms.CheckBox
    Friend WithEvents chkInformReminderEmailEvenIfNone As System.Windows.Forms.CheckBox
    Friend WithEvents chkInformReminderEmail As System.Windows.Forms.CheckBox
    Friend WithEvents chkSendReminderEmail As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutomaticEmailsOff As System.Windows.Forms.CheckBox
    Friend WithEvents chkSendDeletedAssignmentEmails As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudJobDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbDurType As System.Windows.Forms.ComboBox
    Friend WithEvents gbInternet As System.Windows.Forms.GroupBox
    Friend WithEvents gbGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowIDs As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAssJobIDs As System.Windows.Forms.CheckBox
    Friend WithEvents chkJobTitleIncludeID As System.Windows.Forms.CheckBox
    Friend WithEvents chkJobTitleAutoCreate As System.Windows.Forms.CheckBox
    Friend WithEvents btnRenumberDIDs As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtTypeofWork As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRFee As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formPreferencesDB))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRFee = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnResetAllRefPriv = New System.Windows.Forms.Button()
        Me.cmbRefIDP = New System.Windows.Forms.ComboBox()
        Me.btnResetInternetPasswords = New System.Windows.Forms.Button()
        Me.txtDefPassword = New System.Windows.Forms.TextBox()
        Me.cmbPayMethod = New System.Windows.Forms.ComboBox()
        Me.nudReminderDays = New System.Windows.Forms.NumericUpDown()
        Me.chkSendAssignmentEmails = New System.Windows.Forms.CheckBox()
        Me.chkInformReminderEmailEvenIfNone = New System.Windows.Forms.CheckBox()
        Me.chkInformReminderEmail = New System.Windows.Forms.CheckBox()
        Me.chkSendReminderEmail = New System.Windows.Forms.CheckBox()
        Me.chkSendDeletedAssignmentEmails = New System.Windows.Forms.CheckBox()
        Me.chkAutomaticEmailsOff = New System.Windows.Forms.CheckBox()
        Me.nudJobDuration = New System.Windows.Forms.NumericUpDown()
        Me.cmbDurType = New System.Windows.Forms.ComboBox()
        Me.gbEmails = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gbInternet = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.gbGeneral = New System.Windows.Forms.GroupBox()
        Me.btnRenumberDIDs = New System.Windows.Forms.Button()
        Me.chkJobTitleIncludeID = New System.Windows.Forms.CheckBox()
        Me.chkJobTitleAutoCreate = New System.Windows.Forms.CheckBox()
        Me.chkShowAssJobIDs = New System.Windows.Forms.CheckBox()
        Me.chkShowIDs = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkEnableTeams = New System.Windows.Forms.CheckBox()
        Me.chkNotifyAssConflicts = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpDefJobTime = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTypeofWork = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.nudReminderDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudJobDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEmails.SuspendLayout()
        Me.gbInternet.SuspendLayout()
        Me.gbGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(191, 24)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Default Employee Flat Rate Fee:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRFee
        '
        Me.txtRFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRFee.Location = New System.Drawing.Point(214, 101)
        Me.txtRFee.Name = "txtRFee"
        Me.txtRFee.Size = New System.Drawing.Size(100, 20)
        Me.txtRFee.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(250, 536)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "&Ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(361, 536)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancel"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(191, 24)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Type of Work:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtState
        '
        Me.txtState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(214, 126)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(100, 20)
        Me.txtState.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(191, 23)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Default State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(191, 23)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Current Database Directory:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDatabase
        '
        Me.lblDatabase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabase.Location = New System.Drawing.Point(214, 24)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(476, 21)
        Me.lblDatabase.TabIndex = 0
        Me.lblDatabase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnResetAllRefPriv
        '
        Me.btnResetAllRefPriv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetAllRefPriv.Location = New System.Drawing.Point(530, 30)
        Me.btnResetAllRefPriv.Name = "btnResetAllRefPriv"
        Me.btnResetAllRefPriv.Size = New System.Drawing.Size(214, 23)
        Me.btnResetAllRefPriv.TabIndex = 10
        Me.btnResetAllRefPriv.Text = "Change All Employee IDPs to this Value"
        Me.ToolTip1.SetToolTip(Me.btnResetAllRefPriv, "This will set all Employees 'Internet Display Privilege' to the Drop Down's Value" &
        "")
        Me.btnResetAllRefPriv.UseVisualStyleBackColor = True
        '
        'cmbRefIDP
        '
        Me.cmbRefIDP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRefIDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRefIDP.FormattingEnabled = True
        Me.cmbRefIDP.Items.AddRange(New Object() {"View Own Schedule", "View Own Schedule and All Site Schedules", "View All Employee and Site Schedules"})
        Me.cmbRefIDP.Location = New System.Drawing.Point(268, 30)
        Me.cmbRefIDP.Name = "cmbRefIDP"
        Me.cmbRefIDP.Size = New System.Drawing.Size(256, 21)
        Me.cmbRefIDP.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbRefIDP, "Select the default 'Internet Display Privilege' for new Employees")
        '
        'btnResetInternetPasswords
        '
        Me.btnResetInternetPasswords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetInternetPasswords.Location = New System.Drawing.Point(374, 56)
        Me.btnResetInternetPasswords.Name = "btnResetInternetPasswords"
        Me.btnResetInternetPasswords.Size = New System.Drawing.Size(302, 23)
        Me.btnResetInternetPasswords.TabIndex = 12
        Me.btnResetInternetPasswords.Text = "Change All Employee Internet Passwords to this Value"
        Me.ToolTip1.SetToolTip(Me.btnResetInternetPasswords, "This will set all Employees 'Internet Password' to the entered Value")
        Me.btnResetInternetPasswords.UseVisualStyleBackColor = True
        '
        'txtDefPassword
        '
        Me.txtDefPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefPassword.Location = New System.Drawing.Point(268, 56)
        Me.txtDefPassword.Name = "txtDefPassword"
        Me.txtDefPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtDefPassword.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtDefPassword, "Set the default Password used by the Employee to display his/her Schedule on the " &
        "Internet")
        '
        'cmbPayMethod
        '
        Me.cmbPayMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPayMethod.FormattingEnabled = True
        Me.cmbPayMethod.Location = New System.Drawing.Point(214, 75)
        Me.cmbPayMethod.Name = "cmbPayMethod"
        Me.cmbPayMethod.Size = New System.Drawing.Size(189, 21)
        Me.cmbPayMethod.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbPayMethod, "Method of Pay")
        '
        'nudReminderDays
        '
        Me.nudReminderDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudReminderDays.Location = New System.Drawing.Point(353, 39)
        Me.nudReminderDays.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudReminderDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudReminderDays.Name = "nudReminderDays"
        Me.nudReminderDays.Size = New System.Drawing.Size(40, 20)
        Me.nudReminderDays.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.nudReminderDays, "Number of 24 hour time spans before Job start time")
        Me.nudReminderDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkSendAssignmentEmails
        '
        Me.chkSendAssignmentEmails.Checked = True
        Me.chkSendAssignmentEmails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSendAssignmentEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendAssignmentEmails.Location = New System.Drawing.Point(46, 111)
        Me.chkSendAssignmentEmails.Name = "chkSendAssignmentEmails"
        Me.chkSendAssignmentEmails.Size = New System.Drawing.Size(444, 24)
        Me.chkSendAssignmentEmails.TabIndex = 31
        Me.chkSendAssignmentEmails.Text = "Send Emails to Employees Automatically when Assignments are Made or Changed"
        Me.ToolTip1.SetToolTip(Me.chkSendAssignmentEmails, "Send an Email to Employees when their New Assignments are Made or Changed")
        '
        'chkInformReminderEmailEvenIfNone
        '
        Me.chkInformReminderEmailEvenIfNone.Checked = True
        Me.chkInformReminderEmailEvenIfNone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInformReminderEmailEvenIfNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInformReminderEmailEvenIfNone.Location = New System.Drawing.Point(118, 87)
        Me.chkInformReminderEmailEvenIfNone.Name = "chkInformReminderEmailEvenIfNone"
        Me.chkInformReminderEmailEvenIfNone.Size = New System.Drawing.Size(415, 24)
        Me.chkInformReminderEmailEvenIfNone.TabIndex = 30
        Me.chkInformReminderEmailEvenIfNone.Text = "Inform Scheduler when Reminder Emails are Checked (even if none are sent)"
        Me.ToolTip1.SetToolTip(Me.chkInformReminderEmailEvenIfNone, "Display a message in Work Scheduler whenever Reminder Emails are Checked")
        '
        'chkInformReminderEmail
        '
        Me.chkInformReminderEmail.Checked = True
        Me.chkInformReminderEmail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInformReminderEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInformReminderEmail.Location = New System.Drawing.Point(78, 63)
        Me.chkInformReminderEmail.Name = "chkInformReminderEmail"
        Me.chkInformReminderEmail.Size = New System.Drawing.Size(327, 24)
        Me.chkInformReminderEmail.TabIndex = 29
        Me.chkInformReminderEmail.Text = "Inform Scheduler when Reminder Emails are Sent"
        Me.ToolTip1.SetToolTip(Me.chkInformReminderEmail, "Display a message in Work Scheduler when Reminder Emails are Sent")
        '
        'chkSendReminderEmail
        '
        Me.chkSendReminderEmail.Checked = True
        Me.chkSendReminderEmail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSendReminderEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendReminderEmail.Location = New System.Drawing.Point(46, 39)
        Me.chkSendReminderEmail.Name = "chkSendReminderEmail"
        Me.chkSendReminderEmail.Size = New System.Drawing.Size(301, 24)
        Me.chkSendReminderEmail.TabIndex = 28
        Me.chkSendReminderEmail.Text = "Send Reminder Email to Employees when less than"
        Me.ToolTip1.SetToolTip(Me.chkSendReminderEmail, "Send Assignment Reminder Emails when Job start time is within selected time span." &
        "")
        '
        'chkSendDeletedAssignmentEmails
        '
        Me.chkSendDeletedAssignmentEmails.Checked = True
        Me.chkSendDeletedAssignmentEmails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSendDeletedAssignmentEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendDeletedAssignmentEmails.Location = New System.Drawing.Point(78, 138)
        Me.chkSendDeletedAssignmentEmails.Name = "chkSendDeletedAssignmentEmails"
        Me.chkSendDeletedAssignmentEmails.Size = New System.Drawing.Size(444, 24)
        Me.chkSendDeletedAssignmentEmails.TabIndex = 34
        Me.chkSendDeletedAssignmentEmails.Text = "Send Emails to Employees Automatically when Jobs/Assignments are Deleted"
        Me.ToolTip1.SetToolTip(Me.chkSendDeletedAssignmentEmails, "Send an Email to Employees when their Assignments are Delected")
        '
        'chkAutomaticEmailsOff
        '
        Me.chkAutomaticEmailsOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomaticEmailsOff.Location = New System.Drawing.Point(16, 19)
        Me.chkAutomaticEmailsOff.Name = "chkAutomaticEmailsOff"
        Me.chkAutomaticEmailsOff.Size = New System.Drawing.Size(444, 16)
        Me.chkAutomaticEmailsOff.TabIndex = 35
        Me.chkAutomaticEmailsOff.Text = "All Off"
        Me.ToolTip1.SetToolTip(Me.chkAutomaticEmailsOff, "Turn Off All Automatic Emails")
        '
        'nudJobDuration
        '
        Me.nudJobDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudJobDuration.Location = New System.Drawing.Point(215, 177)
        Me.nudJobDuration.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudJobDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudJobDuration.Name = "nudJobDuration"
        Me.nudJobDuration.Size = New System.Drawing.Size(40, 20)
        Me.nudJobDuration.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.nudJobDuration, "Default Length of Time for Job")
        Me.nudJobDuration.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmbDurType
        '
        Me.cmbDurType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDurType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDurType.FormattingEnabled = True
        Me.cmbDurType.Items.AddRange(New Object() {"View Own Schedule", "View Own Schedule and All Site Schedules", "View All Employee and Site Schedules"})
        Me.cmbDurType.Location = New System.Drawing.Point(261, 176)
        Me.cmbDurType.Name = "cmbDurType"
        Me.cmbDurType.Size = New System.Drawing.Size(53, 21)
        Me.cmbDurType.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.cmbDurType, "Default Length of Time Unit for Job")
        '
        'gbEmails
        '
        Me.gbEmails.Controls.Add(Me.chkAutomaticEmailsOff)
        Me.gbEmails.Controls.Add(Me.chkSendDeletedAssignmentEmails)
        Me.gbEmails.Controls.Add(Me.Label12)
        Me.gbEmails.Controls.Add(Me.nudReminderDays)
        Me.gbEmails.Controls.Add(Me.chkSendAssignmentEmails)
        Me.gbEmails.Controls.Add(Me.chkInformReminderEmailEvenIfNone)
        Me.gbEmails.Controls.Add(Me.chkInformReminderEmail)
        Me.gbEmails.Controls.Add(Me.chkSendReminderEmail)
        Me.gbEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEmails.Location = New System.Drawing.Point(12, 238)
        Me.gbEmails.Name = "gbEmails"
        Me.gbEmails.Size = New System.Drawing.Size(771, 168)
        Me.gbEmails.TabIndex = 1
        Me.gbEmails.TabStop = False
        Me.gbEmails.Text = "Automatic Email Settings"
        Me.ToolTip1.SetToolTip(Me.gbEmails, "Automatic Email Settings")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(401, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(142, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Day(s) Before Job Start Time"
        '
        'gbInternet
        '
        Me.gbInternet.Controls.Add(Me.cmbRefIDP)
        Me.gbInternet.Controls.Add(Me.btnResetAllRefPriv)
        Me.gbInternet.Controls.Add(Me.Label10)
        Me.gbInternet.Controls.Add(Me.btnResetInternetPasswords)
        Me.gbInternet.Controls.Add(Me.Label11)
        Me.gbInternet.Controls.Add(Me.txtDefPassword)
        Me.gbInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbInternet.Location = New System.Drawing.Point(12, 414)
        Me.gbInternet.Name = "gbInternet"
        Me.gbInternet.Size = New System.Drawing.Size(771, 102)
        Me.gbInternet.TabIndex = 2
        Me.gbInternet.TabStop = False
        Me.gbInternet.Text = "Work Scheduler Web Settings"
        Me.ToolTip1.SetToolTip(Me.gbInternet, "This information is only used if the Database/Company is uploaded to a Web Datab" &
        "ase")
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(247, 23)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Default Employee 'Internet Display Privilege':"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(244, 23)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Default Employee 'Internet Password'"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbGeneral
        '
        Me.gbGeneral.Controls.Add(Me.btnRenumberDIDs)
        Me.gbGeneral.Controls.Add(Me.chkJobTitleIncludeID)
        Me.gbGeneral.Controls.Add(Me.chkJobTitleAutoCreate)
        Me.gbGeneral.Controls.Add(Me.chkShowAssJobIDs)
        Me.gbGeneral.Controls.Add(Me.chkShowIDs)
        Me.gbGeneral.Controls.Add(Me.Label5)
        Me.gbGeneral.Controls.Add(Me.Label2)
        Me.gbGeneral.Controls.Add(Me.cmbDurType)
        Me.gbGeneral.Controls.Add(Me.txtRFee)
        Me.gbGeneral.Controls.Add(Me.nudJobDuration)
        Me.gbGeneral.Controls.Add(Me.Label6)
        Me.gbGeneral.Controls.Add(Me.Label1)
        Me.gbGeneral.Controls.Add(Me.txtState)
        Me.gbGeneral.Controls.Add(Me.lblDatabase)
        Me.gbGeneral.Controls.Add(Me.chkEnableTeams)
        Me.gbGeneral.Controls.Add(Me.Label8)
        Me.gbGeneral.Controls.Add(Me.chkNotifyAssConflicts)
        Me.gbGeneral.Controls.Add(Me.Label9)
        Me.gbGeneral.Controls.Add(Me.cmbPayMethod)
        Me.gbGeneral.Controls.Add(Me.dtpDefJobTime)
        Me.gbGeneral.Controls.Add(Me.Label3)
        Me.gbGeneral.Controls.Add(Me.txtTypeofWork)
        Me.gbGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGeneral.Location = New System.Drawing.Point(12, 8)
        Me.gbGeneral.Name = "gbGeneral"
        Me.gbGeneral.Size = New System.Drawing.Size(771, 224)
        Me.gbGeneral.TabIndex = 0
        Me.gbGeneral.TabStop = False
        Me.gbGeneral.Text = "General Settings"
        Me.ToolTip1.SetToolTip(Me.gbGeneral, "General Settings")
        '
        'btnRenumberDIDs
        '
        Me.btnRenumberDIDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRenumberDIDs.Location = New System.Drawing.Point(652, 99)
        Me.btnRenumberDIDs.Name = "btnRenumberDIDs"
        Me.btnRenumberDIDs.Size = New System.Drawing.Size(105, 23)
        Me.btnRenumberDIDs.TabIndex = 66
        Me.btnRenumberDIDs.Text = "&Renumber DIDs"
        Me.btnRenumberDIDs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnRenumberDIDs, "Renumber the Display IDs (DIDs) for all {Subject} Lists (Employees, Customers, Job" &
        "s, etc.) (EID, CID, JID, etc.) (1-N)")
        '
        'chkJobTitleIncludeID
        '
        Me.chkJobTitleIncludeID.AutoSize = True
        Me.chkJobTitleIncludeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkJobTitleIncludeID.Location = New System.Drawing.Point(530, 178)
        Me.chkJobTitleIncludeID.Name = "chkJobTitleIncludeID"
        Me.chkJobTitleIncludeID.Size = New System.Drawing.Size(203, 17)
        Me.chkJobTitleIncludeID.TabIndex = 65
        Me.chkJobTitleIncludeID.Text = "Job Title Auto Create - Include Job ID"
        Me.ToolTip1.SetToolTip(Me.chkJobTitleIncludeID, "Include ID when Job Title is Automatically created")
        Me.chkJobTitleIncludeID.UseVisualStyleBackColor = True
        Me.chkJobTitleIncludeID.Visible = False
        '
        'chkJobTitleAutoCreate
        '
        Me.chkJobTitleAutoCreate.AutoSize = True
        Me.chkJobTitleAutoCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkJobTitleAutoCreate.Location = New System.Drawing.Point(475, 156)
        Me.chkJobTitleAutoCreate.Name = "chkJobTitleAutoCreate"
        Me.chkJobTitleAutoCreate.Size = New System.Drawing.Size(125, 17)
        Me.chkJobTitleAutoCreate.TabIndex = 64
        Me.chkJobTitleAutoCreate.Text = "Job Title Auto Create"
        Me.ToolTip1.SetToolTip(Me.chkJobTitleAutoCreate, "Auto Create Job Title when Job is created/changed")
        Me.chkJobTitleAutoCreate.UseVisualStyleBackColor = True
        '
        'chkShowAssJobIDs
        '
        Me.chkShowAssJobIDs.AutoSize = True
        Me.chkShowAssJobIDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowAssJobIDs.Location = New System.Drawing.Point(475, 128)
        Me.chkShowAssJobIDs.Name = "chkShowAssJobIDs"
        Me.chkShowAssJobIDs.Size = New System.Drawing.Size(201, 17)
        Me.chkShowAssJobIDs.TabIndex = 63
        Me.chkShowAssJobIDs.Text = "Show AllList Assignment Grid Job IDs"
        Me.ToolTip1.SetToolTip(Me.chkShowAssJobIDs, "Show Job IDs in AllList Assignment Grid")
        Me.chkShowAssJobIDs.UseVisualStyleBackColor = True
        '
        'chkShowIDs
        '
        Me.chkShowIDs.AutoSize = True
        Me.chkShowIDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowIDs.Location = New System.Drawing.Point(475, 103)
        Me.chkShowIDs.Name = "chkShowIDs"
        Me.chkShowIDs.Size = New System.Drawing.Size(171, 17)
        Me.chkShowIDs.TabIndex = 62
        Me.chkShowIDs.Text = "Show Subject Item Display IDs"
        Me.ToolTip1.SetToolTip(Me.chkShowIDs, "Show item IDs for Employees, Customers, Jobs, etc.")
        Me.chkShowIDs.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 173)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 24)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Default Job Duration:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkEnableTeams
        '
        Me.chkEnableTeams.AutoSize = True
        Me.chkEnableTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableTeams.Location = New System.Drawing.Point(475, 77)
        Me.chkEnableTeams.Name = "chkEnableTeams"
        Me.chkEnableTeams.Size = New System.Drawing.Size(94, 17)
        Me.chkEnableTeams.TabIndex = 7
        Me.chkEnableTeams.Text = "Enable Teams"
        Me.chkEnableTeams.UseVisualStyleBackColor = True
        '
        'chkNotifyAssConflicts
        '
        Me.chkNotifyAssConflicts.AutoSize = True
        Me.chkNotifyAssConflicts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotifyAssConflicts.Location = New System.Drawing.Point(475, 52)
        Me.chkNotifyAssConflicts.Name = "chkNotifyAssConflicts"
        Me.chkNotifyAssConflicts.Size = New System.Drawing.Size(268, 17)
        Me.chkNotifyAssConflicts.TabIndex = 6
        Me.chkNotifyAssConflicts.Text = "Notify User When Assignment Time Conflicts Occur"
        Me.chkNotifyAssConflicts.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(191, 24)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Default Starting Job Time:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDefJobTime
        '
        Me.dtpDefJobTime.CustomFormat = ""
        Me.dtpDefJobTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDefJobTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDefJobTime.Location = New System.Drawing.Point(214, 151)
        Me.dtpDefJobTime.Name = "dtpDefJobTime"
        Me.dtpDefJobTime.ShowUpDown = True
        Me.dtpDefJobTime.Size = New System.Drawing.Size(100, 20)
        Me.dtpDefJobTime.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(119, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 22)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Pay Method:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTypeofWork
        '
        Me.txtTypeofWork.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTypeofWork.Location = New System.Drawing.Point(214, 50)
        Me.txtTypeofWork.Name = "txtTypeofWork"
        Me.txtTypeofWork.Size = New System.Drawing.Size(100, 20)
        Me.txtTypeofWork.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(652, 98)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 23)
        Me.Button1.TabIndex = 66
        Me.Button1.Text = "&Renumber DIDs"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Button1, "Renumber the Display IDs (DIDs) for all {Subject} Lists (Employees, Customers, Job" &
        "s, etc.) (EID, CID, JID, etc.) (1-N)")
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(472, 536)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 15
        Me.btnHelp.Text = "&Help"
        '
        'formPreferencesDB
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(796, 581)
        Me.Controls.Add(Me.gbGeneral)
        Me.Controls.Add(Me.gbInternet)
        Me.Controls.Add(Me.gbEmails)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HP.SetHelpKeyword(Me, "Preferences")
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me, "Preferences")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formPreferencesDB"
        Me.HP.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Current Database Preferences"
        CType(Me.nudReminderDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudJobDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEmails.ResumeLayout(False)
        Me.gbEmails.PerformLayout()
        Me.gbInternet.ResumeLayout(False)
        Me.gbInternet.PerformLayout()
        Me.gbGeneral.ResumeLayout(False)
        Me.gbGeneral.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
