' Copies scheduling data from a second database, either an Access file or a SQL Server login, into
' the company open in Dbo, and adds menu handlers that open related dialogs. Import_Company checks
' whether the target company already holds data and offers to clear it. It then opens the source
' in a fresh Dbo2 and imports employees, teams, team members, customers, sites, jobs and
' assignments in that order. After that it imports preferences and announcements, resets the DID
' counters and offers to adopt the source Company_Code. The single-table handlers share OF1 and
' ImportFileName: each picks an Access file, runs one collection's Import and reloads frmAll2's
' tables.
Imports System.Data.OleDb
Imports WSCode
Imports ET

Partial Public Class formMain

    ''' <summary>
    ''' bSqlServer only chooses where the source comes from; it is never assigned here. The target
    ''' company is changed only after both the source choice and OpenDb2GetCmp_ID2 succeed.
    ''' </summary>
    Sub Import_Company(ByRef bSqlServer As Boolean)
        Try
            Dim oRdr As OleDbDataReader
            Dim nTot As Integer = 0
            ' Counts announcements in the current company; if the reader returns no row, nTot
            ' stays 0.
            oRdr = Dbo.GenGetReader("Select count(*) from WS_Announcements Where Cmp_ID=" & Dbo.Cmp_ID.ToString)
            If oRdr.HasRows Then
                oRdr.Read()
                nTot = oRdr(0)
            End If
            Dim bClear As Boolean = False
            ' A collection counts as holding data only above one item. For example, one employee,
            ' one item in each other collection and no announcements gives no prompt, and bClear
            ' stays False.
            If nTot > 0 _
            Or XEmployees.oItems.Count > 1 _
            Or XTeams.oItems.Count > 1 _
            Or XTmems.oItems.Count > 1 _
            Or XCustomers.oItems.Count > 1 _
            Or XSites.oItems.Count > 1 _
            Or XJobs.oItems.Count > 1 _
            Or XAsss.oItems.Count > 1 Then
                ' Clearing waits until the source company is chosen, so cancelling the login or
                ' file dialog afterwards leaves the company as it was.
                If MessageBox.Show("Clear the Company before the Import?", "Clear Database Company", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    bClear = True
                End If
            End If

            ' Dbo2 is always a new connection object for the source, while Dbo stays the target
            ' that every insert below writes to.
            Dbo2 = New clsDbo

            ' If the login form is cancelled the method leaves before ClearCompany, so a Yes to
            ' clearing has no effect.
            If bSqlServer Then
                Dim f As New formSSLogin
                f.Db = Dbo2
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dbo2.bIsDbSqlServer = True
                Else
                    Exit Sub
                End If
            Else
                OF1.InitialDirectory = Pref.DBDir
                OF1.FileName = ""
                OF1.Title = "Enter the Access Database to Import from."
                OF1.CheckFileExists = True
                OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
                ' The Then branch is empty on purpose; only a cancel acts, by leaving the method.
                If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
                ' ImportFileName keeps the chosen path for later steps such as
                ' DBPrefs.Import_Access.
                ImportFileName = OF1.FileName
            End If

            If Not OpenDb2GetCmp_ID2() Then Exit Sub
            ' Clearing runs only after the source company is found, so a failed open never empties
            ' the target.
            If bClear Then ClearCompany()

            ' This is evaluated after any clearing, so it reflects the team count left by
            ' ClearCompany.
            XTeams.bCreateNextDIDs = (XTeams.oItems.Count > 1)

            ' The imports run in a fixed order with False as the first argument. The first one
            ' that returns False ends the method silently; earlier tables stay imported, and the
            ' later steps are skipped.
            If Not XEmployees.Import(False, DSrc.AccessSS) Then Exit Sub
            If Not XTeams.Import(False, DSrc.AccessSS) Then Exit Sub
            If Not XTmems.Import(False, DSrc.AccessSS) Then Exit Sub
            If Not XCustomers.Import(False, DSrc.AccessSS) Then Exit Sub
            If Not XSites.Import(False, DSrc.AccessSS) Then Exit Sub
            If Not XJobs.Import(False, DSrc.AccessSS) Then Exit Sub
            If Not XAsss.Import(False, DSrc.AccessSS) Then Exit Sub

            ' Preferences are replaced rather than merged: every item is deleted before the import
            ' from ImportFileName.
            DBPrefs.DeleteAllItems()
            DBPrefs.ImportFileName = ImportFileName
            DBPrefs.Import_Access(False)

            ' Company announcements.
            Dim dtAnns As DataTable = Dbo2.GetTab("Select * from WS_Announcements Where Cmp_ID=" & Dbo2.Cmp_ID.ToString, "Anns")
            ' Rows are read from the source company (Dbo2.Cmp_ID) and written under the target
            ' Cmp_ID. Single quotes are doubled, so a message it's is stored as 'it''s'. An
            ' exception stops the remaining announcements but not the rest of the import.
            Try
                For Each r As DataRow In dtAnns.Rows
                    Sql = "Insert into WS_Announcements (Cmp_ID,EmpAuthor_ID,Ann_Date,Ann_Hide,Message ) values (" _
                    & Cmp_ID.ToString & "," _
                    & CLng(r("EmpAuthor_ID")).ToString & "," _
                    & Dbo.SqlDateTime(CDate(r("Ann_Date"))) & ",'" _
                    & r("Ann_Hide").ToString.Replace("'", "''") & "','" _
                    & r("Message").ToString.Replace("'", "''") & "' )"
                    Dbo.GenNonQuerySql(Sql)
                Next

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' The count shown is the number of rows read from the source, not the number of
            ' inserts that succeeded.
            If dtAnns.Rows.Count > 0 Then
                MessageBox.Show(dtAnns.Rows.Count.ToString & " Announcements Imported to the Database.", "Announcements Imported", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' SetMaxDIDs runs after all inserts, so its counters include the imported rows.
            Dbo.SetMaxDIDs()
            Dbo2.CloseDB()

            RefreshFrmAll2(False)

            MessageBox.Show( _
                "Database: " & (Dbo2.SSServer & " " & Dbo2.DbName).Trim & vbCrLf _
                & "Company_Code: '" & Company_Code2 & "'" & vbCrLf & vbCrLf _
                & "Imported into" & vbCrLf & vbCrLf _
                & "Database: " & (Dbo.SSServer & " " & Dbo.DbName).Trim & vbCrLf _
                & "Company_Code: '" & Company_Code & "'", _
                "Imported Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Codes are compared after trimming, so 'ABC ' and 'ABC' count as equal and no rename
            ' is offered.
            If Company_Code.Trim <> Company_Code2.Trim Then
                oRdr = Dbo.GenGetReader("Select * from WS_Companys where Company_Code='" & Company_Code2.Replace("'", "''") & "'")
                ' Any company in the target database with the source code blocks the rename, since
                ' Company_Code must stay unique there.
                If oRdr.HasRows Then
                    MessageBox.Show("'" & Company_Code2 & "' is already a Company_Code in: " & vbCrLf & vbCrLf _
                    & "Database: " & (Dbo.SSServer & " " & Dbo.DbName).Trim & "," & vbCrLf & vbCrLf _
                    & "so Company_Code cannot be changed from '" & Company_Code & "' to '" & Company_Code2 & "'.",
                    "Company_Code already in " & Dbo.DbName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If MessageBox.Show("Change:" & vbCrLf _
                    & "Current Database Company_Code '" & Company_Code & "' to " & vbCrLf _
                    & "Imported Database Company_Code '" & Company_Code2 & "'?", "Change Company_Code?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                    = Windows.Forms.DialogResult.Yes Then
                        ' The database row is updated first, then the in-memory Company_Code, the
                        ' window title and the status bar, so all of them show the new code.
                        Dbo.GenNonQuerySql("Update WS_Companys Set Company_Code='" & Company_Code2.Replace("'", "''") & "' Where Cmp_ID=" & Cmp_ID.ToString)
                        Company_Code = Company_Code2
                        frmMain.Text = "Work Scheduler - Database: " & Dbo.FileName & " - Company: " & Company_Code
                        frmMain.stbMain.Panels(0).Text = "Database Currently Open: " & (Dbo.SSServer & " " & Dbo.DbName).Trim & " - Company: " & Company_Code
                        MessageBox.Show("Company_Code changed to: " & Company_Code2, "Imported Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' This handler and the three that follow share one pattern. Each sets ImportFileName from the
    ''' file dialog, then calls Import with True, where Import_Company passes False. Its return
    ''' value is ignored, so InitTables always runs after a completed call.
    ''' </summary>
    Private Sub tsmiImportSitesAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSitesAccess.Click
        Try
            ' Must be an Access database, so open Access database in WSDb2.
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Access Database to Import the Sites from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
            If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
            ImportFileName = OF1.FileName
            ' Only sites are imported; no clear prompt, DID reset or Company_Code check happens on
            ' this path.
            XSites.Import(True, DSrc.AccessSS)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportJobsAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportJobsAccess.Click
        Try
            ' Must be an Access database, so open Access database in WSDb2.
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Access Database to Import the Jobs from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
            If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
            ImportFileName = OF1.FileName
            ' Only jobs are imported, with none of Import_Company's surrounding steps.
            XJobs.Import(True, DSrc.AccessSS)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportAssignmentsAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportAssignmentsAccess.Click
        Try
            ' Must be an Access database, so open Access database in WSDb2.
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Access Database to Import the Assignments from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
            If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
            ImportFileName = OF1.FileName
            ' Only assignments are imported, with none of Import_Company's surrounding steps.
            XAsss.Import(True, DSrc.AccessSS)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub tsmiImportTmemAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportTmemAccess.Click
        Try
            ' Must be an Access database, so open Access database in WSDb2.
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Access Database to Import the Team Membership from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
            If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
            ImportFileName = OF1.FileName
            ' Only team memberships are imported, with none of Import_Company's surrounding steps.
            XTmems.Import(True, DSrc.AccessSS)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The announcement editor opens modally, so the main form waits until it closes.
    ''' </summary>
    Private Sub SetWebAnnouncementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetWebAnnouncementsToolStripMenuItem.Click
        Dim fa As New formAnnAddEdit
        fa.ShowDialog()
    End Sub
    Private Sub tsmiJobDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiJobDates.Click
        ' The main form is passed to the job-time dialog, which opens modally.
        Dim frm As New formChgJobTime(Me)
        frm.ShowDialog()
    End Sub
    Private Sub tsmiQuickAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiQuickAdd.Click
        ' The quick-add form opens modally; nothing is refreshed here after it closes.
        Dim cf As New formQuickAdd
        cf.ShowDialog()
    End Sub
End Class
