Partial Public Class formQuickAdd
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TC = New System.Windows.Forms.TabControl
        Me.EmpsTab = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.gbAddRefs = New System.Windows.Forms.GroupBox
        Me.lblNumber10 = New System.Windows.Forms.Label
        Me.txtEmail10 = New System.Windows.Forms.TextBox
        Me.txtLastName10 = New System.Windows.Forms.TextBox
        Me.txtFirstName10 = New System.Windows.Forms.TextBox
        Me.lblNumber9 = New System.Windows.Forms.Label
        Me.txtEmail9 = New System.Windows.Forms.TextBox
        Me.txtLastName9 = New System.Windows.Forms.TextBox
        Me.txtFirstName9 = New System.Windows.Forms.TextBox
        Me.lblNumber8 = New System.Windows.Forms.Label
        Me.txtEmail8 = New System.Windows.Forms.TextBox
        Me.txtLastName8 = New System.Windows.Forms.TextBox
        Me.txtFirstName8 = New System.Windows.Forms.TextBox
        Me.lblNumber7 = New System.Windows.Forms.Label
        Me.txtEmail7 = New System.Windows.Forms.TextBox
        Me.txtLastName7 = New System.Windows.Forms.TextBox
        Me.txtFirstName7 = New System.Windows.Forms.TextBox
        Me.lblNumber6 = New System.Windows.Forms.Label
        Me.txtEmail6 = New System.Windows.Forms.TextBox
        Me.txtLastName6 = New System.Windows.Forms.TextBox
        Me.txtFirstName6 = New System.Windows.Forms.TextBox
        Me.lblNumber5 = New System.Windows.Forms.Label
        Me.txtEmail5 = New System.Windows.Forms.TextBox
        Me.txtLastName5 = New System.Windows.Forms.TextBox
        Me.txtFirstName5 = New System.Windows.Forms.TextBox
        Me.lblNumber4 = New System.Windows.Forms.Label
        Me.txtEmail4 = New System.Windows.Forms.TextBox
        Me.txtLastName4 = New System.Windows.Forms.TextBox
        Me.txtFirstName4 = New System.Windows.Forms.TextBox
        Me.lblNumber3 = New System.Windows.Forms.Label
        Me.txtEmail3 = New System.Windows.Forms.TextBox
        Me.txtLastName3 = New System.Windows.Forms.TextBox
        Me.txtFirstName3 = New System.Windows.Forms.TextBox
        Me.lblNumber2 = New System.Windows.Forms.Label
        Me.txtEmail2 = New System.Windows.Forms.TextBox
        Me.txtLastName2 = New System.Windows.Forms.TextBox
        Me.txtFirstName2 = New System.Windows.Forms.TextBox
        Me.lblNumber1 = New System.Windows.Forms.Label
        Me.txtEmail1 = New System.Windows.Forms.TextBox
        Me.txtLastName1 = New System.Windows.Forms.TextBox
        Me.txtFirstName1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpBtnRefs = New System.Windows.Forms.GroupBox
        Me.btnRefsClose = New System.Windows.Forms.Button
        Me.btnRefsClear = New System.Windows.Forms.Button
        Me.btnRefsSave = New System.Windows.Forms.Button
        Me.TeamsTab = New System.Windows.Forms.TabPage
        Me.grpBtnTeams = New System.Windows.Forms.GroupBox
        Me.btnTeamsClose = New System.Windows.Forms.Button
        Me.btnTeamClear = New System.Windows.Forms.Button
        Me.btnTeamSave = New System.Windows.Forms.Button
        Me.gbAddTeams = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNN10 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNN9 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNN8 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtNN7 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtNN6 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtNN5 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtNN4 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtNN3 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtNN2 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtNN1 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.TmemsTab = New System.Windows.Forms.TabPage
        Me.grpBtnTmems = New System.Windows.Forms.GroupBox
        Me.btnTmemClose = New System.Windows.Forms.Button
        Me.btnTmemClear = New System.Windows.Forms.Button
        Me.btnTmemAdd = New System.Windows.Forms.Button
        Me.gbAddTmems = New System.Windows.Forms.GroupBox
        Me.cmbTMTeam10 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam9 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam8 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam7 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam6 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam5 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam4 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam3 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam2 = New System.Windows.Forms.ComboBox
        Me.cmbTMTeam1 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp10 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp9 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp8 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp7 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp6 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp5 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp4 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp3 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp2 = New System.Windows.Forms.ComboBox
        Me.cmbTMEmp1 = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.CustsTab = New System.Windows.Forms.TabPage
        Me.Button2 = New System.Windows.Forms.Button
        Me.grpBtnSchClub = New System.Windows.Forms.GroupBox
        Me.btnOrgsClose = New System.Windows.Forms.Button
        Me.btnOrgsClear = New System.Windows.Forms.Button
        Me.btnOrgsAdd = New System.Windows.Forms.Button
        Me.gbAddOrgs = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtOrgName10 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtOrgName9 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtOrgName8 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtOrgName7 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtOrgName6 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtOrgName5 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtOrgName4 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtOrgName3 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtOrgName2 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtOrgName1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.SitesTab = New System.Windows.Forms.TabPage
        Me.grpBtnSites = New System.Windows.Forms.GroupBox
        Me.btnSitesClose = New System.Windows.Forms.Button
        Me.btnSitesClear = New System.Windows.Forms.Button
        Me.btnSitesAdd = New System.Windows.Forms.Button
        Me.gbAddSites = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cmbSitesCust = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtSiteName10 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtSiteName9 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtSiteName8 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtSiteName7 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtSiteName6 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtSiteName5 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtSiteName4 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtSiteName3 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtSiteName2 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtSiteName1 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.JobsTab = New System.Windows.Forms.TabPage
        Me.Label58 = New System.Windows.Forms.Label
        Me.cmbSiteName = New System.Windows.Forms.ComboBox
        Me.gbAddGames = New System.Windows.Forms.GroupBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.cmbCustSite10 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite9 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite8 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite7 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite6 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite5 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite4 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite3 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite2 = New System.Windows.Forms.ComboBox
        Me.cmbCustSite1 = New System.Windows.Forms.ComboBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.cmbJobsCust = New System.Windows.Forms.ComboBox
        Me.dtpGameTime10 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate10 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime9 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate9 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime8 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate8 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime7 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate7 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime6 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate6 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime5 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate5 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime4 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate4 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime3 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate3 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime2 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate2 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameTime1 = New System.Windows.Forms.DateTimePicker
        Me.dtpGameDate1 = New System.Windows.Forms.DateTimePicker
        Me.cmbCust10 = New System.Windows.Forms.ComboBox
        Me.cmbCust9 = New System.Windows.Forms.ComboBox
        Me.cmbCust8 = New System.Windows.Forms.ComboBox
        Me.cmbCust7 = New System.Windows.Forms.ComboBox
        Me.cmbCust6 = New System.Windows.Forms.ComboBox
        Me.cmbCust5 = New System.Windows.Forms.ComboBox
        Me.cmbCust4 = New System.Windows.Forms.ComboBox
        Me.cmbCust3 = New System.Windows.Forms.ComboBox
        Me.cmbCust2 = New System.Windows.Forms.ComboBox
        Me.cmbCust1 = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.grpBtnGames = New System.Windows.Forms.GroupBox
        Me.btnGamesClose = New System.Windows.Forms.Button
        Me.btnGamesClear = New System.Windows.Forms.Button
        Me.btnGamesAdd = New System.Windows.Forms.Button
        Me.AsssTab = New System.Windows.Forms.TabPage
        Me.gbAddAsss = New System.Windows.Forms.GroupBox
        Me.cmbAsssEmp10 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp9 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp8 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp7 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp6 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp5 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp4 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp3 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp2 = New System.Windows.Forms.ComboBox
        Me.cmbAsssEmp1 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob10 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob9 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob8 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob7 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob6 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob5 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob4 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob3 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob2 = New System.Windows.Forms.ComboBox
        Me.cmbAssJob1 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.grpBtnAsss = New System.Windows.Forms.GroupBox
        Me.btnAsssClose = New System.Windows.Forms.Button
        Me.btnAsssClear = New System.Windows.Forms.Button
        Me.btnAsssAdd = New System.Windows.Forms.Button
        Me.ilAllView = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.SF1 = New System.Windows.Forms.SaveFileDialog
        Me.TC.SuspendLayout()
        Me.EmpsTab.SuspendLayout()
        Me.gbAddRefs.SuspendLayout()
        Me.grpBtnRefs.SuspendLayout()
        Me.TeamsTab.SuspendLayout()
        Me.grpBtnTeams.SuspendLayout()
        Me.gbAddTeams.SuspendLayout()
        Me.TmemsTab.SuspendLayout()
        Me.grpBtnTmems.SuspendLayout()
        Me.gbAddTmems.SuspendLayout()
        Me.CustsTab.SuspendLayout()
        Me.grpBtnSchClub.SuspendLayout()
        Me.gbAddOrgs.SuspendLayout()
        Me.SitesTab.SuspendLayout()
        Me.grpBtnSites.SuspendLayout()
        Me.gbAddSites.SuspendLayout()
        Me.JobsTab.SuspendLayout()
        Me.gbAddGames.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpBtnGames.SuspendLayout()
        Me.AsssTab.SuspendLayout()
        Me.gbAddAsss.SuspendLayout()
        Me.grpBtnAsss.SuspendLayout()
        Me.SuspendLayout()
        '
        'TC
        '
        Me.TC.Controls.Add(Me.EmpsTab)
        Me.TC.Controls.Add(Me.TeamsTab)
        Me.TC.Controls.Add(Me.TmemsTab)
        Me.TC.Controls.Add(Me.CustsTab)
        Me.TC.Controls.Add(Me.SitesTab)
        Me.TC.Controls.Add(Me.JobsTab)
        Me.TC.Controls.Add(Me.AsssTab)
        Me.HP.SetHelpKeyword(Me.TC, "Overview")
        Me.HP.SetHelpNavigator(Me.TC, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me.TC, "Overview")
        Me.TC.ImageList = Me.ilAllView
        Me.TC.Location = New System.Drawing.Point(-2, 12)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.HP.SetShowHelp(Me.TC, True)
        Me.TC.ShowToolTips = True
        Me.TC.Size = New System.Drawing.Size(900, 554)
        Me.TC.TabIndex = 0
        '
        'EmpsTab
        '
        Me.EmpsTab.AutoScroll = True
        Me.EmpsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EmpsTab.Controls.Add(Me.Button1)
        Me.EmpsTab.Controls.Add(Me.gbAddRefs)
        Me.EmpsTab.Controls.Add(Me.grpBtnRefs)
        Me.EmpsTab.ImageIndex = 0
        Me.EmpsTab.Location = New System.Drawing.Point(4, 23)
        Me.EmpsTab.Name = "EmpsTab"
        Me.EmpsTab.Size = New System.Drawing.Size(892, 527)
        Me.EmpsTab.TabIndex = 0
        Me.EmpsTab.Text = "Employees"
        Me.EmpsTab.ToolTipText = "List Employees"
        Me.EmpsTab.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(643, 468)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 24)
        Me.Button1.TabIndex = 60
        Me.Button1.Text = "QNumber"
        Me.ToolTip1.SetToolTip(Me.Button1, "Delete all Employees.")
        Me.Button1.Visible = False
        '
        'gbAddRefs
        '
        Me.gbAddRefs.Controls.Add(Me.lblNumber10)
        Me.gbAddRefs.Controls.Add(Me.txtEmail10)
        Me.gbAddRefs.Controls.Add(Me.txtLastName10)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName10)
        Me.gbAddRefs.Controls.Add(Me.lblNumber9)
        Me.gbAddRefs.Controls.Add(Me.txtEmail9)
        Me.gbAddRefs.Controls.Add(Me.txtLastName9)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName9)
        Me.gbAddRefs.Controls.Add(Me.lblNumber8)
        Me.gbAddRefs.Controls.Add(Me.txtEmail8)
        Me.gbAddRefs.Controls.Add(Me.txtLastName8)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName8)
        Me.gbAddRefs.Controls.Add(Me.lblNumber7)
        Me.gbAddRefs.Controls.Add(Me.txtEmail7)
        Me.gbAddRefs.Controls.Add(Me.txtLastName7)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName7)
        Me.gbAddRefs.Controls.Add(Me.lblNumber6)
        Me.gbAddRefs.Controls.Add(Me.txtEmail6)
        Me.gbAddRefs.Controls.Add(Me.txtLastName6)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName6)
        Me.gbAddRefs.Controls.Add(Me.lblNumber5)
        Me.gbAddRefs.Controls.Add(Me.txtEmail5)
        Me.gbAddRefs.Controls.Add(Me.txtLastName5)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName5)
        Me.gbAddRefs.Controls.Add(Me.lblNumber4)
        Me.gbAddRefs.Controls.Add(Me.txtEmail4)
        Me.gbAddRefs.Controls.Add(Me.txtLastName4)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName4)
        Me.gbAddRefs.Controls.Add(Me.lblNumber3)
        Me.gbAddRefs.Controls.Add(Me.txtEmail3)
        Me.gbAddRefs.Controls.Add(Me.txtLastName3)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName3)
        Me.gbAddRefs.Controls.Add(Me.lblNumber2)
        Me.gbAddRefs.Controls.Add(Me.txtEmail2)
        Me.gbAddRefs.Controls.Add(Me.txtLastName2)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName2)
        Me.gbAddRefs.Controls.Add(Me.lblNumber1)
        Me.gbAddRefs.Controls.Add(Me.txtEmail1)
        Me.gbAddRefs.Controls.Add(Me.txtLastName1)
        Me.gbAddRefs.Controls.Add(Me.txtFirstName1)
        Me.gbAddRefs.Controls.Add(Me.Label4)
        Me.gbAddRefs.Controls.Add(Me.Label3)
        Me.gbAddRefs.Controls.Add(Me.Label2)
        Me.gbAddRefs.Controls.Add(Me.Label1)
        Me.gbAddRefs.Location = New System.Drawing.Point(105, 47)
        Me.gbAddRefs.Name = "gbAddRefs"
        Me.gbAddRefs.Size = New System.Drawing.Size(613, 363)
        Me.gbAddRefs.TabIndex = 58
        Me.gbAddRefs.TabStop = False
        Me.gbAddRefs.Text = "Add Employees"
        '
        'lblNumber10
        '
        Me.lblNumber10.AutoSize = True
        Me.lblNumber10.Location = New System.Drawing.Point(49, 300)
        Me.lblNumber10.Name = "lblNumber10"
        Me.lblNumber10.Size = New System.Drawing.Size(22, 13)
        Me.lblNumber10.TabIndex = 43
        Me.lblNumber10.Text = "10."
        '
        'txtEmail10
        '
        Me.txtEmail10.Location = New System.Drawing.Point(347, 297)
        Me.txtEmail10.Name = "txtEmail10"
        Me.txtEmail10.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail10.TabIndex = 42
        '
        'txtLastName10
        '
        Me.txtLastName10.Location = New System.Drawing.Point(231, 297)
        Me.txtLastName10.Name = "txtLastName10"
        Me.txtLastName10.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName10.TabIndex = 41
        '
        'txtFirstName10
        '
        Me.txtFirstName10.Location = New System.Drawing.Point(115, 297)
        Me.txtFirstName10.Name = "txtFirstName10"
        Me.txtFirstName10.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName10.TabIndex = 40
        '
        'lblNumber9
        '
        Me.lblNumber9.AutoSize = True
        Me.lblNumber9.Location = New System.Drawing.Point(49, 274)
        Me.lblNumber9.Name = "lblNumber9"
        Me.lblNumber9.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber9.TabIndex = 39
        Me.lblNumber9.Text = "9."
        '
        'txtEmail9
        '
        Me.txtEmail9.Location = New System.Drawing.Point(347, 271)
        Me.txtEmail9.Name = "txtEmail9"
        Me.txtEmail9.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail9.TabIndex = 38
        '
        'txtLastName9
        '
        Me.txtLastName9.Location = New System.Drawing.Point(231, 271)
        Me.txtLastName9.Name = "txtLastName9"
        Me.txtLastName9.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName9.TabIndex = 37
        '
        'txtFirstName9
        '
        Me.txtFirstName9.Location = New System.Drawing.Point(115, 271)
        Me.txtFirstName9.Name = "txtFirstName9"
        Me.txtFirstName9.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName9.TabIndex = 36
        '
        'lblNumber8
        '
        Me.lblNumber8.AutoSize = True
        Me.lblNumber8.Location = New System.Drawing.Point(49, 248)
        Me.lblNumber8.Name = "lblNumber8"
        Me.lblNumber8.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber8.TabIndex = 35
        Me.lblNumber8.Text = "8."
        '
        'txtEmail8
        '
        Me.txtEmail8.Location = New System.Drawing.Point(347, 245)
        Me.txtEmail8.Name = "txtEmail8"
        Me.txtEmail8.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail8.TabIndex = 34
        '
        'txtLastName8
        '
        Me.txtLastName8.Location = New System.Drawing.Point(231, 245)
        Me.txtLastName8.Name = "txtLastName8"
        Me.txtLastName8.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName8.TabIndex = 33
        '
        'txtFirstName8
        '
        Me.txtFirstName8.Location = New System.Drawing.Point(115, 245)
        Me.txtFirstName8.Name = "txtFirstName8"
        Me.txtFirstName8.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName8.TabIndex = 32
        '
        'lblNumber7
        '
        Me.lblNumber7.AutoSize = True
        Me.lblNumber7.Location = New System.Drawing.Point(49, 222)
        Me.lblNumber7.Name = "lblNumber7"
        Me.lblNumber7.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber7.TabIndex = 31
        Me.lblNumber7.Text = "7."
        '
        'txtEmail7
        '
        Me.txtEmail7.Location = New System.Drawing.Point(347, 219)
        Me.txtEmail7.Name = "txtEmail7"
        Me.txtEmail7.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail7.TabIndex = 30
        '
        'txtLastName7
        '
        Me.txtLastName7.Location = New System.Drawing.Point(231, 219)
        Me.txtLastName7.Name = "txtLastName7"
        Me.txtLastName7.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName7.TabIndex = 29
        '
        'txtFirstName7
        '
        Me.txtFirstName7.Location = New System.Drawing.Point(115, 219)
        Me.txtFirstName7.Name = "txtFirstName7"
        Me.txtFirstName7.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName7.TabIndex = 28
        '
        'lblNumber6
        '
        Me.lblNumber6.AutoSize = True
        Me.lblNumber6.Location = New System.Drawing.Point(49, 196)
        Me.lblNumber6.Name = "lblNumber6"
        Me.lblNumber6.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber6.TabIndex = 27
        Me.lblNumber6.Text = "6."
        '
        'txtEmail6
        '
        Me.txtEmail6.Location = New System.Drawing.Point(347, 193)
        Me.txtEmail6.Name = "txtEmail6"
        Me.txtEmail6.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail6.TabIndex = 26
        '
        'txtLastName6
        '
        Me.txtLastName6.Location = New System.Drawing.Point(231, 193)
        Me.txtLastName6.Name = "txtLastName6"
        Me.txtLastName6.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName6.TabIndex = 25
        '
        'txtFirstName6
        '
        Me.txtFirstName6.Location = New System.Drawing.Point(115, 193)
        Me.txtFirstName6.Name = "txtFirstName6"
        Me.txtFirstName6.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName6.TabIndex = 24
        '
        'lblNumber5
        '
        Me.lblNumber5.AutoSize = True
        Me.lblNumber5.Location = New System.Drawing.Point(49, 170)
        Me.lblNumber5.Name = "lblNumber5"
        Me.lblNumber5.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber5.TabIndex = 23
        Me.lblNumber5.Text = "5."
        '
        'txtEmail5
        '
        Me.txtEmail5.Location = New System.Drawing.Point(347, 167)
        Me.txtEmail5.Name = "txtEmail5"
        Me.txtEmail5.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail5.TabIndex = 22
        '
        'txtLastName5
        '
        Me.txtLastName5.Location = New System.Drawing.Point(231, 167)
        Me.txtLastName5.Name = "txtLastName5"
        Me.txtLastName5.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName5.TabIndex = 21
        '
        'txtFirstName5
        '
        Me.txtFirstName5.Location = New System.Drawing.Point(115, 167)
        Me.txtFirstName5.Name = "txtFirstName5"
        Me.txtFirstName5.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName5.TabIndex = 20
        '
        'lblNumber4
        '
        Me.lblNumber4.AutoSize = True
        Me.lblNumber4.Location = New System.Drawing.Point(49, 144)
        Me.lblNumber4.Name = "lblNumber4"
        Me.lblNumber4.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber4.TabIndex = 19
        Me.lblNumber4.Text = "4."
        '
        'txtEmail4
        '
        Me.txtEmail4.Location = New System.Drawing.Point(347, 141)
        Me.txtEmail4.Name = "txtEmail4"
        Me.txtEmail4.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail4.TabIndex = 18
        '
        'txtLastName4
        '
        Me.txtLastName4.Location = New System.Drawing.Point(231, 141)
        Me.txtLastName4.Name = "txtLastName4"
        Me.txtLastName4.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName4.TabIndex = 17
        '
        'txtFirstName4
        '
        Me.txtFirstName4.Location = New System.Drawing.Point(115, 141)
        Me.txtFirstName4.Name = "txtFirstName4"
        Me.txtFirstName4.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName4.TabIndex = 16
        '
        'lblNumber3
        '
        Me.lblNumber3.AutoSize = True
        Me.lblNumber3.Location = New System.Drawing.Point(49, 118)
        Me.lblNumber3.Name = "lblNumber3"
        Me.lblNumber3.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber3.TabIndex = 15
        Me.lblNumber3.Text = "3."
        '
        'txtEmail3
        '
        Me.txtEmail3.Location = New System.Drawing.Point(347, 115)
        Me.txtEmail3.Name = "txtEmail3"
        Me.txtEmail3.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail3.TabIndex = 14
        '
        'txtLastName3
        '
        Me.txtLastName3.Location = New System.Drawing.Point(231, 115)
        Me.txtLastName3.Name = "txtLastName3"
        Me.txtLastName3.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName3.TabIndex = 13
        '
        'txtFirstName3
        '
        Me.txtFirstName3.Location = New System.Drawing.Point(115, 115)
        Me.txtFirstName3.Name = "txtFirstName3"
        Me.txtFirstName3.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName3.TabIndex = 12
        '
        'lblNumber2
        '
        Me.lblNumber2.AutoSize = True
        Me.lblNumber2.Location = New System.Drawing.Point(49, 92)
        Me.lblNumber2.Name = "lblNumber2"
        Me.lblNumber2.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber2.TabIndex = 11
        Me.lblNumber2.Text = "2."
        '
        'txtEmail2
        '
        Me.txtEmail2.Location = New System.Drawing.Point(347, 89)
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail2.TabIndex = 10
        '
        'txtLastName2
        '
        Me.txtLastName2.Location = New System.Drawing.Point(231, 89)
        Me.txtLastName2.Name = "txtLastName2"
        Me.txtLastName2.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName2.TabIndex = 9
        '
        'txtFirstName2
        '
        Me.txtFirstName2.Location = New System.Drawing.Point(115, 89)
        Me.txtFirstName2.Name = "txtFirstName2"
        Me.txtFirstName2.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName2.TabIndex = 8
        '
        'lblNumber1
        '
        Me.lblNumber1.AutoSize = True
        Me.lblNumber1.Location = New System.Drawing.Point(49, 66)
        Me.lblNumber1.Name = "lblNumber1"
        Me.lblNumber1.Size = New System.Drawing.Size(16, 13)
        Me.lblNumber1.TabIndex = 7
        Me.lblNumber1.Text = "1."
        '
        'txtEmail1
        '
        Me.txtEmail1.Location = New System.Drawing.Point(347, 63)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail1.TabIndex = 6
        '
        'txtLastName1
        '
        Me.txtLastName1.Location = New System.Drawing.Point(231, 63)
        Me.txtLastName1.Name = "txtLastName1"
        Me.txtLastName1.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName1.TabIndex = 5
        '
        'txtFirstName1
        '
        Me.txtFirstName1.Location = New System.Drawing.Point(115, 63)
        Me.txtFirstName1.Name = "txtFirstName1"
        Me.txtFirstName1.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName1.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(344, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Email"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(228, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "LastName"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(112, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FirstName"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(49, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Number"
        '
        'grpBtnRefs
        '
        Me.grpBtnRefs.Controls.Add(Me.btnRefsClose)
        Me.grpBtnRefs.Controls.Add(Me.btnRefsClear)
        Me.grpBtnRefs.Controls.Add(Me.btnRefsSave)
        Me.grpBtnRefs.Location = New System.Drawing.Point(236, 444)
        Me.grpBtnRefs.Name = "grpBtnRefs"
        Me.grpBtnRefs.Size = New System.Drawing.Size(364, 48)
        Me.grpBtnRefs.TabIndex = 57
        Me.grpBtnRefs.TabStop = False
        '
        'btnRefsClose
        '
        Me.btnRefsClose.Location = New System.Drawing.Point(253, 16)
        Me.btnRefsClose.Name = "btnRefsClose"
        Me.btnRefsClose.Size = New System.Drawing.Size(75, 24)
        Me.btnRefsClose.TabIndex = 60
        Me.btnRefsClose.Text = "Close"
        '
        'btnRefsClear
        '
        Me.btnRefsClear.Location = New System.Drawing.Point(137, 16)
        Me.btnRefsClear.Name = "btnRefsClear"
        Me.btnRefsClear.Size = New System.Drawing.Size(75, 24)
        Me.btnRefsClear.TabIndex = 59
        Me.btnRefsClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnRefsClear, "Clear entries")
        '
        'btnRefsSave
        '
        Me.btnRefsSave.Location = New System.Drawing.Point(23, 16)
        Me.btnRefsSave.Name = "btnRefsSave"
        Me.btnRefsSave.Size = New System.Drawing.Size(75, 24)
        Me.btnRefsSave.TabIndex = 56
        Me.btnRefsSave.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnRefsSave, "Add the Employees")
        Me.btnRefsSave.UseMnemonic = False
        '
        'TeamsTab
        '
        Me.TeamsTab.BackColor = System.Drawing.Color.LightBlue
        Me.TeamsTab.Controls.Add(Me.grpBtnTeams)
        Me.TeamsTab.Controls.Add(Me.gbAddTeams)
        Me.TeamsTab.ImageIndex = 6
        Me.TeamsTab.Location = New System.Drawing.Point(4, 23)
        Me.TeamsTab.Name = "TeamsTab"
        Me.TeamsTab.Size = New System.Drawing.Size(892, 527)
        Me.TeamsTab.TabIndex = 2
        Me.TeamsTab.Text = "Employee Teams"
        Me.TeamsTab.ToolTipText = "List Teams"
        Me.TeamsTab.UseVisualStyleBackColor = True
        '
        'grpBtnTeams
        '
        Me.grpBtnTeams.Controls.Add(Me.btnTeamsClose)
        Me.grpBtnTeams.Controls.Add(Me.btnTeamClear)
        Me.grpBtnTeams.Controls.Add(Me.btnTeamSave)
        Me.grpBtnTeams.Location = New System.Drawing.Point(275, 449)
        Me.grpBtnTeams.Name = "grpBtnTeams"
        Me.grpBtnTeams.Size = New System.Drawing.Size(364, 48)
        Me.grpBtnTeams.TabIndex = 61
        Me.grpBtnTeams.TabStop = False
        '
        'btnTeamsClose
        '
        Me.btnTeamsClose.Location = New System.Drawing.Point(253, 16)
        Me.btnTeamsClose.Name = "btnTeamsClose"
        Me.btnTeamsClose.Size = New System.Drawing.Size(75, 24)
        Me.btnTeamsClose.TabIndex = 60
        Me.btnTeamsClose.Text = "Close"
        '
        'btnTeamClear
        '
        Me.btnTeamClear.Location = New System.Drawing.Point(137, 16)
        Me.btnTeamClear.Name = "btnTeamClear"
        Me.btnTeamClear.Size = New System.Drawing.Size(75, 24)
        Me.btnTeamClear.TabIndex = 59
        Me.btnTeamClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnTeamClear, "Clear entries")
        '
        'btnTeamSave
        '
        Me.btnTeamSave.Location = New System.Drawing.Point(23, 16)
        Me.btnTeamSave.Name = "btnTeamSave"
        Me.btnTeamSave.Size = New System.Drawing.Size(75, 24)
        Me.btnTeamSave.TabIndex = 56
        Me.btnTeamSave.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnTeamSave, "Add the Teams")
        Me.btnTeamSave.UseMnemonic = False
        '
        'gbAddTeams
        '
        Me.gbAddTeams.Controls.Add(Me.Label5)
        Me.gbAddTeams.Controls.Add(Me.txtNN10)
        Me.gbAddTeams.Controls.Add(Me.Label6)
        Me.gbAddTeams.Controls.Add(Me.txtNN9)
        Me.gbAddTeams.Controls.Add(Me.Label7)
        Me.gbAddTeams.Controls.Add(Me.txtNN8)
        Me.gbAddTeams.Controls.Add(Me.Label8)
        Me.gbAddTeams.Controls.Add(Me.txtNN7)
        Me.gbAddTeams.Controls.Add(Me.Label19)
        Me.gbAddTeams.Controls.Add(Me.txtNN6)
        Me.gbAddTeams.Controls.Add(Me.Label20)
        Me.gbAddTeams.Controls.Add(Me.txtNN5)
        Me.gbAddTeams.Controls.Add(Me.Label23)
        Me.gbAddTeams.Controls.Add(Me.txtNN4)
        Me.gbAddTeams.Controls.Add(Me.Label24)
        Me.gbAddTeams.Controls.Add(Me.txtNN3)
        Me.gbAddTeams.Controls.Add(Me.Label25)
        Me.gbAddTeams.Controls.Add(Me.txtNN2)
        Me.gbAddTeams.Controls.Add(Me.Label26)
        Me.gbAddTeams.Controls.Add(Me.txtNN1)
        Me.gbAddTeams.Controls.Add(Me.Label27)
        Me.gbAddTeams.Controls.Add(Me.Label28)
        Me.gbAddTeams.Location = New System.Drawing.Point(140, 49)
        Me.gbAddTeams.Name = "gbAddTeams"
        Me.gbAddTeams.Size = New System.Drawing.Size(613, 363)
        Me.gbAddTeams.TabIndex = 60
        Me.gbAddTeams.TabStop = False
        Me.gbAddTeams.Text = "Add Employee Teams"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(194, 298)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "10."
        '
        'txtNN10
        '
        Me.txtNN10.Location = New System.Drawing.Point(252, 298)
        Me.txtNN10.Name = "txtNN10"
        Me.txtNN10.Size = New System.Drawing.Size(167, 20)
        Me.txtNN10.TabIndex = 40
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(194, 272)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "9."
        '
        'txtNN9
        '
        Me.txtNN9.Location = New System.Drawing.Point(252, 272)
        Me.txtNN9.Name = "txtNN9"
        Me.txtNN9.Size = New System.Drawing.Size(167, 20)
        Me.txtNN9.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "8."
        '
        'txtNN8
        '
        Me.txtNN8.Location = New System.Drawing.Point(252, 246)
        Me.txtNN8.Name = "txtNN8"
        Me.txtNN8.Size = New System.Drawing.Size(167, 20)
        Me.txtNN8.TabIndex = 32
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(194, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "7."
        '
        'txtNN7
        '
        Me.txtNN7.Location = New System.Drawing.Point(252, 220)
        Me.txtNN7.Name = "txtNN7"
        Me.txtNN7.Size = New System.Drawing.Size(167, 20)
        Me.txtNN7.TabIndex = 28
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(194, 194)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 13)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "6."
        '
        'txtNN6
        '
        Me.txtNN6.Location = New System.Drawing.Point(252, 194)
        Me.txtNN6.Name = "txtNN6"
        Me.txtNN6.Size = New System.Drawing.Size(167, 20)
        Me.txtNN6.TabIndex = 24
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(194, 168)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "5."
        '
        'txtNN5
        '
        Me.txtNN5.Location = New System.Drawing.Point(252, 168)
        Me.txtNN5.Name = "txtNN5"
        Me.txtNN5.Size = New System.Drawing.Size(167, 20)
        Me.txtNN5.TabIndex = 20
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(194, 142)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "4."
        '
        'txtNN4
        '
        Me.txtNN4.Location = New System.Drawing.Point(252, 142)
        Me.txtNN4.Name = "txtNN4"
        Me.txtNN4.Size = New System.Drawing.Size(167, 20)
        Me.txtNN4.TabIndex = 16
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(194, 116)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 13)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "3."
        '
        'txtNN3
        '
        Me.txtNN3.Location = New System.Drawing.Point(252, 116)
        Me.txtNN3.Name = "txtNN3"
        Me.txtNN3.Size = New System.Drawing.Size(167, 20)
        Me.txtNN3.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(194, 90)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 13)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "2."
        '
        'txtNN2
        '
        Me.txtNN2.Location = New System.Drawing.Point(252, 90)
        Me.txtNN2.Name = "txtNN2"
        Me.txtNN2.Size = New System.Drawing.Size(167, 20)
        Me.txtNN2.TabIndex = 8
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(194, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(16, 13)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "1."
        '
        'txtNN1
        '
        Me.txtNN1.Location = New System.Drawing.Point(252, 64)
        Me.txtNN1.Name = "txtNN1"
        Me.txtNN1.Size = New System.Drawing.Size(167, 20)
        Me.txtNN1.TabIndex = 4
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(249, 44)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Team Name"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(194, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Number"
        '
        'TmemsTab
        '
        Me.TmemsTab.Controls.Add(Me.grpBtnTmems)
        Me.TmemsTab.Controls.Add(Me.gbAddTmems)
        Me.TmemsTab.Location = New System.Drawing.Point(4, 23)
        Me.TmemsTab.Name = "TmemsTab"
        Me.TmemsTab.Size = New System.Drawing.Size(892, 527)
        Me.TmemsTab.TabIndex = 6
        Me.TmemsTab.Text = "Employee Team Memberships"
        Me.TmemsTab.UseVisualStyleBackColor = True
        '
        'grpBtnTmems
        '
        Me.grpBtnTmems.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpBtnTmems.Controls.Add(Me.btnTmemClose)
        Me.grpBtnTmems.Controls.Add(Me.btnTmemClear)
        Me.grpBtnTmems.Controls.Add(Me.btnTmemAdd)
        Me.grpBtnTmems.Location = New System.Drawing.Point(275, 439)
        Me.grpBtnTmems.Name = "grpBtnTmems"
        Me.grpBtnTmems.Size = New System.Drawing.Size(364, 48)
        Me.grpBtnTmems.TabIndex = 63
        Me.grpBtnTmems.TabStop = False
        '
        'btnTmemClose
        '
        Me.btnTmemClose.Location = New System.Drawing.Point(253, 16)
        Me.btnTmemClose.Name = "btnTmemClose"
        Me.btnTmemClose.Size = New System.Drawing.Size(75, 24)
        Me.btnTmemClose.TabIndex = 60
        Me.btnTmemClose.Text = "Close"
        '
        'btnTmemClear
        '
        Me.btnTmemClear.Location = New System.Drawing.Point(137, 16)
        Me.btnTmemClear.Name = "btnTmemClear"
        Me.btnTmemClear.Size = New System.Drawing.Size(75, 24)
        Me.btnTmemClear.TabIndex = 59
        Me.btnTmemClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnTmemClear, "Clear entries")
        '
        'btnTmemAdd
        '
        Me.btnTmemAdd.Location = New System.Drawing.Point(23, 16)
        Me.btnTmemAdd.Name = "btnTmemAdd"
        Me.btnTmemAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnTmemAdd.TabIndex = 56
        Me.btnTmemAdd.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnTmemAdd, "Add the Memberships")
        Me.btnTmemAdd.UseMnemonic = False
        '
        'gbAddTmems
        '
        Me.gbAddTmems.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam10)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam9)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam8)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam7)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam6)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam5)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam4)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam3)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam2)
        Me.gbAddTmems.Controls.Add(Me.cmbTMTeam1)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp10)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp9)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp8)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp7)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp6)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp5)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp4)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp3)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp2)
        Me.gbAddTmems.Controls.Add(Me.cmbTMEmp1)
        Me.gbAddTmems.Controls.Add(Me.Label30)
        Me.gbAddTmems.Controls.Add(Me.Label62)
        Me.gbAddTmems.Controls.Add(Me.Label63)
        Me.gbAddTmems.Controls.Add(Me.Label64)
        Me.gbAddTmems.Controls.Add(Me.Label65)
        Me.gbAddTmems.Controls.Add(Me.Label66)
        Me.gbAddTmems.Controls.Add(Me.Label67)
        Me.gbAddTmems.Controls.Add(Me.Label68)
        Me.gbAddTmems.Controls.Add(Me.Label69)
        Me.gbAddTmems.Controls.Add(Me.Label70)
        Me.gbAddTmems.Controls.Add(Me.Label71)
        Me.gbAddTmems.Controls.Add(Me.Label72)
        Me.gbAddTmems.Controls.Add(Me.Label73)
        Me.gbAddTmems.Location = New System.Drawing.Point(140, 39)
        Me.gbAddTmems.Name = "gbAddTmems"
        Me.gbAddTmems.Size = New System.Drawing.Size(613, 363)
        Me.gbAddTmems.TabIndex = 62
        Me.gbAddTmems.TabStop = False
        Me.gbAddTmems.Text = "Add Employee Team Memberships"
        '
        'cmbTMTeam10
        '
        Me.cmbTMTeam10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam10.Location = New System.Drawing.Point(350, 300)
        Me.cmbTMTeam10.Name = "cmbTMTeam10"
        Me.cmbTMTeam10.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam10.Sorted = True
        Me.cmbTMTeam10.TabIndex = 75
        '
        'cmbTMTeam9
        '
        Me.cmbTMTeam9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam9.Location = New System.Drawing.Point(350, 274)
        Me.cmbTMTeam9.Name = "cmbTMTeam9"
        Me.cmbTMTeam9.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam9.Sorted = True
        Me.cmbTMTeam9.TabIndex = 74
        '
        'cmbTMTeam8
        '
        Me.cmbTMTeam8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam8.Location = New System.Drawing.Point(350, 249)
        Me.cmbTMTeam8.Name = "cmbTMTeam8"
        Me.cmbTMTeam8.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam8.Sorted = True
        Me.cmbTMTeam8.TabIndex = 73
        '
        'cmbTMTeam7
        '
        Me.cmbTMTeam7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam7.Location = New System.Drawing.Point(350, 223)
        Me.cmbTMTeam7.Name = "cmbTMTeam7"
        Me.cmbTMTeam7.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam7.Sorted = True
        Me.cmbTMTeam7.TabIndex = 72
        '
        'cmbTMTeam6
        '
        Me.cmbTMTeam6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam6.Location = New System.Drawing.Point(350, 196)
        Me.cmbTMTeam6.Name = "cmbTMTeam6"
        Me.cmbTMTeam6.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam6.Sorted = True
        Me.cmbTMTeam6.TabIndex = 71
        '
        'cmbTMTeam5
        '
        Me.cmbTMTeam5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam5.Location = New System.Drawing.Point(350, 170)
        Me.cmbTMTeam5.Name = "cmbTMTeam5"
        Me.cmbTMTeam5.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam5.Sorted = True
        Me.cmbTMTeam5.TabIndex = 70
        '
        'cmbTMTeam4
        '
        Me.cmbTMTeam4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam4.Location = New System.Drawing.Point(350, 144)
        Me.cmbTMTeam4.Name = "cmbTMTeam4"
        Me.cmbTMTeam4.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam4.Sorted = True
        Me.cmbTMTeam4.TabIndex = 69
        '
        'cmbTMTeam3
        '
        Me.cmbTMTeam3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam3.Location = New System.Drawing.Point(350, 118)
        Me.cmbTMTeam3.Name = "cmbTMTeam3"
        Me.cmbTMTeam3.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam3.Sorted = True
        Me.cmbTMTeam3.TabIndex = 68
        '
        'cmbTMTeam2
        '
        Me.cmbTMTeam2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam2.Location = New System.Drawing.Point(350, 92)
        Me.cmbTMTeam2.Name = "cmbTMTeam2"
        Me.cmbTMTeam2.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam2.Sorted = True
        Me.cmbTMTeam2.TabIndex = 67
        '
        'cmbTMTeam1
        '
        Me.cmbTMTeam1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMTeam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMTeam1.Location = New System.Drawing.Point(350, 66)
        Me.cmbTMTeam1.Name = "cmbTMTeam1"
        Me.cmbTMTeam1.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMTeam1.Sorted = True
        Me.cmbTMTeam1.TabIndex = 66
        '
        'cmbTMEmp10
        '
        Me.cmbTMEmp10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp10.Location = New System.Drawing.Point(181, 300)
        Me.cmbTMEmp10.Name = "cmbTMEmp10"
        Me.cmbTMEmp10.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp10.Sorted = True
        Me.cmbTMEmp10.TabIndex = 65
        '
        'cmbTMEmp9
        '
        Me.cmbTMEmp9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp9.Location = New System.Drawing.Point(181, 274)
        Me.cmbTMEmp9.Name = "cmbTMEmp9"
        Me.cmbTMEmp9.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp9.Sorted = True
        Me.cmbTMEmp9.TabIndex = 64
        '
        'cmbTMEmp8
        '
        Me.cmbTMEmp8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp8.Location = New System.Drawing.Point(181, 249)
        Me.cmbTMEmp8.Name = "cmbTMEmp8"
        Me.cmbTMEmp8.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp8.Sorted = True
        Me.cmbTMEmp8.TabIndex = 63
        '
        'cmbTMEmp7
        '
        Me.cmbTMEmp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp7.Location = New System.Drawing.Point(181, 223)
        Me.cmbTMEmp7.Name = "cmbTMEmp7"
        Me.cmbTMEmp7.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp7.Sorted = True
        Me.cmbTMEmp7.TabIndex = 62
        '
        'cmbTMEmp6
        '
        Me.cmbTMEmp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp6.Location = New System.Drawing.Point(181, 196)
        Me.cmbTMEmp6.Name = "cmbTMEmp6"
        Me.cmbTMEmp6.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp6.Sorted = True
        Me.cmbTMEmp6.TabIndex = 61
        '
        'cmbTMEmp5
        '
        Me.cmbTMEmp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp5.Location = New System.Drawing.Point(181, 170)
        Me.cmbTMEmp5.Name = "cmbTMEmp5"
        Me.cmbTMEmp5.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp5.Sorted = True
        Me.cmbTMEmp5.TabIndex = 60
        '
        'cmbTMEmp4
        '
        Me.cmbTMEmp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp4.Location = New System.Drawing.Point(181, 144)
        Me.cmbTMEmp4.Name = "cmbTMEmp4"
        Me.cmbTMEmp4.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp4.Sorted = True
        Me.cmbTMEmp4.TabIndex = 59
        '
        'cmbTMEmp3
        '
        Me.cmbTMEmp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp3.Location = New System.Drawing.Point(181, 118)
        Me.cmbTMEmp3.Name = "cmbTMEmp3"
        Me.cmbTMEmp3.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp3.Sorted = True
        Me.cmbTMEmp3.TabIndex = 58
        '
        'cmbTMEmp2
        '
        Me.cmbTMEmp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp2.Location = New System.Drawing.Point(181, 92)
        Me.cmbTMEmp2.Name = "cmbTMEmp2"
        Me.cmbTMEmp2.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp2.Sorted = True
        Me.cmbTMEmp2.TabIndex = 57
        '
        'cmbTMEmp1
        '
        Me.cmbTMEmp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTMEmp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTMEmp1.Location = New System.Drawing.Point(181, 66)
        Me.cmbTMEmp1.Name = "cmbTMEmp1"
        Me.cmbTMEmp1.Size = New System.Drawing.Size(157, 21)
        Me.cmbTMEmp1.Sorted = True
        Me.cmbTMEmp1.TabIndex = 56
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(178, 41)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 23)
        Me.Label30.TabIndex = 55
        Me.Label30.Text = "Employee"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(122, 300)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(22, 13)
        Me.Label62.TabIndex = 43
        Me.Label62.Text = "10."
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(122, 274)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(16, 13)
        Me.Label63.TabIndex = 39
        Me.Label63.Text = "9."
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(122, 248)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(16, 13)
        Me.Label64.TabIndex = 35
        Me.Label64.Text = "8."
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(122, 222)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(16, 13)
        Me.Label65.TabIndex = 31
        Me.Label65.Text = "7."
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(122, 196)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(16, 13)
        Me.Label66.TabIndex = 27
        Me.Label66.Text = "6."
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(122, 170)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(16, 13)
        Me.Label67.TabIndex = 23
        Me.Label67.Text = "5."
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(122, 144)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(16, 13)
        Me.Label68.TabIndex = 19
        Me.Label68.Text = "4."
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(122, 118)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(16, 13)
        Me.Label69.TabIndex = 15
        Me.Label69.Text = "3."
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(122, 92)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(16, 13)
        Me.Label70.TabIndex = 11
        Me.Label70.Text = "2."
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(122, 66)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(16, 13)
        Me.Label71.TabIndex = 7
        Me.Label71.Text = "1."
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(347, 49)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(34, 13)
        Me.Label72.TabIndex = 1
        Me.Label72.Text = "Team"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(122, 46)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(44, 13)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "Number"
        '
        'CustsTab
        '
        Me.CustsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CustsTab.Controls.Add(Me.Button2)
        Me.CustsTab.Controls.Add(Me.grpBtnSchClub)
        Me.CustsTab.Controls.Add(Me.gbAddOrgs)
        Me.CustsTab.ImageIndex = 1
        Me.CustsTab.Location = New System.Drawing.Point(4, 23)
        Me.CustsTab.Name = "CustsTab"
        Me.CustsTab.Size = New System.Drawing.Size(892, 527)
        Me.CustsTab.TabIndex = 1
        Me.CustsTab.Text = "Customers"
        Me.CustsTab.ToolTipText = "List School/Club/Leagues"
        Me.CustsTab.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(633, 450)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 24)
        Me.Button2.TabIndex = 61
        Me.Button2.Text = "QNumber"
        Me.ToolTip1.SetToolTip(Me.Button2, "Delete all Employees.")
        Me.Button2.Visible = False
        '
        'grpBtnSchClub
        '
        Me.grpBtnSchClub.Controls.Add(Me.btnOrgsClose)
        Me.grpBtnSchClub.Controls.Add(Me.btnOrgsClear)
        Me.grpBtnSchClub.Controls.Add(Me.btnOrgsAdd)
        Me.grpBtnSchClub.Location = New System.Drawing.Point(231, 450)
        Me.grpBtnSchClub.Name = "grpBtnSchClub"
        Me.grpBtnSchClub.Size = New System.Drawing.Size(364, 48)
        Me.grpBtnSchClub.TabIndex = 60
        Me.grpBtnSchClub.TabStop = False
        '
        'btnOrgsClose
        '
        Me.btnOrgsClose.Location = New System.Drawing.Point(253, 16)
        Me.btnOrgsClose.Name = "btnOrgsClose"
        Me.btnOrgsClose.Size = New System.Drawing.Size(75, 24)
        Me.btnOrgsClose.TabIndex = 60
        Me.btnOrgsClose.Text = "Close"
        '
        'btnOrgsClear
        '
        Me.btnOrgsClear.Location = New System.Drawing.Point(137, 16)
        Me.btnOrgsClear.Name = "btnOrgsClear"
        Me.btnOrgsClear.Size = New System.Drawing.Size(75, 24)
        Me.btnOrgsClear.TabIndex = 59
        Me.btnOrgsClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnOrgsClear, "Clear entries")
        '
        'btnOrgsAdd
        '
        Me.btnOrgsAdd.Location = New System.Drawing.Point(23, 16)
        Me.btnOrgsAdd.Name = "btnOrgsAdd"
        Me.btnOrgsAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnOrgsAdd.TabIndex = 56
        Me.btnOrgsAdd.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnOrgsAdd, "Add the Customers")
        Me.btnOrgsAdd.UseMnemonic = False
        '
        'gbAddOrgs
        '
        Me.gbAddOrgs.Controls.Add(Me.Label9)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName10)
        Me.gbAddOrgs.Controls.Add(Me.Label10)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName9)
        Me.gbAddOrgs.Controls.Add(Me.Label11)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName8)
        Me.gbAddOrgs.Controls.Add(Me.Label12)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName7)
        Me.gbAddOrgs.Controls.Add(Me.Label13)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName6)
        Me.gbAddOrgs.Controls.Add(Me.Label14)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName5)
        Me.gbAddOrgs.Controls.Add(Me.Label15)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName4)
        Me.gbAddOrgs.Controls.Add(Me.Label16)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName3)
        Me.gbAddOrgs.Controls.Add(Me.Label17)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName2)
        Me.gbAddOrgs.Controls.Add(Me.Label18)
        Me.gbAddOrgs.Controls.Add(Me.txtOrgName1)
        Me.gbAddOrgs.Controls.Add(Me.Label21)
        Me.gbAddOrgs.Controls.Add(Me.Label22)
        Me.gbAddOrgs.Location = New System.Drawing.Point(123, 69)
        Me.gbAddOrgs.Name = "gbAddOrgs"
        Me.gbAddOrgs.Size = New System.Drawing.Size(613, 363)
        Me.gbAddOrgs.TabIndex = 59
        Me.gbAddOrgs.TabStop = False
        Me.gbAddOrgs.Text = "Add Customers"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(165, 306)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "10."
        '
        'txtOrgName10
        '
        Me.txtOrgName10.Location = New System.Drawing.Point(231, 303)
        Me.txtOrgName10.Name = "txtOrgName10"
        Me.txtOrgName10.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName10.TabIndex = 40
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(165, 280)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "9."
        '
        'txtOrgName9
        '
        Me.txtOrgName9.Location = New System.Drawing.Point(231, 277)
        Me.txtOrgName9.Name = "txtOrgName9"
        Me.txtOrgName9.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName9.TabIndex = 36
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(165, 254)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "8."
        '
        'txtOrgName8
        '
        Me.txtOrgName8.Location = New System.Drawing.Point(231, 251)
        Me.txtOrgName8.Name = "txtOrgName8"
        Me.txtOrgName8.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName8.TabIndex = 32
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(165, 228)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "7."
        '
        'txtOrgName7
        '
        Me.txtOrgName7.Location = New System.Drawing.Point(231, 225)
        Me.txtOrgName7.Name = "txtOrgName7"
        Me.txtOrgName7.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName7.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(165, 202)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "6."
        '
        'txtOrgName6
        '
        Me.txtOrgName6.Location = New System.Drawing.Point(231, 199)
        Me.txtOrgName6.Name = "txtOrgName6"
        Me.txtOrgName6.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName6.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(165, 176)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "5."
        '
        'txtOrgName5
        '
        Me.txtOrgName5.Location = New System.Drawing.Point(231, 173)
        Me.txtOrgName5.Name = "txtOrgName5"
        Me.txtOrgName5.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName5.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(165, 150)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "4."
        '
        'txtOrgName4
        '
        Me.txtOrgName4.Location = New System.Drawing.Point(231, 147)
        Me.txtOrgName4.Name = "txtOrgName4"
        Me.txtOrgName4.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName4.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(165, 124)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 13)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "3."
        '
        'txtOrgName3
        '
        Me.txtOrgName3.Location = New System.Drawing.Point(231, 121)
        Me.txtOrgName3.Name = "txtOrgName3"
        Me.txtOrgName3.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName3.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(165, 98)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "2."
        '
        'txtOrgName2
        '
        Me.txtOrgName2.Location = New System.Drawing.Point(231, 95)
        Me.txtOrgName2.Name = "txtOrgName2"
        Me.txtOrgName2.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName2.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(165, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "1."
        '
        'txtOrgName1
        '
        Me.txtOrgName1.Location = New System.Drawing.Point(231, 69)
        Me.txtOrgName1.Name = "txtOrgName1"
        Me.txtOrgName1.Size = New System.Drawing.Size(216, 20)
        Me.txtOrgName1.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(228, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Name"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(165, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Number"
        '
        'SitesTab
        '
        Me.SitesTab.BackColor = System.Drawing.SystemColors.Window
        Me.SitesTab.Controls.Add(Me.grpBtnSites)
        Me.SitesTab.Controls.Add(Me.gbAddSites)
        Me.SitesTab.ImageIndex = 5
        Me.SitesTab.Location = New System.Drawing.Point(4, 23)
        Me.SitesTab.Name = "SitesTab"
        Me.SitesTab.Size = New System.Drawing.Size(892, 527)
        Me.SitesTab.TabIndex = 5
        Me.SitesTab.Text = "Customer Sites"
        Me.SitesTab.ToolTipText = "List Sites"
        '
        'grpBtnSites
        '
        Me.grpBtnSites.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpBtnSites.Controls.Add(Me.btnSitesClose)
        Me.grpBtnSites.Controls.Add(Me.btnSitesClear)
        Me.grpBtnSites.Controls.Add(Me.btnSitesAdd)
        Me.grpBtnSites.Location = New System.Drawing.Point(216, 449)
        Me.grpBtnSites.Name = "grpBtnSites"
        Me.grpBtnSites.Size = New System.Drawing.Size(364, 48)
        Me.grpBtnSites.TabIndex = 62
        Me.grpBtnSites.TabStop = False
        '
        'btnSitesClose
        '
        Me.btnSitesClose.Location = New System.Drawing.Point(253, 16)
        Me.btnSitesClose.Name = "btnSitesClose"
        Me.btnSitesClose.Size = New System.Drawing.Size(75, 24)
        Me.btnSitesClose.TabIndex = 60
        Me.btnSitesClose.Text = "Close"
        '
        'btnSitesClear
        '
        Me.btnSitesClear.Location = New System.Drawing.Point(137, 16)
        Me.btnSitesClear.Name = "btnSitesClear"
        Me.btnSitesClear.Size = New System.Drawing.Size(75, 24)
        Me.btnSitesClear.TabIndex = 59
        Me.btnSitesClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnSitesClear, "Clear entries")
        '
        'btnSitesAdd
        '
        Me.btnSitesAdd.Location = New System.Drawing.Point(23, 16)
        Me.btnSitesAdd.Name = "btnSitesAdd"
        Me.btnSitesAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnSitesAdd.TabIndex = 56
        Me.btnSitesAdd.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnSitesAdd, "Add the Sites")
        Me.btnSitesAdd.UseMnemonic = False
        '
        'gbAddSites
        '
        Me.gbAddSites.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gbAddSites.Controls.Add(Me.Label43)
        Me.gbAddSites.Controls.Add(Me.cmbSitesCust)
        Me.gbAddSites.Controls.Add(Me.Label31)
        Me.gbAddSites.Controls.Add(Me.txtSiteName10)
        Me.gbAddSites.Controls.Add(Me.Label32)
        Me.gbAddSites.Controls.Add(Me.txtSiteName9)
        Me.gbAddSites.Controls.Add(Me.Label33)
        Me.gbAddSites.Controls.Add(Me.txtSiteName8)
        Me.gbAddSites.Controls.Add(Me.Label34)
        Me.gbAddSites.Controls.Add(Me.txtSiteName7)
        Me.gbAddSites.Controls.Add(Me.Label35)
        Me.gbAddSites.Controls.Add(Me.txtSiteName6)
        Me.gbAddSites.Controls.Add(Me.Label36)
        Me.gbAddSites.Controls.Add(Me.txtSiteName5)
        Me.gbAddSites.Controls.Add(Me.Label37)
        Me.gbAddSites.Controls.Add(Me.txtSiteName4)
        Me.gbAddSites.Controls.Add(Me.Label38)
        Me.gbAddSites.Controls.Add(Me.txtSiteName3)
        Me.gbAddSites.Controls.Add(Me.Label39)
        Me.gbAddSites.Controls.Add(Me.txtSiteName2)
        Me.gbAddSites.Controls.Add(Me.Label40)
        Me.gbAddSites.Controls.Add(Me.txtSiteName1)
        Me.gbAddSites.Controls.Add(Me.Label41)
        Me.gbAddSites.Controls.Add(Me.Label42)
        Me.gbAddSites.Location = New System.Drawing.Point(82, 36)
        Me.gbAddSites.Name = "gbAddSites"
        Me.gbAddSites.Size = New System.Drawing.Size(613, 363)
        Me.gbAddSites.TabIndex = 61
        Me.gbAddSites.TabStop = False
        Me.gbAddSites.Text = "Add Customer Sites"
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(110, 29)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(113, 23)
        Me.Label43.TabIndex = 56
        Me.Label43.Text = "Customer:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSitesCust
        '
        Me.cmbSitesCust.BackColor = System.Drawing.Color.White
        Me.cmbSitesCust.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSitesCust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSitesCust.Location = New System.Drawing.Point(231, 31)
        Me.cmbSitesCust.Name = "cmbSitesCust"
        Me.cmbSitesCust.Size = New System.Drawing.Size(216, 21)
        Me.cmbSitesCust.TabIndex = 55
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(165, 322)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 13)
        Me.Label31.TabIndex = 43
        Me.Label31.Text = "10."
        '
        'txtSiteName10
        '
        Me.txtSiteName10.Location = New System.Drawing.Point(231, 319)
        Me.txtSiteName10.Name = "txtSiteName10"
        Me.txtSiteName10.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName10.TabIndex = 40
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(165, 296)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 13)
        Me.Label32.TabIndex = 39
        Me.Label32.Text = "9."
        '
        'txtSiteName9
        '
        Me.txtSiteName9.Location = New System.Drawing.Point(231, 293)
        Me.txtSiteName9.Name = "txtSiteName9"
        Me.txtSiteName9.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName9.TabIndex = 36
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(165, 270)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 13)
        Me.Label33.TabIndex = 35
        Me.Label33.Text = "8."
        '
        'txtSiteName8
        '
        Me.txtSiteName8.Location = New System.Drawing.Point(231, 267)
        Me.txtSiteName8.Name = "txtSiteName8"
        Me.txtSiteName8.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName8.TabIndex = 32
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(165, 244)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 13)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "7."
        '
        'txtSiteName7
        '
        Me.txtSiteName7.Location = New System.Drawing.Point(231, 241)
        Me.txtSiteName7.Name = "txtSiteName7"
        Me.txtSiteName7.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName7.TabIndex = 28
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(165, 218)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 13)
        Me.Label35.TabIndex = 27
        Me.Label35.Text = "6."
        '
        'txtSiteName6
        '
        Me.txtSiteName6.Location = New System.Drawing.Point(231, 215)
        Me.txtSiteName6.Name = "txtSiteName6"
        Me.txtSiteName6.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName6.TabIndex = 24
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(165, 192)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 13)
        Me.Label36.TabIndex = 23
        Me.Label36.Text = "5."
        '
        'txtSiteName5
        '
        Me.txtSiteName5.Location = New System.Drawing.Point(231, 189)
        Me.txtSiteName5.Name = "txtSiteName5"
        Me.txtSiteName5.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName5.TabIndex = 20
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(165, 166)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 13)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "4."
        '
        'txtSiteName4
        '
        Me.txtSiteName4.Location = New System.Drawing.Point(231, 163)
        Me.txtSiteName4.Name = "txtSiteName4"
        Me.txtSiteName4.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName4.TabIndex = 16
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(165, 140)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 13)
        Me.Label38.TabIndex = 15
        Me.Label38.Text = "3."
        '
        'txtSiteName3
        '
        Me.txtSiteName3.Location = New System.Drawing.Point(231, 137)
        Me.txtSiteName3.Name = "txtSiteName3"
        Me.txtSiteName3.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName3.TabIndex = 12
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(165, 114)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(16, 13)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "2."
        '
        'txtSiteName2
        '
        Me.txtSiteName2.Location = New System.Drawing.Point(231, 111)
        Me.txtSiteName2.Name = "txtSiteName2"
        Me.txtSiteName2.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName2.TabIndex = 8
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(165, 88)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(16, 13)
        Me.Label40.TabIndex = 7
        Me.Label40.Text = "1."
        '
        'txtSiteName1
        '
        Me.txtSiteName1.Location = New System.Drawing.Point(231, 85)
        Me.txtSiteName1.Name = "txtSiteName1"
        Me.txtSiteName1.Size = New System.Drawing.Size(216, 20)
        Me.txtSiteName1.TabIndex = 4
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(228, 68)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(56, 13)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "Site Name"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(165, 68)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(44, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Number"
        '
        'JobsTab
        '
        Me.JobsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.JobsTab.Controls.Add(Me.Label58)
        Me.JobsTab.Controls.Add(Me.cmbSiteName)
        Me.JobsTab.Controls.Add(Me.gbAddGames)
        Me.JobsTab.Controls.Add(Me.grpBtnGames)
        Me.JobsTab.ImageIndex = 3
        Me.JobsTab.Location = New System.Drawing.Point(4, 23)
        Me.JobsTab.Name = "JobsTab"
        Me.JobsTab.Size = New System.Drawing.Size(892, 527)
        Me.JobsTab.TabIndex = 3
        Me.JobsTab.Text = "Jobs"
        Me.JobsTab.ToolTipText = "List Jobs"
        Me.JobsTab.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(610, 473)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(67, 23)
        Me.Label58.TabIndex = 106
        Me.Label58.Text = "Site Type:"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label58.Visible = False
        '
        'cmbSiteName
        '
        Me.cmbSiteName.BackColor = System.Drawing.Color.White
        Me.cmbSiteName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSiteName.Location = New System.Drawing.Point(682, 475)
        Me.cmbSiteName.Name = "cmbSiteName"
        Me.cmbSiteName.Size = New System.Drawing.Size(207, 21)
        Me.cmbSiteName.TabIndex = 105
        Me.cmbSiteName.Visible = False
        '
        'gbAddGames
        '
        Me.gbAddGames.Controls.Add(Me.Label61)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite10)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite9)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite8)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite7)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite6)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite5)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite4)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite3)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite2)
        Me.gbAddGames.Controls.Add(Me.cmbCustSite1)
        Me.gbAddGames.Controls.Add(Me.Label60)
        Me.gbAddGames.Controls.Add(Me.Label59)
        Me.gbAddGames.Controls.Add(Me.GroupBox1)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime10)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate10)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime9)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate9)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime8)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate8)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime7)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate7)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime6)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate6)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime5)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate5)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime4)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate4)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime3)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate3)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime2)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate2)
        Me.gbAddGames.Controls.Add(Me.dtpGameTime1)
        Me.gbAddGames.Controls.Add(Me.dtpGameDate1)
        Me.gbAddGames.Controls.Add(Me.cmbCust10)
        Me.gbAddGames.Controls.Add(Me.cmbCust9)
        Me.gbAddGames.Controls.Add(Me.cmbCust8)
        Me.gbAddGames.Controls.Add(Me.cmbCust7)
        Me.gbAddGames.Controls.Add(Me.cmbCust6)
        Me.gbAddGames.Controls.Add(Me.cmbCust5)
        Me.gbAddGames.Controls.Add(Me.cmbCust4)
        Me.gbAddGames.Controls.Add(Me.cmbCust3)
        Me.gbAddGames.Controls.Add(Me.cmbCust2)
        Me.gbAddGames.Controls.Add(Me.cmbCust1)
        Me.gbAddGames.Controls.Add(Me.Label44)
        Me.gbAddGames.Controls.Add(Me.Label46)
        Me.gbAddGames.Controls.Add(Me.Label47)
        Me.gbAddGames.Controls.Add(Me.Label48)
        Me.gbAddGames.Controls.Add(Me.Label49)
        Me.gbAddGames.Controls.Add(Me.Label50)
        Me.gbAddGames.Controls.Add(Me.Label51)
        Me.gbAddGames.Controls.Add(Me.Label52)
        Me.gbAddGames.Controls.Add(Me.Label53)
        Me.gbAddGames.Controls.Add(Me.Label54)
        Me.gbAddGames.Controls.Add(Me.Label55)
        Me.gbAddGames.Controls.Add(Me.Label57)
        Me.gbAddGames.Location = New System.Drawing.Point(26, 53)
        Me.gbAddGames.Name = "gbAddGames"
        Me.gbAddGames.Size = New System.Drawing.Size(844, 400)
        Me.gbAddGames.TabIndex = 61
        Me.gbAddGames.TabStop = False
        Me.gbAddGames.Text = "Add Jobs"
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(585, 89)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(100, 23)
        Me.Label61.TabIndex = 114
        Me.Label61.Text = "Customer Site"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCustSite10
        '
        Me.cmbCustSite10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite10.Location = New System.Drawing.Point(588, 348)
        Me.cmbCustSite10.Name = "cmbCustSite10"
        Me.cmbCustSite10.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite10.TabIndex = 113
        '
        'cmbCustSite9
        '
        Me.cmbCustSite9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite9.Location = New System.Drawing.Point(588, 322)
        Me.cmbCustSite9.Name = "cmbCustSite9"
        Me.cmbCustSite9.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite9.TabIndex = 112
        '
        'cmbCustSite8
        '
        Me.cmbCustSite8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite8.Location = New System.Drawing.Point(588, 297)
        Me.cmbCustSite8.Name = "cmbCustSite8"
        Me.cmbCustSite8.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite8.TabIndex = 111
        '
        'cmbCustSite7
        '
        Me.cmbCustSite7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite7.Location = New System.Drawing.Point(588, 271)
        Me.cmbCustSite7.Name = "cmbCustSite7"
        Me.cmbCustSite7.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite7.TabIndex = 110
        '
        'cmbCustSite6
        '
        Me.cmbCustSite6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite6.Location = New System.Drawing.Point(588, 244)
        Me.cmbCustSite6.Name = "cmbCustSite6"
        Me.cmbCustSite6.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite6.TabIndex = 109
        '
        'cmbCustSite5
        '
        Me.cmbCustSite5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite5.Location = New System.Drawing.Point(588, 218)
        Me.cmbCustSite5.Name = "cmbCustSite5"
        Me.cmbCustSite5.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite5.TabIndex = 108
        '
        'cmbCustSite4
        '
        Me.cmbCustSite4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite4.Location = New System.Drawing.Point(588, 192)
        Me.cmbCustSite4.Name = "cmbCustSite4"
        Me.cmbCustSite4.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite4.TabIndex = 107
        '
        'cmbCustSite3
        '
        Me.cmbCustSite3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite3.Location = New System.Drawing.Point(588, 166)
        Me.cmbCustSite3.Name = "cmbCustSite3"
        Me.cmbCustSite3.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite3.TabIndex = 106
        '
        'cmbCustSite2
        '
        Me.cmbCustSite2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite2.Location = New System.Drawing.Point(588, 140)
        Me.cmbCustSite2.Name = "cmbCustSite2"
        Me.cmbCustSite2.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite2.TabIndex = 105
        '
        'cmbCustSite1
        '
        Me.cmbCustSite1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustSite1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCustSite1.Location = New System.Drawing.Point(588, 114)
        Me.cmbCustSite1.Name = "cmbCustSite1"
        Me.cmbCustSite1.Size = New System.Drawing.Size(157, 21)
        Me.cmbCustSite1.TabIndex = 104
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(501, 89)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(78, 23)
        Me.Label60.TabIndex = 103
        Me.Label60.Text = "Start Time"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(329, 89)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(169, 23)
        Me.Label59.TabIndex = 102
        Me.Label59.Text = "Job Start Date"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.cmbJobsCust)
        Me.GroupBox1.Location = New System.Drawing.Point(23, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(702, 59)
        Me.GroupBox1.TabIndex = 101
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Limit Selectable Customer Sites to:"
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(189, 17)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(113, 23)
        Me.Label56.TabIndex = 102
        Me.Label56.Text = "Customer:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbJobsCust
        '
        Me.cmbJobsCust.BackColor = System.Drawing.Color.White
        Me.cmbJobsCust.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJobsCust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobsCust.Location = New System.Drawing.Point(307, 19)
        Me.cmbJobsCust.Name = "cmbJobsCust"
        Me.cmbJobsCust.Size = New System.Drawing.Size(207, 21)
        Me.cmbJobsCust.TabIndex = 101
        Me.ToolTip1.SetToolTip(Me.cmbJobsCust, "Customer and it's Sites")
        '
        'dtpGameTime10
        '
        Me.dtpGameTime10.CustomFormat = "hh:mm tt "
        Me.dtpGameTime10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime10.Location = New System.Drawing.Point(504, 349)
        Me.dtpGameTime10.Name = "dtpGameTime10"
        Me.dtpGameTime10.ShowUpDown = True
        Me.dtpGameTime10.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime10.TabIndex = 96
        Me.ToolTip1.SetToolTip(Me.dtpGameTime10, "Set the Job Start Time")
        '
        'dtpGameDate10
        '
        Me.dtpGameDate10.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate10.Location = New System.Drawing.Point(332, 349)
        Me.dtpGameDate10.Name = "dtpGameDate10"
        Me.dtpGameDate10.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate10.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.dtpGameDate10, "Set the Job Start Date")
        '
        'dtpGameTime9
        '
        Me.dtpGameTime9.CustomFormat = "hh:mm tt "
        Me.dtpGameTime9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime9.Location = New System.Drawing.Point(504, 323)
        Me.dtpGameTime9.Name = "dtpGameTime9"
        Me.dtpGameTime9.ShowUpDown = True
        Me.dtpGameTime9.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime9.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.dtpGameTime9, "Set the Job Start Time")
        '
        'dtpGameDate9
        '
        Me.dtpGameDate9.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate9.Location = New System.Drawing.Point(332, 323)
        Me.dtpGameDate9.Name = "dtpGameDate9"
        Me.dtpGameDate9.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate9.TabIndex = 93
        Me.ToolTip1.SetToolTip(Me.dtpGameDate9, "Set the Job Start Date")
        '
        'dtpGameTime8
        '
        Me.dtpGameTime8.CustomFormat = "hh:mm tt "
        Me.dtpGameTime8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime8.Location = New System.Drawing.Point(504, 298)
        Me.dtpGameTime8.Name = "dtpGameTime8"
        Me.dtpGameTime8.ShowUpDown = True
        Me.dtpGameTime8.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime8.TabIndex = 92
        Me.ToolTip1.SetToolTip(Me.dtpGameTime8, "Set the Job Start Time")
        '
        'dtpGameDate8
        '
        Me.dtpGameDate8.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate8.Location = New System.Drawing.Point(332, 298)
        Me.dtpGameDate8.Name = "dtpGameDate8"
        Me.dtpGameDate8.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate8.TabIndex = 91
        Me.ToolTip1.SetToolTip(Me.dtpGameDate8, "Set the Job Start Date")
        '
        'dtpGameTime7
        '
        Me.dtpGameTime7.CustomFormat = "hh:mm tt "
        Me.dtpGameTime7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime7.Location = New System.Drawing.Point(504, 272)
        Me.dtpGameTime7.Name = "dtpGameTime7"
        Me.dtpGameTime7.ShowUpDown = True
        Me.dtpGameTime7.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime7.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me.dtpGameTime7, "Set the Job Start Time")
        '
        'dtpGameDate7
        '
        Me.dtpGameDate7.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate7.Location = New System.Drawing.Point(332, 272)
        Me.dtpGameDate7.Name = "dtpGameDate7"
        Me.dtpGameDate7.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate7.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me.dtpGameDate7, "Set the Job Start Date")
        '
        'dtpGameTime6
        '
        Me.dtpGameTime6.CustomFormat = "hh:mm tt "
        Me.dtpGameTime6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime6.Location = New System.Drawing.Point(504, 245)
        Me.dtpGameTime6.Name = "dtpGameTime6"
        Me.dtpGameTime6.ShowUpDown = True
        Me.dtpGameTime6.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime6.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me.dtpGameTime6, "Set the Job Start Time")
        '
        'dtpGameDate6
        '
        Me.dtpGameDate6.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate6.Location = New System.Drawing.Point(332, 245)
        Me.dtpGameDate6.Name = "dtpGameDate6"
        Me.dtpGameDate6.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate6.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.dtpGameDate6, "Set the Job Start Date")
        '
        'dtpGameTime5
        '
        Me.dtpGameTime5.CustomFormat = "hh:mm tt "
        Me.dtpGameTime5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime5.Location = New System.Drawing.Point(504, 219)
        Me.dtpGameTime5.Name = "dtpGameTime5"
        Me.dtpGameTime5.ShowUpDown = True
        Me.dtpGameTime5.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime5.TabIndex = 86
        Me.ToolTip1.SetToolTip(Me.dtpGameTime5, "Set the Job Start Time")
        '
        'dtpGameDate5
        '
        Me.dtpGameDate5.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate5.Location = New System.Drawing.Point(332, 219)
        Me.dtpGameDate5.Name = "dtpGameDate5"
        Me.dtpGameDate5.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate5.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.dtpGameDate5, "Set the Job Start Date")
        '
        'dtpGameTime4
        '
        Me.dtpGameTime4.CustomFormat = "hh:mm tt "
        Me.dtpGameTime4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime4.Location = New System.Drawing.Point(504, 193)
        Me.dtpGameTime4.Name = "dtpGameTime4"
        Me.dtpGameTime4.ShowUpDown = True
        Me.dtpGameTime4.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime4.TabIndex = 84
        Me.ToolTip1.SetToolTip(Me.dtpGameTime4, "Set the Job Start Time")
        '
        'dtpGameDate4
        '
        Me.dtpGameDate4.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate4.Location = New System.Drawing.Point(332, 193)
        Me.dtpGameDate4.Name = "dtpGameDate4"
        Me.dtpGameDate4.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate4.TabIndex = 83
        Me.ToolTip1.SetToolTip(Me.dtpGameDate4, "Set the Job Start Date")
        '
        'dtpGameTime3
        '
        Me.dtpGameTime3.CustomFormat = "hh:mm tt "
        Me.dtpGameTime3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime3.Location = New System.Drawing.Point(504, 167)
        Me.dtpGameTime3.Name = "dtpGameTime3"
        Me.dtpGameTime3.ShowUpDown = True
        Me.dtpGameTime3.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime3.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.dtpGameTime3, "Set the Job Start Time")
        '
        'dtpGameDate3
        '
        Me.dtpGameDate3.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate3.Location = New System.Drawing.Point(332, 167)
        Me.dtpGameDate3.Name = "dtpGameDate3"
        Me.dtpGameDate3.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate3.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.dtpGameDate3, "Set the Job Start Date")
        '
        'dtpGameTime2
        '
        Me.dtpGameTime2.CustomFormat = "hh:mm tt "
        Me.dtpGameTime2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime2.Location = New System.Drawing.Point(504, 141)
        Me.dtpGameTime2.Name = "dtpGameTime2"
        Me.dtpGameTime2.ShowUpDown = True
        Me.dtpGameTime2.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime2.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.dtpGameTime2, "Set the Job Start Time")
        '
        'dtpGameDate2
        '
        Me.dtpGameDate2.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate2.Location = New System.Drawing.Point(332, 141)
        Me.dtpGameDate2.Name = "dtpGameDate2"
        Me.dtpGameDate2.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate2.TabIndex = 79
        Me.ToolTip1.SetToolTip(Me.dtpGameDate2, "Set the Job Start Date")
        '
        'dtpGameTime1
        '
        Me.dtpGameTime1.CustomFormat = "hh:mm tt "
        Me.dtpGameTime1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime1.Location = New System.Drawing.Point(504, 115)
        Me.dtpGameTime1.Name = "dtpGameTime1"
        Me.dtpGameTime1.ShowUpDown = True
        Me.dtpGameTime1.Size = New System.Drawing.Size(75, 20)
        Me.dtpGameTime1.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.dtpGameTime1, "Set the Job Start Time")
        '
        'dtpGameDate1
        '
        Me.dtpGameDate1.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate1.Location = New System.Drawing.Point(332, 115)
        Me.dtpGameDate1.Name = "dtpGameDate1"
        Me.dtpGameDate1.Size = New System.Drawing.Size(166, 20)
        Me.dtpGameDate1.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.dtpGameDate1, "Set the Job Start Date")
        '
        'cmbCust10
        '
        Me.cmbCust10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust10.Location = New System.Drawing.Point(158, 348)
        Me.cmbCust10.Name = "cmbCust10"
        Me.cmbCust10.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust10.TabIndex = 65
        '
        'cmbCust9
        '
        Me.cmbCust9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust9.Location = New System.Drawing.Point(158, 322)
        Me.cmbCust9.Name = "cmbCust9"
        Me.cmbCust9.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust9.TabIndex = 64
        '
        'cmbCust8
        '
        Me.cmbCust8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust8.Location = New System.Drawing.Point(158, 297)
        Me.cmbCust8.Name = "cmbCust8"
        Me.cmbCust8.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust8.TabIndex = 63
        '
        'cmbCust7
        '
        Me.cmbCust7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust7.Location = New System.Drawing.Point(158, 271)
        Me.cmbCust7.Name = "cmbCust7"
        Me.cmbCust7.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust7.TabIndex = 62
        '
        'cmbCust6
        '
        Me.cmbCust6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust6.Location = New System.Drawing.Point(158, 244)
        Me.cmbCust6.Name = "cmbCust6"
        Me.cmbCust6.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust6.TabIndex = 61
        '
        'cmbCust5
        '
        Me.cmbCust5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust5.Location = New System.Drawing.Point(158, 218)
        Me.cmbCust5.Name = "cmbCust5"
        Me.cmbCust5.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust5.TabIndex = 60
        '
        'cmbCust4
        '
        Me.cmbCust4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust4.Location = New System.Drawing.Point(158, 192)
        Me.cmbCust4.Name = "cmbCust4"
        Me.cmbCust4.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust4.TabIndex = 59
        '
        'cmbCust3
        '
        Me.cmbCust3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust3.Location = New System.Drawing.Point(158, 166)
        Me.cmbCust3.Name = "cmbCust3"
        Me.cmbCust3.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust3.TabIndex = 58
        '
        'cmbCust2
        '
        Me.cmbCust2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust2.Location = New System.Drawing.Point(158, 140)
        Me.cmbCust2.Name = "cmbCust2"
        Me.cmbCust2.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust2.TabIndex = 57
        '
        'cmbCust1
        '
        Me.cmbCust1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCust1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCust1.Location = New System.Drawing.Point(158, 114)
        Me.cmbCust1.Name = "cmbCust1"
        Me.cmbCust1.Size = New System.Drawing.Size(157, 21)
        Me.cmbCust1.TabIndex = 56
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(155, 89)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(100, 23)
        Me.Label44.TabIndex = 55
        Me.Label44.Text = "Customer"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(99, 348)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(22, 13)
        Me.Label46.TabIndex = 43
        Me.Label46.Text = "10."
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(99, 322)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(16, 13)
        Me.Label47.TabIndex = 39
        Me.Label47.Text = "9."
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(99, 296)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(16, 13)
        Me.Label48.TabIndex = 35
        Me.Label48.Text = "8."
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(99, 270)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(16, 13)
        Me.Label49.TabIndex = 31
        Me.Label49.Text = "7."
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(99, 244)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(16, 13)
        Me.Label50.TabIndex = 27
        Me.Label50.Text = "6."
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(99, 218)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(16, 13)
        Me.Label51.TabIndex = 23
        Me.Label51.Text = "5."
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(99, 192)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(16, 13)
        Me.Label52.TabIndex = 19
        Me.Label52.Text = "4."
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(99, 166)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(16, 13)
        Me.Label53.TabIndex = 15
        Me.Label53.Text = "3."
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(99, 140)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(16, 13)
        Me.Label54.TabIndex = 11
        Me.Label54.Text = "2."
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(99, 114)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(16, 13)
        Me.Label55.TabIndex = 7
        Me.Label55.Text = "1."
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(99, 94)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(44, 13)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "Number"
        '
        'grpBtnGames
        '
        Me.grpBtnGames.Controls.Add(Me.btnGamesClose)
        Me.grpBtnGames.Controls.Add(Me.btnGamesClear)
        Me.grpBtnGames.Controls.Add(Me.btnGamesAdd)
        Me.grpBtnGames.Location = New System.Drawing.Point(235, 459)
        Me.grpBtnGames.Name = "grpBtnGames"
        Me.grpBtnGames.Size = New System.Drawing.Size(364, 48)
        Me.grpBtnGames.TabIndex = 58
        Me.grpBtnGames.TabStop = False
        '
        'btnGamesClose
        '
        Me.btnGamesClose.Location = New System.Drawing.Point(253, 16)
        Me.btnGamesClose.Name = "btnGamesClose"
        Me.btnGamesClose.Size = New System.Drawing.Size(75, 24)
        Me.btnGamesClose.TabIndex = 60
        Me.btnGamesClose.Text = "Close"
        '
        'btnGamesClear
        '
        Me.btnGamesClear.Location = New System.Drawing.Point(137, 16)
        Me.btnGamesClear.Name = "btnGamesClear"
        Me.btnGamesClear.Size = New System.Drawing.Size(75, 24)
        Me.btnGamesClear.TabIndex = 59
        Me.btnGamesClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnGamesClear, "Clear entries")
        '
        'btnGamesAdd
        '
        Me.btnGamesAdd.Location = New System.Drawing.Point(23, 16)
        Me.btnGamesAdd.Name = "btnGamesAdd"
        Me.btnGamesAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnGamesAdd.TabIndex = 56
        Me.btnGamesAdd.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnGamesAdd, "Add the Jobs")
        Me.btnGamesAdd.UseMnemonic = False
        '
        'AsssTab
        '
        Me.AsssTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AsssTab.Controls.Add(Me.gbAddAsss)
        Me.AsssTab.Controls.Add(Me.grpBtnAsss)
        Me.AsssTab.ImageIndex = 4
        Me.AsssTab.Location = New System.Drawing.Point(4, 23)
        Me.AsssTab.Name = "AsssTab"
        Me.AsssTab.Size = New System.Drawing.Size(892, 527)
        Me.AsssTab.TabIndex = 4
        Me.AsssTab.Text = "Assignments"
        Me.AsssTab.ToolTipText = "List Assignments"
        Me.AsssTab.UseVisualStyleBackColor = True
        '
        'gbAddAsss
        '
        Me.gbAddAsss.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp10)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp9)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp8)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp7)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp6)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp5)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp4)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp3)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp2)
        Me.gbAddAsss.Controls.Add(Me.cmbAsssEmp1)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob10)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob9)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob8)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob7)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob6)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob5)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob4)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob3)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob2)
        Me.gbAddAsss.Controls.Add(Me.cmbAssJob1)
        Me.gbAddAsss.Controls.Add(Me.Label29)
        Me.gbAddAsss.Controls.Add(Me.Label45)
        Me.gbAddAsss.Controls.Add(Me.Label74)
        Me.gbAddAsss.Controls.Add(Me.Label75)
        Me.gbAddAsss.Controls.Add(Me.Label76)
        Me.gbAddAsss.Controls.Add(Me.Label77)
        Me.gbAddAsss.Controls.Add(Me.Label78)
        Me.gbAddAsss.Controls.Add(Me.Label79)
        Me.gbAddAsss.Controls.Add(Me.Label80)
        Me.gbAddAsss.Controls.Add(Me.Label81)
        Me.gbAddAsss.Controls.Add(Me.Label82)
        Me.gbAddAsss.Controls.Add(Me.Label83)
        Me.gbAddAsss.Controls.Add(Me.Label84)
        Me.gbAddAsss.Location = New System.Drawing.Point(140, 49)
        Me.gbAddAsss.Name = "gbAddAsss"
        Me.gbAddAsss.Size = New System.Drawing.Size(613, 363)
        Me.gbAddAsss.TabIndex = 110
        Me.gbAddAsss.TabStop = False
        Me.gbAddAsss.Text = "Add Job Assignments"
        '
        'cmbAsssEmp10
        '
        Me.cmbAsssEmp10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp10.Location = New System.Drawing.Point(141, 300)
        Me.cmbAsssEmp10.Name = "cmbAsssEmp10"
        Me.cmbAsssEmp10.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp10.Sorted = True
        Me.cmbAsssEmp10.TabIndex = 75
        '
        'cmbAsssEmp9
        '
        Me.cmbAsssEmp9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp9.Location = New System.Drawing.Point(141, 274)
        Me.cmbAsssEmp9.Name = "cmbAsssEmp9"
        Me.cmbAsssEmp9.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp9.Sorted = True
        Me.cmbAsssEmp9.TabIndex = 74
        '
        'cmbAsssEmp8
        '
        Me.cmbAsssEmp8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp8.Location = New System.Drawing.Point(141, 249)
        Me.cmbAsssEmp8.Name = "cmbAsssEmp8"
        Me.cmbAsssEmp8.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp8.Sorted = True
        Me.cmbAsssEmp8.TabIndex = 73
        '
        'cmbAsssEmp7
        '
        Me.cmbAsssEmp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp7.Location = New System.Drawing.Point(141, 223)
        Me.cmbAsssEmp7.Name = "cmbAsssEmp7"
        Me.cmbAsssEmp7.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp7.Sorted = True
        Me.cmbAsssEmp7.TabIndex = 72
        '
        'cmbAsssEmp6
        '
        Me.cmbAsssEmp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp6.Location = New System.Drawing.Point(141, 196)
        Me.cmbAsssEmp6.Name = "cmbAsssEmp6"
        Me.cmbAsssEmp6.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp6.Sorted = True
        Me.cmbAsssEmp6.TabIndex = 71
        '
        'cmbAsssEmp5
        '
        Me.cmbAsssEmp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp5.Location = New System.Drawing.Point(141, 170)
        Me.cmbAsssEmp5.Name = "cmbAsssEmp5"
        Me.cmbAsssEmp5.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp5.Sorted = True
        Me.cmbAsssEmp5.TabIndex = 70
        '
        'cmbAsssEmp4
        '
        Me.cmbAsssEmp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp4.Location = New System.Drawing.Point(141, 144)
        Me.cmbAsssEmp4.Name = "cmbAsssEmp4"
        Me.cmbAsssEmp4.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp4.Sorted = True
        Me.cmbAsssEmp4.TabIndex = 69
        '
        'cmbAsssEmp3
        '
        Me.cmbAsssEmp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp3.Location = New System.Drawing.Point(141, 118)
        Me.cmbAsssEmp3.Name = "cmbAsssEmp3"
        Me.cmbAsssEmp3.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp3.Sorted = True
        Me.cmbAsssEmp3.TabIndex = 68
        '
        'cmbAsssEmp2
        '
        Me.cmbAsssEmp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp2.Location = New System.Drawing.Point(141, 92)
        Me.cmbAsssEmp2.Name = "cmbAsssEmp2"
        Me.cmbAsssEmp2.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp2.Sorted = True
        Me.cmbAsssEmp2.TabIndex = 67
        '
        'cmbAsssEmp1
        '
        Me.cmbAsssEmp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsssEmp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAsssEmp1.Location = New System.Drawing.Point(141, 66)
        Me.cmbAsssEmp1.Name = "cmbAsssEmp1"
        Me.cmbAsssEmp1.Size = New System.Drawing.Size(157, 21)
        Me.cmbAsssEmp1.Sorted = True
        Me.cmbAsssEmp1.TabIndex = 66
        '
        'cmbAssJob10
        '
        Me.cmbAssJob10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob10.Location = New System.Drawing.Point(304, 300)
        Me.cmbAssJob10.Name = "cmbAssJob10"
        Me.cmbAssJob10.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob10.Sorted = True
        Me.cmbAssJob10.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.cmbAssJob10, "Select the Job. ")
        '
        'cmbAssJob9
        '
        Me.cmbAssJob9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob9.Location = New System.Drawing.Point(304, 274)
        Me.cmbAssJob9.Name = "cmbAssJob9"
        Me.cmbAssJob9.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob9.Sorted = True
        Me.cmbAssJob9.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.cmbAssJob9, "Select the Job. ")
        '
        'cmbAssJob8
        '
        Me.cmbAssJob8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob8.Location = New System.Drawing.Point(304, 249)
        Me.cmbAssJob8.Name = "cmbAssJob8"
        Me.cmbAssJob8.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob8.Sorted = True
        Me.cmbAssJob8.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.cmbAssJob8, "Select the Job. ")
        '
        'cmbAssJob7
        '
        Me.cmbAssJob7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob7.Location = New System.Drawing.Point(304, 223)
        Me.cmbAssJob7.Name = "cmbAssJob7"
        Me.cmbAssJob7.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob7.Sorted = True
        Me.cmbAssJob7.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.cmbAssJob7, "Select the Job. ")
        '
        'cmbAssJob6
        '
        Me.cmbAssJob6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob6.Location = New System.Drawing.Point(304, 196)
        Me.cmbAssJob6.Name = "cmbAssJob6"
        Me.cmbAssJob6.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob6.Sorted = True
        Me.cmbAssJob6.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.cmbAssJob6, "Select the Job. ")
        '
        'cmbAssJob5
        '
        Me.cmbAssJob5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob5.Location = New System.Drawing.Point(304, 170)
        Me.cmbAssJob5.Name = "cmbAssJob5"
        Me.cmbAssJob5.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob5.Sorted = True
        Me.cmbAssJob5.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.cmbAssJob5, "Select the Job. ")
        '
        'cmbAssJob4
        '
        Me.cmbAssJob4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob4.Location = New System.Drawing.Point(304, 144)
        Me.cmbAssJob4.Name = "cmbAssJob4"
        Me.cmbAssJob4.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob4.Sorted = True
        Me.cmbAssJob4.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.cmbAssJob4, "Select the Job. ")
        '
        'cmbAssJob3
        '
        Me.cmbAssJob3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob3.Location = New System.Drawing.Point(304, 118)
        Me.cmbAssJob3.Name = "cmbAssJob3"
        Me.cmbAssJob3.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob3.Sorted = True
        Me.cmbAssJob3.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.cmbAssJob3, "Select the Job. ")
        '
        'cmbAssJob2
        '
        Me.cmbAssJob2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob2.Location = New System.Drawing.Point(304, 92)
        Me.cmbAssJob2.Name = "cmbAssJob2"
        Me.cmbAssJob2.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob2.Sorted = True
        Me.cmbAssJob2.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.cmbAssJob2, "Select the Job. ")
        '
        'cmbAssJob1
        '
        Me.cmbAssJob1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssJob1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAssJob1.Location = New System.Drawing.Point(304, 66)
        Me.cmbAssJob1.Name = "cmbAssJob1"
        Me.cmbAssJob1.Size = New System.Drawing.Size(227, 21)
        Me.cmbAssJob1.Sorted = True
        Me.cmbAssJob1.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmbAssJob1, "Select the Job. ")
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(301, 47)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 14)
        Me.Label29.TabIndex = 55
        Me.Label29.Text = "Job"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(82, 303)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(22, 13)
        Me.Label45.TabIndex = 43
        Me.Label45.Text = "10."
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(82, 277)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(16, 13)
        Me.Label74.TabIndex = 39
        Me.Label74.Text = "9."
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(82, 251)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(16, 13)
        Me.Label75.TabIndex = 35
        Me.Label75.Text = "8."
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(82, 225)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(16, 13)
        Me.Label76.TabIndex = 31
        Me.Label76.Text = "7."
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(82, 199)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(16, 13)
        Me.Label77.TabIndex = 27
        Me.Label77.Text = "6."
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(82, 173)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(16, 13)
        Me.Label78.TabIndex = 23
        Me.Label78.Text = "5."
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(82, 147)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(16, 13)
        Me.Label79.TabIndex = 19
        Me.Label79.Text = "4."
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(82, 121)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(16, 13)
        Me.Label80.TabIndex = 15
        Me.Label80.Text = "3."
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(82, 95)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(16, 13)
        Me.Label81.TabIndex = 11
        Me.Label81.Text = "2."
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(82, 69)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(16, 13)
        Me.Label82.TabIndex = 7
        Me.Label82.Text = "1."
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(138, 48)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(53, 13)
        Me.Label83.TabIndex = 1
        Me.Label83.Text = "Employee"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(82, 48)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(44, 13)
        Me.Label84.TabIndex = 0
        Me.Label84.Text = "Number"
        '
        'grpBtnAsss
        '
        Me.grpBtnAsss.Controls.Add(Me.btnAsssClose)
        Me.grpBtnAsss.Controls.Add(Me.btnAsssClear)
        Me.grpBtnAsss.Controls.Add(Me.btnAsssAdd)
        Me.grpBtnAsss.Location = New System.Drawing.Point(275, 438)
        Me.grpBtnAsss.Name = "grpBtnAsss"
        Me.grpBtnAsss.Size = New System.Drawing.Size(364, 48)
        Me.grpBtnAsss.TabIndex = 109
        Me.grpBtnAsss.TabStop = False
        '
        'btnAsssClose
        '
        Me.btnAsssClose.Location = New System.Drawing.Point(253, 16)
        Me.btnAsssClose.Name = "btnAsssClose"
        Me.btnAsssClose.Size = New System.Drawing.Size(75, 24)
        Me.btnAsssClose.TabIndex = 60
        Me.btnAsssClose.Text = "Close"
        '
        'btnAsssClear
        '
        Me.btnAsssClear.Location = New System.Drawing.Point(137, 16)
        Me.btnAsssClear.Name = "btnAsssClear"
        Me.btnAsssClear.Size = New System.Drawing.Size(75, 24)
        Me.btnAsssClear.TabIndex = 59
        Me.btnAsssClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnAsssClear, "Clear entries")
        '
        'btnAsssAdd
        '
        Me.btnAsssAdd.Location = New System.Drawing.Point(23, 16)
        Me.btnAsssAdd.Name = "btnAsssAdd"
        Me.btnAsssAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnAsssAdd.TabIndex = 56
        Me.btnAsssAdd.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAsssAdd, "Add the Assignments")
        Me.btnAsssAdd.UseMnemonic = False
        '
        'ilAllView
        '
        Me.ilAllView.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ilAllView.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilAllView.TransparentColor = System.Drawing.Color.Transparent
        '
        'formQuickAdd
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1071, 599)
        Me.Controls.Add(Me.TC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HP.SetHelpKeyword(Me, "Overview")
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me, "Overview")
        Me.MaximizeBox = False
        Me.Name = "formQuickAdd"
        Me.HP.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quick Add Form"
        Me.TC.ResumeLayout(False)
        Me.EmpsTab.ResumeLayout(False)
        Me.gbAddRefs.ResumeLayout(False)
        Me.gbAddRefs.PerformLayout()
        Me.grpBtnRefs.ResumeLayout(False)
        Me.TeamsTab.ResumeLayout(False)
        Me.grpBtnTeams.ResumeLayout(False)
        Me.gbAddTeams.ResumeLayout(False)
        Me.gbAddTeams.PerformLayout()
        Me.TmemsTab.ResumeLayout(False)
        Me.grpBtnTmems.ResumeLayout(False)
        Me.gbAddTmems.ResumeLayout(False)
        Me.gbAddTmems.PerformLayout()
        Me.CustsTab.ResumeLayout(False)
        Me.grpBtnSchClub.ResumeLayout(False)
        Me.gbAddOrgs.ResumeLayout(False)
        Me.gbAddOrgs.PerformLayout()
        Me.SitesTab.ResumeLayout(False)
        Me.grpBtnSites.ResumeLayout(False)
        Me.gbAddSites.ResumeLayout(False)
        Me.gbAddSites.PerformLayout()
        Me.JobsTab.ResumeLayout(False)
        Me.gbAddGames.ResumeLayout(False)
        Me.gbAddGames.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpBtnGames.ResumeLayout(False)
        Me.AsssTab.ResumeLayout(False)
        Me.gbAddAsss.ResumeLayout(False)
        Me.gbAddAsss.PerformLayout()
        Me.grpBtnAsss.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
