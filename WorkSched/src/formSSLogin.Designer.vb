<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSSLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formSSLogin))
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbAssignments = New System.Windows.Forms.GroupBox()
        Me.chkCreateNewSSDB = New System.Windows.Forms.CheckBox()
        Me.chkIntegratedSecurity = New System.Windows.Forms.CheckBox()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkLocalDB = New System.Windows.Forms.CheckBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbAssignments.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(268, 247)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(188, 247)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(108, 247)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "&OK"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(87, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Server:"
        '
        'gbAssignments
        '
        Me.gbAssignments.Controls.Add(Me.chkCreateNewSSDB)
        Me.gbAssignments.Controls.Add(Me.chkIntegratedSecurity)
        Me.gbAssignments.Controls.Add(Me.txtDatabase)
        Me.gbAssignments.Controls.Add(Me.Label4)
        Me.gbAssignments.Controls.Add(Me.chkLocalDB)
        Me.gbAssignments.Controls.Add(Me.txtPassword)
        Me.gbAssignments.Controls.Add(Me.Label3)
        Me.gbAssignments.Controls.Add(Me.txtUsername)
        Me.gbAssignments.Controls.Add(Me.Label2)
        Me.gbAssignments.Controls.Add(Me.txtServer)
        Me.gbAssignments.Controls.Add(Me.Label1)
        Me.gbAssignments.Location = New System.Drawing.Point(13, 12)
        Me.gbAssignments.Name = "gbAssignments"
        Me.gbAssignments.Size = New System.Drawing.Size(425, 217)
        Me.gbAssignments.TabIndex = 1
        Me.gbAssignments.TabStop = False
        Me.gbAssignments.Text = "Login Info"
        '
        'chkCreateNewSSDB
        '
        Me.chkCreateNewSSDB.AutoSize = True
        Me.chkCreateNewSSDB.Checked = True
        Me.chkCreateNewSSDB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateNewSSDB.Location = New System.Drawing.Point(132, 41)
        Me.chkCreateNewSSDB.Name = "chkCreateNewSSDB"
        Me.chkCreateNewSSDB.Size = New System.Drawing.Size(131, 17)
        Me.chkCreateNewSSDB.TabIndex = 12
        Me.chkCreateNewSSDB.Text = "Create New Database"
        Me.ToolTip1.SetToolTip(Me.chkCreateNewSSDB, "Create Tables in New Database, or Create Tables in Existing Database")
        Me.chkCreateNewSSDB.UseVisualStyleBackColor = True
        Me.chkCreateNewSSDB.Visible = False
        '
        'chkIntegratedSecurity
        '
        Me.chkIntegratedSecurity.AutoSize = True
        Me.chkIntegratedSecurity.Checked = True
        Me.chkIntegratedSecurity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIntegratedSecurity.Location = New System.Drawing.Point(132, 122)
        Me.chkIntegratedSecurity.Name = "chkIntegratedSecurity"
        Me.chkIntegratedSecurity.Size = New System.Drawing.Size(115, 17)
        Me.chkIntegratedSecurity.TabIndex = 11
        Me.chkIntegratedSecurity.Text = "Integrated Security"
        Me.ToolTip1.SetToolTip(Me.chkIntegratedSecurity, "Integrated Security uses the Windows login (no Sql Server specific Username Passw" & _
        "ord is required)")
        Me.chkIntegratedSecurity.UseVisualStyleBackColor = True
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(132, 94)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(222, 20)
        Me.txtDatabase.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(72, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Database:"
        '
        'chkLocalDB
        '
        Me.chkLocalDB.AutoSize = True
        Me.chkLocalDB.Checked = True
        Me.chkLocalDB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLocalDB.Location = New System.Drawing.Point(132, 18)
        Me.chkLocalDB.Name = "chkLocalDB"
        Me.chkLocalDB.Size = New System.Drawing.Size(101, 17)
        Me.chkLocalDB.TabIndex = 6
        Me.chkLocalDB.Text = "Local Database"
        Me.chkLocalDB.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(132, 175)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(222, 20)
        Me.txtPassword.TabIndex = 8
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(70, 178)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Password:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(132, 147)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(222, 20)
        Me.txtUsername.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Username:"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(132, 66)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(222, 20)
        Me.txtServer.TabIndex = 4
        '
        'HP
        '
        '
        'ToolTip1
        '
        '
        'formSSLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 293)
        Me.Controls.Add(Me.gbAssignments)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSSLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sql Server Login"
        Me.gbAssignments.ResumeLayout(False)
        Me.gbAssignments.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbAssignments As System.Windows.Forms.GroupBox
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents chkLocalDB As System.Windows.Forms.CheckBox
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkIntegratedSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateNewSSDB As System.Windows.Forms.CheckBox
End Class
