<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCreateJobs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCreateJobs))
        Me.dteJobDate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnSelectSites = New System.Windows.Forms.Button
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNumberOfJobs = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dteJobDate
        '
        Me.dteJobDate.CustomFormat = "MM/dd/yy - dddd - hh:mm tt "
        Me.dteJobDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.dteJobDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteJobDate.Location = New System.Drawing.Point(197, 115)
        Me.dteJobDate.Name = "dteJobDate"
        Me.dteJobDate.Size = New System.Drawing.Size(207, 20)
        Me.dteJobDate.TabIndex = 47
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(12, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 24)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "First Job Starting Date/Time:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(31, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(373, 57)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Label1"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(260, 186)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 52
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(180, 186)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 51
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(100, 186)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 50
        Me.btnOK.Text = "&OK"
        '
        'btnSelectSites
        '
        Me.btnSelectSites.Location = New System.Drawing.Point(102, 79)
        Me.btnSelectSites.Name = "btnSelectSites"
        Me.btnSelectSites.Size = New System.Drawing.Size(231, 23)
        Me.btnSelectSites.TabIndex = 53
        Me.btnSelectSites.Text = "Select Sites to Create Jobs for"
        Me.btnSelectSites.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 24)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Number of New Jobs Created:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNumberOfJobs
        '
        Me.lblNumberOfJobs.AutoSize = True
        Me.lblNumberOfJobs.Location = New System.Drawing.Point(197, 148)
        Me.lblNumberOfJobs.Name = "lblNumberOfJobs"
        Me.lblNumberOfJobs.Size = New System.Drawing.Size(39, 13)
        Me.lblNumberOfJobs.TabIndex = 55
        Me.lblNumberOfJobs.Text = "Label4"
        '
        'formCreateJobs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 231)
        Me.Controls.Add(Me.lblNumberOfJobs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSelectSites)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dteJobDate)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formCreateJobs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Jobs Menu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dteJobDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnSelectSites As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfJobs As System.Windows.Forms.Label
End Class
