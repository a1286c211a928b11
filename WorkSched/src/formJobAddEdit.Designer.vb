<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formJobAddEdit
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbItems As System.Windows.Forms.ComboBox

    Friend WithEvents cmbCustomerSite As System.Windows.Forms.ComboBox
    Friend WithEvents GrpRefs As System.Windows.Forms.GroupBox
    Friend WithEvents GrpJobStats As System.Windows.Forms.GroupBox
    Friend WithEvents dtpJobStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents lblRef1 As System.Windows.Forms.Label
    Friend WithEvents cmbTeam As System.Windows.Forms.ComboBox
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpJobStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnEMAll As System.Windows.Forms.Button
    Friend WithEvents chkAvailRefs As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkPAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkCAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkNAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpJobEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpJobEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSelectEmptoAssign As System.Windows.Forms.Button
    Friend WithEvents lbEmpAssigned As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkNotifyConflicts As System.Windows.Forms.CheckBox
    Friend WithEvents chkRAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkSendAssignmentEmails As System.Windows.Forms.CheckBox
    Friend WithEvents btnCreateTitle As System.Windows.Forms.Button
    Friend WithEvents chkOverWriteHoursWorked As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoCreateTitle As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIncludeID As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtJobTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudFlatRateFee As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbCustomer As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formJobAddEdit))
        Me.cmbItems = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SB = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbCustomerSite = New System.Windows.Forms.ComboBox()
        Me.cmbTeam = New System.Windows.Forms.ComboBox()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.dtpJobStartDate = New System.Windows.Forms.DateTimePicker()
        Me.cmbCustomer = New System.Windows.Forms.ComboBox()
        Me.dtpJobStartTime = New System.Windows.Forms.DateTimePicker()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnEMAll = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.dtpJobEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpJobEndDate = New System.Windows.Forms.DateTimePicker()
        Me.btnSelectEmptoAssign = New System.Windows.Forms.Button()
        Me.lbEmpAssigned = New System.Windows.Forms.ListBox()
        Me.chkAvailRefs = New System.Windows.Forms.CheckBox()
        Me.chkNotifyConflicts = New System.Windows.Forms.CheckBox()
        Me.chkSendAssignmentEmails = New System.Windows.Forms.CheckBox()
        Me.btnCreateTitle = New System.Windows.Forms.Button()
        Me.chkOverWriteHoursWorked = New System.Windows.Forms.CheckBox()
        Me.chkAutoCreateTitle = New System.Windows.Forms.CheckBox()
        Me.chkIncludeID = New System.Windows.Forms.CheckBox()
        Me.GrpRefs = New System.Windows.Forms.GroupBox()
        Me.chkRAll = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkPAll = New System.Windows.Forms.CheckBox()
        Me.chkCAll = New System.Windows.Forms.CheckBox()
        Me.chkNAll = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblRef1 = New System.Windows.Forms.Label()
        Me.GrpJobStats = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtJobTitle = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudFlatRateFee = New System.Windows.Forms.NumericUpDown()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpRefs.SuspendLayout()
        Me.GrpJobStats.SuspendLayout()
        Me.grpBtn.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudFlatRateFee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbItems
        '
        Me.cmbItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItems.Location = New System.Drawing.Point(46, 0)
        Me.cmbItems.Name = "cmbItems"
        Me.cmbItems.Size = New System.Drawing.Size(502, 21)
        Me.cmbItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbItems, "Select the Job to Edit, or (new) to Add.")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Customer Site:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 698)
        Me.SB.Name = "SB"
        Me.SB.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.SB.ShowPanels = True
        Me.SB.Size = New System.Drawing.Size(563, 23)
        Me.SB.TabIndex = 40
        Me.SB.Text = "Work Scheduler "
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 546
        '
        'cmbCustomerSite
        '
        Me.cmbCustomerSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomerSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustomerSite.Location = New System.Drawing.Point(96, 44)
        Me.cmbCustomerSite.Name = "cmbCustomerSite"
        Me.cmbCustomerSite.Size = New System.Drawing.Size(392, 21)
        Me.cmbCustomerSite.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbCustomerSite, "Select the Site.")
        '
        'cmbTeam
        '
        Me.cmbTeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeam.Location = New System.Drawing.Point(97, 45)
        Me.cmbTeam.Name = "cmbTeam"
        Me.cmbTeam.Size = New System.Drawing.Size(190, 21)
        Me.cmbTeam.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbTeam, "Optionally Assign a Team")
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatus.Items.AddRange(New Object() {"Done", "ToDo", "Canceled", "Postponed", "Tenative"})
        Me.cmbStatus.Location = New System.Drawing.Point(96, 201)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(392, 21)
        Me.cmbStatus.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmbStatus, "Select the Job Status")
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(272, 14)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 22)
        Me.cmdNext.TabIndex = 24
        Me.cmdNext.Text = "Next"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Next Job from List")
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(187, 14)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 22)
        Me.cmdPrevious.TabIndex = 23
        Me.cmdPrevious.Text = "Previous"
        Me.ToolTip1.SetToolTip(Me.cmdPrevious, "Previous Job in List")
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(102, 14)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 22)
        Me.cmdDelete.TabIndex = 22
        Me.cmdDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete this Job")
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(17, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 22)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Jobs info")
        '
        'txtComments
        '
        Me.txtComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.Location = New System.Drawing.Point(96, 228)
        Me.txtComments.MaxLength = 255
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(392, 47)
        Me.txtComments.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtComments, "Any Comments on the Job")
        '
        'dtpJobStartDate
        '
        Me.dtpJobStartDate.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpJobStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpJobStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpJobStartDate.Location = New System.Drawing.Point(96, 71)
        Me.dtpJobStartDate.Name = "dtpJobStartDate"
        Me.dtpJobStartDate.Size = New System.Drawing.Size(221, 20)
        Me.dtpJobStartDate.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.dtpJobStartDate, "Select the Job Start Date")
        '
        'cmbCustomer
        '
        Me.cmbCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustomer.Location = New System.Drawing.Point(96, 17)
        Me.cmbCustomer.Name = "cmbCustomer"
        Me.cmbCustomer.Size = New System.Drawing.Size(392, 21)
        Me.cmbCustomer.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbCustomer, "Select the Customer")
        '
        'dtpJobStartTime
        '
        Me.dtpJobStartTime.CustomFormat = "hh:mm tt "
        Me.dtpJobStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpJobStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpJobStartTime.Location = New System.Drawing.Point(96, 97)
        Me.dtpJobStartTime.Name = "dtpJobStartTime"
        Me.dtpJobStartTime.ShowUpDown = True
        Me.dtpJobStartTime.Size = New System.Drawing.Size(221, 20)
        Me.dtpJobStartTime.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dtpJobStartTime, "Set the Job Start Time")
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(357, 14)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 26
        Me.cmdClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the Form")
        '
        'btnEMAll
        '
        Me.btnEMAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMAll.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMAll.Location = New System.Drawing.Point(291, 98)
        Me.btnEMAll.Name = "btnEMAll"
        Me.btnEMAll.Size = New System.Drawing.Size(26, 23)
        Me.btnEMAll.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnEMAll, "Email All Employees on this Job")
        Me.btnEMAll.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(442, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 27
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Work Scheduler Help")
        '
        'dtpJobEndTime
        '
        Me.dtpJobEndTime.CustomFormat = "hh:mm tt "
        Me.dtpJobEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpJobEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpJobEndTime.Location = New System.Drawing.Point(96, 149)
        Me.dtpJobEndTime.Name = "dtpJobEndTime"
        Me.dtpJobEndTime.ShowUpDown = True
        Me.dtpJobEndTime.Size = New System.Drawing.Size(221, 20)
        Me.dtpJobEndTime.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.dtpJobEndTime, "Set the Job End Time")
        '
        'dtpJobEndDate
        '
        Me.dtpJobEndDate.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpJobEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpJobEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpJobEndDate.Location = New System.Drawing.Point(96, 123)
        Me.dtpJobEndDate.Name = "dtpJobEndDate"
        Me.dtpJobEndDate.Size = New System.Drawing.Size(221, 20)
        Me.dtpJobEndDate.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.dtpJobEndDate, "Select the Job End Date")
        '
        'btnSelectEmptoAssign
        '
        Me.btnSelectEmptoAssign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectEmptoAssign.Location = New System.Drawing.Point(96, 99)
        Me.btnSelectEmptoAssign.Name = "btnSelectEmptoAssign"
        Me.btnSelectEmptoAssign.Size = New System.Drawing.Size(190, 22)
        Me.btnSelectEmptoAssign.TabIndex = 3
        Me.btnSelectEmptoAssign.Text = "Select Employees to Assign"
        Me.ToolTip1.SetToolTip(Me.btnSelectEmptoAssign, "Select Employees to Assign to this Job")
        '
        'lbEmpAssigned
        '
        Me.lbEmpAssigned.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmpAssigned.FormattingEnabled = True
        Me.lbEmpAssigned.Location = New System.Drawing.Point(97, 132)
        Me.lbEmpAssigned.MultiColumn = True
        Me.lbEmpAssigned.Name = "lbEmpAssigned"
        Me.lbEmpAssigned.Size = New System.Drawing.Size(404, 69)
        Me.lbEmpAssigned.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.lbEmpAssigned, "Employees Assigned")
        '
        'chkAvailRefs
        '
        Me.chkAvailRefs.AutoSize = True
        Me.chkAvailRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAvailRefs.Location = New System.Drawing.Point(97, 76)
        Me.chkAvailRefs.Name = "chkAvailRefs"
        Me.chkAvailRefs.Size = New System.Drawing.Size(180, 17)
        Me.chkAvailRefs.TabIndex = 2
        Me.chkAvailRefs.Text = "Select Available Employees Only"
        Me.ToolTip1.SetToolTip(Me.chkAvailRefs, "Limit the Employee Selection to Available Employees only")
        Me.chkAvailRefs.UseVisualStyleBackColor = True
        '
        'chkNotifyConflicts
        '
        Me.chkNotifyConflicts.AutoSize = True
        Me.chkNotifyConflicts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotifyConflicts.Location = New System.Drawing.Point(97, 19)
        Me.chkNotifyConflicts.Name = "chkNotifyConflicts"
        Me.chkNotifyConflicts.Size = New System.Drawing.Size(381, 17)
        Me.chkNotifyConflicts.TabIndex = 0
        Me.chkNotifyConflicts.Text = "Inform Scheduler if Employee has Assignment Conflicts or Unavailable Days"
        Me.ToolTip1.SetToolTip(Me.chkNotifyConflicts, "Default value of this checkbox is taken from the Database Preferences")
        Me.chkNotifyConflicts.UseVisualStyleBackColor = True
        '
        'chkSendAssignmentEmails
        '
        Me.chkSendAssignmentEmails.AutoSize = True
        Me.chkSendAssignmentEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendAssignmentEmails.Location = New System.Drawing.Point(97, 212)
        Me.chkSendAssignmentEmails.Name = "chkSendAssignmentEmails"
        Me.chkSendAssignmentEmails.Size = New System.Drawing.Size(412, 17)
        Me.chkSendAssignmentEmails.TabIndex = 10
        Me.chkSendAssignmentEmails.Text = "Send Emails to Employees Automatically when Assignments are Made or Changed"
        Me.ToolTip1.SetToolTip(Me.chkSendAssignmentEmails, "Default value taken from Database Preferences - Inform when Made or Essential Info is Changed")
        Me.chkSendAssignmentEmails.UseVisualStyleBackColor = True
        '
        'btnCreateTitle
        '
        Me.btnCreateTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateTitle.Location = New System.Drawing.Point(97, 45)
        Me.btnCreateTitle.Name = "btnCreateTitle"
        Me.btnCreateTitle.Size = New System.Drawing.Size(59, 22)
        Me.btnCreateTitle.TabIndex = 1
        Me.btnCreateTitle.Text = "Create"
        Me.ToolTip1.SetToolTip(Me.btnCreateTitle, "Create Title from Start DateTime and Customer Site")
        '
        'chkOverWriteHoursWorked
        '
        Me.chkOverWriteHoursWorked.AutoSize = True
        Me.chkOverWriteHoursWorked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverWriteHoursWorked.Location = New System.Drawing.Point(337, 152)
        Me.chkOverWriteHoursWorked.Name = "chkOverWriteHoursWorked"
        Me.chkOverWriteHoursWorked.Size = New System.Drawing.Size(143, 17)
        Me.chkOverWriteHoursWorked.TabIndex = 6
        Me.chkOverWriteHoursWorked.Text = "Overwrite Hours Worked"
        Me.ToolTip1.SetToolTip(Me.chkOverWriteHoursWorked, "Calculate Hours work and overwrite existing hours for each Employee Assignment")
        Me.chkOverWriteHoursWorked.UseVisualStyleBackColor = True
        '
        'chkAutoCreateTitle
        '
        Me.chkAutoCreateTitle.AutoSize = True
        Me.chkAutoCreateTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoCreateTitle.Location = New System.Drawing.Point(171, 49)
        Me.chkAutoCreateTitle.Name = "chkAutoCreateTitle"
        Me.chkAutoCreateTitle.Size = New System.Drawing.Size(82, 17)
        Me.chkAutoCreateTitle.TabIndex = 2
        Me.chkAutoCreateTitle.Text = "Auto Create"
        Me.ToolTip1.SetToolTip(Me.chkAutoCreateTitle, "Automatically Create Title when Customer Site or Job Start Date/Time changes")
        Me.chkAutoCreateTitle.UseVisualStyleBackColor = True
        '
        'chkIncludeID
        '
        Me.chkIncludeID.AutoSize = True
        Me.chkIncludeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeID.Location = New System.Drawing.Point(442, 49)
        Me.chkIncludeID.Name = "chkIncludeID"
        Me.chkIncludeID.Size = New System.Drawing.Size(75, 17)
        Me.chkIncludeID.TabIndex = 3
        Me.chkIncludeID.Text = "Include ID"
        Me.ToolTip1.SetToolTip(Me.chkIncludeID, "Automatically Create Title when Customer Site or Job Start Date/Time changes")
        Me.chkIncludeID.UseVisualStyleBackColor = True
        Me.chkIncludeID.Visible = False
        '
        'GrpRefs
        '
        Me.GrpRefs.Controls.Add(Me.chkSendAssignmentEmails)
        Me.GrpRefs.Controls.Add(Me.chkRAll)
        Me.GrpRefs.Controls.Add(Me.Label5)
        Me.GrpRefs.Controls.Add(Me.chkNotifyConflicts)
        Me.GrpRefs.Controls.Add(Me.lbEmpAssigned)
        Me.GrpRefs.Controls.Add(Me.Label4)
        Me.GrpRefs.Controls.Add(Me.btnSelectEmptoAssign)
        Me.GrpRefs.Controls.Add(Me.Label15)
        Me.GrpRefs.Controls.Add(Me.chkPAll)
        Me.GrpRefs.Controls.Add(Me.chkCAll)
        Me.GrpRefs.Controls.Add(Me.chkNAll)
        Me.GrpRefs.Controls.Add(Me.Label17)
        Me.GrpRefs.Controls.Add(Me.Label16)
        Me.GrpRefs.Controls.Add(Me.chkAvailRefs)
        Me.GrpRefs.Controls.Add(Me.btnEMAll)
        Me.GrpRefs.Controls.Add(Me.cmbTeam)
        Me.GrpRefs.Controls.Add(Me.lblRef1)
        Me.GrpRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpRefs.Location = New System.Drawing.Point(14, 403)
        Me.GrpRefs.Name = "GrpRefs"
        Me.GrpRefs.Size = New System.Drawing.Size(534, 235)
        Me.GrpRefs.TabIndex = 3
        Me.GrpRefs.TabStop = False
        Me.GrpRefs.Text = "Employees"
        '
        'chkRAll
        '
        Me.chkRAll.AutoSize = True
        Me.chkRAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRAll.Location = New System.Drawing.Point(444, 103)
        Me.chkRAll.Name = "chkRAll"
        Me.chkRAll.Size = New System.Drawing.Size(15, 14)
        Me.chkRAll.TabIndex = 7
        Me.chkRAll.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(424, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "Reminded"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 22)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Assigned:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(319, 79)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 68
        Me.Label15.Text = "Notified"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPAll
        '
        Me.chkPAll.AutoSize = True
        Me.chkPAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPAll.Location = New System.Drawing.Point(489, 103)
        Me.chkPAll.Name = "chkPAll"
        Me.chkPAll.Size = New System.Drawing.Size(15, 14)
        Me.chkPAll.TabIndex = 8
        Me.chkPAll.UseVisualStyleBackColor = True
        '
        'chkCAll
        '
        Me.chkCAll.AutoSize = True
        Me.chkCAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCAll.Location = New System.Drawing.Point(386, 103)
        Me.chkCAll.Name = "chkCAll"
        Me.chkCAll.Size = New System.Drawing.Size(15, 14)
        Me.chkCAll.TabIndex = 6
        Me.chkCAll.UseVisualStyleBackColor = True
        '
        'chkNAll
        '
        Me.chkNAll.AutoSize = True
        Me.chkNAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNAll.Location = New System.Drawing.Point(333, 103)
        Me.chkNAll.Name = "chkNAll"
        Me.chkNAll.Size = New System.Drawing.Size(15, 14)
        Me.chkNAll.TabIndex = 5
        Me.chkNAll.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(482, 79)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 70
        Me.Label17.Text = "Paid"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(366, 79)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 69
        Me.Label16.Text = "Confirmed"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRef1
        '
        Me.lblRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef1.Location = New System.Drawing.Point(14, 43)
        Me.lblRef1.Name = "lblRef1"
        Me.lblRef1.Size = New System.Drawing.Size(80, 22)
        Me.lblRef1.TabIndex = 25
        Me.lblRef1.Text = "Team:"
        Me.lblRef1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpJobStats
        '
        Me.GrpJobStats.Controls.Add(Me.nudFlatRateFee)
        Me.GrpJobStats.Controls.Add(Me.Label7)
        Me.GrpJobStats.Controls.Add(Me.chkOverWriteHoursWorked)
        Me.GrpJobStats.Controls.Add(Me.Label2)
        Me.GrpJobStats.Controls.Add(Me.dtpJobEndTime)
        Me.GrpJobStats.Controls.Add(Me.dtpJobEndDate)
        Me.GrpJobStats.Controls.Add(Me.Label6)
        Me.GrpJobStats.Controls.Add(Me.Label11)
        Me.GrpJobStats.Controls.Add(Me.cmbCustomer)
        Me.GrpJobStats.Controls.Add(Me.dtpJobStartTime)
        Me.GrpJobStats.Controls.Add(Me.Label10)
        Me.GrpJobStats.Controls.Add(Me.txtComments)
        Me.GrpJobStats.Controls.Add(Me.Label14)
        Me.GrpJobStats.Controls.Add(Me.cmbStatus)
        Me.GrpJobStats.Controls.Add(Me.cmbCustomerSite)
        Me.GrpJobStats.Controls.Add(Me.Label8)
        Me.GrpJobStats.Controls.Add(Me.dtpJobStartDate)
        Me.GrpJobStats.Controls.Add(Me.Label1)
        Me.GrpJobStats.Controls.Add(Me.Label3)
        Me.GrpJobStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpJobStats.Location = New System.Drawing.Point(14, 111)
        Me.GrpJobStats.Name = "GrpJobStats"
        Me.GrpJobStats.Size = New System.Drawing.Size(534, 286)
        Me.GrpJobStats.TabIndex = 2
        Me.GrpJobStats.TabStop = False
        Me.GrpJobStats.Text = "Job Info"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 24)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Job End Time:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 24)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Job End Date:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 24)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Job Start Time:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(14, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 22)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Customer:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 228)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 22)
        Me.Label14.TabIndex = 60
        Me.Label14.Text = "Comments:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 199)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 24)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Job Status:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 24)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Job Start Date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Controls.Add(Me.cmdNext)
        Me.grpBtn.Controls.Add(Me.cmdPrevious)
        Me.grpBtn.Controls.Add(Me.cmdDelete)
        Me.grpBtn.Controls.Add(Me.cmdSave)
        Me.grpBtn.Location = New System.Drawing.Point(14, 647)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(534, 42)
        Me.grpBtn.TabIndex = 4
        Me.grpBtn.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Job:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIncludeID)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.chkAutoCreateTitle)
        Me.GroupBox1.Controls.Add(Me.txtJobTitle)
        Me.GroupBox1.Controls.Add(Me.btnCreateTitle)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(534, 73)
        Me.GroupBox1.TabIndex = 95
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Job Title"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(35, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 22)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Job Title:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJobTitle
        '
        Me.txtJobTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobTitle.Location = New System.Drawing.Point(97, 19)
        Me.txtJobTitle.Name = "txtJobTitle"
        Me.txtJobTitle.Size = New System.Drawing.Size(434, 20)
        Me.txtJobTitle.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 24)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "Emp Flat Rate:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFlatRateFee
        '
        Me.nudFlatRateFee.DecimalPlaces = 2
        Me.nudFlatRateFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFlatRateFee.Location = New System.Drawing.Point(96, 175)
        Me.nudFlatRateFee.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudFlatRateFee.Name = "nudFlatRateFee"
        Me.nudFlatRateFee.Size = New System.Drawing.Size(221, 20)
        Me.nudFlatRateFee.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.nudFlatRateFee, "Employee's Flat Rate Fee")
        '
        'formJobAddEdit
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(563, 721)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.GrpJobStats)
        Me.Controls.Add(Me.GrpRefs)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.cmbItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formJobAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Job - Add, Edit, Delete"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpRefs.ResumeLayout(False)
        Me.GrpRefs.PerformLayout()
        Me.GrpJobStats.ResumeLayout(False)
        Me.GrpJobStats.PerformLayout()
        Me.grpBtn.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudFlatRateFee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
