<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSetAssignments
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formSetAssignments))
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnSetAssignments = New System.Windows.Forms.Button()
        Me.cmbRef = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbAssignments = New System.Windows.Forms.GroupBox()
        Me.gbAssignmentValues = New System.Windows.Forms.GroupBox()
        Me.btnRefGamesRemdOff = New System.Windows.Forms.Button()
        Me.btnRefGamesRemdOn = New System.Windows.Forms.Button()
        Me.dtpPaidOnorBefore = New System.Windows.Forms.DateTimePicker()
        Me.btnRefJobsPaidOnorBefore = New System.Windows.Forms.Button()
        Me.btnRefJobsPaidOff = New System.Windows.Forms.Button()
        Me.btnRefJobsPaidOn = New System.Windows.Forms.Button()
        Me.btnRefJobsConfOff = New System.Windows.Forms.Button()
        Me.btnRefJobsConfOn = New System.Windows.Forms.Button()
        Me.btnRefJobsNotfOff = New System.Windows.Forms.Button()
        Me.btnRefJobsNotfOn = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCreateAssign = New System.Windows.Forms.Button()
        Me.nudNumAssign = New System.Windows.Forms.NumericUpDown()
        Me.gbResults = New System.Windows.Forms.GroupBox()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.gbAutoAssign = New System.Windows.Forms.GroupBox()
        Me.gbExcelReports = New System.Windows.Forms.GroupBox()
        Me.btnPaidNotPaidTotals = New System.Windows.Forms.Button()
        Me.gbAssignments.SuspendLayout()
        Me.gbAssignmentValues.SuspendLayout()
        CType(Me.nudNumAssign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbResults.SuspendLayout()
        Me.gbAutoAssign.SuspendLayout()
        Me.gbExcelReports.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(268, 640)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(188, 640)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(108, 640)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "&OK"
        '
        'btnSetAssignments
        '
        Me.btnSetAssignments.Location = New System.Drawing.Point(76, 92)
        Me.btnSetAssignments.Name = "btnSetAssignments"
        Me.btnSetAssignments.Size = New System.Drawing.Size(277, 23)
        Me.btnSetAssignments.TabIndex = 3
        Me.btnSetAssignments.Text = "Set Selected Assignments to Selected Employee"
        Me.ToolTip1.SetToolTip(Me.btnSetAssignments, "Select Assignment to Set to Selected Employee")
        Me.btnSetAssignments.UseVisualStyleBackColor = True
        '
        'cmbRef
        '
        Me.cmbRef.FormattingEnabled = True
        Me.cmbRef.Location = New System.Drawing.Point(152, 65)
        Me.cmbRef.Name = "cmbRef"
        Me.cmbRef.Size = New System.Drawing.Size(201, 21)
        Me.cmbRef.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Selected Employee:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(64, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(296, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Assign/Change Selected Assignments to Selected Employee."
        '
        'gbAssignments
        '
        Me.gbAssignments.Controls.Add(Me.Label1)
        Me.gbAssignments.Controls.Add(Me.Label2)
        Me.gbAssignments.Controls.Add(Me.btnSetAssignments)
        Me.gbAssignments.Controls.Add(Me.cmbRef)
        Me.gbAssignments.Location = New System.Drawing.Point(13, 77)
        Me.gbAssignments.Name = "gbAssignments"
        Me.gbAssignments.Size = New System.Drawing.Size(425, 131)
        Me.gbAssignments.TabIndex = 1
        Me.gbAssignments.TabStop = False
        Me.gbAssignments.Text = "Set/Change Assignments"
        '
        'gbAssignmentValues
        '
        Me.gbAssignmentValues.Controls.Add(Me.btnRefGamesRemdOff)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefGamesRemdOn)
        Me.gbAssignmentValues.Controls.Add(Me.dtpPaidOnorBefore)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefJobsPaidOnorBefore)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefJobsPaidOff)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefJobsPaidOn)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefJobsConfOff)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefJobsConfOn)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefJobsNotfOff)
        Me.gbAssignmentValues.Controls.Add(Me.btnRefJobsNotfOn)
        Me.gbAssignmentValues.Location = New System.Drawing.Point(13, 213)
        Me.gbAssignmentValues.Name = "gbAssignmentValues"
        Me.gbAssignmentValues.Size = New System.Drawing.Size(425, 286)
        Me.gbAssignmentValues.TabIndex = 2
        Me.gbAssignmentValues.TabStop = False
        Me.gbAssignmentValues.Text = "Set Assignment Flags"
        '
        'btnRefGamesRemdOff
        '
        Me.btnRefGamesRemdOff.Location = New System.Drawing.Point(16, 164)
        Me.btnRefGamesRemdOff.Name = "btnRefGamesRemdOff"
        Me.btnRefGamesRemdOff.Size = New System.Drawing.Size(277, 23)
        Me.btnRefGamesRemdOff.TabIndex = 11
        Me.btnRefGamesRemdOff.Text = "Set Assignments as Not Reminded"
        Me.ToolTip1.SetToolTip(Me.btnRefGamesRemdOff, "Select Assignments to Set as Not Reminded")
        Me.btnRefGamesRemdOff.UseVisualStyleBackColor = True
        '
        'btnRefGamesRemdOn
        '
        Me.btnRefGamesRemdOn.Location = New System.Drawing.Point(16, 135)
        Me.btnRefGamesRemdOn.Name = "btnRefGamesRemdOn"
        Me.btnRefGamesRemdOn.Size = New System.Drawing.Size(277, 23)
        Me.btnRefGamesRemdOn.TabIndex = 10
        Me.btnRefGamesRemdOn.Text = "Set Assignments as Reminded"
        Me.ToolTip1.SetToolTip(Me.btnRefGamesRemdOn, "Select Assignments to Set as Reminded")
        Me.btnRefGamesRemdOn.UseVisualStyleBackColor = True
        '
        'dtpPaidOnorBefore
        '
        Me.dtpPaidOnorBefore.CustomFormat = "MM/dd/yyyy"
        Me.dtpPaidOnorBefore.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPaidOnorBefore.Location = New System.Drawing.Point(299, 252)
        Me.dtpPaidOnorBefore.Name = "dtpPaidOnorBefore"
        Me.dtpPaidOnorBefore.Size = New System.Drawing.Size(120, 20)
        Me.dtpPaidOnorBefore.TabIndex = 7
        '
        'btnRefJobsPaidOnorBefore
        '
        Me.btnRefJobsPaidOnorBefore.Location = New System.Drawing.Point(16, 249)
        Me.btnRefJobsPaidOnorBefore.Name = "btnRefJobsPaidOnorBefore"
        Me.btnRefJobsPaidOnorBefore.Size = New System.Drawing.Size(277, 23)
        Me.btnRefJobsPaidOnorBefore.TabIndex = 6
        Me.btnRefJobsPaidOnorBefore.Text = "Set All Assignments as Paid On or Before:"
        Me.ToolTip1.SetToolTip(Me.btnRefJobsPaidOnorBefore, "Set All Assignments On or Before Date as Paid")
        Me.btnRefJobsPaidOnorBefore.UseVisualStyleBackColor = True
        '
        'btnRefJobsPaidOff
        '
        Me.btnRefJobsPaidOff.Location = New System.Drawing.Point(16, 220)
        Me.btnRefJobsPaidOff.Name = "btnRefJobsPaidOff"
        Me.btnRefJobsPaidOff.Size = New System.Drawing.Size(277, 23)
        Me.btnRefJobsPaidOff.TabIndex = 5
        Me.btnRefJobsPaidOff.Text = "Set Assignments as Not Paid"
        Me.ToolTip1.SetToolTip(Me.btnRefJobsPaidOff, "Select Assignments to Set as Not Paid")
        Me.btnRefJobsPaidOff.UseVisualStyleBackColor = True
        '
        'btnRefJobsPaidOn
        '
        Me.btnRefJobsPaidOn.Location = New System.Drawing.Point(16, 191)
        Me.btnRefJobsPaidOn.Name = "btnRefJobsPaidOn"
        Me.btnRefJobsPaidOn.Size = New System.Drawing.Size(277, 23)
        Me.btnRefJobsPaidOn.TabIndex = 4
        Me.btnRefJobsPaidOn.Text = "Set Assignments as Paid"
        Me.ToolTip1.SetToolTip(Me.btnRefJobsPaidOn, "Select Assignments to Set as Paid")
        Me.btnRefJobsPaidOn.UseVisualStyleBackColor = True
        '
        'btnRefJobsConfOff
        '
        Me.btnRefJobsConfOff.Location = New System.Drawing.Point(16, 106)
        Me.btnRefJobsConfOff.Name = "btnRefJobsConfOff"
        Me.btnRefJobsConfOff.Size = New System.Drawing.Size(277, 23)
        Me.btnRefJobsConfOff.TabIndex = 3
        Me.btnRefJobsConfOff.Text = "Set Assignments as Not Confirmed"
        Me.ToolTip1.SetToolTip(Me.btnRefJobsConfOff, "Select Assignments to Set as Not Confirmed")
        Me.btnRefJobsConfOff.UseVisualStyleBackColor = True
        '
        'btnRefJobsConfOn
        '
        Me.btnRefJobsConfOn.Location = New System.Drawing.Point(16, 77)
        Me.btnRefJobsConfOn.Name = "btnRefJobsConfOn"
        Me.btnRefJobsConfOn.Size = New System.Drawing.Size(277, 23)
        Me.btnRefJobsConfOn.TabIndex = 2
        Me.btnRefJobsConfOn.Text = "Set Assignments as Confirmed"
        Me.ToolTip1.SetToolTip(Me.btnRefJobsConfOn, "Select Assignments to Set as Confirmed")
        Me.btnRefJobsConfOn.UseVisualStyleBackColor = True
        '
        'btnRefJobsNotfOff
        '
        Me.btnRefJobsNotfOff.Location = New System.Drawing.Point(16, 48)
        Me.btnRefJobsNotfOff.Name = "btnRefJobsNotfOff"
        Me.btnRefJobsNotfOff.Size = New System.Drawing.Size(277, 23)
        Me.btnRefJobsNotfOff.TabIndex = 1
        Me.btnRefJobsNotfOff.Text = "Set Assignments as Not Notified"
        Me.ToolTip1.SetToolTip(Me.btnRefJobsNotfOff, "Select Assignments to Set as Not Notified")
        Me.btnRefJobsNotfOff.UseVisualStyleBackColor = True
        '
        'btnRefJobsNotfOn
        '
        Me.btnRefJobsNotfOn.Location = New System.Drawing.Point(16, 19)
        Me.btnRefJobsNotfOn.Name = "btnRefJobsNotfOn"
        Me.btnRefJobsNotfOn.Size = New System.Drawing.Size(277, 23)
        Me.btnRefJobsNotfOn.TabIndex = 0
        Me.btnRefJobsNotfOn.Text = "Set Assignments as Notified"
        Me.ToolTip1.SetToolTip(Me.btnRefJobsNotfOn, "Select Assignments to Set as Notified")
        Me.btnRefJobsNotfOn.UseVisualStyleBackColor = True
        '
        'btnCreateAssign
        '
        Me.btnCreateAssign.Location = New System.Drawing.Point(15, 19)
        Me.btnCreateAssign.Name = "btnCreateAssign"
        Me.btnCreateAssign.Size = New System.Drawing.Size(264, 23)
        Me.btnCreateAssign.TabIndex = 0
        Me.btnCreateAssign.Text = "Auto Create Assignments for Every Job"
        Me.ToolTip1.SetToolTip(Me.btnCreateAssign, "Create Assignments with Employees without Date conflicts")
        Me.btnCreateAssign.UseVisualStyleBackColor = True
        '
        'nudNumAssign
        '
        Me.nudNumAssign.Location = New System.Drawing.Point(285, 22)
        Me.nudNumAssign.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudNumAssign.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNumAssign.Name = "nudNumAssign"
        Me.nudNumAssign.Size = New System.Drawing.Size(67, 20)
        Me.nudNumAssign.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nudNumAssign, "Number of Assignments to Randomly Create for Each Job")
        Me.nudNumAssign.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'gbResults
        '
        Me.gbResults.Controls.Add(Me.lblResults)
        Me.gbResults.Location = New System.Drawing.Point(13, 556)
        Me.gbResults.Name = "gbResults"
        Me.gbResults.Size = New System.Drawing.Size(425, 70)
        Me.gbResults.TabIndex = 6
        Me.gbResults.TabStop = False
        Me.gbResults.Text = "Results"
        '
        'lblResults
        '
        Me.lblResults.Location = New System.Drawing.Point(37, 18)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(348, 37)
        Me.lblResults.TabIndex = 6
        Me.lblResults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbAutoAssign
        '
        Me.gbAutoAssign.Controls.Add(Me.nudNumAssign)
        Me.gbAutoAssign.Controls.Add(Me.btnCreateAssign)
        Me.gbAutoAssign.Location = New System.Drawing.Point(14, 12)
        Me.gbAutoAssign.Name = "gbAutoAssign"
        Me.gbAutoAssign.Size = New System.Drawing.Size(424, 60)
        Me.gbAutoAssign.TabIndex = 7
        Me.gbAutoAssign.TabStop = False
        Me.gbAutoAssign.Text = "Create Assignments"
        '
        'gbExcelReports
        '
        Me.gbExcelReports.Controls.Add(Me.btnPaidNotPaidTotals)
        Me.gbExcelReports.Location = New System.Drawing.Point(14, 505)
        Me.gbExcelReports.Name = "gbExcelReports"
        Me.gbExcelReports.Size = New System.Drawing.Size(425, 50)
        Me.gbExcelReports.TabIndex = 8
        Me.gbExcelReports.TabStop = False
        Me.gbExcelReports.Text = "Excel Reports"
        '
        'btnPaidNotPaidTotals
        '
        Me.btnPaidNotPaidTotals.Location = New System.Drawing.Point(21, 17)
        Me.btnPaidNotPaidTotals.Name = "btnPaidNotPaidTotals"
        Me.btnPaidNotPaidTotals.Size = New System.Drawing.Size(277, 23)
        Me.btnPaidNotPaidTotals.TabIndex = 10
        Me.btnPaidNotPaidTotals.Text = "Export Assignments Paid Report"
        Me.ToolTip1.SetToolTip(Me.btnPaidNotPaidTotals, "Export Assignments Paid/Not Paid to Excel")
        Me.btnPaidNotPaidTotals.UseVisualStyleBackColor = True
        '
        'formSetAssignments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 669)
        Me.Controls.Add(Me.gbExcelReports)
        Me.Controls.Add(Me.gbAutoAssign)
        Me.Controls.Add(Me.gbResults)
        Me.Controls.Add(Me.gbAssignmentValues)
        Me.Controls.Add(Me.gbAssignments)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSetAssignments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set/Change Employee Assignments"
        Me.gbAssignments.ResumeLayout(False)
        Me.gbAssignments.PerformLayout()
        Me.gbAssignmentValues.ResumeLayout(False)
        CType(Me.nudNumAssign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbResults.ResumeLayout(False)
        Me.gbAutoAssign.ResumeLayout(False)
        Me.gbExcelReports.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnSetAssignments As System.Windows.Forms.Button
    Friend WithEvents cmbRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbAssignments As System.Windows.Forms.GroupBox
    Friend WithEvents gbAssignmentValues As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefJobsPaidOff As System.Windows.Forms.Button
    Friend WithEvents btnRefJobsPaidOn As System.Windows.Forms.Button
    Friend WithEvents btnRefJobsConfOff As System.Windows.Forms.Button
    Friend WithEvents btnRefJobsConfOn As System.Windows.Forms.Button
    Friend WithEvents btnRefJobsNotfOff As System.Windows.Forms.Button
    Friend WithEvents btnRefJobsNotfOn As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents dtpPaidOnorBefore As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnRefJobsPaidOnorBefore As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gbResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents btnRefGamesRemdOff As System.Windows.Forms.Button
    Friend WithEvents btnRefGamesRemdOn As System.Windows.Forms.Button
    Friend WithEvents gbAutoAssign As System.Windows.Forms.GroupBox
    Friend WithEvents nudNumAssign As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCreateAssign As System.Windows.Forms.Button
    Friend WithEvents gbExcelReports As GroupBox
    Friend WithEvents btnPaidNotPaidTotals As Button
End Class
