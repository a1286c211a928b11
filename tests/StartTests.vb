Imports WorkSched

''' <summary>Start-up as formMain.Main runs it, with a preferences file that names the default database.</summary>
Public Class StartTests

    <Fact>
    Public Sub MainOpensTheDefaultDatabaseAndShowsItsLists()
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "start_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Dim Db As New WSCode.clsDbo With {.DbName = Path.Combine(Dir, "Start.mdb"), .Cmp_ID = 1}
        Db.CreateDatabase(False)
        Db.Open()
        For Each Stmt As String In {"Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (1,'Ann','Lee',1)",
                         "Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (2,'Bob','Ray',1)",
                         "Insert into WS_Customers (DID,CustomerName,Cmp_ID) values (1,'Acme',1)"}
            Db.GenNonQuerySql(Stmt)
        Next
        Db.CloseDB()

        ' The preferences file lives where the program keeps it; the one there is put back afterwards.
        Dim Pref As clsPrefClass = clsGlobals.Pref
        Dim Saved As String = If(File.Exists(Pref.PreferencesFile), File.ReadAllText(Pref.PreferencesFile), Nothing)
        Pref.InitKeyWords()
        Pref.DBDir = Dir & "\"
        Pref.DefDB = Db.DbName
        ' A value holding "=" is read back whole.
        Dim Pwd As String = Pref.GmailPassword
        Pref.GmailPassword = "pa=ss"
        Pref.Write()
        Pref.GmailPassword = ""
        ' The password is not kept in the file as plain text.
        Dim Written As String = File.ReadAllText(Pref.PreferencesFile)

        Dim Emps As Integer = -1, Custs As Integer = -1, Rows As Integer = -1, Title As String = ""
        Using Boxes As New Ui("Yes"), Tm As New System.Windows.Forms.Timer With {.Interval = 200}
            Dim Quiet As Integer = 0, Ticks As Integer = 0
            AddHandler Tm.Tick, Sub()
                                    ' Timer1's tick closes the splash, shows the All List form and ends with the stats box
                                    ' (after 30 s the window is closed anyway, so a start that stalls fails instead of hanging).
                                    Ticks += 1
                                    If Ticks < 150 AndAlso Not Boxes.Shown.Any(Function(b) b.Contains("Number of Employees")) OrElse
                                        Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "MessageBoxForm") Then Exit Sub
                                    Quiet += 1
                                    If Quiet < 3 Then Exit Sub
                                    Tm.Stop()
                                    Emps = clsGlobals.XEmployees.oItems.Count - 1
                                    Custs = clsGlobals.XCustomers.oItems.Count - 1
                                    Rows = clsGlobals.frmAll2.DGRefs.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                                    Title = clsGlobals.frmMain.Text
                                    clsGlobals.frmMain.Close()
                                End Sub
            Tm.Start()
            formMain.Main()
        End Using
        ' Exit disposed the kept dialogs and set gClosing; the tests that follow start afresh, as a new start would.
        clsGlobals.frmRef = New formEmpAddEdit : clsGlobals.frmTeam = New formTeamAddEdit : clsGlobals.frmTmem = New formTeamAddEdit
        clsGlobals.frmSch = New formCustomerAddEdit : clsGlobals.frmSite = New formSiteAddEdit
        clsGlobals.frmJob = New formJobAddEdit : clsGlobals.frmAss = New formAssAddEdit : clsGlobals.gClosing = False
        If Saved Is Nothing Then File.Delete(Pref.PreferencesFile) Else File.WriteAllText(Pref.PreferencesFile, Saved)
        Dim ReadPwd As String = Pref.GmailPassword
        Pref.GmailPassword = Pwd

        Assert.Equal(2, Emps)
        Assert.Equal(1, Custs)
        Assert.Equal(2, Rows)
        Assert.Contains("Start.mdb", Title)
        Assert.Equal("pa=ss", ReadPwd)
        Assert.DoesNotContain("pa=ss", Written)
        Directory.Delete(Dir, True)
    End Sub
End Class
