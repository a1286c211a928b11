<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formTeamAddEdit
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

    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbItems As System.Windows.Forms.ComboBox
    Friend WithEvents GrpRefs As System.Windows.Forms.GroupBox
    Friend WithEvents lblRef1 As System.Windows.Forms.Label
    Friend WithEvents cmbTeamLead As System.Windows.Forms.ComboBox
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnSelectEmptoAssign As System.Windows.Forms.Button
    Friend WithEvents lbEmpMembers As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTeamType As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTeamTitle As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formTeamAddEdit))
        Me.cmbItems = New System.Windows.Forms.ComboBox()
        Me.SB = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbTeamLead = New System.Windows.Forms.ComboBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnSelectEmptoAssign = New System.Windows.Forms.Button()
        Me.txtTeamType = New System.Windows.Forms.TextBox()
        Me.lbEmpMembers = New System.Windows.Forms.ListBox()
        Me.GrpRefs = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblRef1 = New System.Windows.Forms.Label()
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTeamTitle = New System.Windows.Forms.TextBox()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpRefs.SuspendLayout()
        Me.grpBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbItems
        '
        Me.cmbItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItems.Location = New System.Drawing.Point(105, 0)
        Me.cmbItems.Name = "cmbItems"
        Me.cmbItems.Size = New System.Drawing.Size(502, 21)
        Me.cmbItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbItems, "Select the Team to Edit, or (new) to Add.")
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 393)
        Me.SB.Name = "SB"
        Me.SB.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.SB.ShowPanels = True
        Me.SB.Size = New System.Drawing.Size(684, 23)
        Me.SB.TabIndex = 40
        Me.SB.Text = "Work Scheduler "
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 667
        '
        'cmbTeamLead
        '
        Me.cmbTeamLead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeamLead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeamLead.Location = New System.Drawing.Point(105, 35)
        Me.cmbTeamLead.Name = "cmbTeamLead"
        Me.cmbTeamLead.Size = New System.Drawing.Size(190, 21)
        Me.cmbTeamLead.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbTeamLead, "Select the Team Leader")
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(272, 14)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 22)
        Me.cmdNext.TabIndex = 3
        Me.cmdNext.Text = "Next"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Next Team from List")
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(187, 14)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 22)
        Me.cmdPrevious.TabIndex = 2
        Me.cmdPrevious.Text = "Previous"
        Me.ToolTip1.SetToolTip(Me.cmdPrevious, "Previous Team in List")
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(102, 14)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 22)
        Me.cmdDelete.TabIndex = 1
        Me.cmdDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete this Team")
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(17, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 22)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Teams info")
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(357, 14)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the Form")
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(442, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Work Scheduler Help")
        '
        'btnSelectEmptoAssign
        '
        Me.btnSelectEmptoAssign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectEmptoAssign.Location = New System.Drawing.Point(105, 96)
        Me.btnSelectEmptoAssign.Name = "btnSelectEmptoAssign"
        Me.btnSelectEmptoAssign.Size = New System.Drawing.Size(190, 22)
        Me.btnSelectEmptoAssign.TabIndex = 2
        Me.btnSelectEmptoAssign.Text = "Select Employees in Team"
        Me.ToolTip1.SetToolTip(Me.btnSelectEmptoAssign, "Select Employees to be Members of this Team")
        '
        'txtTeamType
        '
        Me.txtTeamType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTeamType.Location = New System.Drawing.Point(105, 62)
        Me.txtTeamType.Name = "txtTeamType"
        Me.txtTeamType.Size = New System.Drawing.Size(190, 20)
        Me.txtTeamType.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtTeamType, "Team Type")
        '
        'lbEmpMembers
        '
        Me.lbEmpMembers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmpMembers.FormattingEnabled = True
        Me.lbEmpMembers.Location = New System.Drawing.Point(106, 125)
        Me.lbEmpMembers.MultiColumn = True
        Me.lbEmpMembers.Name = "lbEmpMembers"
        Me.lbEmpMembers.Size = New System.Drawing.Size(354, 69)
        Me.lbEmpMembers.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.lbEmpMembers, "Team Members")
        '
        'GrpRefs
        '
        Me.GrpRefs.Controls.Add(Me.txtTeamType)
        Me.GrpRefs.Controls.Add(Me.Label1)
        Me.GrpRefs.Controls.Add(Me.lbEmpMembers)
        Me.GrpRefs.Controls.Add(Me.Label4)
        Me.GrpRefs.Controls.Add(Me.btnSelectEmptoAssign)
        Me.GrpRefs.Controls.Add(Me.cmbTeamLead)
        Me.GrpRefs.Controls.Add(Me.lblRef1)
        Me.GrpRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpRefs.Location = New System.Drawing.Point(73, 70)
        Me.GrpRefs.Name = "GrpRefs"
        Me.GrpRefs.Size = New System.Drawing.Size(534, 229)
        Me.GrpRefs.TabIndex = 10
        Me.GrpRefs.TabStop = False
        Me.GrpRefs.Text = "Employees in Team"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 22)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Team Type:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 22)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Team Members:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRef1
        '
        Me.lblRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef1.Location = New System.Drawing.Point(6, 33)
        Me.lblRef1.Name = "lblRef1"
        Me.lblRef1.Size = New System.Drawing.Size(93, 22)
        Me.lblRef1.TabIndex = 25
        Me.lblRef1.Text = "Team Lead:"
        Me.lblRef1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Controls.Add(Me.cmdNext)
        Me.grpBtn.Controls.Add(Me.cmdPrevious)
        Me.grpBtn.Controls.Add(Me.cmdDelete)
        Me.grpBtn.Controls.Add(Me.cmdSave)
        Me.grpBtn.Location = New System.Drawing.Point(73, 320)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(534, 42)
        Me.grpBtn.TabIndex = 20
        Me.grpBtn.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(65, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Team:"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 22)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "Team Title:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTeamTitle
        '
        Me.txtTeamTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTeamTitle.Location = New System.Drawing.Point(105, 31)
        Me.txtTeamTitle.Name = "txtTeamTitle"
        Me.txtTeamTitle.Size = New System.Drawing.Size(502, 20)
        Me.txtTeamTitle.TabIndex = 1
        '
        'formTeamAddEdit
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(684, 416)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTeamTitle)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.GrpRefs)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.cmbItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formTeamAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee Team - Add, Edit, Delete"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpRefs.ResumeLayout(False)
        Me.GrpRefs.PerformLayout()
        Me.grpBtn.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
