Imports WorkSched
Imports WorkSched.clsGlobals

''' <summary>Employee jobs: the add/edit form's save paths, the All List Employees tab and its buttons.</summary>
Public Class EmployeeTests

    ' Opens the dialog on an employee (0 = "(new)") as clsEmployee.Show does, without showing it.
    Private Shared Function Dlg(ByVal ID As Integer) As formEmpAddEdit
        ' ID 0 opens the form as a new employee whose first name reads '(new)': the refusal test
        ' sets only the last name and is refused for that first name.
        Dim F As New formEmpAddEdit
        F.Setup()
        F.ShowItem = ID
        Return F
    End Function

    ''' <summary>
    ''' Saves a new employee through the dialog, then returns the ID from the in-memory list entry
    ''' whose text is "Last, First", e.g. "Lee, Ann". AskSave(False) must return True here, so a
    ''' refused save fails the calling test at once.
    ''' </summary>
    Private Shared Function AddEmp(ByVal First As String, ByVal Last As String, ByVal City As String, ByVal Clss As String) As Integer
        Using F As formEmpAddEdit = Dlg(0)
            F.txtFirstname.Text = First : F.txtLastname.Text = Last : F.txtCity.Text = City : F.txtClass.Text = Clss
            Assert.True(F.AskSave(False))
        End Using
        Dim E As clsItem = Nothing
        ' The lookup goes through XEmployees rather than the table, so it also requires a save to
        ' leave the in-memory list holding the new employee.
        Assert.True(XEmployees.FindItemWithText(Last & ", " & First, E))
        Return E.ItemID
    End Function

    ' A job starting on Start with one assignment of employee Emp at rate 10, not paid.
    Private Shared Function AddAss(ByVal Emp As Integer, ByVal Start As Date) As Integer
        ' The job runs two hours from Start, matching HoursWorked 2 below; at rate 10 an unpaid
        ' assignment is worth 2 × 10 = 20, the amount the fees-due test expects.
        ProgramDb.Exec("Insert into WS_Jobs (DID,JobTitle,Site_ID,JobStartDate,JobEndDate,Status,Cmp_ID) values (0,'J',0,?,?,'Open',1)", Start, Start.AddHours(2))
        ' New keys are read back as the column maximum, which is right only while each insert gets
        ' a key above all earlier ones and nothing else writes in between.
        Dim Job As Integer = CInt(ProgramDb.Scalar("Select max(Job_ID) from WS_Jobs"))
        ProgramDb.Exec("Insert into WS_Assignments (DID,Job_ID,Employee_ID,Pos,Paid,HoursWorked,EmpHrlyRate,Cmp_ID) values (0,?,?,0,'N',2,10,1)", Job, Emp)
        Return CInt(ProgramDb.Scalar("Select max(Assign_ID) from WS_Assignments"))
    End Function

    Private Shared Function Rows() As List(Of String)
        ' The grid's placeholder new row is skipped so an empty list gives an empty result; names
        ' come in the grid's current order, and the tests compare that order exactly.
        Return frmAll2.DGRefs.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("Lastname").Value)).ToList
    End Function

    <Fact>
    Public Sub AddFromTheDialogWritesTheRowAndListsIt()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim ID As Integer = AddEmp("Ann", "Lee", "Erie", "A")
            Assert.Equal("Erie", ProgramDb.Scalar("Select City from WS_Employees where Employee_ID=" & ID))
            ' The whole box text is matched, so any change to the wording of the add message fails
            ' this check.
            Assert.Contains("Employee Added: Lee, Ann added.", Db.Boxes.Shown)
            ' Exactly one row is expected, so the list must show the new employee once and nothing
            ' else.
            Assert.Equal({"Lee"}, Rows())
        End Using
    End Sub

    <Fact>
    Public Sub NewNameAndDuplicateAreRefusedWithTheCodesMessage()
        Using Db As ProgramDb = ProgramDb.Opened()
            AddEmp("Ann", "Lee", "Erie", "A")
            Using F As formEmpAddEdit = Dlg(0)
                F.txtLastname.Text = "Fox"
                ' Only the last name was set, so this refusal comes from the '(new)' first name,
                ' the first message checked below.
                Assert.False(F.AskSave(False))
                F.txtFirstname.Text = "Ann" : F.txtLastname.Text = "Lee"
                ' The second attempt copies an existing name, so this refusal must come from the
                ' duplicate rule.
                Assert.False(F.AskSave(False))
            End Using
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Employee Not Saved.: Employee cannot be Saved: " & vbNewLine & "Firstname cannot be '(new)'."))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.Contains("Lee, Ann already Exists."))
            ' Neither refusal may write a row: only the one from AddEmp remains.
            Assert.Equal(1, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees")))
        End Using
    End Sub

    <Fact>
    Public Sub EditSavesTheRowAndTheNewRateOfCurrentAssignmentsOnly()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim ID As Integer = AddEmp("Ann", "Lee", "Erie", "A")
            ' Both assignments start at rate 10; one began ten days ago and one starts in three
            ' days, so the rate change can be seen reaching one and not the other.
            Dim Past As Integer = AddAss(ID, Today.AddDays(-10)), Coming As Integer = AddAss(ID, Today.AddDays(3))
            Using F As formEmpAddEdit = Dlg(ID)
                F.txtCity.Text = "Reno" : F.nudHourlyRate.Value = 25
                Assert.True(F.AskSave(False))
            End Using
            Assert.Contains("Employee Saved: Lee, Ann saved.", Db.Boxes.Shown)
            Assert.Equal("Reno", ProgramDb.Scalar("Select City from WS_Employees where Employee_ID=" & ID))
            Assert.Equal(25.0, CDbl(ProgramDb.Scalar("Select HourlyRate from WS_Employees where Employee_ID=" & ID)))
            ' The past assignment keeps 10 while the coming one below takes 25.
            Assert.Equal(10.0, CDbl(ProgramDb.Scalar("Select EmpHrlyRate from WS_Assignments where Assign_ID=" & Past)))
            Assert.Equal(25.0, CDbl(ProgramDb.Scalar("Select EmpHrlyRate from WS_Assignments where Assign_ID=" & Coming)))
            ' Amounts of 1000 or more go into the SQL without a thousands separator.
            Using F As formEmpAddEdit = Dlg(ID)
                ' Setting a NumericUpDown's Value above its Maximum throws, so this line also
                ' requires the rate control to accept 1500.
                F.nudHourlyRate.Value = 1500
                Assert.True(F.AskSave(False))
            End Using
            Using F As formEmpAddEdit = Dlg(0)
                ' FeesOwed is typed as text, so "1200" takes the same large-amount case through
                ' the new-employee path.
                F.txtFirstname.Text = "Bob" : F.txtLastname.Text = "Ray" : F.txtFeesOwed.Text = "1200"
                Assert.True(F.AskSave(False))
            End Using
            Assert.Equal(1500.0, CDbl(ProgramDb.Scalar("Select HourlyRate from WS_Employees where Employee_ID=" & ID)))
            Assert.Equal(1200.0, CDbl(ProgramDb.Scalar("Select FeesOwed from WS_Employees where Lastname='Ray'")))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAsksThenDeletesOrUnassignsTheAssignments()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim Ann As Integer = AddEmp("Ann", "Lee", "Erie", "A"), Bob As Integer = AddEmp("Bob", "Ray", "Erie", "B")
            ' Each employee has one assignment today, which is why Ann's delete question reports 1
            ' job.
            Dim AnnAss As Integer = AddAss(Ann, Today), BobAss As Integer = AddAss(Bob, Today)
            ' Ann is also a team lead, a team member and has an unavailable day, so her delete has
            ' to clear all three.
            ProgramDb.Exec("Insert into WS_Teams (DID,TeamLead_ID,TeamTitle,Cmp_ID) values (1,?,'Red',1)", Ann)
            ProgramDb.Exec("Insert into WS_TeamMems (DID,Team_ID,Employee_ID,Cmp_ID) values (1,1,?,1)", Ann)
            ProgramDb.Exec("Insert into WS_UnAvailableDays (Cmp_ID,Employee_ID,UnAvailableDay,PartialDay,StartTime,EndTime) values (1,?,?,0,?,?)", Ann, Today, Today, Today)
            ' Ann: "still delete?" Yes, "delete his assignments?" Yes.
            Using F As formEmpAddEdit = Dlg(Ann)
                F.ChkDelete()
            End Using
            ' The box must state the assignment count before deleting.
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Delete Employee: Lee, Ann is currently assigned to 1 Job(s)."))
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees where Employee_ID=" & Ann)))
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_Assignments where Assign_ID=" & AnnAss)))
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_TeamMems")))
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_UnAvailableDays")))
            ' The team row survives; only its lead reference drops to 0.
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select TeamLead_ID from WS_Teams")))
            ' Bob: Yes, then No: the assignment stays with no employee.
            Using Answers As New System.Windows.Forms.Timer With {.Interval = 1}
                ' The answer stays Yes until the "still want to delete him?" box naming Ray has
                ' been recorded, then turns No, so Bob's first question is accepted and the next
                ' one declined.
                AddHandler Answers.Tick, Sub() Db.Boxes.Answer = If(Db.Boxes.Shown.Any(Function(b) b.Contains("Do you still want to delete him?") And b.Contains("Ray")), "No", "Yes")
                Answers.Start()
                Using F As formEmpAddEdit = Dlg(Bob)
                    F.ChkDelete()
                End Using
            End Using
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees")))
            ' Declining keeps Bob's assignment, with Employee_ID 0 instead of a deleted row.
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select Employee_ID from WS_Assignments where Assign_ID=" & BobAss)))
            ' The grid must also be empty, so both deletes reach the list as well as the table.
            Assert.Empty(Rows())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllDisplayedRemovesTheShownRowsAndDeleteAllTheRest()
        Using Db As ProgramDb = ProgramDb.Opened()
            AddEmp("Ann", "Lee", "Erie", "A") : AddEmp("Bob", "Ray", "Erie", "B")
            ' Cy lives in Reno and has an assignment, so the Erie filter leaves him out of the
            ' displayed delete.
            Dim Cy As Integer = AddEmp("Cy", "Fox", "Reno", "A")
            AddAss(Cy, Today)
            frmAll2.cmbCityRefs.SelectedItem = "Erie"
            Assert.Equal({"Lee", "Ray"}, Rows())
            ProgramDb.Raise(frmAll2, "btnDeleteRefsAllDisplayed_Click")
            Assert.Contains("Employees Deleted.: 2 Employees Deleted.", Db.Boxes.Shown)
            Assert.Equal("Fox", ProgramDb.Scalar("Select Lastname from WS_Employees"))
            ' Delete-all ignores the city filter: Cy goes too, and with him the only remaining
            ' assignment, as the count below shows.
            ProgramDb.Raise(frmAll2, "btnDeleteRefsAll_Click")
            Assert.Contains("Employees Deleted.: All Employees Deleted.", Db.Boxes.Shown)
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees")))
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_Assignments")))
            ' The in-memory list keeps one entry besides the employees, so Count - 1 is the
            ' employee count and must fall to 0.
            Assert.Equal(0, XEmployees.oItems.Count - 1)
        End Using
    End Sub

    <Fact>
    Public Sub PhotoIsStoredScaledToTheBoxAndClearStoresTheDefault()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim ID As Integer = AddEmp("Ann", "Lee", "Erie", "A")
            ' An 800 × 600 bitmap has height 0.75 of its width, so scaled to the box width it
            ' keeps that ratio; a box 200 wide gives 150.
            Using Bmp As New Bitmap(800, 600)
                Bmp.Save(Path.Combine(Db.Dir, "ann.jpg"), Imaging.ImageFormat.Jpeg)
            End Using
            Using F As formEmpAddEdit = Dlg(ID)
                F.UploadPicture(Db.Dir & Path.DirectorySeparatorChar, "ann.jpg", ID)
                Dim Img As Image = Dbo.GetImageFromDatabase(ID)
                Assert.Equal(F.pbPicture.Width, Img.Width)
                ' The precision overload compares the values as doubles rounded to one decimal
                ' place, so these whole-number heights must match exactly.
                Assert.Equal(CInt(F.pbPicture.Width * 0.75), Img.Height, 1)
                F.RemovePicture(ID)
                Img = Dbo.GetImageFromDatabase(ID)
                ' After clearing, the stored image must have the size of the box's initial image,
                ' not of the uploaded photo.
                Assert.Equal(F.pbPicture.InitialImage.Size, Img.Size)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub UnavailableDaysAreSavedWithTheEmployeeAndFreeClashingJobs()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim ID As Integer = AddEmp("Ann", "Lee", "Erie", "A")
            Dim D As Date = Today.AddDays(7)
            ' The clashing assignment starts at 9:00 on D, inside the first unavailable day.
            Dim Clash As Integer = AddAss(ID, D.AddHours(9))
            Using F As formEmpAddEdit = Dlg(ID)
                ' A range from D to D+1 is two full unavailable days, counted below with
                ' PartialDay=0.
                F.calUA.SetSelectionRange(D, D.AddDays(1))
                ProgramDb.Raise(F, "btnUnAvailable_Click")
                F.calUA.SetSelectionRange(D.AddDays(3), D.AddDays(3))
                ' The partial day on D+3 runs from 8:00 to 12:00; only its start time is checked
                ' below.
                F.dtUAStartTime.Value = D.AddDays(3).AddHours(8) : F.dtUAEndTime.Value = D.AddDays(3).AddHours(12)
                ProgramDb.Raise(F, "btnPartialDay_Click")
                ' The checks below expect the days stored and the clash freed by this one save,
                ' along with the employee.
                Assert.True(F.AskSave(False))
            End Using
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Jobs Scheduled "))
            ' Employee_ID 0: the clashing assignment is kept but left without an employee.
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select Employee_ID from WS_Assignments where Assign_ID=" & Clash)))
            Assert.Equal(2, CInt(ProgramDb.Scalar("Select count(*) from WS_UnAvailableDays where Employee_ID=" & ID & " and PartialDay=0")))
            Assert.Equal(D.AddDays(3).AddHours(8), CDate(ProgramDb.Scalar("Select StartTime from WS_UnAvailableDays where PartialDay=1")))
        End Using
    End Sub

    <Fact>
    Public Sub FeesDueDateListsAssignmentsNotPaidUpToIt()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim Ann As Integer = AddEmp("Ann", "Lee", "Erie", "A"), Bob As Integer = AddEmp("Bob", "Ray", "Erie", "B")
            ' Ann's assignment is three days old and Bob's twenty days ahead, so with today as the
            ' due date only Ann's is unpaid up to it.
            AddAss(Ann, Today.AddDays(-3)) : AddAss(Bob, Today.AddDays(20))
            Using Pick As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler Pick.Tick, Sub()
                                          ' Any open fees-due-date dialog gets today's date and is
                                          ' confirmed, so the selection below can return.
                                          For Each Fm As formEmpFeesDueDate In Application.OpenForms.OfType(Of formEmpFeesDueDate).ToList
                                              Fm.dtStartTime.Value = Today
                                              Fm.btnOK.PerformClick()
                                          Next
                                      End Sub
                Pick.Start()
                ' The timer must already run here: the selection is expected not to return until
                ' the dialog is confirmed during it.
                frmAll2.cmbFunctionsRefs.SelectedIndex = 7
            End Using
            ' The picked date has to end up in the shared dtFeesDueDate.
            Assert.Equal(Today, clsGlobals.dtFeesDueDate)
            Assert.Equal({"Lee"}, Rows())
            ' 2 hours at rate 10 from AddAss gives the 20 not paid.
            Assert.Equal(20.0, CDbl(frmAll2.DGRefs.Rows(0).Cells("NotPaidAmount").Value))
            ' Index 0 puts the shared form's function list back to its first entry.
            frmAll2.cmbFunctionsRefs.SelectedIndex = 0
        End Using
    End Sub

    <Fact>
    Public Sub SelectorsAndHeaderSortShowTheRowsTheySelect()
        Using Db As ProgramDb = ProgramDb.Opened()
            AddEmp("Ann", "Lee", "Erie", "A") : AddEmp("Bob", "Ray", "Erie", "B") : AddEmp("Cy", "Fox", "Reno", "A")
            ProgramDb.Exec("Update WS_Employees set ActiveFlag='N' where Lastname='Fox'")
            ProgramDb.Exec("Insert into WS_Teams (DID,TeamLead_ID,TeamTitle,Cmp_ID) values (1,0,'Red',1)")
            ProgramDb.Exec("Update WS_Employees set PrimaryTeam_ID=1 where Lastname='Ray'")
            ' The edits went straight to SQL, so the changed flag is set before InitItemsTables
            ' for the grid to show inactive Fox and Ray on team Red.
            blnEmpsChanged = True : frmAll2.InitItemsTables()
            ' Inactive Fox is listed too, and rows come in last-name order.
            Assert.Equal({"Fox", "Lee", "Ray"}, Rows())
            With frmAll2
                .cmbClassRefs.SelectedItem = "A" : Assert.Equal({"Fox", "Lee"}, Rows())
                ' Selectors combine: class A and then active N together leave only Fox.
                .cmbActiveRefs.SelectedItem = "N" : Assert.Equal({"Fox"}, Rows())
                ProgramDb.Raise(frmAll2, "btnShowAllRefs_Click")
                ' Erie now yields Lee and Ray though the class and active choices excluded Ray, so
                ' the show-all button must have cleared every selector.
                .cmbCityRefs.SelectedItem = "Erie" : Assert.Equal({"Lee", "Ray"}, Rows())
                ' The employee selector takes the "Last, First" text.
                .cmbRefRefs.SelectedItem = "Ray, Bob" : Assert.Equal({"Ray"}, Rows())
                ProgramDb.Raise(frmAll2, "btnShowAllRefs_Click")
                .cmbPrimaryTeamEmps.SelectedItem = "Red" : Assert.Equal({"Ray"}, Rows())
                ProgramDb.Raise(frmAll2, "btnShowAllRefs_Click")
                ' "No Primary Team" keeps the other selectors: no class B employee is without a team.
                .cmbClassRefs.SelectedItem = "B" : .cmbFunctionsRefs.SelectedIndex = 2 : Assert.Empty(Rows())
                ProgramDb.Raise(frmAll2, "btnShowAllRefs_Click")
                ' A header click keeps the column and the grid's order; the next load sorts in SQL.
                Dim Col As Integer = .DGRefs.Columns("City").Index
                .DGRefs.Sort(.DGRefs.Columns(Col), System.ComponentModel.ListSortDirection.Descending)
                ProgramDb.Raise(frmAll2, "DGRefs_ColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(Col, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                ProgramDb.Raise(frmAll2, "btnShowAllRefs_Click")
                Assert.Equal("Reno", CStr(.DGRefs.Rows(0).Cells("City").Value))
                ' The reload after sorting still lists all three employees, Reno's first.
                Assert.Equal(3, Rows.Count)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheDialogEnablesTheOtherWindowsAgain()
        Using Db As ProgramDb = ProgramDb.Opened(), Other As New Form, Closer As New System.Windows.Forms.Timer With {.Interval = 50}
            Dim EnabledBehindDialog As Boolean = True
            Other.Show()
            AddHandler Closer.Tick, Sub()
                                        For Each Fm As formEmpAddEdit In Application.OpenForms.OfType(Of formEmpAddEdit).Where(Function(x) x.Visible).ToList
                                            ' Other's state is captured while the dialog is
                                            ' visible, before Close is pressed.
                                            EnabledBehindDialog = Other.Enabled
                                            Fm.cmdClose.PerformClick()
                                        Next
                                    End Sub
            Closer.Start()
            Dim E As New clsEmployee
            ' Show only returns after the timer closes the dialog, so the two checks below see the
            ' state during and after it.
            E.Show(0)
            Assert.False(EnabledBehindDialog)
            Assert.True(Other.Enabled)
        End Using
    End Sub
End Class
