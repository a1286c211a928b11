<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formPreferencesProg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnTSBrowse As System.Windows.Forms.Button
    Friend WithEvents btnRSBrowse As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblTSDir As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblRSDir As System.Windows.Forms.Label
    Friend WithEvents txtGmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAssignersEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDBDir As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDBDir As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbExcelXls As System.Windows.Forms.RadioButton
    Friend WithEvents rbExcelXlsx As System.Windows.Forms.RadioButton
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents chkAlwaysWriteSchedules As System.Windows.Forms.CheckBox
    Friend WithEvents btnTestEmail As System.Windows.Forms.Button
    Friend WithEvents chkTextFilesAsHtml As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlwaysExportFullSchedules As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkCalFilesAsHtml As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailTextEmbed As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailCalEmbed As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetDefaults As System.Windows.Forms.Button
    Friend WithEvents cmbDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableSqlServer As System.Windows.Forms.CheckBox
    Friend WithEvents txtRemSSDB As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRemSSServer As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLocSSDB As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLocSSServer As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbDirectories As System.Windows.Forms.GroupBox
    Friend WithEvents gbEmails As System.Windows.Forms.GroupBox
    Friend WithEvents gbSchedules As System.Windows.Forms.GroupBox
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formPreferencesProg))
        Me.btnTSBrowse = New System.Windows.Forms.Button()
        Me.btnRSBrowse = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblTSDir = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblRSDir = New System.Windows.Forms.Label()
        Me.txtGmailPassword = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAssignersEmail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnDBDir = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDBDir = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbExcelXls = New System.Windows.Forms.RadioButton()
        Me.rbExcelXlsx = New System.Windows.Forms.RadioButton()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.chkAlwaysWriteSchedules = New System.Windows.Forms.CheckBox()
        Me.btnTestEmail = New System.Windows.Forms.Button()
        Me.chkTextFilesAsHtml = New System.Windows.Forms.CheckBox()
        Me.chkAlwaysExportFullSchedules = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkCalFilesAsHtml = New System.Windows.Forms.CheckBox()
        Me.chkEmailTextEmbed = New System.Windows.Forms.CheckBox()
        Me.chkEmailCalEmbed = New System.Windows.Forms.CheckBox()
        Me.btnSetDefaults = New System.Windows.Forms.Button()
        Me.chkEnableSqlServer = New System.Windows.Forms.CheckBox()
        Me.cmbDateFormat = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtRemSSDB = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtRemSSServer = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLocSSDB = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLocSSServer = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbDirectories = New System.Windows.Forms.GroupBox()
        Me.gbEmails = New System.Windows.Forms.GroupBox()
        Me.gbSchedules = New System.Windows.Forms.GroupBox()
        Me.gbOptions = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbDirectories.SuspendLayout()
        Me.gbEmails.SuspendLayout()
        Me.gbSchedules.SuspendLayout()
        Me.gbOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTSBrowse
        '
        Me.btnTSBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTSBrowse.Location = New System.Drawing.Point(486, 76)
        Me.btnTSBrowse.Name = "btnTSBrowse"
        Me.btnTSBrowse.Size = New System.Drawing.Size(64, 24)
        Me.btnTSBrowse.TabIndex = 7
        Me.btnTSBrowse.Text = "&Browse"
        '
        'btnRSBrowse
        '
        Me.btnRSBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRSBrowse.Location = New System.Drawing.Point(486, 51)
        Me.btnRSBrowse.Name = "btnRSBrowse"
        Me.btnRSBrowse.Size = New System.Drawing.Size(64, 24)
        Me.btnRSBrowse.TabIndex = 4
        Me.btnRSBrowse.Text = "&Browse"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(78, 77)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 23)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Site Schedule Directory:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSDir
        '
        Me.lblTSDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTSDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSDir.Location = New System.Drawing.Point(230, 78)
        Me.lblTSDir.Name = "lblTSDir"
        Me.lblTSDir.Size = New System.Drawing.Size(254, 21)
        Me.lblTSDir.TabIndex = 6
        Me.lblTSDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblTSDir, "Where Customer Site Schedules are stored/written")
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(31, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(194, 24)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Employee Schedule Directory:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRSDir
        '
        Me.lblRSDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRSDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSDir.Location = New System.Drawing.Point(230, 53)
        Me.lblRSDir.Name = "lblRSDir"
        Me.lblRSDir.Size = New System.Drawing.Size(254, 21)
        Me.lblRSDir.TabIndex = 3
        Me.lblRSDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblRSDir, "Where Employee Schedules are stored/written")
        '
        'txtGmailPassword
        '
        Me.txtGmailPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGmailPassword.Location = New System.Drawing.Point(233, 50)
        Me.txtGmailPassword.Name = "txtGmailPassword"
        Me.txtGmailPassword.Size = New System.Drawing.Size(254, 20)
        Me.txtGmailPassword.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(94, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(134, 22)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Google Gmail Password:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAssignersEmail
        '
        Me.txtAssignersEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssignersEmail.Location = New System.Drawing.Point(233, 26)
        Me.txtAssignersEmail.Name = "txtAssignersEmail"
        Me.txtAssignersEmail.Size = New System.Drawing.Size(254, 20)
        Me.txtAssignersEmail.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(31, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(197, 22)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Google Gmail Address to Mail From:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(281, 638)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(168, 638)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "&Ok"
        '
        'btnDBDir
        '
        Me.btnDBDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDBDir.Location = New System.Drawing.Point(486, 26)
        Me.btnDBDir.Name = "btnDBDir"
        Me.btnDBDir.Size = New System.Drawing.Size(64, 24)
        Me.btnDBDir.TabIndex = 1
        Me.btnDBDir.Text = "&Browse"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 24)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Work Scheduler Database Directory:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDBDir
        '
        Me.lblDBDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDBDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBDir.Location = New System.Drawing.Point(230, 28)
        Me.lblDBDir.Name = "lblDBDir"
        Me.lblDBDir.Size = New System.Drawing.Size(254, 21)
        Me.lblDBDir.TabIndex = 0
        Me.lblDBDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDBDir, "Where Access Databases are stored")
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(99, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 22)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Excel File Extension to use:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbExcelXls
        '
        Me.rbExcelXls.AutoSize = True
        Me.rbExcelXls.Checked = True
        Me.rbExcelXls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbExcelXls.Location = New System.Drawing.Point(303, 21)
        Me.rbExcelXls.Name = "rbExcelXls"
        Me.rbExcelXls.Size = New System.Drawing.Size(40, 17)
        Me.rbExcelXls.TabIndex = 44
        Me.rbExcelXls.TabStop = True
        Me.rbExcelXls.Text = ".xls"
        Me.rbExcelXls.UseVisualStyleBackColor = True
        '
        'rbExcelXlsx
        '
        Me.rbExcelXlsx.AutoSize = True
        Me.rbExcelXlsx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbExcelXlsx.Location = New System.Drawing.Point(361, 21)
        Me.rbExcelXlsx.Name = "rbExcelXlsx"
        Me.rbExcelXlsx.Size = New System.Drawing.Size(45, 17)
        Me.rbExcelXlsx.TabIndex = 45
        Me.rbExcelXlsx.Text = ".xlsx"
        Me.rbExcelXlsx.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(394, 638)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 46
        Me.btnHelp.Text = "&Help"
        '
        'chkAlwaysWriteSchedules
        '
        Me.chkAlwaysWriteSchedules.AutoSize = True
        Me.chkAlwaysWriteSchedules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysWriteSchedules.Location = New System.Drawing.Point(156, 24)
        Me.chkAlwaysWriteSchedules.Name = "chkAlwaysWriteSchedules"
        Me.chkAlwaysWriteSchedules.Size = New System.Drawing.Size(317, 17)
        Me.chkAlwaysWriteSchedules.TabIndex = 49
        Me.chkAlwaysWriteSchedules.Text = "Always Write Schedules before Emailing them or Printing them"
        Me.chkAlwaysWriteSchedules.UseVisualStyleBackColor = True
        '
        'btnTestEmail
        '
        Me.btnTestEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestEmail.Location = New System.Drawing.Point(489, 46)
        Me.btnTestEmail.Name = "btnTestEmail"
        Me.btnTestEmail.Size = New System.Drawing.Size(86, 24)
        Me.btnTestEmail.TabIndex = 50
        Me.btnTestEmail.Text = "&Test Email"
        '
        'chkTextFilesAsHtml
        '
        Me.chkTextFilesAsHtml.AutoSize = True
        Me.chkTextFilesAsHtml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTextFilesAsHtml.Location = New System.Drawing.Point(156, 70)
        Me.chkTextFilesAsHtml.Name = "chkTextFilesAsHtml"
        Me.chkTextFilesAsHtml.Size = New System.Drawing.Size(219, 17)
        Me.chkTextFilesAsHtml.TabIndex = 51
        Me.chkTextFilesAsHtml.Text = "Export and Email ""Text"" files as Html files"
        Me.chkTextFilesAsHtml.UseVisualStyleBackColor = True
        '
        'chkAlwaysExportFullSchedules
        '
        Me.chkAlwaysExportFullSchedules.AutoSize = True
        Me.chkAlwaysExportFullSchedules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysExportFullSchedules.Location = New System.Drawing.Point(156, 47)
        Me.chkAlwaysExportFullSchedules.Name = "chkAlwaysExportFullSchedules"
        Me.chkAlwaysExportFullSchedules.Size = New System.Drawing.Size(159, 17)
        Me.chkAlwaysExportFullSchedules.TabIndex = 52
        Me.chkAlwaysExportFullSchedules.Text = "Always Export Full Schedule"
        Me.ToolTip1.SetToolTip(Me.chkAlwaysExportFullSchedules, "Set the All List table to 'Show All' Assignments before Exporting Schedules")
        Me.chkAlwaysExportFullSchedules.UseVisualStyleBackColor = True
        '
        'chkCalFilesAsHtml
        '
        Me.chkCalFilesAsHtml.AutoSize = True
        Me.chkCalFilesAsHtml.Checked = True
        Me.chkCalFilesAsHtml.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalFilesAsHtml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCalFilesAsHtml.Location = New System.Drawing.Point(321, 47)
        Me.chkCalFilesAsHtml.Name = "chkCalFilesAsHtml"
        Me.chkCalFilesAsHtml.Size = New System.Drawing.Size(234, 17)
        Me.chkCalFilesAsHtml.TabIndex = 55
        Me.chkCalFilesAsHtml.Text = "Export and Email 'Calendar' files as Html files"
        Me.ToolTip1.SetToolTip(Me.chkCalFilesAsHtml, "Write the files with the .html extension instead of .txt")
        Me.chkCalFilesAsHtml.UseVisualStyleBackColor = True
        Me.chkCalFilesAsHtml.Visible = False
        '
        'chkEmailTextEmbed
        '
        Me.chkEmailTextEmbed.AutoSize = True
        Me.chkEmailTextEmbed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailTextEmbed.Location = New System.Drawing.Point(156, 93)
        Me.chkEmailTextEmbed.Name = "chkEmailTextEmbed"
        Me.chkEmailTextEmbed.Size = New System.Drawing.Size(186, 17)
        Me.chkEmailTextEmbed.TabIndex = 54
        Me.chkEmailTextEmbed.Text = "Email 'Text' Schedules Embedded"
        Me.ToolTip1.SetToolTip(Me.chkEmailTextEmbed, "Email 'Text' files as Embedded in email instead of as an attached file")
        Me.chkEmailTextEmbed.UseVisualStyleBackColor = True
        '
        'chkEmailCalEmbed
        '
        Me.chkEmailCalEmbed.AutoSize = True
        Me.chkEmailCalEmbed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailCalEmbed.Location = New System.Drawing.Point(156, 116)
        Me.chkEmailCalEmbed.Name = "chkEmailCalEmbed"
        Me.chkEmailCalEmbed.Size = New System.Drawing.Size(207, 17)
        Me.chkEmailCalEmbed.TabIndex = 56
        Me.chkEmailCalEmbed.Text = "Email 'Calendar' Schedules Embedded"
        Me.ToolTip1.SetToolTip(Me.chkEmailCalEmbed, "Email 'Calender' files as Embedded in email instead of as an attached file")
        Me.chkEmailCalEmbed.UseVisualStyleBackColor = True
        '
        'btnSetDefaults
        '
        Me.btnSetDefaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetDefaults.Location = New System.Drawing.Point(20, 19)
        Me.btnSetDefaults.Name = "btnSetDefaults"
        Me.btnSetDefaults.Size = New System.Drawing.Size(130, 24)
        Me.btnSetDefaults.TabIndex = 57
        Me.btnSetDefaults.Text = "Set to Default Values"
        Me.ToolTip1.SetToolTip(Me.btnSetDefaults, "Set check boxes to Default Values")
        '
        'chkEnableSqlServer
        '
        Me.chkEnableSqlServer.AutoSize = True
        Me.chkEnableSqlServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableSqlServer.Location = New System.Drawing.Point(235, 21)
        Me.chkEnableSqlServer.Name = "chkEnableSqlServer"
        Me.chkEnableSqlServer.Size = New System.Drawing.Size(165, 17)
        Me.chkEnableSqlServer.TabIndex = 78
        Me.chkEnableSqlServer.Text = "Enable Sql Server Databases"
        Me.ToolTip1.SetToolTip(Me.chkEnableSqlServer, "This enables the Sql Server Database menu items - use if Sql Server is installed " &
        "or accessible")
        Me.chkEnableSqlServer.UseVisualStyleBackColor = True
        '
        'cmbDateFormat
        '
        Me.cmbDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDateFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDateFormat.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbDateFormat.Location = New System.Drawing.Point(301, 43)
        Me.cmbDateFormat.Name = "cmbDateFormat"
        Me.cmbDateFormat.Size = New System.Drawing.Size(121, 21)
        Me.cmbDateFormat.Sorted = True
        Me.cmbDateFormat.TabIndex = 62
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(100, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 22)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Date Format to Use:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkEnableSqlServer)
        Me.GroupBox1.Controls.Add(Me.txtRemSSDB)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtRemSSServer)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtLocSSDB)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtLocSSServer)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(24, 141)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(589, 144)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Work Scheduler Sql Server Databases"
        '
        'txtRemSSDB
        '
        Me.txtRemSSDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemSSDB.Location = New System.Drawing.Point(233, 111)
        Me.txtRemSSDB.Name = "txtRemSSDB"
        Me.txtRemSSDB.Size = New System.Drawing.Size(254, 20)
        Me.txtRemSSDB.TabIndex = 77
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(32, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(196, 22)
        Me.Label8.TabIndex = 76
        Me.Label8.Text = "Default Remote Sql Server Database:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRemSSServer
        '
        Me.txtRemSSServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemSSServer.Location = New System.Drawing.Point(233, 88)
        Me.txtRemSSServer.Name = "txtRemSSServer"
        Me.txtRemSSServer.Size = New System.Drawing.Size(254, 20)
        Me.txtRemSSServer.TabIndex = 75
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(32, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(196, 22)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "Default Remote Sql Server Server:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLocSSDB
        '
        Me.txtLocSSDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocSSDB.Location = New System.Drawing.Point(233, 65)
        Me.txtLocSSDB.Name = "txtLocSSDB"
        Me.txtLocSSDB.Size = New System.Drawing.Size(254, 20)
        Me.txtLocSSDB.TabIndex = 73
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(32, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(196, 22)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "Default Local Sql Server Database:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLocSSServer
        '
        Me.txtLocSSServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocSSServer.Location = New System.Drawing.Point(233, 42)
        Me.txtLocSSServer.Name = "txtLocSSServer"
        Me.txtLocSSServer.Size = New System.Drawing.Size(254, 20)
        Me.txtLocSSServer.TabIndex = 71
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(32, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 22)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Default Local Sql Server Server:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbDirectories
        '
        Me.gbDirectories.Controls.Add(Me.Label10)
        Me.gbDirectories.Controls.Add(Me.lblRSDir)
        Me.gbDirectories.Controls.Add(Me.lblTSDir)
        Me.gbDirectories.Controls.Add(Me.Label12)
        Me.gbDirectories.Controls.Add(Me.btnRSBrowse)
        Me.gbDirectories.Controls.Add(Me.btnTSBrowse)
        Me.gbDirectories.Controls.Add(Me.lblDBDir)
        Me.gbDirectories.Controls.Add(Me.Label1)
        Me.gbDirectories.Controls.Add(Me.btnDBDir)
        Me.gbDirectories.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDirectories.Location = New System.Drawing.Point(24, 12)
        Me.gbDirectories.Name = "gbDirectories"
        Me.gbDirectories.Size = New System.Drawing.Size(589, 122)
        Me.gbDirectories.TabIndex = 79
        Me.gbDirectories.TabStop = False
        Me.gbDirectories.Text = "Directories"
        '
        'gbEmails
        '
        Me.gbEmails.Controls.Add(Me.Label7)
        Me.gbEmails.Controls.Add(Me.txtAssignersEmail)
        Me.gbEmails.Controls.Add(Me.Label9)
        Me.gbEmails.Controls.Add(Me.txtGmailPassword)
        Me.gbEmails.Controls.Add(Me.btnTestEmail)
        Me.gbEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEmails.Location = New System.Drawing.Point(24, 292)
        Me.gbEmails.Name = "gbEmails"
        Me.gbEmails.Size = New System.Drawing.Size(589, 91)
        Me.gbEmails.TabIndex = 80
        Me.gbEmails.TabStop = False
        Me.gbEmails.Text = "Emails Sent From"
        '
        'gbSchedules
        '
        Me.gbSchedules.Controls.Add(Me.btnSetDefaults)
        Me.gbSchedules.Controls.Add(Me.chkAlwaysWriteSchedules)
        Me.gbSchedules.Controls.Add(Me.chkTextFilesAsHtml)
        Me.gbSchedules.Controls.Add(Me.chkAlwaysExportFullSchedules)
        Me.gbSchedules.Controls.Add(Me.chkEmailTextEmbed)
        Me.gbSchedules.Controls.Add(Me.chkCalFilesAsHtml)
        Me.gbSchedules.Controls.Add(Me.chkEmailCalEmbed)
        Me.gbSchedules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSchedules.Location = New System.Drawing.Point(24, 389)
        Me.gbSchedules.Name = "gbSchedules"
        Me.gbSchedules.Size = New System.Drawing.Size(589, 151)
        Me.gbSchedules.TabIndex = 81
        Me.gbSchedules.TabStop = False
        Me.gbSchedules.Text = "Schedules"
        '
        'gbOptions
        '
        Me.gbOptions.Controls.Add(Me.Label2)
        Me.gbOptions.Controls.Add(Me.rbExcelXls)
        Me.gbOptions.Controls.Add(Me.rbExcelXlsx)
        Me.gbOptions.Controls.Add(Me.Label4)
        Me.gbOptions.Controls.Add(Me.cmbDateFormat)
        Me.gbOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOptions.Location = New System.Drawing.Point(24, 546)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(589, 82)
        Me.gbOptions.TabIndex = 82
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "Options"
        '
        'formPreferencesProg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(636, 678)
        Me.Controls.Add(Me.gbOptions)
        Me.Controls.Add(Me.gbSchedules)
        Me.Controls.Add(Me.gbEmails)
        Me.Controls.Add(Me.gbDirectories)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formPreferencesProg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work Scheduler Program Preferences"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbDirectories.ResumeLayout(False)
        Me.gbEmails.ResumeLayout(False)
        Me.gbEmails.PerformLayout()
        Me.gbSchedules.ResumeLayout(False)
        Me.gbSchedules.PerformLayout()
        Me.gbOptions.ResumeLayout(False)
        Me.gbOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
