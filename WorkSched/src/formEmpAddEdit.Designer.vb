Partial Class formEmpAddEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formEmpAddEdit))
        Me.cmbItems = New System.Windows.Forms.ComboBox()
        Me.txtFirstname = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLastname = New System.Windows.Forms.TextBox()
        Me.SB = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.grpAddress = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtStreetAddr = New System.Windows.Forms.TextBox()
        Me.grpContact = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCellPhone = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtWorkPhone = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtHomePhone = New System.Windows.Forms.TextBox()
        Me.txtMeetingsAttended = New System.Windows.Forms.TextBox()
        Me.dateStart = New System.Windows.Forms.DateTimePicker()
        Me.txtFeesDue = New System.Windows.Forms.TextBox()
        Me.txtFeesOwed = New System.Windows.Forms.TextBox()
        Me.chkDuesPaid = New System.Windows.Forms.CheckBox()
        Me.txtClass = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.gbPriv = New System.Windows.Forms.GroupBox()
        Me.rbAssigner = New System.Windows.Forms.RadioButton()
        Me.rbRefsSchs = New System.Windows.Forms.RadioButton()
        Me.rbSelfSchs = New System.Windows.Forms.RadioButton()
        Me.rbSelf = New System.Windows.Forms.RadioButton()
        Me.btnPictureClear = New System.Windows.Forms.Button()
        Me.btnPictureBrowse = New System.Windows.Forms.Button()
        Me.cmbTeam = New System.Windows.Forms.ComboBox()
        Me.chkRemoveFromNonPrimaryTeams = New System.Windows.Forms.CheckBox()
        Me.btnRemoveUADays = New System.Windows.Forms.Button()
        Me.dtUAEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtUAStartTime = New System.Windows.Forms.DateTimePicker()
        Me.btnPartialDay = New System.Windows.Forms.Button()
        Me.lbUnavlDays = New System.Windows.Forms.ListBox()
        Me.btnAvail = New System.Windows.Forms.Button()
        Me.dtTimeAvailable = New System.Windows.Forms.DateTimePicker()
        Me.btnUnAvailable = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.grpStats = New System.Windows.Forms.GroupBox()
        Me.lblLastLogin = New System.Windows.Forms.Label()
        Me.lblLastLoginLabel = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudHourlyRate = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.gbID = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.gbPicture = New System.Windows.Forms.GroupBox()
        Me.pbPicture = New System.Windows.Forms.PictureBox()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.gbAvailability = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.calUA = New System.Windows.Forms.MonthCalendar()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddress.SuspendLayout()
        Me.grpContact.SuspendLayout()
        Me.gbPriv.SuspendLayout()
        Me.grpStats.SuspendLayout()
        CType(Me.nudHourlyRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBtn.SuspendLayout()
        Me.gbID.SuspendLayout()
        Me.gbPicture.SuspendLayout()
        CType(Me.pbPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAvailability.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbItems
        '
        Me.cmbItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItems.Location = New System.Drawing.Point(335, 0)
        Me.cmbItems.Name = "cmbItems"
        Me.cmbItems.Size = New System.Drawing.Size(313, 21)
        Me.cmbItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbItems, "Select the Employee to Edit, or (new) to Add.")
        '
        'txtFirstname
        '
        Me.txtFirstname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstname.Location = New System.Drawing.Point(97, 20)
        Me.txtFirstname.Name = "txtFirstname"
        Me.txtFirstname.Size = New System.Drawing.Size(204, 20)
        Me.txtFirstname.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtFirstname, "Employee's First Name")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Firstname:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Lastname:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLastname
        '
        Me.txtLastname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastname.Location = New System.Drawing.Point(97, 44)
        Me.txtLastname.Name = "txtLastname"
        Me.txtLastname.Size = New System.Drawing.Size(204, 20)
        Me.txtLastname.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtLastname, "Employee's Last Name")
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 639)
        Me.SB.Name = "SB"
        Me.SB.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.SB.ShowPanels = True
        Me.SB.Size = New System.Drawing.Size(901, 22)
        Me.SB.TabIndex = 40
        Me.SB.Text = "Work Scheduler "
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 884
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(15, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 22)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Employees info")
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(100, 14)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 22)
        Me.cmdDelete.TabIndex = 1
        Me.cmdDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete this Employee")
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(185, 14)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 22)
        Me.cmdPrevious.TabIndex = 2
        Me.cmdPrevious.Text = "Previous"
        Me.ToolTip1.SetToolTip(Me.cmdPrevious, "Previous Employee")
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(270, 14)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 22)
        Me.cmdNext.TabIndex = 3
        Me.cmdNext.Text = "Next"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Next Employee")
        '
        'grpAddress
        '
        Me.grpAddress.Controls.Add(Me.Label8)
        Me.grpAddress.Controls.Add(Me.txtZip)
        Me.grpAddress.Controls.Add(Me.Label5)
        Me.grpAddress.Controls.Add(Me.txtState)
        Me.grpAddress.Controls.Add(Me.Label4)
        Me.grpAddress.Controls.Add(Me.txtCity)
        Me.grpAddress.Controls.Add(Me.Label3)
        Me.grpAddress.Controls.Add(Me.txtStreetAddr)
        Me.grpAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddress.Location = New System.Drawing.Point(15, 237)
        Me.grpAddress.Name = "grpAddress"
        Me.grpAddress.Size = New System.Drawing.Size(313, 125)
        Me.grpAddress.TabIndex = 3
        Me.grpAddress.TabStop = False
        Me.grpAddress.Text = "Address"
        Me.ToolTip1.SetToolTip(Me.grpAddress, "Employee's Address")
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 23)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Zip:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZip
        '
        Me.txtZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.Location = New System.Drawing.Point(97, 90)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(204, 20)
        Me.txtZip.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 23)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "State:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtState
        '
        Me.txtState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(97, 69)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(204, 20)
        Me.txtState.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 23)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "City:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(97, 49)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(204, 20)
        Me.txtCity.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 23)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Street Address:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStreetAddr
        '
        Me.txtStreetAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetAddr.Location = New System.Drawing.Point(97, 28)
        Me.txtStreetAddr.Name = "txtStreetAddr"
        Me.txtStreetAddr.Size = New System.Drawing.Size(204, 20)
        Me.txtStreetAddr.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtStreetAddr, "Employee's Street Address")
        '
        'grpContact
        '
        Me.grpContact.Controls.Add(Me.Label10)
        Me.grpContact.Controls.Add(Me.txtEmail)
        Me.grpContact.Controls.Add(Me.Label9)
        Me.grpContact.Controls.Add(Me.txtCellPhone)
        Me.grpContact.Controls.Add(Me.Label7)
        Me.grpContact.Controls.Add(Me.txtWorkPhone)
        Me.grpContact.Controls.Add(Me.Label6)
        Me.grpContact.Controls.Add(Me.txtHomePhone)
        Me.grpContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContact.Location = New System.Drawing.Point(15, 368)
        Me.grpContact.Name = "grpContact"
        Me.grpContact.Size = New System.Drawing.Size(313, 203)
        Me.grpContact.TabIndex = 4
        Me.grpContact.TabStop = False
        Me.grpContact.Text = "Contact"
        Me.ToolTip1.SetToolTip(Me.grpContact, "Employee's Phone #s and Email")
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 24)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Email:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(97, 93)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(207, 20)
        Me.txtEmail.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 24)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Cell Phone:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCellPhone
        '
        Me.txtCellPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCellPhone.Location = New System.Drawing.Point(97, 72)
        Me.txtCellPhone.Name = "txtCellPhone"
        Me.txtCellPhone.Size = New System.Drawing.Size(207, 20)
        Me.txtCellPhone.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 22)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Work Phone:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWorkPhone
        '
        Me.txtWorkPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorkPhone.Location = New System.Drawing.Point(97, 52)
        Me.txtWorkPhone.Name = "txtWorkPhone"
        Me.txtWorkPhone.Size = New System.Drawing.Size(207, 20)
        Me.txtWorkPhone.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 23)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Home Phone:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHomePhone
        '
        Me.txtHomePhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHomePhone.Location = New System.Drawing.Point(97, 31)
        Me.txtHomePhone.Name = "txtHomePhone"
        Me.txtHomePhone.Size = New System.Drawing.Size(207, 20)
        Me.txtHomePhone.TabIndex = 0
        '
        'txtMeetingsAttended
        '
        Me.txtMeetingsAttended.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeetingsAttended.Location = New System.Drawing.Point(96, 156)
        Me.txtMeetingsAttended.Name = "txtMeetingsAttended"
        Me.txtMeetingsAttended.Size = New System.Drawing.Size(69, 20)
        Me.txtMeetingsAttended.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtMeetingsAttended, "Company meetings attended")
        '
        'dateStart
        '
        Me.dateStart.CustomFormat = "MM/dd/yy - dddd "
        Me.dateStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateStart.Location = New System.Drawing.Point(96, 17)
        Me.dateStart.Name = "dateStart"
        Me.dateStart.Size = New System.Drawing.Size(204, 20)
        Me.dateStart.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.dateStart, "Employee's start date with Company")
        '
        'txtFeesDue
        '
        Me.txtFeesDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeesDue.Location = New System.Drawing.Point(96, 87)
        Me.txtFeesDue.Name = "txtFeesDue"
        Me.txtFeesDue.Size = New System.Drawing.Size(69, 20)
        Me.txtFeesDue.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtFeesDue, "Money the Company owes the Employee")
        '
        'txtFeesOwed
        '
        Me.txtFeesOwed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeesOwed.Location = New System.Drawing.Point(96, 64)
        Me.txtFeesOwed.Name = "txtFeesOwed"
        Me.txtFeesOwed.Size = New System.Drawing.Size(69, 20)
        Me.txtFeesOwed.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtFeesOwed, "Money Employee owes the Company")
        '
        'chkDuesPaid
        '
        Me.chkDuesPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDuesPaid.Location = New System.Drawing.Point(96, 133)
        Me.chkDuesPaid.Name = "chkDuesPaid"
        Me.chkDuesPaid.Size = New System.Drawing.Size(14, 21)
        Me.chkDuesPaid.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.chkDuesPaid, "Employee's Company Dues")
        '
        'txtClass
        '
        Me.txtClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClass.Location = New System.Drawing.Point(96, 41)
        Me.txtClass.Name = "txtClass"
        Me.txtClass.Size = New System.Drawing.Size(204, 20)
        Me.txtClass.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtClass, "Employee's Classification")
        '
        'chkActive
        '
        Me.chkActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkActive.Location = New System.Drawing.Point(96, 110)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(13, 21)
        Me.chkActive.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.chkActive, "Employee's Active Flag")
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(355, 14)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the Form")
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(440, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Work Scheduler Help")
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(97, 69)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(204, 20)
        Me.txtPassword.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtPassword, "Internet Password")
        '
        'gbPriv
        '
        Me.gbPriv.Controls.Add(Me.rbAssigner)
        Me.gbPriv.Controls.Add(Me.rbRefsSchs)
        Me.gbPriv.Controls.Add(Me.rbSelfSchs)
        Me.gbPriv.Controls.Add(Me.rbSelf)
        Me.gbPriv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPriv.Location = New System.Drawing.Point(15, 132)
        Me.gbPriv.Name = "gbPriv"
        Me.gbPriv.Size = New System.Drawing.Size(313, 100)
        Me.gbPriv.TabIndex = 2
        Me.gbPriv.TabStop = False
        Me.gbPriv.Text = "Internet Display Privilege"
        Me.ToolTip1.SetToolTip(Me.gbPriv, "Controls what Employees can see on the Internet Display")
        '
        'rbAssigner
        '
        Me.rbAssigner.AutoSize = True
        Me.rbAssigner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAssigner.Location = New System.Drawing.Point(13, 78)
        Me.rbAssigner.Name = "rbAssigner"
        Me.rbAssigner.Size = New System.Drawing.Size(258, 17)
        Me.rbAssigner.TabIndex = 3
        Me.rbAssigner.Text = "Edit All Employee and Site Schedules (Scheduler)"
        Me.ToolTip1.SetToolTip(Me.rbAssigner, "Scheduler Privilege")
        Me.rbAssigner.UseVisualStyleBackColor = True
        '
        'rbRefsSchs
        '
        Me.rbRefsSchs.AutoSize = True
        Me.rbRefsSchs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRefsSchs.Location = New System.Drawing.Point(13, 57)
        Me.rbRefsSchs.Name = "rbRefsSchs"
        Me.rbRefsSchs.Size = New System.Drawing.Size(206, 17)
        Me.rbRefsSchs.TabIndex = 2
        Me.rbRefsSchs.Text = "View All Employee and Site Schedules"
        Me.ToolTip1.SetToolTip(Me.rbRefsSchs, "Optional Privilege 3")
        Me.rbRefsSchs.UseVisualStyleBackColor = True
        '
        'rbSelfSchs
        '
        Me.rbSelfSchs.AutoSize = True
        Me.rbSelfSchs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSelfSchs.Location = New System.Drawing.Point(13, 36)
        Me.rbSelfSchs.Name = "rbSelfSchs"
        Me.rbSelfSchs.Size = New System.Drawing.Size(230, 17)
        Me.rbSelfSchs.TabIndex = 1
        Me.rbSelfSchs.Text = "View Own Schedule and All Site Schedules"
        Me.ToolTip1.SetToolTip(Me.rbSelfSchs, "Optional Privilege 2")
        Me.rbSelfSchs.UseVisualStyleBackColor = True
        '
        'rbSelf
        '
        Me.rbSelf.AutoSize = True
        Me.rbSelf.Checked = True
        Me.rbSelf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSelf.Location = New System.Drawing.Point(13, 15)
        Me.rbSelf.Name = "rbSelf"
        Me.rbSelf.Size = New System.Drawing.Size(121, 17)
        Me.rbSelf.TabIndex = 0
        Me.rbSelf.TabStop = True
        Me.rbSelf.Text = "View Own Schedule"
        Me.ToolTip1.SetToolTip(Me.rbSelf, "Optional Privilege 1")
        Me.rbSelf.UseVisualStyleBackColor = True
        '
        'btnPictureClear
        '
        Me.btnPictureClear.Location = New System.Drawing.Point(115, 16)
        Me.btnPictureClear.Name = "btnPictureClear"
        Me.btnPictureClear.Size = New System.Drawing.Size(75, 23)
        Me.btnPictureClear.TabIndex = 1
        Me.btnPictureClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnPictureClear, "Remove the Picture (if there)")
        Me.btnPictureClear.UseVisualStyleBackColor = True
        '
        'btnPictureBrowse
        '
        Me.btnPictureBrowse.Location = New System.Drawing.Point(31, 16)
        Me.btnPictureBrowse.Name = "btnPictureBrowse"
        Me.btnPictureBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnPictureBrowse.TabIndex = 0
        Me.btnPictureBrowse.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnPictureBrowse, "Select the Employee Image File")
        Me.btnPictureBrowse.UseVisualStyleBackColor = True
        '
        'cmbTeam
        '
        Me.cmbTeam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeam.FormattingEnabled = True
        Me.cmbTeam.Location = New System.Drawing.Point(96, 202)
        Me.cmbTeam.Name = "cmbTeam"
        Me.cmbTeam.Size = New System.Drawing.Size(204, 21)
        Me.cmbTeam.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmbTeam, "Add Employee to Team if not already a member")
        '
        'chkRemoveFromNonPrimaryTeams
        '
        Me.chkRemoveFromNonPrimaryTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveFromNonPrimaryTeams.Location = New System.Drawing.Point(96, 224)
        Me.chkRemoveFromNonPrimaryTeams.Name = "chkRemoveFromNonPrimaryTeams"
        Me.chkRemoveFromNonPrimaryTeams.Size = New System.Drawing.Size(204, 24)
        Me.chkRemoveFromNonPrimaryTeams.TabIndex = 9
        Me.chkRemoveFromNonPrimaryTeams.Text = "Remove From All Other Teams"
        Me.ToolTip1.SetToolTip(Me.chkRemoveFromNonPrimaryTeams, "Remove From all Other Teams Except the Team Selected Above")
        '
        'btnRemoveUADays
        '
        Me.btnRemoveUADays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveUADays.Location = New System.Drawing.Point(339, 201)
        Me.btnRemoveUADays.Name = "btnRemoveUADays"
        Me.btnRemoveUADays.Size = New System.Drawing.Size(98, 23)
        Me.btnRemoveUADays.TabIndex = 10
        Me.btnRemoveUADays.Text = "&Remove"
        Me.ToolTip1.SetToolTip(Me.btnRemoveUADays, "Remove Selected Unavailable Days")
        '
        'dtUAEndTime
        '
        Me.dtUAEndTime.CustomFormat = "hh:mm tt"
        Me.dtUAEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtUAEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtUAEndTime.Location = New System.Drawing.Point(255, 176)
        Me.dtUAEndTime.Name = "dtUAEndTime"
        Me.dtUAEndTime.ShowUpDown = True
        Me.dtUAEndTime.Size = New System.Drawing.Size(78, 20)
        Me.dtUAEndTime.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.dtUAEndTime, "Partial Day UnAvailable End Time")
        Me.dtUAEndTime.Value = New Date(2011, 2, 3, 20, 0, 0, 0)
        '
        'dtUAStartTime
        '
        Me.dtUAStartTime.CustomFormat = "hh:mm tt"
        Me.dtUAStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtUAStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtUAStartTime.Location = New System.Drawing.Point(255, 137)
        Me.dtUAStartTime.Name = "dtUAStartTime"
        Me.dtUAStartTime.ShowUpDown = True
        Me.dtUAStartTime.Size = New System.Drawing.Size(78, 20)
        Me.dtUAStartTime.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.dtUAStartTime, "Partial Day UnAvailable Start Time")
        Me.dtUAStartTime.Value = New Date(2011, 2, 3, 18, 0, 0, 0)
        '
        'btnPartialDay
        '
        Me.btnPartialDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartialDay.Location = New System.Drawing.Point(244, 87)
        Me.btnPartialDay.Name = "btnPartialDay"
        Me.btnPartialDay.Size = New System.Drawing.Size(89, 23)
        Me.btnPartialDay.TabIndex = 6
        Me.btnPartialDay.Text = "&Partial Day"
        Me.ToolTip1.SetToolTip(Me.btnPartialDay, "Add UnAvailable Partial Day")
        '
        'lbUnavlDays
        '
        Me.lbUnavlDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUnavlDays.FormattingEnabled = True
        Me.lbUnavlDays.Location = New System.Drawing.Point(339, 35)
        Me.lbUnavlDays.Name = "lbUnavlDays"
        Me.lbUnavlDays.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbUnavlDays.Size = New System.Drawing.Size(196, 160)
        Me.lbUnavlDays.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.lbUnavlDays, "Unavailable Days")
        '
        'btnAvail
        '
        Me.btnAvail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvail.Location = New System.Drawing.Point(244, 35)
        Me.btnAvail.Name = "btnAvail"
        Me.btnAvail.Size = New System.Drawing.Size(89, 23)
        Me.btnAvail.TabIndex = 4
        Me.btnAvail.Text = "&Available"
        Me.ToolTip1.SetToolTip(Me.btnAvail, "Remove Selected Calendar days from UnAvailable List")
        '
        'dtTimeAvailable
        '
        Me.dtTimeAvailable.CustomFormat = "hh:mm tt"
        Me.dtTimeAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTimeAvailable.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTimeAvailable.Location = New System.Drawing.Point(11, 219)
        Me.dtTimeAvailable.Name = "dtTimeAvailable"
        Me.dtTimeAvailable.ShowUpDown = True
        Me.dtTimeAvailable.Size = New System.Drawing.Size(141, 20)
        Me.dtTimeAvailable.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dtTimeAvailable, "Earliest Time Available - applies to all days")
        Me.dtTimeAvailable.Value = New Date(2011, 2, 3, 18, 0, 0, 0)
        '
        'btnUnAvailable
        '
        Me.btnUnAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnAvailable.Location = New System.Drawing.Point(244, 61)
        Me.btnUnAvailable.Name = "btnUnAvailable"
        Me.btnUnAvailable.Size = New System.Drawing.Size(89, 23)
        Me.btnUnAvailable.TabIndex = 5
        Me.btnUnAvailable.Text = "&UnAvailable"
        Me.ToolTip1.SetToolTip(Me.btnUnAvailable, "Add Selected Calendar days to UnAvailable List")
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(438, 201)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(98, 23)
        Me.btnClear.TabIndex = 11
        Me.btnClear.Text = "&Clear"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Remove all Unavailable days")
        '
        'grpStats
        '
        Me.grpStats.Controls.Add(Me.lblLastLogin)
        Me.grpStats.Controls.Add(Me.lblLastLoginLabel)
        Me.grpStats.Controls.Add(Me.chkRemoveFromNonPrimaryTeams)
        Me.grpStats.Controls.Add(Me.cmbTeam)
        Me.grpStats.Controls.Add(Me.Label23)
        Me.grpStats.Controls.Add(Me.nudHourlyRate)
        Me.grpStats.Controls.Add(Me.Label18)
        Me.grpStats.Controls.Add(Me.Label19)
        Me.grpStats.Controls.Add(Me.txtMeetingsAttended)
        Me.grpStats.Controls.Add(Me.dateStart)
        Me.grpStats.Controls.Add(Me.Label17)
        Me.grpStats.Controls.Add(Me.txtFeesDue)
        Me.grpStats.Controls.Add(Me.Label16)
        Me.grpStats.Controls.Add(Me.txtFeesOwed)
        Me.grpStats.Controls.Add(Me.chkDuesPaid)
        Me.grpStats.Controls.Add(Me.Label14)
        Me.grpStats.Controls.Add(Me.Label13)
        Me.grpStats.Controls.Add(Me.txtClass)
        Me.grpStats.Controls.Add(Me.chkActive)
        Me.grpStats.Controls.Add(Me.Label12)
        Me.grpStats.Controls.Add(Me.Label11)
        Me.grpStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpStats.Location = New System.Drawing.Point(336, 28)
        Me.grpStats.Name = "grpStats"
        Me.grpStats.Size = New System.Drawing.Size(320, 279)
        Me.grpStats.TabIndex = 5
        Me.grpStats.TabStop = False
        Me.grpStats.Text = "Stats"
        '
        'lblLastLogin
        '
        Me.lblLastLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastLogin.Location = New System.Drawing.Point(94, 254)
        Me.lblLastLogin.Name = "lblLastLogin"
        Me.lblLastLogin.Size = New System.Drawing.Size(158, 22)
        Me.lblLastLogin.TabIndex = 67
        Me.lblLastLogin.Text = "None"
        Me.lblLastLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLastLogin.Visible = False
        '
        'lblLastLoginLabel
        '
        Me.lblLastLoginLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastLoginLabel.Location = New System.Drawing.Point(9, 254)
        Me.lblLastLoginLabel.Name = "lblLastLoginLabel"
        Me.lblLastLoginLabel.Size = New System.Drawing.Size(84, 22)
        Me.lblLastLoginLabel.TabIndex = 66
        Me.lblLastLoginLabel.Text = "Last Login:"
        Me.lblLastLoginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLastLoginLabel.Visible = False
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(9, 200)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 23)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "Primary Team:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudHourlyRate
        '
        Me.nudHourlyRate.DecimalPlaces = 2
        Me.nudHourlyRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHourlyRate.Location = New System.Drawing.Point(96, 180)
        Me.nudHourlyRate.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudHourlyRate.Name = "nudHourlyRate"
        Me.nudHourlyRate.Size = New System.Drawing.Size(69, 20)
        Me.nudHourlyRate.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 177)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 23)
        Me.Label18.TabIndex = 63
        Me.Label18.Text = "Hourly Rate:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(7, 154)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 23)
        Me.Label19.TabIndex = 55
        Me.Label19.Text = "Meetings Attd:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 85)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(84, 23)
        Me.Label17.TabIndex = 49
        Me.Label17.Text = "Fees Due:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 62)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 23)
        Me.Label16.TabIndex = 47
        Me.Label16.Text = "Fees Owed:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(10, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 23)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "Dues Paid:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 23)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Classification:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 23)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Active Flag:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 23)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Start Date:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Controls.Add(Me.cmdNext)
        Me.grpBtn.Controls.Add(Me.cmdPrevious)
        Me.grpBtn.Controls.Add(Me.cmdDelete)
        Me.grpBtn.Controls.Add(Me.cmdSave)
        Me.grpBtn.Location = New System.Drawing.Point(185, 581)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(530, 42)
        Me.grpBtn.TabIndex = 8
        Me.grpBtn.TabStop = False
        '
        'gbID
        '
        Me.gbID.Controls.Add(Me.txtPassword)
        Me.gbID.Controls.Add(Me.Label20)
        Me.gbID.Controls.Add(Me.txtLastname)
        Me.gbID.Controls.Add(Me.Label1)
        Me.gbID.Controls.Add(Me.txtFirstname)
        Me.gbID.Controls.Add(Me.Label2)
        Me.gbID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbID.Location = New System.Drawing.Point(15, 27)
        Me.gbID.Name = "gbID"
        Me.gbID.Size = New System.Drawing.Size(313, 100)
        Me.gbID.TabIndex = 1
        Me.gbID.TabStop = False
        Me.gbID.Text = "Employee ID"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(13, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 23)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Int. Password"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbPicture
        '
        Me.gbPicture.Controls.Add(Me.btnPictureClear)
        Me.gbPicture.Controls.Add(Me.btnPictureBrowse)
        Me.gbPicture.Controls.Add(Me.pbPicture)
        Me.gbPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPicture.Location = New System.Drawing.Point(666, 29)
        Me.gbPicture.Name = "gbPicture"
        Me.gbPicture.Size = New System.Drawing.Size(220, 278)
        Me.gbPicture.TabIndex = 6
        Me.gbPicture.TabStop = False
        Me.gbPicture.Text = "Picture"
        '
        'pbPicture
        '
        Me.pbPicture.BackColor = System.Drawing.SystemColors.Control
        Me.pbPicture.InitialImage = Global.WorkSched.My.Resources.Resources.user
        Me.pbPicture.Location = New System.Drawing.Point(16, 45)
        Me.pbPicture.Name = "pbPicture"
        Me.pbPicture.Size = New System.Drawing.Size(188, 225)
        Me.pbPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbPicture.TabIndex = 0
        Me.pbPicture.TabStop = False
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(272, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "Employee:"
        '
        'gbAvailability
        '
        Me.gbAvailability.Controls.Add(Me.btnRemoveUADays)
        Me.gbAvailability.Controls.Add(Me.dtUAEndTime)
        Me.gbAvailability.Controls.Add(Me.Label25)
        Me.gbAvailability.Controls.Add(Me.dtUAStartTime)
        Me.gbAvailability.Controls.Add(Me.Label24)
        Me.gbAvailability.Controls.Add(Me.btnPartialDay)
        Me.gbAvailability.Controls.Add(Me.lbUnavlDays)
        Me.gbAvailability.Controls.Add(Me.Label15)
        Me.gbAvailability.Controls.Add(Me.calUA)
        Me.gbAvailability.Controls.Add(Me.btnAvail)
        Me.gbAvailability.Controls.Add(Me.dtTimeAvailable)
        Me.gbAvailability.Controls.Add(Me.btnUnAvailable)
        Me.gbAvailability.Controls.Add(Me.btnClear)
        Me.gbAvailability.Controls.Add(Me.Label21)
        Me.gbAvailability.Controls.Add(Me.Label26)
        Me.gbAvailability.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAvailability.Location = New System.Drawing.Point(336, 313)
        Me.gbAvailability.Name = "gbAvailability"
        Me.gbAvailability.Size = New System.Drawing.Size(550, 258)
        Me.gbAvailability.TabIndex = 7
        Me.gbAvailability.TabStop = False
        Me.gbAvailability.Text = "Availability"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(252, 154)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 19)
        Me.Label25.TabIndex = 68
        Me.Label25.Text = "End Time:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(252, 118)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 19)
        Me.Label24.TabIndex = 66
        Me.Label24.Text = "Start Time:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(339, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(196, 14)
        Me.Label15.TabIndex = 63
        Me.Label15.Text = "Days Unavailable List"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'calUA
        '
        Me.calUA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calUA.Location = New System.Drawing.Point(10, 35)
        Me.calUA.MaxSelectionCount = 1000
        Me.calUA.Name = "calUA"
        Me.calUA.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(11, 201)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(141, 14)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Earliest Time Available:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(10, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(225, 14)
        Me.Label26.TabIndex = 60
        Me.Label26.Text = "Days Unavailable in Bold:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'formEmpAddEdit
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(901, 661)
        Me.Controls.Add(Me.gbAvailability)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.gbPicture)
        Me.Controls.Add(Me.gbPriv)
        Me.Controls.Add(Me.gbID)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.grpStats)
        Me.Controls.Add(Me.grpAddress)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.cmbItems)
        Me.Controls.Add(Me.grpContact)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formEmpAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee - Add, Edit, Delete"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddress.ResumeLayout(False)
        Me.grpAddress.PerformLayout()
        Me.grpContact.ResumeLayout(False)
        Me.grpContact.PerformLayout()
        Me.gbPriv.ResumeLayout(False)
        Me.gbPriv.PerformLayout()
        Me.grpStats.ResumeLayout(False)
        Me.grpStats.PerformLayout()
        CType(Me.nudHourlyRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBtn.ResumeLayout(False)
        Me.gbID.ResumeLayout(False)
        Me.gbID.PerformLayout()
        Me.gbPicture.ResumeLayout(False)
        CType(Me.pbPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAvailability.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbID As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents gbPriv As System.Windows.Forms.GroupBox
    Friend WithEvents rbAssigner As System.Windows.Forms.RadioButton
    Friend WithEvents rbRefsSchs As System.Windows.Forms.RadioButton
    Friend WithEvents rbSelfSchs As System.Windows.Forms.RadioButton
    Friend WithEvents rbSelf As System.Windows.Forms.RadioButton
    Friend WithEvents gbPicture As System.Windows.Forms.GroupBox
    Friend WithEvents pbPicture As System.Windows.Forms.PictureBox
    Friend WithEvents btnPictureClear As System.Windows.Forms.Button
    Friend WithEvents btnPictureBrowse As System.Windows.Forms.Button
    Friend WithEvents ofd1 As OpenFileDialog
    Friend WithEvents Label22 As Label
    Friend WithEvents nudHourlyRate As NumericUpDown
    Friend WithEvents Label18 As Label
    Friend WithEvents cmbTeam As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents chkRemoveFromNonPrimaryTeams As CheckBox
    Friend WithEvents lblLastLogin As Label
    Friend WithEvents lblLastLoginLabel As Label
    Friend WithEvents gbAvailability As GroupBox
    Friend WithEvents btnRemoveUADays As Button
    Friend WithEvents dtUAEndTime As DateTimePicker
    Friend WithEvents Label25 As Label
    Friend WithEvents dtUAStartTime As DateTimePicker
    Friend WithEvents Label24 As Label
    Friend WithEvents btnPartialDay As Button
    Friend WithEvents lbUnavlDays As ListBox
    Friend WithEvents Label15 As Label
    Friend WithEvents calUA As MonthCalendar
    Friend WithEvents btnAvail As Button
    Friend WithEvents dtTimeAvailable As DateTimePicker
    Friend WithEvents btnUnAvailable As Button
    Friend WithEvents btnClear As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents btnHelp As Button
    Friend WithEvents txtFirstname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLastname As System.Windows.Forms.TextBox
    Friend WithEvents cmbItems As System.Windows.Forms.ComboBox
    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpAddress As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtStreetAddr As System.Windows.Forms.TextBox
    Friend WithEvents grpContact As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCellPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWorkPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtHomePhone As System.Windows.Forms.TextBox
    Friend WithEvents grpStats As System.Windows.Forms.GroupBox
    Friend WithEvents dateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtFeesDue As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtFeesOwed As System.Windows.Forms.TextBox
    Friend WithEvents chkDuesPaid As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtClass As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtMeetingsAttended As System.Windows.Forms.TextBox
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
