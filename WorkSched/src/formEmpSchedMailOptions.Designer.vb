<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formEmpSchedMailOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formEmpSchedMailOptions))
        Me.chkSelectRefs = New System.Windows.Forms.CheckBox
        Me.chkDefaultDirectory = New System.Windows.Forms.CheckBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.chkNotifyConfirmSent = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'chkSelectRefs
        '
        Me.chkSelectRefs.Location = New System.Drawing.Point(40, 106)
        Me.chkSelectRefs.Name = "chkSelectRefs"
        Me.chkSelectRefs.Size = New System.Drawing.Size(274, 24)
        Me.chkSelectRefs.TabIndex = 26
        Me.chkSelectRefs.Text = "Select Employees to Email Schedules to"
        '
        'chkDefaultDirectory
        '
        Me.chkDefaultDirectory.Location = New System.Drawing.Point(40, 76)
        Me.chkDefaultDirectory.Name = "chkDefaultDirectory"
        Me.chkDefaultDirectory.Size = New System.Drawing.Size(274, 24)
        Me.chkDefaultDirectory.TabIndex = 25
        Me.chkDefaultDirectory.Text = "Use Default Employee Schedule Directory"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(240, 181)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 22
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(160, 181)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(80, 181)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "&OK"
        '
        'chkNotifyConfirmSent
        '
        Me.chkNotifyConfirmSent.Location = New System.Drawing.Point(40, 136)
        Me.chkNotifyConfirmSent.Name = "chkNotifyConfirmSent"
        Me.chkNotifyConfirmSent.Size = New System.Drawing.Size(351, 24)
        Me.chkNotifyConfirmSent.TabIndex = 27
        Me.chkNotifyConfirmSent.Text = "Notify with Confirmation and Sent Notice for each Email Message"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(37, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(331, 56)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Label1"
        '
        'formEmpSchedMailOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(395, 233)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkNotifyConfirmSent)
        Me.Controls.Add(Me.chkSelectRefs)
        Me.Controls.Add(Me.chkDefaultDirectory)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formEmpSchedMailOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mail Employee Schedules Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkSelectRefs As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefaultDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkNotifyConfirmSent As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
End Class
