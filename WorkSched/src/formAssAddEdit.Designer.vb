<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formAssAddEdit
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formAssAddEdit))
        Me.cmbItems = New System.Windows.Forms.ComboBox
        Me.SB = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbEmp = New System.Windows.Forms.ComboBox
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.btnEMR1 = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.cmbJobTitle = New System.Windows.Forms.ComboBox
        Me.lblTotalCost = New System.Windows.Forms.Label
        Me.lblHourlyRate = New System.Windows.Forms.Label
        Me.nudFlatRateFee = New System.Windows.Forms.NumericUpDown
        Me.nudHoursWorked = New System.Windows.Forms.NumericUpDown
        Me.lblPayMethod = New System.Windows.Forms.Label
        Me.chkSendAssignmentEmails = New System.Windows.Forms.CheckBox
        Me.chkNotifyConflicts = New System.Windows.Forms.CheckBox
        Me.GrpRef = New System.Windows.Forms.GroupBox
        Me.chkRRef1 = New System.Windows.Forms.CheckBox
        Me.chkPRef1 = New System.Windows.Forms.CheckBox
        Me.chkCRef1 = New System.Windows.Forms.CheckBox
        Me.chkNRef1 = New System.Windows.Forms.CheckBox
        Me.chkAvailRefs = New System.Windows.Forms.CheckBox
        Me.lblRef1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GrpJobStats = New System.Windows.Forms.GroupBox
        Me.lblEndTime = New System.Windows.Forms.Label
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNumberEmps = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpBtn = New System.Windows.Forms.GroupBox
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.Label13 = New System.Windows.Forms.Label
        Me.gbPayment = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFlatRateFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHoursWorked, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpRef.SuspendLayout()
        Me.GrpJobStats.SuspendLayout()
        Me.grpBtn.SuspendLayout()
        Me.gbPayment.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbItems
        '
        Me.cmbItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItems.Location = New System.Drawing.Point(107, 0)
        Me.cmbItems.Name = "cmbItems"
        Me.cmbItems.Size = New System.Drawing.Size(552, 21)
        Me.cmbItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbItems, "Select the Assignment")
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 604)
        Me.SB.Name = "SB"
        Me.SB.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.SB.ShowPanels = True
        Me.SB.Size = New System.Drawing.Size(704, 23)
        Me.SB.TabIndex = 40
        Me.SB.Text = "Work Scheduler "
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 687
        '
        'cmbEmp
        '
        Me.cmbEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmp.Location = New System.Drawing.Point(95, 85)
        Me.cmbEmp.Name = "cmbEmp"
        Me.cmbEmp.Size = New System.Drawing.Size(217, 21)
        Me.cmbEmp.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbEmp, "Select the Employee for this Assignment")
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(272, 14)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 22)
        Me.cmdNext.TabIndex = 24
        Me.cmdNext.Text = "Next"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Next Assignment from List")
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(187, 14)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 22)
        Me.cmdPrevious.TabIndex = 23
        Me.cmdPrevious.Text = "Previous"
        Me.ToolTip1.SetToolTip(Me.cmdPrevious, "Previous Assignment in List")
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(102, 14)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 22)
        Me.cmdDelete.TabIndex = 22
        Me.cmdDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Clear this Assignment")
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(17, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 22)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Assignment info")
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(357, 14)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 26
        Me.cmdClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the Form")
        '
        'btnEMR1
        '
        Me.btnEMR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMR1.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMR1.Location = New System.Drawing.Point(325, 83)
        Me.btnEMR1.Name = "btnEMR1"
        Me.btnEMR1.Size = New System.Drawing.Size(26, 23)
        Me.btnEMR1.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnEMR1, "Email Employee About Assignment")
        Me.btnEMR1.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(442, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 27
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Help")
        '
        'cmbJobTitle
        '
        Me.cmbJobTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJobTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobTitle.Location = New System.Drawing.Point(95, 27)
        Me.cmbJobTitle.Name = "cmbJobTitle"
        Me.cmbJobTitle.Size = New System.Drawing.Size(552, 21)
        Me.cmbJobTitle.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbJobTitle, "Select the Job for this Assignment")
        '
        'lblTotalCost
        '
        Me.lblTotalCost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCost.Location = New System.Drawing.Point(430, 69)
        Me.lblTotalCost.Name = "lblTotalCost"
        Me.lblTotalCost.Size = New System.Drawing.Size(217, 24)
        Me.lblTotalCost.TabIndex = 4
        Me.lblTotalCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblTotalCost, "Total Cost for Assignment based on Pay Method")
        '
        'lblHourlyRate
        '
        Me.lblHourlyRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHourlyRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHourlyRate.Location = New System.Drawing.Point(430, 41)
        Me.lblHourlyRate.Name = "lblHourlyRate"
        Me.lblHourlyRate.Size = New System.Drawing.Size(217, 24)
        Me.lblHourlyRate.TabIndex = 3
        Me.lblHourlyRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblHourlyRate, "Hourly Rate for Employee")
        '
        'nudFlatRateFee
        '
        Me.nudFlatRateFee.DecimalPlaces = 2
        Me.nudFlatRateFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFlatRateFee.Location = New System.Drawing.Point(95, 69)
        Me.nudFlatRateFee.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudFlatRateFee.Name = "nudFlatRateFee"
        Me.nudFlatRateFee.Size = New System.Drawing.Size(189, 20)
        Me.nudFlatRateFee.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.nudFlatRateFee, "Flat Rate Fee for this Assignment")
        '
        'nudHoursWorked
        '
        Me.nudHoursWorked.DecimalPlaces = 2
        Me.nudHoursWorked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHoursWorked.Location = New System.Drawing.Point(95, 45)
        Me.nudHoursWorked.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudHoursWorked.Name = "nudHoursWorked"
        Me.nudHoursWorked.Size = New System.Drawing.Size(189, 20)
        Me.nudHoursWorked.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nudHoursWorked, "Hours worked on this Assignment")
        '
        'lblPayMethod
        '
        Me.lblPayMethod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPayMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayMethod.Location = New System.Drawing.Point(95, 20)
        Me.lblPayMethod.Name = "lblPayMethod"
        Me.lblPayMethod.Size = New System.Drawing.Size(189, 20)
        Me.lblPayMethod.TabIndex = 0
        Me.lblPayMethod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPayMethod, "Pay Method from Database Preferences")
        '
        'chkSendAssignmentEmails
        '
        Me.chkSendAssignmentEmails.AutoSize = True
        Me.chkSendAssignmentEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendAssignmentEmails.Location = New System.Drawing.Point(95, 43)
        Me.chkSendAssignmentEmails.Name = "chkSendAssignmentEmails"
        Me.chkSendAssignmentEmails.Size = New System.Drawing.Size(354, 17)
        Me.chkSendAssignmentEmails.TabIndex = 1
        Me.chkSendAssignmentEmails.Text = "Send Emails to Employees Automatically when Assignments are Made"
        Me.ToolTip1.SetToolTip(Me.chkSendAssignmentEmails, "Default value of this checkbox is taken from the Database Preferences")
        Me.chkSendAssignmentEmails.UseVisualStyleBackColor = True
        '
        'chkNotifyConflicts
        '
        Me.chkNotifyConflicts.AutoSize = True
        Me.chkNotifyConflicts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotifyConflicts.Location = New System.Drawing.Point(95, 25)
        Me.chkNotifyConflicts.Name = "chkNotifyConflicts"
        Me.chkNotifyConflicts.Size = New System.Drawing.Size(381, 17)
        Me.chkNotifyConflicts.TabIndex = 0
        Me.chkNotifyConflicts.Text = "Inform Scheduler if Employee has Assignment Conflicts or Unavailable Days"
        Me.ToolTip1.SetToolTip(Me.chkNotifyConflicts, "Default value of this checkbox is taken from the Database Preferences")
        Me.chkNotifyConflicts.UseVisualStyleBackColor = True
        '
        'GrpRef
        '
        Me.GrpRef.Controls.Add(Me.chkNotifyConflicts)
        Me.GrpRef.Controls.Add(Me.chkSendAssignmentEmails)
        Me.GrpRef.Controls.Add(Me.chkRRef1)
        Me.GrpRef.Controls.Add(Me.chkPRef1)
        Me.GrpRef.Controls.Add(Me.chkCRef1)
        Me.GrpRef.Controls.Add(Me.chkNRef1)
        Me.GrpRef.Controls.Add(Me.chkAvailRefs)
        Me.GrpRef.Controls.Add(Me.btnEMR1)
        Me.GrpRef.Controls.Add(Me.cmbEmp)
        Me.GrpRef.Controls.Add(Me.lblRef1)
        Me.GrpRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpRef.Location = New System.Drawing.Point(12, 230)
        Me.GrpRef.Name = "GrpRef"
        Me.GrpRef.Size = New System.Drawing.Size(680, 190)
        Me.GrpRef.TabIndex = 3
        Me.GrpRef.TabStop = False
        Me.GrpRef.Text = "Employee"
        '
        'chkRRef1
        '
        Me.chkRRef1.AutoSize = True
        Me.chkRRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRRef1.Location = New System.Drawing.Point(95, 146)
        Me.chkRRef1.Name = "chkRRef1"
        Me.chkRRef1.Size = New System.Drawing.Size(74, 17)
        Me.chkRRef1.TabIndex = 7
        Me.chkRRef1.Text = "Reminded"
        Me.chkRRef1.UseVisualStyleBackColor = True
        '
        'chkPRef1
        '
        Me.chkPRef1.AutoSize = True
        Me.chkPRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRef1.Location = New System.Drawing.Point(95, 163)
        Me.chkPRef1.Name = "chkPRef1"
        Me.chkPRef1.Size = New System.Drawing.Size(47, 17)
        Me.chkPRef1.TabIndex = 8
        Me.chkPRef1.Text = "Paid"
        Me.chkPRef1.UseVisualStyleBackColor = True
        '
        'chkCRef1
        '
        Me.chkCRef1.AutoSize = True
        Me.chkCRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCRef1.Location = New System.Drawing.Point(95, 129)
        Me.chkCRef1.Name = "chkCRef1"
        Me.chkCRef1.Size = New System.Drawing.Size(73, 17)
        Me.chkCRef1.TabIndex = 6
        Me.chkCRef1.Text = "Confirmed"
        Me.chkCRef1.UseVisualStyleBackColor = True
        '
        'chkNRef1
        '
        Me.chkNRef1.AutoSize = True
        Me.chkNRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNRef1.Location = New System.Drawing.Point(95, 112)
        Me.chkNRef1.Name = "chkNRef1"
        Me.chkNRef1.Size = New System.Drawing.Size(62, 17)
        Me.chkNRef1.TabIndex = 5
        Me.chkNRef1.Text = "Notified"
        Me.chkNRef1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkNRef1.UseVisualStyleBackColor = True
        '
        'chkAvailRefs
        '
        Me.chkAvailRefs.AutoSize = True
        Me.chkAvailRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAvailRefs.Location = New System.Drawing.Point(95, 61)
        Me.chkAvailRefs.Name = "chkAvailRefs"
        Me.chkAvailRefs.Size = New System.Drawing.Size(147, 17)
        Me.chkAvailRefs.TabIndex = 2
        Me.chkAvailRefs.Text = "Available Employees Only"
        Me.chkAvailRefs.UseVisualStyleBackColor = True
        '
        'lblRef1
        '
        Me.lblRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef1.Location = New System.Drawing.Point(14, 83)
        Me.lblRef1.Name = "lblRef1"
        Me.lblRef1.Size = New System.Drawing.Size(75, 22)
        Me.lblRef1.TabIndex = 25
        Me.lblRef1.Text = "Employee:"
        Me.lblRef1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(341, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 23)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "# Assigned:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpJobStats
        '
        Me.GrpJobStats.Controls.Add(Me.lblEndTime)
        Me.GrpJobStats.Controls.Add(Me.lblEndDate)
        Me.GrpJobStats.Controls.Add(Me.Label12)
        Me.GrpJobStats.Controls.Add(Me.Label14)
        Me.GrpJobStats.Controls.Add(Me.lblStartTime)
        Me.GrpJobStats.Controls.Add(Me.lblStartDate)
        Me.GrpJobStats.Controls.Add(Me.Label5)
        Me.GrpJobStats.Controls.Add(Me.Label7)
        Me.GrpJobStats.Controls.Add(Me.cmbJobTitle)
        Me.GrpJobStats.Controls.Add(Me.lblCustomer)
        Me.GrpJobStats.Controls.Add(Me.Label2)
        Me.GrpJobStats.Controls.Add(Me.lblNumberEmps)
        Me.GrpJobStats.Controls.Add(Me.lblStatus)
        Me.GrpJobStats.Controls.Add(Me.lblLocation)
        Me.GrpJobStats.Controls.Add(Me.Label10)
        Me.GrpJobStats.Controls.Add(Me.Label4)
        Me.GrpJobStats.Controls.Add(Me.Label8)
        Me.GrpJobStats.Controls.Add(Me.Label6)
        Me.GrpJobStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpJobStats.Location = New System.Drawing.Point(12, 34)
        Me.GrpJobStats.Name = "GrpJobStats"
        Me.GrpJobStats.Size = New System.Drawing.Size(680, 190)
        Me.GrpJobStats.TabIndex = 1
        Me.GrpJobStats.TabStop = False
        Me.GrpJobStats.Text = "Job "
        '
        'lblEndTime
        '
        Me.lblEndTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndTime.Location = New System.Drawing.Point(430, 139)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(217, 24)
        Me.lblEndTime.TabIndex = 8
        Me.lblEndTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEndDate
        '
        Me.lblEndDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndDate.Location = New System.Drawing.Point(430, 111)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(217, 24)
        Me.lblEndDate.TabIndex = 7
        Me.lblEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(341, 140)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 23)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "Job End Time:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(338, 111)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 24)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "Job End Date:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStartTime
        '
        Me.lblStartTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.Location = New System.Drawing.Point(95, 139)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(217, 24)
        Me.lblStartTime.TabIndex = 4
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDate
        '
        Me.lblStartDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDate.Location = New System.Drawing.Point(95, 111)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(217, 24)
        Me.lblStartDate.TabIndex = 3
        Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 23)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Job Start Time:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 24)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Job Start Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCustomer
        '
        Me.lblCustomer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer.Location = New System.Drawing.Point(95, 55)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(217, 24)
        Me.lblCustomer.TabIndex = 1
        Me.lblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 23)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Customer:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNumberEmps
        '
        Me.lblNumberEmps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumberEmps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberEmps.Location = New System.Drawing.Point(430, 83)
        Me.lblNumberEmps.Name = "lblNumberEmps"
        Me.lblNumberEmps.Size = New System.Drawing.Size(217, 24)
        Me.lblNumberEmps.TabIndex = 6
        Me.lblNumberEmps.Text = "# Employees"
        Me.lblNumberEmps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(430, 55)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(217, 24)
        Me.lblStatus.TabIndex = 5
        Me.lblStatus.Text = "Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLocation
        '
        Me.lblLocation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(95, 83)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(217, 24)
        Me.lblLocation.TabIndex = 2
        Me.lblLocation.Text = "Location"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 22)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Job Title:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(338, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 24)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Job Status:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 23)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Site:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Controls.Add(Me.cmdNext)
        Me.grpBtn.Controls.Add(Me.cmdPrevious)
        Me.grpBtn.Controls.Add(Me.cmdDelete)
        Me.grpBtn.Controls.Add(Me.cmdSave)
        Me.grpBtn.Location = New System.Drawing.Point(85, 542)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(534, 42)
        Me.grpBtn.TabIndex = 5
        Me.grpBtn.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(37, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Assignment:"
        '
        'gbPayment
        '
        Me.gbPayment.Controls.Add(Me.lblPayMethod)
        Me.gbPayment.Controls.Add(Me.Label15)
        Me.gbPayment.Controls.Add(Me.lblTotalCost)
        Me.gbPayment.Controls.Add(Me.lblHourlyRate)
        Me.gbPayment.Controls.Add(Me.Label1)
        Me.gbPayment.Controls.Add(Me.Label11)
        Me.gbPayment.Controls.Add(Me.nudFlatRateFee)
        Me.gbPayment.Controls.Add(Me.nudHoursWorked)
        Me.gbPayment.Controls.Add(Me.Label3)
        Me.gbPayment.Controls.Add(Me.Label9)
        Me.gbPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPayment.Location = New System.Drawing.Point(12, 426)
        Me.gbPayment.Name = "gbPayment"
        Me.gbPayment.Size = New System.Drawing.Size(680, 102)
        Me.gbPayment.TabIndex = 4
        Me.gbPayment.TabStop = False
        Me.gbPayment.Text = "Assignment Cost"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 22)
        Me.Label15.TabIndex = 78
        Me.Label15.Text = "Pay Method:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(343, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 22)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Hourly Rate:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(343, 69)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 22)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Total Cost:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 22)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Hours Worked:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 22)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Flat Rate Fee:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'formAssAddEdit
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(704, 627)
        Me.Controls.Add(Me.gbPayment)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.GrpJobStats)
        Me.Controls.Add(Me.GrpRef)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.cmbItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formAssAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Job Assignment - Add, Edit, Delete"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFlatRateFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHoursWorked, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpRef.ResumeLayout(False)
        Me.GrpRef.PerformLayout()
        Me.GrpJobStats.ResumeLayout(False)
        Me.grpBtn.ResumeLayout(False)
        Me.gbPayment.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNumberEmps As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents cmbJobTitle As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblEndTime As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents gbPayment As System.Windows.Forms.GroupBox
    Friend WithEvents nudFlatRateFee As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHoursWorked As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTotalCost As System.Windows.Forms.Label
    Friend WithEvents lblHourlyRate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblPayMethod As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkRRef1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSendAssignmentEmails As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotifyConflicts As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnEMR1 As System.Windows.Forms.Button
    Friend WithEvents chkAvailRefs As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkPRef1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCRef1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNRef1 As System.Windows.Forms.CheckBox
    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbItems As System.Windows.Forms.ComboBox
    Friend WithEvents GrpRef As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GrpJobStats As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblRef1 As System.Windows.Forms.Label
    Friend WithEvents cmbEmp As System.Windows.Forms.ComboBox
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
