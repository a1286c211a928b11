' Lets the user browse, rename, add, clear and delete rows of WS_Companys, keeping two companies
' apart: the displayed one, held in tmpCompany_Code and tmpCmp_ID and filled by TmpSelectCompany,
' and the current one, held in the shared Company_Code and Cmp_ID. SelectCompany promotes the
' displayed company to current, stores it through DBPrefs, reloads its preferences and
' reinitialises frmAll2's item tables. The combo list is reloaded from the database after each
' change, with Iloaded cleared around most reloads so the reload does not make a company current.
' In the limited version the company count is checked against LimMaxCompanys on load and before
' each add.
Option Explicit On

Public Class formCompanys
    ''' <summary>
    ''' Stays False until Companys_Load finishes, and is cleared around list reloads, so
    ''' ddlCompanys_SelectedIndexChanged ignores selection changes the code itself makes.
    ''' </summary>
    Private Iloaded As Boolean = False
    Private DefMaxRefsin As Integer
    Private fMain As formMain
    Private tblCompanys As DataTable
    ''' <summary>
    ''' Displayed company, which differs from the current company in Company_Code and Cmp_ID until
    ''' SelectCompany copies these two fields across.
    ''' </summary>
    Private tmpCompany_Code As String
    Private tmpCmp_ID As Integer
    Private Sql As String = ""

    Sub New(ByVal fMainI As formMain)

        fMain = fMainI

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Companys_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Preferences for the current company are loaded before the list is filled.
        DBPrefs.GetPrefFromDB(Dbo, Cmp_ID)
        LoadCombo(ddlCompanys, "Select * from WS_Companys Order by Company_Code", "Company_Code", 0)
        'LimitedVersion Max Companys in Database options
        '----------------------------------------------
        If bLimitedVersion Then
            ' End stops the whole application, not only this form, when the database holds too
            ' many companies.
            If ChkLimMaxExceeded() Then End
        End If
        '----------------------------------------------
        If ddlCompanys.Items.Count > 0 Then
            ' Opens on the current company when its code is in the list, otherwise on the first
            ' entry.
            If ddlCompanys.Items.Contains(Company_Code) Then
                ddlCompanys.Text = Company_Code
            Else
                ddlCompanys.SelectedIndex = 0
            End If
            ' Only displays the company; Iloaded is still False, so the selection set above does
            ' not make it current.
            TmpSelectCompany()
        Else
            MessageBox.Show("No Companys are in the Database")
        End If
        Iloaded = True
    End Sub

    Private Sub ddlCompanys_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlCompanys.SelectedIndexChanged
        ' A user pick in the list both displays the company and makes it current.
        If Iloaded Then
            TmpSelectCompany()
            SelectCompany()
        End If
    End Sub

    ''' <summary>
    ''' The test is strictly greater than, so a count equal to LimMaxCompanys passes: with a limit
    ''' of 3 and 3 companies, Add still inserts a fourth, and the next check (4 &gt; 3) fails. The
    ''' message shows the executing assembly's file major and minor version.
    ''' </summary>
    Public Function ChkLimMaxExceeded() As Boolean
        '----------------------------------------------
        If ddlCompanys.Items.Count > LimMaxCompanys Then
            MessageBox.Show("Maximum Companys of " & LimMaxCompanys.ToString & " exceeded in Database:" _
            & vbCrLf & vbCrLf _
            & Dbo.DbName _
            & vbCrLf & vbCrLf _
            & "This database cannot be used in the Limited Version of Work Scheduler:" _
            & vbCrLf & vbCrLf _
            & "Work Scheduler Limited Version " & (CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMajorPart) _
            & "." & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMinorPart)).ToString _
            & vbCrLf & vbCrLf _
            & "The Work Scheduler Release Version is needed to read this database." _
            & vbCrLf & vbCrLf _
            & "The Release Version is available at www.scheduler-vendor.example.", _
            "Work Scheduler Database Max Companys Exceeded", _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return True
        Else
            Return False
        End If
        '----------------------------------------------
    End Function

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectCompany()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Codes are spliced into SQL between single quotes, so a quote inside the code would end
        ' the literal early.
        If txtCompanyCode.Text.Contains("'") Then
            MessageBox.Show("No 's allowed.")
            Exit Sub
        End If
        If txtCompanyCode.Text.Trim.Length = 0 Then
            MessageBox.Show("Company Code cannot be Blank ('')")
            Exit Sub
        End If
        ' The list holds every code, and FindStringExact ignores case as the database's compare does.
        If ddlCompanys.FindStringExact(txtCompanyCode.Text) >= 0 And String.Compare(txtCompanyCode.Text, tmpCompany_Code, True) <> 0 Then
            MessageBox.Show("Company Code: '" & txtCompanyCode.Text _
            & "' already exists.  Enter a different Company Code.", "Company not renamed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        tmpCompany_Code = txtCompanyCode.Text
        ' The rename targets the displayed company by its ID, whether or not it is current.
        Sql = "Update WS_Companys Set Company_Code='" & tmpCompany_Code & "' Where Cmp_ID=" & tmpCmp_ID.ToString
        Dbo.GenNonQuerySql(Sql)
        Iloaded = False
        LoadCombo(ddlCompanys, "Select * from WS_Companys Order by Company_Code", "Company_Code", 0)
        Iloaded = True
        ' Only when the renamed company is current are the shared Company_Code and Cmp_ID
        ' refreshed to the new code.
        If tmpCmp_ID = Cmp_ID Then
            SelectCompany()
        End If
        ddlCompanys.Text = tmpCompany_Code
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtCompanyCode.Text.Contains("'") Then
            MessageBox.Show("No 's allowed.")
            Exit Sub
        End If
        '----------------------------------------------
        If bLimitedVersion Then
            If ChkLimMaxExceeded() Then Exit Sub
        End If
        '----------------------------------------------
        AddCompany(txtCompanyCode.Text)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Delete Company " & tmpCompany_Code _
        & " from the database?" _
        & vbCrLf & vbCrLf & "(All Employees, Teams, TeamMemberships, Customers, CustomerSites, Jobs, and Assignments will be Deleted for this Company)", _
        "Delete Company " & tmpCompany_Code & "?", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            DeleteCompany()
        End If
    End Sub

    Public Sub AddCompany(ByVal Company_Code_In As String)
        tmpCompany_Code = Company_Code_In
        ' When the code is taken, a numeric code one above the highest Cmp_ID is tried instead:
        ' with code "A" present and top Cmp_ID 7, "8" is tried, and if "8" also exists nothing is
        ' inserted.
        tblCompanys = Dbo.GetTab("Select * from WS_Companys where Company_Code='" & tmpCompany_Code & "' ", "SelectedChp")
        If tblCompanys.Rows.Count > 0 Then
            tblCompanys = Dbo.GetTab("Select Cmp_ID from WS_Companys Order by Cmp_ID Desc", "SelectedChp")
            ' The table cannot be empty here, because the first query matched at least one row.
            tmpCompany_Code = (tblCompanys.Rows(0).Item(0) + 1).ToString
            tblCompanys = Dbo.GetTab("Select * from WS_Companys where Company_Code='" & tmpCompany_Code & "' ", "SelectedChp")
            If tblCompanys.Rows.Count > 0 Then
                MessageBox.Show("Company Code: '" & tmpCompany_Code _
                & "' already exists.  Enter a different Company Code to Add.", "Company not added.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        Sql = "Insert into WS_Companys (Company_Code) Values ('" & tmpCompany_Code & "')"
        Dbo.GenNonQuerySql(Sql)
        ' Cleared so the reload below does not run the selection handler.
        Iloaded = False
        LoadCombo(ddlCompanys, "Select * from WS_Companys Order by Company_Code", "Company_Code", 0)
        Iloaded = True
        ddlCompanys.Text = tmpCompany_Code
        SelectCompany()
    End Sub

    Public Sub SelectCompany()
        ' The form's displayed company becomes the application-wide current one.
        Company_Code = tmpCompany_Code
        Cmp_ID = tmpCmp_ID
        ' The new current company is written out before its preferences are read back.
        DBPrefs.PutCurChpInDB()
        DBPrefs.GetPrefFromDB(Dbo, Cmp_ID)
        LabelDatabase()
        If tmpCmp_ID = Cmp_ID Then
            lblCurrentCompany.Text = "Current Company:"
        Else
            lblCurrentCompany.Text = "Displayed Company:"
        End If
        frmAll2.InitAllItemsTables()
        Me.Text = "Companies in the Database: " & ddlCompanys.Items.Count.ToString
    End Sub
    Public Sub TmpSelectCompany()
        ' Exactly one row must match the combo text; on zero or several matches the tmp fields and
        ' text box keep their previous values.
        tblCompanys = Dbo.GetTab("Select * from WS_Companys where Company_Code='" & ddlCompanys.Text & "' ", "SelectedChp")
        If tblCompanys.Rows.Count = 1 Then
            tmpCompany_Code = ddlCompanys.Text
            tmpCmp_ID = CInt(tblCompanys.Rows(0).Item("Cmp_ID"))
            lblCompanyID.Text = tmpCmp_ID.ToString
            txtCompanyCode.Text = tmpCompany_Code
            ' The label tells the user whether the displayed company is also the current one.
            If tmpCmp_ID = Cmp_ID Then
                lblCurrentCompany.Text = "Current Company:"
            Else
                lblCurrentCompany.Text = "Displayed Company:"
            End If
        Else
            MessageBox.Show("Company not found.")
        End If
        Me.Text = "Companies in the Database: " & ddlCompanys.Items.Count.ToString
    End Sub

    Public Sub DeleteCompany()
        ' Makes the displayed company the current one, then clears its records before its
        ' WS_Companys row is removed.
        SelectCompany()
        ClearCompany()
        DBPrefs.DeleteAllItems()
        ' SelectCompany above set Cmp_ID from the displayed company, so this removes that
        ' company's row.
        Sql = "Delete from WS_Companys Where Cmp_ID=" & Cmp_ID.ToString
        Dbo.GenNonQuerySql(Sql)
        MessageBox.Show("Company " & tmpCompany_Code & " deleted.", "Company Deleted", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The reload here has no ORDER BY and leaves Iloaded set.
        LoadCombo(ddlCompanys, "Select * from WS_Companys", "Company_Code", 0)
        ' The database is never left without a company; with no rows left, AddCompany finds no
        ' clash and inserts "1" as given.
        If ddlCompanys.Items.Count = 0 Then
            AddCompany("1")
            MessageBox.Show("Must have at least one Company.  New Company: '1' added.", "New Company Added", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' SelectCompany runs again so the shared fields, preferences and labels are reloaded from
        ' the form's tmp fields.
        SelectCompany()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatus.Click
        Call ShowDBCompanyStats()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help file path is assigned each time before the keyword index entry "Companys" is
        ' opened.
        HP.HelpNamespace = HelpFile
        Call Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Companys")
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show("Clear Company " & tmpCompany_Code _
        & " from the database?" _
        & vbCrLf & vbCrLf & "(All Employees, Teams, TeamMemberships, Customers, CustomerSites, Jobs, and Assignments will be Deleted for this Company)", _
        "Clear Company " & tmpCompany_Code & "?", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' ClearCompany takes no argument, so the displayed company is made current first.
            SelectCompany()
            Call ClearCompany()
        End If
    End Sub
End Class
