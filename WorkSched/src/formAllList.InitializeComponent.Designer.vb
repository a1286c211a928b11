Partial Class formAllList
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formAllList))
        Dim HelpProvider1 As System.Configuration.AppSettingsReader = New System.Configuration.AppSettingsReader
        Me.TC = New System.Windows.Forms.TabControl
        Me.EmpsTab = New System.Windows.Forms.TabPage
        Me.grpSelRefs = New System.Windows.Forms.GroupBox
        Me.chkShowImage = New System.Windows.Forms.CheckBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.cmbPrimaryTeamEmps = New System.Windows.Forms.ComboBox
        Me.chkAvailableTime = New System.Windows.Forms.CheckBox
        Me.dtStartTime = New System.Windows.Forms.DateTimePicker
        Me.btnShowAllRefs = New System.Windows.Forms.Button
        Me.lblRefsGridTitle = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbRefRefs = New System.Windows.Forms.ComboBox
        Me.cmbFunctionsRefs = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbClassRefs = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbCityRefs = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbActiveRefs = New System.Windows.Forms.ComboBox
        Me.DGRefs = New System.Windows.Forms.DataGridView
        Me.grpBtnRefs = New System.Windows.Forms.GroupBox
        Me.btnDeleteRefsAll = New System.Windows.Forms.Button
        Me.btnDeleteRefsAllDisplayed = New System.Windows.Forms.Button
        Me.btnDisplayRefs = New System.Windows.Forms.Button
        Me.btnDeleteRefs = New System.Windows.Forms.Button
        Me.btnAddRefs = New System.Windows.Forms.Button
        Me.TeamsTab = New System.Windows.Forms.TabPage
        Me.grpSelTeams = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbTeamType = New System.Windows.Forms.ComboBox
        Me.btnShowAllTeams = New System.Windows.Forms.Button
        Me.lblTeamsGridTitle = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmbTeamTitle = New System.Windows.Forms.ComboBox
        Me.grpBtnTeams = New System.Windows.Forms.GroupBox
        Me.btnDeleteTeamsAll = New System.Windows.Forms.Button
        Me.btnDeleteTeamsAllDisplayed = New System.Windows.Forms.Button
        Me.btnDisplayTeams = New System.Windows.Forms.Button
        Me.btnDeleteTeams = New System.Windows.Forms.Button
        Me.BtnAddTeams = New System.Windows.Forms.Button
        Me.DGTeams = New System.Windows.Forms.DataGridView
        Me.TMemsTab = New System.Windows.Forms.TabPage
        Me.grpBtnTmems = New System.Windows.Forms.GroupBox
        Me.btnDeleteTmemsAll = New System.Windows.Forms.Button
        Me.btnDeleteTmemsAllDisplayed = New System.Windows.Forms.Button
        Me.btnDisplayTmems = New System.Windows.Forms.Button
        Me.btnDeleteTmems = New System.Windows.Forms.Button
        Me.BtnAddTmems = New System.Windows.Forms.Button
        Me.grpSelTmems = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmbEmpTmems = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.cmbTeamTypeTmems = New System.Windows.Forms.ComboBox
        Me.btnShowAllTmems = New System.Windows.Forms.Button
        Me.lblTmemsGridTitle = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbTeamTitleTmems = New System.Windows.Forms.ComboBox
        Me.DGTMems = New System.Windows.Forms.DataGridView
        Me.CustomersTab = New System.Windows.Forms.TabPage
        Me.grpBtnCustomers = New System.Windows.Forms.GroupBox
        Me.btnDeleteCustomersAll = New System.Windows.Forms.Button
        Me.btnDeleteCustomersAllDisplayed = New System.Windows.Forms.Button
        Me.btnDisplayCustomer = New System.Windows.Forms.Button
        Me.btnDeleteCustomer = New System.Windows.Forms.Button
        Me.btnAddCustomer = New System.Windows.Forms.Button
        Me.grpSelCustomers = New System.Windows.Forms.GroupBox
        Me.btnShowAllSch = New System.Windows.Forms.Button
        Me.lblCustomersGridTitle = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbCustomerType = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbCityCustomer = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbStateCustomer = New System.Windows.Forms.ComboBox
        Me.DGCustomers = New System.Windows.Forms.DataGridView
        Me.SitesTab = New System.Windows.Forms.TabPage
        Me.grpBtnSites = New System.Windows.Forms.GroupBox
        Me.btnCreateSites = New System.Windows.Forms.Button
        Me.btnDeleteSitesAll = New System.Windows.Forms.Button
        Me.btnDeleteSitesAllDisplayed = New System.Windows.Forms.Button
        Me.btnDisplaySites = New System.Windows.Forms.Button
        Me.btnDeleteSites = New System.Windows.Forms.Button
        Me.btnAddSites = New System.Windows.Forms.Button
        Me.grpSelSites = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbSiteType = New System.Windows.Forms.ComboBox
        Me.btnShowAllSites = New System.Windows.Forms.Button
        Me.lblSitesGridTitle = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbClassSites = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbCustomerSites = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbSiteName = New System.Windows.Forms.ComboBox
        Me.DGSites = New System.Windows.Forms.DataGridView
        Me.JobsTab = New System.Windows.Forms.TabPage
        Me.grpBtnJobs = New System.Windows.Forms.GroupBox
        Me.btnCreateJobs = New System.Windows.Forms.Button
        Me.btnDeleteJobsAll = New System.Windows.Forms.Button
        Me.btnDeleteJobsAllDisplayed = New System.Windows.Forms.Button
        Me.btnDisplayJobs = New System.Windows.Forms.Button
        Me.btnDeleteJobs = New System.Windows.Forms.Button
        Me.btnAddJobs = New System.Windows.Forms.Button
        Me.grpSelJobs = New System.Windows.Forms.GroupBox
        Me.ddlJobsOnOrAfter = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbJob_IDJobs = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmbSiteNameJobs = New System.Windows.Forms.ComboBox
        Me.btnShowAllJobs = New System.Windows.Forms.Button
        Me.lblJobsGridTitle = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbDateJobs = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbSiteJobs = New System.Windows.Forms.ComboBox
        Me.cmbFunctionsJobs = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbStatusJobs = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbCustomerJobs = New System.Windows.Forms.ComboBox
        Me.DGJobs = New System.Windows.Forms.DataGridView
        Me.AsssTab = New System.Windows.Forms.TabPage
        Me.grpBtnAsss = New System.Windows.Forms.GroupBox
        Me.btnAddAsss = New System.Windows.Forms.Button
        Me.btnSetAssignments = New System.Windows.Forms.Button
        Me.btnDeleteAsssAll = New System.Windows.Forms.Button
        Me.btnDeleteAsssAllDisplayed = New System.Windows.Forms.Button
        Me.btnDisplayAsss = New System.Windows.Forms.Button
        Me.btnDeleteAsss = New System.Windows.Forms.Button
        Me.DGAsss = New System.Windows.Forms.DataGridView
        Me.grpSelAsss = New System.Windows.Forms.GroupBox
        Me.lblAmtNotPaid = New System.Windows.Forms.Label
        Me.ddlAsssOnOrAfter = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.cmbJobTitleAsss = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbJob_IDAsss = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbSiteNameAsss = New System.Windows.Forms.ComboBox
        Me.btnShowAllAsss = New System.Windows.Forms.Button
        Me.lblAsssGridTitle = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbDateAsss = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbSiteAsss = New System.Windows.Forms.ComboBox
        Me.cmbFunctionsAsss = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbStatusAsss = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmbCustomerAsss = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmbRefAsss = New System.Windows.Forms.ComboBox
        Me.ilAllView = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.SF1 = New System.Windows.Forms.SaveFileDialog
        Me.TC.SuspendLayout()
        Me.EmpsTab.SuspendLayout()
        Me.grpSelRefs.SuspendLayout()
        CType(Me.DGRefs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBtnRefs.SuspendLayout()
        Me.TeamsTab.SuspendLayout()
        Me.grpSelTeams.SuspendLayout()
        Me.grpBtnTeams.SuspendLayout()
        CType(Me.DGTeams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TMemsTab.SuspendLayout()
        Me.grpBtnTmems.SuspendLayout()
        Me.grpSelTmems.SuspendLayout()
        CType(Me.DGTMems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomersTab.SuspendLayout()
        Me.grpBtnCustomers.SuspendLayout()
        Me.grpSelCustomers.SuspendLayout()
        CType(Me.DGCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SitesTab.SuspendLayout()
        Me.grpBtnSites.SuspendLayout()
        Me.grpSelSites.SuspendLayout()
        CType(Me.DGSites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JobsTab.SuspendLayout()
        Me.grpBtnJobs.SuspendLayout()
        Me.grpSelJobs.SuspendLayout()
        CType(Me.DGJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AsssTab.SuspendLayout()
        Me.grpBtnAsss.SuspendLayout()
        CType(Me.DGAsss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelAsss.SuspendLayout()
        Me.SuspendLayout()
        '
        'TC
        '
        Me.TC.Controls.Add(Me.EmpsTab)
        Me.TC.Controls.Add(Me.TeamsTab)
        Me.TC.Controls.Add(Me.TMemsTab)
        Me.TC.Controls.Add(Me.CustomersTab)
        Me.TC.Controls.Add(Me.SitesTab)
        Me.TC.Controls.Add(Me.JobsTab)
        Me.TC.Controls.Add(Me.AsssTab)
        Me.HP.SetHelpKeyword(Me.TC, "Overview")
        Me.HP.SetHelpNavigator(Me.TC, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me.TC, "Overview")
        Me.TC.ImageList = Me.ilAllView
        Me.TC.Location = New System.Drawing.Point(0, 0)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.HP.SetShowHelp(Me.TC, True)
        Me.TC.ShowToolTips = True
        Me.TC.Size = New System.Drawing.Size(1448, 408)
        Me.TC.TabIndex = 0
        '
        'EmpsTab
        '
        Me.EmpsTab.AutoScroll = True
        Me.EmpsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EmpsTab.Controls.Add(Me.grpSelRefs)
        Me.EmpsTab.Controls.Add(Me.DGRefs)
        Me.EmpsTab.Controls.Add(Me.grpBtnRefs)
        Me.EmpsTab.ImageIndex = 5
        Me.EmpsTab.Location = New System.Drawing.Point(4, 23)
        Me.EmpsTab.Name = "EmpsTab"
        Me.EmpsTab.Size = New System.Drawing.Size(1440, 381)
        Me.EmpsTab.TabIndex = 0
        Me.EmpsTab.Text = "Employees"
        Me.EmpsTab.ToolTipText = "List Employees"
        Me.EmpsTab.UseVisualStyleBackColor = True
        '
        'grpSelRefs
        '
        Me.grpSelRefs.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpSelRefs.Controls.Add(Me.chkShowImage)
        Me.grpSelRefs.Controls.Add(Me.Label34)
        Me.grpSelRefs.Controls.Add(Me.cmbPrimaryTeamEmps)
        Me.grpSelRefs.Controls.Add(Me.chkAvailableTime)
        Me.grpSelRefs.Controls.Add(Me.dtStartTime)
        Me.grpSelRefs.Controls.Add(Me.btnShowAllRefs)
        Me.grpSelRefs.Controls.Add(Me.lblRefsGridTitle)
        Me.grpSelRefs.Controls.Add(Me.Label16)
        Me.grpSelRefs.Controls.Add(Me.cmbRefRefs)
        Me.grpSelRefs.Controls.Add(Me.cmbFunctionsRefs)
        Me.grpSelRefs.Controls.Add(Me.Label13)
        Me.grpSelRefs.Controls.Add(Me.Label4)
        Me.grpSelRefs.Controls.Add(Me.cmbClassRefs)
        Me.grpSelRefs.Controls.Add(Me.Label3)
        Me.grpSelRefs.Controls.Add(Me.cmbCityRefs)
        Me.grpSelRefs.Controls.Add(Me.Label1)
        Me.grpSelRefs.Controls.Add(Me.cmbActiveRefs)
        Me.grpSelRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelRefs.Location = New System.Drawing.Point(0, 0)
        Me.grpSelRefs.Name = "grpSelRefs"
        Me.grpSelRefs.Size = New System.Drawing.Size(1095, 74)
        Me.grpSelRefs.TabIndex = 56
        Me.grpSelRefs.TabStop = False
        Me.grpSelRefs.Text = "Display Employees"
        Me.ToolTip1.SetToolTip(Me.grpSelRefs, "Selectors (excluding Function and Check boxes) restrict the available selections" & _
                " to only existing combinations")
        '
        'chkShowImage
        '
        Me.chkShowImage.AutoSize = True
        Me.chkShowImage.Location = New System.Drawing.Point(207, 54)
        Me.chkShowImage.Name = "chkShowImage"
        Me.chkShowImage.Size = New System.Drawing.Size(85, 17)
        Me.chkShowImage.TabIndex = 31
        Me.chkShowImage.Text = "Show Image"
        Me.chkShowImage.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(457, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(133, 16)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "Primary Team"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbPrimaryTeamEmps
        '
        Me.cmbPrimaryTeamEmps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrimaryTeamEmps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrimaryTeamEmps.Location = New System.Drawing.Point(457, 32)
        Me.cmbPrimaryTeamEmps.Name = "cmbPrimaryTeamEmps"
        Me.cmbPrimaryTeamEmps.Size = New System.Drawing.Size(133, 21)
        Me.cmbPrimaryTeamEmps.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.cmbPrimaryTeamEmps, "Show  Employee with the selected Primary Team")
        '
        'chkAvailableTime
        '
        Me.chkAvailableTime.AutoSize = True
        Me.chkAvailableTime.Location = New System.Drawing.Point(864, 13)
        Me.chkAvailableTime.Name = "chkAvailableTime"
        Me.chkAvailableTime.Size = New System.Drawing.Size(113, 17)
        Me.chkAvailableTime.TabIndex = 28
        Me.chkAvailableTime.Text = "Show Available @"
        Me.ToolTip1.SetToolTip(Me.chkAvailableTime, "Show Employees Available at Available Time")
        Me.chkAvailableTime.UseVisualStyleBackColor = True
        '
        'dtStartTime
        '
        Me.dtStartTime.CustomFormat = "hh:mm tt"
        Me.dtStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStartTime.Location = New System.Drawing.Point(864, 32)
        Me.dtStartTime.Name = "dtStartTime"
        Me.dtStartTime.ShowUpDown = True
        Me.dtStartTime.Size = New System.Drawing.Size(107, 20)
        Me.dtStartTime.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.dtStartTime, "Available Time")
        Me.dtStartTime.Value = New Date(2011, 2, 7, 16, 0, 0, 0)
        '
        'btnShowAllRefs
        '
        Me.btnShowAllRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllRefs.Location = New System.Drawing.Point(0, 30)
        Me.btnShowAllRefs.Name = "btnShowAllRefs"
        Me.btnShowAllRefs.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllRefs.TabIndex = 25
        Me.btnShowAllRefs.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllRefs, "Remove constraints, Show All Employees")
        Me.btnShowAllRefs.UseVisualStyleBackColor = True
        '
        'lblRefsGridTitle
        '
        Me.lblRefsGridTitle.AutoSize = True
        Me.lblRefsGridTitle.Location = New System.Drawing.Point(8, 55)
        Me.lblRefsGridTitle.Name = "lblRefsGridTitle"
        Me.lblRefsGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblRefsGridTitle.TabIndex = 24
        Me.lblRefsGridTitle.Text = "grid Heading"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(73, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(133, 16)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Employee"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbRefRefs
        '
        Me.cmbRefRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRefRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRefRefs.Location = New System.Drawing.Point(73, 32)
        Me.cmbRefRefs.Name = "cmbRefRefs"
        Me.cmbRefRefs.Size = New System.Drawing.Size(133, 21)
        Me.cmbRefRefs.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.cmbRefRefs, "Show the selected Employee.")
        '
        'cmbFunctionsRefs
        '
        Me.cmbFunctionsRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunctionsRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFunctionsRefs.Location = New System.Drawing.Point(590, 32)
        Me.cmbFunctionsRefs.Name = "cmbFunctionsRefs"
        Me.cmbFunctionsRefs.Size = New System.Drawing.Size(274, 21)
        Me.cmbFunctionsRefs.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cmbFunctionsRefs, "Show Employees with the selected condition or field.")
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(590, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(274, 16)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Functions"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(313, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Class"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbClassRefs
        '
        Me.cmbClassRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClassRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbClassRefs.Location = New System.Drawing.Point(313, 32)
        Me.cmbClassRefs.Name = "cmbClassRefs"
        Me.cmbClassRefs.Size = New System.Drawing.Size(84, 21)
        Me.cmbClassRefs.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmbClassRefs, "Show Employees in the Selected Class.")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(208, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "City"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCityRefs
        '
        Me.cmbCityRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCityRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCityRefs.Location = New System.Drawing.Point(207, 32)
        Me.cmbCityRefs.Name = "cmbCityRefs"
        Me.cmbCityRefs.Size = New System.Drawing.Size(105, 21)
        Me.cmbCityRefs.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbCityRefs, "Show Employees in the Selected City.")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(397, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Active"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbActiveRefs
        '
        Me.cmbActiveRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbActiveRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbActiveRefs.Location = New System.Drawing.Point(397, 32)
        Me.cmbActiveRefs.Name = "cmbActiveRefs"
        Me.cmbActiveRefs.Size = New System.Drawing.Size(60, 21)
        Me.cmbActiveRefs.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbActiveRefs, "Show Employees for the Selected Active code.")
        '
        'DGRefs
        '
        Me.DGRefs.AllowUserToAddRows = False
        Me.DGRefs.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGRefs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGRefs.Location = New System.Drawing.Point(0, 80)
        Me.DGRefs.MultiSelect = False
        Me.DGRefs.Name = "DGRefs"
        Me.DGRefs.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGRefs.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGRefs.Size = New System.Drawing.Size(687, 181)
        Me.DGRefs.TabIndex = 55
        '
        'grpBtnRefs
        '
        Me.grpBtnRefs.Controls.Add(Me.btnDeleteRefsAll)
        Me.grpBtnRefs.Controls.Add(Me.btnDeleteRefsAllDisplayed)
        Me.grpBtnRefs.Controls.Add(Me.btnDisplayRefs)
        Me.grpBtnRefs.Controls.Add(Me.btnDeleteRefs)
        Me.grpBtnRefs.Controls.Add(Me.btnAddRefs)
        Me.grpBtnRefs.Location = New System.Drawing.Point(93, 319)
        Me.grpBtnRefs.Name = "grpBtnRefs"
        Me.grpBtnRefs.Size = New System.Drawing.Size(504, 48)
        Me.grpBtnRefs.TabIndex = 57
        Me.grpBtnRefs.TabStop = False
        '
        'btnDeleteRefsAll
        '
        Me.btnDeleteRefsAll.Location = New System.Drawing.Point(409, 16)
        Me.btnDeleteRefsAll.Name = "btnDeleteRefsAll"
        Me.btnDeleteRefsAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteRefsAll.TabIndex = 59
        Me.btnDeleteRefsAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteRefsAll, "Delete all Employees")
        '
        'btnDeleteRefsAllDisplayed
        '
        Me.btnDeleteRefsAllDisplayed.Location = New System.Drawing.Point(279, 16)
        Me.btnDeleteRefsAllDisplayed.Name = "btnDeleteRefsAllDisplayed"
        Me.btnDeleteRefsAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteRefsAllDisplayed.TabIndex = 58
        Me.btnDeleteRefsAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteRefsAllDisplayed, "Delete all Employees.")
        '
        'btnDisplayRefs
        '
        Me.btnDisplayRefs.Location = New System.Drawing.Point(21, 16)
        Me.btnDisplayRefs.Name = "btnDisplayRefs"
        Me.btnDisplayRefs.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayRefs.TabIndex = 56
        Me.btnDisplayRefs.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayRefs, "Display or Edit the Employee")
        '
        'btnDeleteRefs
        '
        Me.btnDeleteRefs.Location = New System.Drawing.Point(193, 16)
        Me.btnDeleteRefs.Name = "btnDeleteRefs"
        Me.btnDeleteRefs.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteRefs.TabIndex = 55
        Me.btnDeleteRefs.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteRefs, "Delete the currently selected Employee.")
        '
        'btnAddRefs
        '
        Me.btnAddRefs.Location = New System.Drawing.Point(107, 16)
        Me.btnAddRefs.Name = "btnAddRefs"
        Me.btnAddRefs.Size = New System.Drawing.Size(75, 24)
        Me.btnAddRefs.TabIndex = 54
        Me.btnAddRefs.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddRefs, "Add a New Employee")
        '
        'TeamsTab
        '
        Me.TeamsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TeamsTab.Controls.Add(Me.grpSelTeams)
        Me.TeamsTab.Controls.Add(Me.grpBtnTeams)
        Me.TeamsTab.Controls.Add(Me.DGTeams)
        Me.TeamsTab.ImageIndex = 2
        Me.TeamsTab.Location = New System.Drawing.Point(4, 23)
        Me.TeamsTab.Name = "TeamsTab"
        Me.TeamsTab.Size = New System.Drawing.Size(1440, 381)
        Me.TeamsTab.TabIndex = 5
        Me.TeamsTab.Text = "Employee Teams"
        Me.TeamsTab.ToolTipText = "List Employee Teams"
        '
        'grpSelTeams
        '
        Me.grpSelTeams.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpSelTeams.Controls.Add(Me.Label12)
        Me.grpSelTeams.Controls.Add(Me.cmbTeamType)
        Me.grpSelTeams.Controls.Add(Me.btnShowAllTeams)
        Me.grpSelTeams.Controls.Add(Me.lblTeamsGridTitle)
        Me.grpSelTeams.Controls.Add(Me.Label31)
        Me.grpSelTeams.Controls.Add(Me.cmbTeamTitle)
        Me.grpSelTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelTeams.Location = New System.Drawing.Point(0, 0)
        Me.grpSelTeams.Name = "grpSelTeams"
        Me.grpSelTeams.Size = New System.Drawing.Size(1058, 74)
        Me.grpSelTeams.TabIndex = 59
        Me.grpSelTeams.TabStop = False
        Me.grpSelTeams.Text = "Display Employee Teams"
        Me.ToolTip1.SetToolTip(Me.grpSelTeams, "Selectors (excluding Function and Check boxes) restrict the available selections" & _
                " to only existing combinations")
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(274, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(199, 16)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Team Type"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTeamType
        '
        Me.cmbTeamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeamType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeamType.Location = New System.Drawing.Point(274, 32)
        Me.cmbTeamType.Name = "cmbTeamType"
        Me.cmbTeamType.Size = New System.Drawing.Size(199, 21)
        Me.cmbTeamType.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.cmbTeamType, "Show Teams for the Selected Team Type.")
        '
        'btnShowAllTeams
        '
        Me.btnShowAllTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllTeams.Location = New System.Drawing.Point(0, 30)
        Me.btnShowAllTeams.Name = "btnShowAllTeams"
        Me.btnShowAllTeams.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllTeams.TabIndex = 25
        Me.btnShowAllTeams.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllTeams, "Remove constraints, Show All Teams")
        Me.btnShowAllTeams.UseVisualStyleBackColor = True
        '
        'lblTeamsGridTitle
        '
        Me.lblTeamsGridTitle.AutoSize = True
        Me.lblTeamsGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblTeamsGridTitle.Name = "lblTeamsGridTitle"
        Me.lblTeamsGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblTeamsGridTitle.TabIndex = 24
        Me.lblTeamsGridTitle.Text = "grid Heading"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(73, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(199, 16)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "Team Title"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTeamTitle
        '
        Me.cmbTeamTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeamTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeamTitle.Location = New System.Drawing.Point(73, 32)
        Me.cmbTeamTitle.Name = "cmbTeamTitle"
        Me.cmbTeamTitle.Size = New System.Drawing.Size(199, 21)
        Me.cmbTeamTitle.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbTeamTitle, "Show Teams for the Selected Team Title.")
        '
        'grpBtnTeams
        '
        Me.grpBtnTeams.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpBtnTeams.Controls.Add(Me.btnDeleteTeamsAll)
        Me.grpBtnTeams.Controls.Add(Me.btnDeleteTeamsAllDisplayed)
        Me.grpBtnTeams.Controls.Add(Me.btnDisplayTeams)
        Me.grpBtnTeams.Controls.Add(Me.btnDeleteTeams)
        Me.grpBtnTeams.Controls.Add(Me.BtnAddTeams)
        Me.grpBtnTeams.Location = New System.Drawing.Point(108, 303)
        Me.grpBtnTeams.Name = "grpBtnTeams"
        Me.grpBtnTeams.Size = New System.Drawing.Size(504, 48)
        Me.grpBtnTeams.TabIndex = 58
        Me.grpBtnTeams.TabStop = False
        '
        'btnDeleteTeamsAll
        '
        Me.btnDeleteTeamsAll.Location = New System.Drawing.Point(409, 16)
        Me.btnDeleteTeamsAll.Name = "btnDeleteTeamsAll"
        Me.btnDeleteTeamsAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteTeamsAll.TabIndex = 59
        Me.btnDeleteTeamsAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTeamsAll, "Delete all Employee Teams.")
        '
        'btnDeleteTeamsAllDisplayed
        '
        Me.btnDeleteTeamsAllDisplayed.Location = New System.Drawing.Point(279, 16)
        Me.btnDeleteTeamsAllDisplayed.Name = "btnDeleteTeamsAllDisplayed"
        Me.btnDeleteTeamsAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteTeamsAllDisplayed.TabIndex = 58
        Me.btnDeleteTeamsAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTeamsAllDisplayed, "Delete all Employee Teams.")
        '
        'btnDisplayTeams
        '
        Me.btnDisplayTeams.Location = New System.Drawing.Point(21, 16)
        Me.btnDisplayTeams.Name = "btnDisplayTeams"
        Me.btnDisplayTeams.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayTeams.TabIndex = 56
        Me.btnDisplayTeams.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayTeams, "Display or Edit the Employee Team")
        '
        'btnDeleteTeams
        '
        Me.btnDeleteTeams.Location = New System.Drawing.Point(193, 16)
        Me.btnDeleteTeams.Name = "btnDeleteTeams"
        Me.btnDeleteTeams.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteTeams.TabIndex = 55
        Me.btnDeleteTeams.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTeams, "Delete the currently selected Employee Team.")
        '
        'BtnAddTeams
        '
        Me.BtnAddTeams.Location = New System.Drawing.Point(107, 16)
        Me.BtnAddTeams.Name = "BtnAddTeams"
        Me.BtnAddTeams.Size = New System.Drawing.Size(75, 24)
        Me.BtnAddTeams.TabIndex = 54
        Me.BtnAddTeams.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.BtnAddTeams, "Add a New Employee Team")
        '
        'DGTeams
        '
        Me.DGTeams.AllowUserToAddRows = False
        Me.DGTeams.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGTeams.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGTeams.Location = New System.Drawing.Point(45, 80)
        Me.DGTeams.MultiSelect = False
        Me.DGTeams.Name = "DGTeams"
        Me.DGTeams.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGTeams.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGTeams.Size = New System.Drawing.Size(687, 181)
        Me.DGTeams.TabIndex = 56
        '
        'TMemsTab
        '
        Me.TMemsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TMemsTab.Controls.Add(Me.grpBtnTmems)
        Me.TMemsTab.Controls.Add(Me.grpSelTmems)
        Me.TMemsTab.Controls.Add(Me.DGTMems)
        Me.TMemsTab.ImageIndex = 6
        Me.TMemsTab.Location = New System.Drawing.Point(4, 23)
        Me.TMemsTab.Name = "TMemsTab"
        Me.TMemsTab.Size = New System.Drawing.Size(1440, 381)
        Me.TMemsTab.TabIndex = 6
        Me.TMemsTab.Text = "Employee Team Memberships"
        Me.TMemsTab.ToolTipText = "List Employee Team Memberships"
        '
        'grpBtnTmems
        '
        Me.grpBtnTmems.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpBtnTmems.Controls.Add(Me.btnDeleteTmemsAll)
        Me.grpBtnTmems.Controls.Add(Me.btnDeleteTmemsAllDisplayed)
        Me.grpBtnTmems.Controls.Add(Me.btnDisplayTmems)
        Me.grpBtnTmems.Controls.Add(Me.btnDeleteTmems)
        Me.grpBtnTmems.Controls.Add(Me.BtnAddTmems)
        Me.grpBtnTmems.Location = New System.Drawing.Point(125, 306)
        Me.grpBtnTmems.Name = "grpBtnTmems"
        Me.grpBtnTmems.Size = New System.Drawing.Size(504, 48)
        Me.grpBtnTmems.TabIndex = 61
        Me.grpBtnTmems.TabStop = False
        '
        'btnDeleteTmemsAll
        '
        Me.btnDeleteTmemsAll.Location = New System.Drawing.Point(409, 16)
        Me.btnDeleteTmemsAll.Name = "btnDeleteTmemsAll"
        Me.btnDeleteTmemsAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteTmemsAll.TabIndex = 59
        Me.btnDeleteTmemsAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTmemsAll, "Delete all Memberships")
        '
        'btnDeleteTmemsAllDisplayed
        '
        Me.btnDeleteTmemsAllDisplayed.Location = New System.Drawing.Point(279, 16)
        Me.btnDeleteTmemsAllDisplayed.Name = "btnDeleteTmemsAllDisplayed"
        Me.btnDeleteTmemsAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteTmemsAllDisplayed.TabIndex = 58
        Me.btnDeleteTmemsAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTmemsAllDisplayed, "Delete all Memberships")
        '
        'btnDisplayTmems
        '
        Me.btnDisplayTmems.Location = New System.Drawing.Point(21, 16)
        Me.btnDisplayTmems.Name = "btnDisplayTmems"
        Me.btnDisplayTmems.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayTmems.TabIndex = 56
        Me.btnDisplayTmems.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayTmems, "Display or Edit the Membership")
        '
        'btnDeleteTmems
        '
        Me.btnDeleteTmems.Location = New System.Drawing.Point(193, 16)
        Me.btnDeleteTmems.Name = "btnDeleteTmems"
        Me.btnDeleteTmems.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteTmems.TabIndex = 55
        Me.btnDeleteTmems.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTmems, "Delete the currently selected Membership")
        '
        'BtnAddTmems
        '
        Me.BtnAddTmems.Location = New System.Drawing.Point(107, 16)
        Me.BtnAddTmems.Name = "BtnAddTmems"
        Me.BtnAddTmems.Size = New System.Drawing.Size(75, 24)
        Me.BtnAddTmems.TabIndex = 54
        Me.BtnAddTmems.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.BtnAddTmems, "Add a New Membership")
        '
        'grpSelTmems
        '
        Me.grpSelTmems.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpSelTmems.Controls.Add(Me.Label30)
        Me.grpSelTmems.Controls.Add(Me.cmbEmpTmems)
        Me.grpSelTmems.Controls.Add(Me.Label29)
        Me.grpSelTmems.Controls.Add(Me.cmbTeamTypeTmems)
        Me.grpSelTmems.Controls.Add(Me.btnShowAllTmems)
        Me.grpSelTmems.Controls.Add(Me.lblTmemsGridTitle)
        Me.grpSelTmems.Controls.Add(Me.Label32)
        Me.grpSelTmems.Controls.Add(Me.cmbTeamTitleTmems)
        Me.grpSelTmems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelTmems.Location = New System.Drawing.Point(0, 0)
        Me.grpSelTmems.Name = "grpSelTmems"
        Me.grpSelTmems.Size = New System.Drawing.Size(1058, 74)
        Me.grpSelTmems.TabIndex = 60
        Me.grpSelTmems.TabStop = False
        Me.grpSelTmems.Text = "Display Employee Team Memberships"
        Me.ToolTip1.SetToolTip(Me.grpSelTmems, "Selectors (excluding Function and Check boxes) restrict the available selections" & _
                " to only existing combinations")
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(471, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(131, 16)
        Me.Label30.TabIndex = 29
        Me.Label30.Text = "Employee"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbEmpTmems
        '
        Me.cmbEmpTmems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpTmems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmpTmems.Location = New System.Drawing.Point(471, 32)
        Me.cmbEmpTmems.Name = "cmbEmpTmems"
        Me.cmbEmpTmems.Size = New System.Drawing.Size(131, 21)
        Me.cmbEmpTmems.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.cmbEmpTmems, "Show Memberships for the Selected Employee.")
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(272, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(199, 16)
        Me.Label29.TabIndex = 27
        Me.Label29.Text = "Team Type"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTeamTypeTmems
        '
        Me.cmbTeamTypeTmems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeamTypeTmems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeamTypeTmems.Location = New System.Drawing.Point(272, 32)
        Me.cmbTeamTypeTmems.Name = "cmbTeamTypeTmems"
        Me.cmbTeamTypeTmems.Size = New System.Drawing.Size(199, 21)
        Me.cmbTeamTypeTmems.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.cmbTeamTypeTmems, "Show Memberships for the Selected Team Type.")
        '
        'btnShowAllTmems
        '
        Me.btnShowAllTmems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllTmems.Location = New System.Drawing.Point(0, 30)
        Me.btnShowAllTmems.Name = "btnShowAllTmems"
        Me.btnShowAllTmems.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllTmems.TabIndex = 25
        Me.btnShowAllTmems.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllTmems, "Remove constraints, Show All Memberships")
        Me.btnShowAllTmems.UseVisualStyleBackColor = True
        '
        'lblTmemsGridTitle
        '
        Me.lblTmemsGridTitle.AutoSize = True
        Me.lblTmemsGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblTmemsGridTitle.Name = "lblTmemsGridTitle"
        Me.lblTmemsGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblTmemsGridTitle.TabIndex = 24
        Me.lblTmemsGridTitle.Text = "grid Heading"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(73, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(199, 16)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "Team Title"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTeamTitleTmems
        '
        Me.cmbTeamTitleTmems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeamTitleTmems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeamTitleTmems.Location = New System.Drawing.Point(73, 32)
        Me.cmbTeamTitleTmems.Name = "cmbTeamTitleTmems"
        Me.cmbTeamTitleTmems.Size = New System.Drawing.Size(199, 21)
        Me.cmbTeamTitleTmems.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbTeamTitleTmems, "Show Memberships for the Selected Team Title.")
        '
        'DGTMems
        '
        Me.DGTMems.AllowUserToAddRows = False
        Me.DGTMems.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGTMems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGTMems.Location = New System.Drawing.Point(125, 104)
        Me.DGTMems.MultiSelect = False
        Me.DGTMems.Name = "DGTMems"
        Me.DGTMems.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGTMems.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGTMems.Size = New System.Drawing.Size(687, 181)
        Me.DGTMems.TabIndex = 57
        '
        'CustomersTab
        '
        Me.CustomersTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CustomersTab.Controls.Add(Me.grpBtnCustomers)
        Me.CustomersTab.Controls.Add(Me.grpSelCustomers)
        Me.CustomersTab.Controls.Add(Me.DGCustomers)
        Me.CustomersTab.ImageIndex = 0
        Me.CustomersTab.Location = New System.Drawing.Point(4, 23)
        Me.CustomersTab.Name = "CustomersTab"
        Me.CustomersTab.Size = New System.Drawing.Size(1440, 381)
        Me.CustomersTab.TabIndex = 1
        Me.CustomersTab.Text = "Customers"
        Me.CustomersTab.ToolTipText = "List Customers"
        Me.CustomersTab.UseVisualStyleBackColor = True
        '
        'grpBtnCustomers
        '
        Me.grpBtnCustomers.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpBtnCustomers.Controls.Add(Me.btnDeleteCustomersAll)
        Me.grpBtnCustomers.Controls.Add(Me.btnDeleteCustomersAllDisplayed)
        Me.grpBtnCustomers.Controls.Add(Me.btnDisplayCustomer)
        Me.grpBtnCustomers.Controls.Add(Me.btnDeleteCustomer)
        Me.grpBtnCustomers.Controls.Add(Me.btnAddCustomer)
        Me.grpBtnCustomers.Location = New System.Drawing.Point(87, 294)
        Me.grpBtnCustomers.Name = "grpBtnCustomers"
        Me.grpBtnCustomers.Size = New System.Drawing.Size(504, 48)
        Me.grpBtnCustomers.TabIndex = 57
        Me.grpBtnCustomers.TabStop = False
        '
        'btnDeleteCustomersAll
        '
        Me.btnDeleteCustomersAll.Location = New System.Drawing.Point(409, 16)
        Me.btnDeleteCustomersAll.Name = "btnDeleteCustomersAll"
        Me.btnDeleteCustomersAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteCustomersAll.TabIndex = 61
        Me.btnDeleteCustomersAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteCustomersAll, "Delete all Customers")
        '
        'btnDeleteCustomersAllDisplayed
        '
        Me.btnDeleteCustomersAllDisplayed.Location = New System.Drawing.Point(279, 16)
        Me.btnDeleteCustomersAllDisplayed.Name = "btnDeleteCustomersAllDisplayed"
        Me.btnDeleteCustomersAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteCustomersAllDisplayed.TabIndex = 60
        Me.btnDeleteCustomersAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteCustomersAllDisplayed, "Delete all Displayed Customers")
        '
        'btnDisplayCustomer
        '
        Me.btnDisplayCustomer.Location = New System.Drawing.Point(21, 16)
        Me.btnDisplayCustomer.Name = "btnDisplayCustomer"
        Me.btnDisplayCustomer.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayCustomer.TabIndex = 56
        Me.btnDisplayCustomer.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayCustomer, "Display or Edit the Customer")
        '
        'btnDeleteCustomer
        '
        Me.btnDeleteCustomer.Location = New System.Drawing.Point(193, 16)
        Me.btnDeleteCustomer.Name = "btnDeleteCustomer"
        Me.btnDeleteCustomer.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteCustomer.TabIndex = 55
        Me.btnDeleteCustomer.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteCustomer, "Delete the currently selected Customer.")
        '
        'btnAddCustomer
        '
        Me.btnAddCustomer.Location = New System.Drawing.Point(107, 16)
        Me.btnAddCustomer.Name = "btnAddCustomer"
        Me.btnAddCustomer.Size = New System.Drawing.Size(75, 24)
        Me.btnAddCustomer.TabIndex = 54
        Me.btnAddCustomer.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddCustomer, "Add a New Customer")
        '
        'grpSelCustomers
        '
        Me.grpSelCustomers.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpSelCustomers.Controls.Add(Me.btnShowAllSch)
        Me.grpSelCustomers.Controls.Add(Me.lblCustomersGridTitle)
        Me.grpSelCustomers.Controls.Add(Me.Label2)
        Me.grpSelCustomers.Controls.Add(Me.cmbCustomerType)
        Me.grpSelCustomers.Controls.Add(Me.Label5)
        Me.grpSelCustomers.Controls.Add(Me.cmbCityCustomer)
        Me.grpSelCustomers.Controls.Add(Me.Label6)
        Me.grpSelCustomers.Controls.Add(Me.cmbStateCustomer)
        Me.grpSelCustomers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelCustomers.Location = New System.Drawing.Point(0, 0)
        Me.grpSelCustomers.Name = "grpSelCustomers"
        Me.grpSelCustomers.Size = New System.Drawing.Size(1058, 74)
        Me.grpSelCustomers.TabIndex = 56
        Me.grpSelCustomers.TabStop = False
        Me.grpSelCustomers.Text = "Display Customers"
        Me.ToolTip1.SetToolTip(Me.grpSelCustomers, "Selectors (excluding Function and Check boxes) restrict the available selections" & _
                " to only existing combinations")
        '
        'btnShowAllSch
        '
        Me.btnShowAllSch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllSch.Location = New System.Drawing.Point(0, 30)
        Me.btnShowAllSch.Name = "btnShowAllSch"
        Me.btnShowAllSch.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllSch.TabIndex = 25
        Me.btnShowAllSch.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllSch, "Remove constraints, Show All Customers")
        Me.btnShowAllSch.UseVisualStyleBackColor = True
        '
        'lblCustomersGridTitle
        '
        Me.lblCustomersGridTitle.AutoSize = True
        Me.lblCustomersGridTitle.Location = New System.Drawing.Point(8, 55)
        Me.lblCustomersGridTitle.Name = "lblCustomersGridTitle"
        Me.lblCustomersGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblCustomersGridTitle.TabIndex = 24
        Me.lblCustomersGridTitle.Text = "grid Heading"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(282, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Customer Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCustomerType
        '
        Me.cmbCustomerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomerType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustomerType.Location = New System.Drawing.Point(282, 32)
        Me.cmbCustomerType.Name = "cmbCustomerType"
        Me.cmbCustomerType.Size = New System.Drawing.Size(104, 21)
        Me.cmbCustomerType.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmbCustomerType, "Show Customers for the Selected Customer Type.")
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(74, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "City"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCityCustomer
        '
        Me.cmbCityCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCityCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCityCustomer.Location = New System.Drawing.Point(74, 32)
        Me.cmbCityCustomer.Name = "cmbCityCustomer"
        Me.cmbCityCustomer.Size = New System.Drawing.Size(104, 21)
        Me.cmbCityCustomer.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbCityCustomer, "Show Customers for the Selected City.")
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(178, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "State"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbStateCustomer
        '
        Me.cmbStateCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStateCustomer.Location = New System.Drawing.Point(178, 32)
        Me.cmbStateCustomer.Name = "cmbStateCustomer"
        Me.cmbStateCustomer.Size = New System.Drawing.Size(104, 21)
        Me.cmbStateCustomer.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbStateCustomer, "Show Customers for the Selected State.")
        '
        'DGCustomers
        '
        Me.DGCustomers.AllowUserToAddRows = False
        Me.DGCustomers.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Lime
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGCustomers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGCustomers.Location = New System.Drawing.Point(0, 86)
        Me.DGCustomers.MultiSelect = False
        Me.DGCustomers.Name = "DGCustomers"
        Me.DGCustomers.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Lime
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGCustomers.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DGCustomers.Size = New System.Drawing.Size(687, 201)
        Me.DGCustomers.TabIndex = 55
        '
        'SitesTab
        '
        Me.SitesTab.BackColor = System.Drawing.Color.LightBlue
        Me.SitesTab.Controls.Add(Me.grpBtnSites)
        Me.SitesTab.Controls.Add(Me.grpSelSites)
        Me.SitesTab.Controls.Add(Me.DGSites)
        Me.SitesTab.ImageIndex = 1
        Me.SitesTab.Location = New System.Drawing.Point(4, 23)
        Me.SitesTab.Name = "SitesTab"
        Me.SitesTab.Size = New System.Drawing.Size(1440, 381)
        Me.SitesTab.TabIndex = 2
        Me.SitesTab.Text = "Customer Sites"
        Me.SitesTab.ToolTipText = "List Customer Sites"
        Me.SitesTab.UseVisualStyleBackColor = True
        '
        'grpBtnSites
        '
        Me.grpBtnSites.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpBtnSites.Controls.Add(Me.btnCreateSites)
        Me.grpBtnSites.Controls.Add(Me.btnDeleteSitesAll)
        Me.grpBtnSites.Controls.Add(Me.btnDeleteSitesAllDisplayed)
        Me.grpBtnSites.Controls.Add(Me.btnDisplaySites)
        Me.grpBtnSites.Controls.Add(Me.btnDeleteSites)
        Me.grpBtnSites.Controls.Add(Me.btnAddSites)
        Me.grpBtnSites.Location = New System.Drawing.Point(87, 288)
        Me.grpBtnSites.Name = "grpBtnSites"
        Me.grpBtnSites.Size = New System.Drawing.Size(621, 48)
        Me.grpBtnSites.TabIndex = 57
        Me.grpBtnSites.TabStop = False
        '
        'btnCreateSites
        '
        Me.btnCreateSites.Location = New System.Drawing.Point(497, 16)
        Me.btnCreateSites.Name = "btnCreateSites"
        Me.btnCreateSites.Size = New System.Drawing.Size(100, 24)
        Me.btnCreateSites.TabIndex = 61
        Me.btnCreateSites.Text = "Create Sites"
        Me.ToolTip1.SetToolTip(Me.btnCreateSites, "Add a SiteName for Every Customer")
        '
        'btnDeleteSitesAll
        '
        Me.btnDeleteSitesAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeleteSitesAll.Name = "btnDeleteSitesAll"
        Me.btnDeleteSitesAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteSitesAll.TabIndex = 60
        Me.btnDeleteSitesAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSitesAll, "Delete all Sites")
        '
        'btnDeleteSitesAllDisplayed
        '
        Me.btnDeleteSitesAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeleteSitesAllDisplayed.Name = "btnDeleteSitesAllDisplayed"
        Me.btnDeleteSitesAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteSitesAllDisplayed.TabIndex = 59
        Me.btnDeleteSitesAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSitesAllDisplayed, "Delete all Displayed Sites.")
        '
        'btnDisplaySites
        '
        Me.btnDisplaySites.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplaySites.Name = "btnDisplaySites"
        Me.btnDisplaySites.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplaySites.TabIndex = 56
        Me.btnDisplaySites.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplaySites, "Display or Edit the Site")
        '
        'btnDeleteSites
        '
        Me.btnDeleteSites.Location = New System.Drawing.Point(195, 16)
        Me.btnDeleteSites.Name = "btnDeleteSites"
        Me.btnDeleteSites.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteSites.TabIndex = 55
        Me.btnDeleteSites.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSites, "Delete the currently selected Site.")
        '
        'btnAddSites
        '
        Me.btnAddSites.Location = New System.Drawing.Point(109, 16)
        Me.btnAddSites.Name = "btnAddSites"
        Me.btnAddSites.Size = New System.Drawing.Size(75, 24)
        Me.btnAddSites.TabIndex = 54
        Me.btnAddSites.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddSites, "Add a New Site")
        '
        'grpSelSites
        '
        Me.grpSelSites.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSelSites.Controls.Add(Me.Label28)
        Me.grpSelSites.Controls.Add(Me.cmbSiteType)
        Me.grpSelSites.Controls.Add(Me.btnShowAllSites)
        Me.grpSelSites.Controls.Add(Me.lblSitesGridTitle)
        Me.grpSelSites.Controls.Add(Me.Label7)
        Me.grpSelSites.Controls.Add(Me.cmbClassSites)
        Me.grpSelSites.Controls.Add(Me.Label8)
        Me.grpSelSites.Controls.Add(Me.cmbCustomerSites)
        Me.grpSelSites.Controls.Add(Me.Label9)
        Me.grpSelSites.Controls.Add(Me.cmbSiteName)
        Me.grpSelSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelSites.Location = New System.Drawing.Point(0, 0)
        Me.grpSelSites.Name = "grpSelSites"
        Me.grpSelSites.Size = New System.Drawing.Size(1058, 74)
        Me.grpSelSites.TabIndex = 56
        Me.grpSelSites.TabStop = False
        Me.grpSelSites.Text = "Display Customer Sites"
        Me.ToolTip1.SetToolTip(Me.grpSelSites, "Selectors (excluding Function and Check boxes) restrict the available selections" & _
                " to only existing combinations")
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(339, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(104, 16)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "SiteType"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSiteType
        '
        Me.cmbSiteType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSiteType.Location = New System.Drawing.Point(339, 32)
        Me.cmbSiteType.Name = "cmbSiteType"
        Me.cmbSiteType.Size = New System.Drawing.Size(104, 21)
        Me.cmbSiteType.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.cmbSiteType, "Show Sites with the Selected SiteType.")
        '
        'btnShowAllSites
        '
        Me.btnShowAllSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllSites.Location = New System.Drawing.Point(0, 30)
        Me.btnShowAllSites.Name = "btnShowAllSites"
        Me.btnShowAllSites.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllSites.TabIndex = 25
        Me.btnShowAllSites.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllSites, "Remove constraints, Show All Sites")
        Me.btnShowAllSites.UseVisualStyleBackColor = True
        '
        'lblSitesGridTitle
        '
        Me.lblSitesGridTitle.AutoSize = True
        Me.lblSitesGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblSitesGridTitle.Name = "lblSitesGridTitle"
        Me.lblSitesGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblSitesGridTitle.TabIndex = 24
        Me.lblSitesGridTitle.Text = "grid Heading"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(443, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Class"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbClassSites
        '
        Me.cmbClassSites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClassSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbClassSites.Location = New System.Drawing.Point(443, 32)
        Me.cmbClassSites.Name = "cmbClassSites"
        Me.cmbClassSites.Size = New System.Drawing.Size(104, 21)
        Me.cmbClassSites.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmbClassSites, "Show Sites with the Selected Class.")
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(74, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "CustomerName"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCustomerSites
        '
        Me.cmbCustomerSites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomerSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustomerSites.Location = New System.Drawing.Point(74, 32)
        Me.cmbCustomerSites.Name = "cmbCustomerSites"
        Me.cmbCustomerSites.Size = New System.Drawing.Size(134, 21)
        Me.cmbCustomerSites.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbCustomerSites, "Show Sites for the Selected Customer.")
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(207, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "SiteName"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSiteName
        '
        Me.cmbSiteName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSiteName.Location = New System.Drawing.Point(207, 32)
        Me.cmbSiteName.Name = "cmbSiteName"
        Me.cmbSiteName.Size = New System.Drawing.Size(132, 21)
        Me.cmbSiteName.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbSiteName, "Show Sites with the Selected SiteName.")
        '
        'DGSites
        '
        Me.DGSites.AllowUserToAddRows = False
        Me.DGSites.AllowUserToResizeRows = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGSites.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DGSites.Location = New System.Drawing.Point(0, 80)
        Me.DGSites.MultiSelect = False
        Me.DGSites.Name = "DGSites"
        Me.DGSites.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGSites.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DGSites.Size = New System.Drawing.Size(687, 201)
        Me.DGSites.TabIndex = 55
        Me.DGSites.Text = "Site List"
        '
        'JobsTab
        '
        Me.JobsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.JobsTab.Controls.Add(Me.grpBtnJobs)
        Me.JobsTab.Controls.Add(Me.grpSelJobs)
        Me.JobsTab.Controls.Add(Me.DGJobs)
        Me.JobsTab.ImageIndex = 3
        Me.JobsTab.Location = New System.Drawing.Point(4, 23)
        Me.JobsTab.Name = "JobsTab"
        Me.JobsTab.Size = New System.Drawing.Size(1440, 381)
        Me.JobsTab.TabIndex = 3
        Me.JobsTab.Text = "Jobs"
        Me.JobsTab.ToolTipText = "List Jobs"
        '
        'grpBtnJobs
        '
        Me.grpBtnJobs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpBtnJobs.Controls.Add(Me.btnCreateJobs)
        Me.grpBtnJobs.Controls.Add(Me.btnDeleteJobsAll)
        Me.grpBtnJobs.Controls.Add(Me.btnDeleteJobsAllDisplayed)
        Me.grpBtnJobs.Controls.Add(Me.btnDisplayJobs)
        Me.grpBtnJobs.Controls.Add(Me.btnDeleteJobs)
        Me.grpBtnJobs.Controls.Add(Me.btnAddJobs)
        Me.grpBtnJobs.Location = New System.Drawing.Point(90, 297)
        Me.grpBtnJobs.Name = "grpBtnJobs"
        Me.grpBtnJobs.Size = New System.Drawing.Size(621, 48)
        Me.grpBtnJobs.TabIndex = 57
        Me.grpBtnJobs.TabStop = False
        '
        'btnCreateJobs
        '
        Me.btnCreateJobs.Location = New System.Drawing.Point(497, 16)
        Me.btnCreateJobs.Name = "btnCreateJobs"
        Me.btnCreateJobs.Size = New System.Drawing.Size(100, 24)
        Me.btnCreateJobs.TabIndex = 62
        Me.btnCreateJobs.Text = "Create Jobs"
        Me.ToolTip1.SetToolTip(Me.btnCreateJobs, "Add a Group of Jobs")
        '
        'btnDeleteJobsAll
        '
        Me.btnDeleteJobsAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeleteJobsAll.Name = "btnDeleteJobsAll"
        Me.btnDeleteJobsAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteJobsAll.TabIndex = 58
        Me.btnDeleteJobsAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteJobsAll, "Delete all Jobs.")
        '
        'btnDeleteJobsAllDisplayed
        '
        Me.btnDeleteJobsAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeleteJobsAllDisplayed.Name = "btnDeleteJobsAllDisplayed"
        Me.btnDeleteJobsAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteJobsAllDisplayed.TabIndex = 57
        Me.btnDeleteJobsAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteJobsAllDisplayed, "Delete all Jobs in the current display list.")
        '
        'btnDisplayJobs
        '
        Me.btnDisplayJobs.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplayJobs.Name = "btnDisplayJobs"
        Me.btnDisplayJobs.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayJobs.TabIndex = 56
        Me.btnDisplayJobs.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayJobs, "Display or Edit the Job")
        '
        'btnDeleteJobs
        '
        Me.btnDeleteJobs.Location = New System.Drawing.Point(195, 16)
        Me.btnDeleteJobs.Name = "btnDeleteJobs"
        Me.btnDeleteJobs.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteJobs.TabIndex = 55
        Me.btnDeleteJobs.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteJobs, "Delete the currently selected Job.")
        '
        'btnAddJobs
        '
        Me.btnAddJobs.Location = New System.Drawing.Point(109, 16)
        Me.btnAddJobs.Name = "btnAddJobs"
        Me.btnAddJobs.Size = New System.Drawing.Size(75, 24)
        Me.btnAddJobs.TabIndex = 54
        Me.btnAddJobs.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddJobs, "Add a New Job.")
        '
        'grpSelJobs
        '
        Me.grpSelJobs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSelJobs.Controls.Add(Me.ddlJobsOnOrAfter)
        Me.grpSelJobs.Controls.Add(Me.Label27)
        Me.grpSelJobs.Controls.Add(Me.cmbJob_IDJobs)
        Me.grpSelJobs.Controls.Add(Me.Label18)
        Me.grpSelJobs.Controls.Add(Me.cmbSiteNameJobs)
        Me.grpSelJobs.Controls.Add(Me.btnShowAllJobs)
        Me.grpSelJobs.Controls.Add(Me.lblJobsGridTitle)
        Me.grpSelJobs.Controls.Add(Me.Label17)
        Me.grpSelJobs.Controls.Add(Me.cmbDateJobs)
        Me.grpSelJobs.Controls.Add(Me.Label15)
        Me.grpSelJobs.Controls.Add(Me.cmbSiteJobs)
        Me.grpSelJobs.Controls.Add(Me.cmbFunctionsJobs)
        Me.grpSelJobs.Controls.Add(Me.Label14)
        Me.grpSelJobs.Controls.Add(Me.Label10)
        Me.grpSelJobs.Controls.Add(Me.cmbStatusJobs)
        Me.grpSelJobs.Controls.Add(Me.Label11)
        Me.grpSelJobs.Controls.Add(Me.cmbCustomerJobs)
        Me.grpSelJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelJobs.Location = New System.Drawing.Point(0, 0)
        Me.grpSelJobs.Name = "grpSelJobs"
        Me.grpSelJobs.Size = New System.Drawing.Size(1126, 83)
        Me.grpSelJobs.TabIndex = 56
        Me.grpSelJobs.TabStop = False
        Me.grpSelJobs.Text = "Display Jobs"
        Me.ToolTip1.SetToolTip(Me.grpSelJobs, "Selectors (excluding Functions) restrict the available selections to only existin" & _
                "g combinations")
        '
        'ddlJobsOnOrAfter
        '
        Me.ddlJobsOnOrAfter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlJobsOnOrAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlJobsOnOrAfter.Location = New System.Drawing.Point(597, 32)
        Me.ddlJobsOnOrAfter.Name = "ddlJobsOnOrAfter"
        Me.ddlJobsOnOrAfter.Size = New System.Drawing.Size(94, 21)
        Me.ddlJobsOnOrAfter.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ddlJobsOnOrAfter, "Show Jobs On, After, or Before the Selected Date.")
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(73, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 16)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Job_ID"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbJob_IDJobs
        '
        Me.cmbJob_IDJobs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJob_IDJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJob_IDJobs.Location = New System.Drawing.Point(73, 32)
        Me.cmbJob_IDJobs.Name = "cmbJob_IDJobs"
        Me.cmbJob_IDJobs.Size = New System.Drawing.Size(58, 21)
        Me.cmbJob_IDJobs.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.cmbJob_IDJobs, "Show Jobs with the Selected Job_ID.")
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(279, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(135, 16)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "SiteName"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSiteNameJobs
        '
        Me.cmbSiteNameJobs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteNameJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSiteNameJobs.Location = New System.Drawing.Point(279, 32)
        Me.cmbSiteNameJobs.Name = "cmbSiteNameJobs"
        Me.cmbSiteNameJobs.Size = New System.Drawing.Size(135, 21)
        Me.cmbSiteNameJobs.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.cmbSiteNameJobs, "Show Jobs for the Selected Site Type/Name.")
        '
        'btnShowAllJobs
        '
        Me.btnShowAllJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllJobs.Location = New System.Drawing.Point(0, 30)
        Me.btnShowAllJobs.Name = "btnShowAllJobs"
        Me.btnShowAllJobs.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllJobs.TabIndex = 24
        Me.btnShowAllJobs.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllJobs, "Remove constraints, Show All Jobs")
        Me.btnShowAllJobs.UseVisualStyleBackColor = True
        '
        'lblJobsGridTitle
        '
        Me.lblJobsGridTitle.AutoSize = True
        Me.lblJobsGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblJobsGridTitle.Name = "lblJobsGridTitle"
        Me.lblJobsGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblJobsGridTitle.TabIndex = 23
        Me.lblJobsGridTitle.Text = "grid Heading"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(597, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 16)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Start Date"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbDateJobs
        '
        Me.cmbDateJobs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDateJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDateJobs.Location = New System.Drawing.Point(597, 53)
        Me.cmbDateJobs.Name = "cmbDateJobs"
        Me.cmbDateJobs.Size = New System.Drawing.Size(94, 21)
        Me.cmbDateJobs.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.cmbDateJobs, "Show Jobs with the Selected Start Date.")
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(414, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(183, 16)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "CustomerSite"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSiteJobs
        '
        Me.cmbSiteJobs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSiteJobs.Location = New System.Drawing.Point(414, 32)
        Me.cmbSiteJobs.Name = "cmbSiteJobs"
        Me.cmbSiteJobs.Size = New System.Drawing.Size(183, 21)
        Me.cmbSiteJobs.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.cmbSiteJobs, "Show Jobs for the Selected Site.")
        '
        'cmbFunctionsJobs
        '
        Me.cmbFunctionsJobs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunctionsJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFunctionsJobs.Location = New System.Drawing.Point(743, 32)
        Me.cmbFunctionsJobs.Name = "cmbFunctionsJobs"
        Me.cmbFunctionsJobs.Size = New System.Drawing.Size(184, 21)
        Me.cmbFunctionsJobs.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.cmbFunctionsJobs, "Show Jobs with the Selected Function Condition.")
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(743, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(184, 16)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Functions"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(691, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Status"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbStatusJobs
        '
        Me.cmbStatusJobs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatusJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatusJobs.Location = New System.Drawing.Point(691, 32)
        Me.cmbStatusJobs.Name = "cmbStatusJobs"
        Me.cmbStatusJobs.Size = New System.Drawing.Size(52, 21)
        Me.cmbStatusJobs.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmbStatusJobs, "Show Jobs with the Selected Status.")
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(131, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "CustomerName"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCustomerJobs
        '
        Me.cmbCustomerJobs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomerJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustomerJobs.Location = New System.Drawing.Point(131, 32)
        Me.cmbCustomerJobs.Name = "cmbCustomerJobs"
        Me.cmbCustomerJobs.Size = New System.Drawing.Size(148, 21)
        Me.cmbCustomerJobs.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbCustomerJobs, "Show Jobs for the Selected Customer.")
        '
        'DGJobs
        '
        Me.DGJobs.AllowUserToAddRows = False
        Me.DGJobs.AllowUserToResizeRows = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGJobs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DGJobs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGJobs.Location = New System.Drawing.Point(3, 89)
        Me.DGJobs.Name = "DGJobs"
        Me.DGJobs.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGJobs.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DGJobs.Size = New System.Drawing.Size(687, 201)
        Me.DGJobs.TabIndex = 55
        '
        'AsssTab
        '
        Me.AsssTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AsssTab.Controls.Add(Me.grpBtnAsss)
        Me.AsssTab.Controls.Add(Me.DGAsss)
        Me.AsssTab.Controls.Add(Me.grpSelAsss)
        Me.AsssTab.ImageIndex = 4
        Me.AsssTab.Location = New System.Drawing.Point(4, 23)
        Me.AsssTab.Name = "AsssTab"
        Me.AsssTab.Size = New System.Drawing.Size(1440, 381)
        Me.AsssTab.TabIndex = 4
        Me.AsssTab.Text = "Job Assignments"
        Me.AsssTab.ToolTipText = "List Job Assignments"
        Me.AsssTab.UseVisualStyleBackColor = True
        '
        'grpBtnAsss
        '
        Me.grpBtnAsss.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpBtnAsss.Controls.Add(Me.btnAddAsss)
        Me.grpBtnAsss.Controls.Add(Me.btnSetAssignments)
        Me.grpBtnAsss.Controls.Add(Me.btnDeleteAsssAll)
        Me.grpBtnAsss.Controls.Add(Me.btnDeleteAsssAllDisplayed)
        Me.grpBtnAsss.Controls.Add(Me.btnDisplayAsss)
        Me.grpBtnAsss.Controls.Add(Me.btnDeleteAsss)
        Me.grpBtnAsss.Location = New System.Drawing.Point(101, 311)
        Me.grpBtnAsss.Name = "grpBtnAsss"
        Me.grpBtnAsss.Size = New System.Drawing.Size(621, 48)
        Me.grpBtnAsss.TabIndex = 59
        Me.grpBtnAsss.TabStop = False
        '
        'btnAddAsss
        '
        Me.btnAddAsss.Location = New System.Drawing.Point(109, 16)
        Me.btnAddAsss.Name = "btnAddAsss"
        Me.btnAddAsss.Size = New System.Drawing.Size(75, 24)
        Me.btnAddAsss.TabIndex = 64
        Me.btnAddAsss.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddAsss, "Add New Assignment.")
        '
        'btnSetAssignments
        '
        Me.btnSetAssignments.Location = New System.Drawing.Point(497, 16)
        Me.btnSetAssignments.Name = "btnSetAssignments"
        Me.btnSetAssignments.Size = New System.Drawing.Size(100, 24)
        Me.btnSetAssignments.TabIndex = 63
        Me.btnSetAssignments.Text = "Set Assignments"
        Me.ToolTip1.SetToolTip(Me.btnSetAssignments, "Set a Group of Assignment Values")
        '
        'btnDeleteAsssAll
        '
        Me.btnDeleteAsssAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeleteAsssAll.Name = "btnDeleteAsssAll"
        Me.btnDeleteAsssAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteAsssAll.TabIndex = 58
        Me.btnDeleteAsssAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteAsssAll, "Delete all Assignments")
        '
        'btnDeleteAsssAllDisplayed
        '
        Me.btnDeleteAsssAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeleteAsssAllDisplayed.Name = "btnDeleteAsssAllDisplayed"
        Me.btnDeleteAsssAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteAsssAllDisplayed.TabIndex = 57
        Me.btnDeleteAsssAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteAsssAllDisplayed, "Delete all Assignments in the current display list.")
        '
        'btnDisplayAsss
        '
        Me.btnDisplayAsss.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplayAsss.Name = "btnDisplayAsss"
        Me.btnDisplayAsss.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayAsss.TabIndex = 56
        Me.btnDisplayAsss.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayAsss, "Display or Edit the Assignment")
        '
        'btnDeleteAsss
        '
        Me.btnDeleteAsss.Location = New System.Drawing.Point(195, 16)
        Me.btnDeleteAsss.Name = "btnDeleteAsss"
        Me.btnDeleteAsss.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteAsss.TabIndex = 55
        Me.btnDeleteAsss.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteAsss, "Delete the currently selected Assignment.")
        '
        'DGAsss
        '
        Me.DGAsss.AllowUserToAddRows = False
        Me.DGAsss.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGAsss.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DGAsss.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGAsss.Location = New System.Drawing.Point(21, 91)
        Me.DGAsss.Name = "DGAsss"
        Me.DGAsss.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGAsss.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DGAsss.Size = New System.Drawing.Size(687, 201)
        Me.DGAsss.TabIndex = 58
        '
        'grpSelAsss
        '
        Me.grpSelAsss.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSelAsss.Controls.Add(Me.lblAmtNotPaid)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssOnOrAfter)
        Me.grpSelAsss.Controls.Add(Me.Label33)
        Me.grpSelAsss.Controls.Add(Me.cmbJobTitleAsss)
        Me.grpSelAsss.Controls.Add(Me.Label20)
        Me.grpSelAsss.Controls.Add(Me.cmbJob_IDAsss)
        Me.grpSelAsss.Controls.Add(Me.Label19)
        Me.grpSelAsss.Controls.Add(Me.cmbSiteNameAsss)
        Me.grpSelAsss.Controls.Add(Me.btnShowAllAsss)
        Me.grpSelAsss.Controls.Add(Me.lblAsssGridTitle)
        Me.grpSelAsss.Controls.Add(Me.Label21)
        Me.grpSelAsss.Controls.Add(Me.cmbDateAsss)
        Me.grpSelAsss.Controls.Add(Me.Label22)
        Me.grpSelAsss.Controls.Add(Me.cmbSiteAsss)
        Me.grpSelAsss.Controls.Add(Me.cmbFunctionsAsss)
        Me.grpSelAsss.Controls.Add(Me.Label23)
        Me.grpSelAsss.Controls.Add(Me.Label24)
        Me.grpSelAsss.Controls.Add(Me.cmbStatusAsss)
        Me.grpSelAsss.Controls.Add(Me.Label25)
        Me.grpSelAsss.Controls.Add(Me.cmbCustomerAsss)
        Me.grpSelAsss.Controls.Add(Me.Label26)
        Me.grpSelAsss.Controls.Add(Me.cmbRefAsss)
        Me.grpSelAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelAsss.Location = New System.Drawing.Point(0, 0)
        Me.grpSelAsss.Name = "grpSelAsss"
        Me.grpSelAsss.Size = New System.Drawing.Size(1437, 85)
        Me.grpSelAsss.TabIndex = 57
        Me.grpSelAsss.TabStop = False
        Me.grpSelAsss.Text = "Display Job Assignments"
        Me.ToolTip1.SetToolTip(Me.grpSelAsss, "Selectors (excluding Function) restrict the available selections to only existing" & _
                " combinations")
        '
        'lblAmtNotPaid
        '
        Me.lblAmtNotPaid.BackColor = System.Drawing.Color.White
        Me.lblAmtNotPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmtNotPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmtNotPaid.Location = New System.Drawing.Point(1182, 54)
        Me.lblAmtNotPaid.Name = "lblAmtNotPaid"
        Me.lblAmtNotPaid.Size = New System.Drawing.Size(100, 20)
        Me.lblAmtNotPaid.TabIndex = 38
        Me.lblAmtNotPaid.Text = "test"
        Me.ToolTip1.SetToolTip(Me.lblAmtNotPaid, "Total (non Canceled) Fees")
        Me.lblAmtNotPaid.Visible = False
        '
        'ddlAsssOnOrAfter
        '
        Me.ddlAsssOnOrAfter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssOnOrAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssOnOrAfter.Location = New System.Drawing.Point(905, 32)
        Me.ddlAsssOnOrAfter.Name = "ddlAsssOnOrAfter"
        Me.ddlAsssOnOrAfter.Size = New System.Drawing.Size(94, 21)
        Me.ddlAsssOnOrAfter.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.ddlAsssOnOrAfter, "Show Assignments On, After, or Before the Selected Date.")
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(131, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(308, 16)
        Me.Label33.TabIndex = 30
        Me.Label33.Text = "JobTitle"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbJobTitleAsss
        '
        Me.cmbJobTitleAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJobTitleAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobTitleAsss.Location = New System.Drawing.Point(131, 32)
        Me.cmbJobTitleAsss.Name = "cmbJobTitleAsss"
        Me.cmbJobTitleAsss.Size = New System.Drawing.Size(308, 21)
        Me.cmbJobTitleAsss.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.cmbJobTitleAsss, "Show Assignments for the Selected JobTitle.")
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(74, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 16)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Job_ID"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbJob_IDAsss
        '
        Me.cmbJob_IDAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJob_IDAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJob_IDAsss.Location = New System.Drawing.Point(74, 32)
        Me.cmbJob_IDAsss.Name = "cmbJob_IDAsss"
        Me.cmbJob_IDAsss.Size = New System.Drawing.Size(58, 21)
        Me.cmbJob_IDAsss.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.cmbJob_IDAsss, "Show Assignments with the Selected Job_ID.")
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(587, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(135, 16)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "SiteName"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSiteNameAsss
        '
        Me.cmbSiteNameAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteNameAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSiteNameAsss.Location = New System.Drawing.Point(587, 32)
        Me.cmbSiteNameAsss.Name = "cmbSiteNameAsss"
        Me.cmbSiteNameAsss.Size = New System.Drawing.Size(135, 21)
        Me.cmbSiteNameAsss.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.cmbSiteNameAsss, "Show Assignments for the Selected Site Type/Name.")
        '
        'btnShowAllAsss
        '
        Me.btnShowAllAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllAsss.Location = New System.Drawing.Point(0, 30)
        Me.btnShowAllAsss.Name = "btnShowAllAsss"
        Me.btnShowAllAsss.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllAsss.TabIndex = 24
        Me.btnShowAllAsss.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllAsss, "Remove constraints, Show All Assignments")
        Me.btnShowAllAsss.UseVisualStyleBackColor = True
        '
        'lblAsssGridTitle
        '
        Me.lblAsssGridTitle.AutoSize = True
        Me.lblAsssGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblAsssGridTitle.Name = "lblAsssGridTitle"
        Me.lblAsssGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblAsssGridTitle.TabIndex = 23
        Me.lblAsssGridTitle.Text = "grid Heading"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(905, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 16)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Start Date"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbDateAsss
        '
        Me.cmbDateAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDateAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDateAsss.Location = New System.Drawing.Point(905, 53)
        Me.cmbDateAsss.Name = "cmbDateAsss"
        Me.cmbDateAsss.Size = New System.Drawing.Size(94, 21)
        Me.cmbDateAsss.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.cmbDateAsss, "Show Assignments with the Selected Start Date.")
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(722, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(183, 16)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "CustomerSite"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSiteAsss
        '
        Me.cmbSiteAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSiteAsss.Location = New System.Drawing.Point(722, 32)
        Me.cmbSiteAsss.Name = "cmbSiteAsss"
        Me.cmbSiteAsss.Size = New System.Drawing.Size(183, 21)
        Me.cmbSiteAsss.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.cmbSiteAsss, "Show Assignments for the Selected Site.")
        '
        'cmbFunctionsAsss
        '
        Me.cmbFunctionsAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunctionsAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFunctionsAsss.Location = New System.Drawing.Point(1182, 32)
        Me.cmbFunctionsAsss.Name = "cmbFunctionsAsss"
        Me.cmbFunctionsAsss.Size = New System.Drawing.Size(244, 21)
        Me.cmbFunctionsAsss.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.cmbFunctionsAsss, "Show Assignments with the Selected Function Condition.")
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1182, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(209, 16)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Functions"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(1130, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 16)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Status"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbStatusAsss
        '
        Me.cmbStatusAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatusAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatusAsss.Location = New System.Drawing.Point(1130, 32)
        Me.cmbStatusAsss.Name = "cmbStatusAsss"
        Me.cmbStatusAsss.Size = New System.Drawing.Size(52, 21)
        Me.cmbStatusAsss.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmbStatusAsss, "Show Assignments with the Selected Status.")
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(439, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(148, 16)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "CustomerName"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCustomerAsss
        '
        Me.cmbCustomerAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomerAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustomerAsss.Location = New System.Drawing.Point(439, 32)
        Me.cmbCustomerAsss.Name = "cmbCustomerAsss"
        Me.cmbCustomerAsss.Size = New System.Drawing.Size(148, 21)
        Me.cmbCustomerAsss.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbCustomerAsss, "Show Assignments for the Selected Customer.")
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(999, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(131, 16)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Employee"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbRefAsss
        '
        Me.cmbRefAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRefAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRefAsss.Location = New System.Drawing.Point(999, 32)
        Me.cmbRefAsss.Name = "cmbRefAsss"
        Me.cmbRefAsss.Size = New System.Drawing.Size(131, 21)
        Me.cmbRefAsss.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbRefAsss, "Show Assignments for the Selected Employee.")
        '
        'ilAllView
        '
        Me.ilAllView.ImageStream = CType(resources.GetObject("ilAllView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilAllView.TransparentColor = System.Drawing.Color.Transparent
        Me.ilAllView.Images.SetKeyName(0, "user.bmp")
        Me.ilAllView.Images.SetKeyName(1, "Web.png")
        Me.ilAllView.Images.SetKeyName(2, "userAccounts.bmp")
        Me.ilAllView.Images.SetKeyName(3, "TaskHS.png")
        Me.ilAllView.Images.SetKeyName(4, "FontDialogHS.png")
        Me.ilAllView.Images.SetKeyName(5, "Employee.jpg")
        Me.ilAllView.Images.SetKeyName(6, "HtmlBalanceBracesHS.png")
        '
        'HP
        '
        Me.HP.HelpNamespace = CType(HelpProvider1.GetValue("HelpProvider1.HelpNamespace", GetType(String)), String)
        '
        'formAllList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1506, 540)
        Me.Controls.Add(Me.TC)
        Me.HelpButton = True
        Me.HP.SetHelpKeyword(Me, "Overview")
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me, "Overview")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formAllList"
        Me.HP.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.Text = "All List Form"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TC.ResumeLayout(False)
        Me.EmpsTab.ResumeLayout(False)
        Me.grpSelRefs.ResumeLayout(False)
        Me.grpSelRefs.PerformLayout()
        CType(Me.DGRefs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBtnRefs.ResumeLayout(False)
        Me.TeamsTab.ResumeLayout(False)
        Me.grpSelTeams.ResumeLayout(False)
        Me.grpSelTeams.PerformLayout()
        Me.grpBtnTeams.ResumeLayout(False)
        CType(Me.DGTeams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TMemsTab.ResumeLayout(False)
        Me.grpBtnTmems.ResumeLayout(False)
        Me.grpSelTmems.ResumeLayout(False)
        Me.grpSelTmems.PerformLayout()
        CType(Me.DGTMems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomersTab.ResumeLayout(False)
        Me.grpBtnCustomers.ResumeLayout(False)
        Me.grpSelCustomers.ResumeLayout(False)
        Me.grpSelCustomers.PerformLayout()
        CType(Me.DGCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SitesTab.ResumeLayout(False)
        Me.grpBtnSites.ResumeLayout(False)
        Me.grpSelSites.ResumeLayout(False)
        Me.grpSelSites.PerformLayout()
        CType(Me.DGSites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JobsTab.ResumeLayout(False)
        Me.grpBtnJobs.ResumeLayout(False)
        Me.grpSelJobs.ResumeLayout(False)
        Me.grpSelJobs.PerformLayout()
        CType(Me.DGJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AsssTab.ResumeLayout(False)
        Me.grpBtnAsss.ResumeLayout(False)
        CType(Me.DGAsss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelAsss.ResumeLayout(False)
        Me.grpSelAsss.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
