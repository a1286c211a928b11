<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSiteSchedExportOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formSiteSchedExportOptions))
        Me.chkSelectFieldsToExport = New System.Windows.Forms.CheckBox()
        Me.chkSelectSites = New System.Windows.Forms.CheckBox()
        Me.chkDefaultDirectory = New System.Windows.Forms.CheckBox()
        Me.chkNotifyNumberOfJobs = New System.Windows.Forms.CheckBox()
        Me.chkAutoReplaceExistingFiles = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'chkSelectFieldsToExport
        '
        Me.chkSelectFieldsToExport.Location = New System.Drawing.Point(27, 138)
        Me.chkSelectFieldsToExport.Name = "chkSelectFieldsToExport"
        Me.chkSelectFieldsToExport.Size = New System.Drawing.Size(317, 24)
        Me.chkSelectFieldsToExport.TabIndex = 27
        Me.chkSelectFieldsToExport.Text = "Select Job/Assignment Fields to Export"
        '
        'chkSelectSites
        '
        Me.chkSelectSites.Location = New System.Drawing.Point(27, 108)
        Me.chkSelectSites.Name = "chkSelectSites"
        Me.chkSelectSites.Size = New System.Drawing.Size(274, 24)
        Me.chkSelectSites.TabIndex = 26
        Me.chkSelectSites.Text = "Select Sites to Export"
        '
        'chkDefaultDirectory
        '
        Me.chkDefaultDirectory.Location = New System.Drawing.Point(27, 78)
        Me.chkDefaultDirectory.Name = "chkDefaultDirectory"
        Me.chkDefaultDirectory.Size = New System.Drawing.Size(274, 24)
        Me.chkDefaultDirectory.TabIndex = 25
        Me.chkDefaultDirectory.Text = "Use Default Site Schedule Directory"
        '
        'chkNotifyNumberOfJobs
        '
        Me.chkNotifyNumberOfJobs.Location = New System.Drawing.Point(27, 198)
        Me.chkNotifyNumberOfJobs.Name = "chkNotifyNumberOfJobs"
        Me.chkNotifyNumberOfJobs.Size = New System.Drawing.Size(336, 24)
        Me.chkNotifyNumberOfJobs.TabIndex = 24
        Me.chkNotifyNumberOfJobs.Text = "Show the Number of Assignments Scheduled for Each Site"
        '
        'chkAutoReplaceExistingFiles
        '
        Me.chkAutoReplaceExistingFiles.Location = New System.Drawing.Point(27, 168)
        Me.chkAutoReplaceExistingFiles.Name = "chkAutoReplaceExistingFiles"
        Me.chkAutoReplaceExistingFiles.Size = New System.Drawing.Size(317, 24)
        Me.chkAutoReplaceExistingFiles.TabIndex = 23
        Me.chkAutoReplaceExistingFiles.Text = "Automatically Replace Existing Site Schedule Files"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(226, 237)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 22
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(146, 237)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(66, 237)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "&OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(30, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(306, 56)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Label1"
        '
        'formSiteSchedExportOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 288)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkSelectFieldsToExport)
        Me.Controls.Add(Me.chkSelectSites)
        Me.Controls.Add(Me.chkDefaultDirectory)
        Me.Controls.Add(Me.chkNotifyNumberOfJobs)
        Me.Controls.Add(Me.chkAutoReplaceExistingFiles)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSiteSchedExportOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Site Schedule Export Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkSelectFieldsToExport As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelectSites As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefaultDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotifyNumberOfJobs As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoReplaceExistingFiles As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
End Class
