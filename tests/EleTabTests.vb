Imports ET

Public Class EleTabTests
    ''' <summary>
    ''' A folder per instance, so each test's database file lands in its own place.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "EleTab" & Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' Creates the folder on every call and returns a connection that is not yet open, for
    ''' WorkSched.mdb inside Dir.
    ''' </summary>
    Private Function Cnn() As OleDbConnection
        Directory.CreateDirectory(Dir)
        Return New OleDbConnection With {.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Dir & "\WorkSched.mdb"}
    End Function

    ' Presses the picker's OK or Cancel button once it is shown.
    Private Shared Sub Answer(ByVal ok As Boolean)
        ' Polls every 200 ms; it must be armed before the picker is shown, since the test goes on
        ' only after the picker has been answered.
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Other tests leave the main window open: find the picker itself.
                               Dim f = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).FirstOrDefault(Function(x) x.GetType.Name = "frmPick")
                               ' Other forms may be open before the picker appears, so the timer
                               ' keeps ticking until the picker is there.
                               If f Is Nothing Then Return
                               ' The timer is stopped first, so the button is pressed only once.
                               t.Stop()
                               CType(If(ok, f.AcceptButton, f.CancelButton), Windows.Forms.Button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Every column is text, because Columns.Add is given only a name; each row array fills the
    ''' columns in order.
    ''' </summary>
    Private Shared Function Table(ByVal cols As String, ParamArray rows()() As Object) As DataTable
        Dim t As New DataTable
        For Each c In cols.Split(","c)
            t.Columns.Add(c)
        Next
        For Each r In rows
            t.Rows.Add(r)
        Next
        Return t
    End Function

    ' As EtSelectSites: TabSetup, Present(1), OK with nothing ticked, GetSelectedTable(False).
    Private Function SelectSites(ByVal ok As Boolean, ByRef et As clsETEleTab) As DataTable
        ' Three sites whose IDs are out of order (7, 3, 5), so the result is compared after
        ' sorting.
        Dim tbl = Table("Site_ID,CustomerName,SiteName,SiteType,Class", {"7", "Zed", "North", "Field", "A"},
                        {"3", "Acme", "South", "Gym", "B"}, {"5", "Acme", "East", "Gym", "A"})
        ' Index 0 is left blank: these arrays are read from index 1, here with two hierarchy
        ' levels and four attributes.
        Dim EEHier() As String = {"", "CustomerName", "SiteName"}
        Dim Eaa() As String = {"", "CustomerName", "SiteName", "SiteType", "Class"}
        ' Each array has one slot more than its count, for the same one-based use.
        Dim IDX(4) As Integer, IEESel(5) As Integer
        et = New clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Cnn(), tbl, "", "WS_Sites", "Site_ID", 2, EEHier, 4, Eaa, IDX, IEESel)
        Answer(ok)
        et.Present(1)
        ' Runs after Present has returned from the answered picker.
        Return et.GetSelectedTable(False)
    End Function

    <Fact>
    Public Sub NoSelectionReturnsEveryRow()
        Dim et As clsETEleTab = Nothing
        Dim t = SelectSites(True, et)
        Assert.Equal(0, et.ICancel)
        ' The IDs are text, so they are ordered as strings: "3", "5", "7".
        Assert.Equal({"3", "5", "7"}, t.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).OrderBy(Function(s) s).ToArray)
    End Sub

    <Fact>
    Public Sub CancelSetsICancel()
        Dim et As clsETEleTab = Nothing
        Dim t = SelectSites(False, et)
        ' Cancel sets ICancel to 1 and leaves the selected table empty.
        Assert.Equal(1, et.ICancel)
        Assert.Equal(0, t.Rows.Count)
    End Sub

    ' As EtSelectEmpsfromTable2: Sort, then AddSel for each row whose ID matches, in the order given.
    <Fact>
    Public Sub AddSelAfterSortSelectsMatchingIDs()
        ' Rows in ID order 1, 2, 3, with the last names Young, Adams and Moss.
        Dim tbl = Table("Employee_ID,LastName,FirstName,ActiveFlag,Email,Class,PrimaryTeam",
                        {"1", "Young", "Ann", "Y", "", "", ""}, {"2", "Adams", "Bob", "Y", "", "", ""},
                        {"3", "Moss", "Cy", "Y", "", "", ""})
        Dim EEHier() As String = {"", "LastName", "FirstName"}
        Dim Eaa() As String = {"", "ActiveFlag", "Email", "Class", "LastName", "FirstName", "PrimaryTeam"}
        Dim IDX(6) As Integer, IEESel(7) As Integer
        Dim et As New clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Cnn(), tbl, "", "WS_Employees", "Employee_ID", 2, EEHier, 6, Eaa, IDX, IEESel)
        et.Sort()
        ' Sorted by LastName, the order is Adams (2), Moss (3), Young (1); ID maps each one-based
        ' position to its row's ID, and slot 0 is unused.
        Assert.Equal({0, 2, 3, 1}, et.ID)
        ' The table's rows only count positions: ID 1 is found at position 3, and ID 2 at position
        ' 1.
        For Each want In {1, 2}
            Dim RecCount = 0
            For Each rowEmp As DataRow In tbl.Rows
                RecCount += 1
                If et.ID(RecCount) = want Then
                    ' Nse + 1 appends at the next selection slot, so the selection keeps the order
                    ' asked for, not the sorted order.
                    et.AddSel(RecCount, et.Nse + 1)
                    Exit For
                End If
            Next
        Next
        Assert.Equal(2, et.Nse)
        Assert.Equal({1, 2}, {et.ID(et.Ise(1)), et.ID(et.Ise(2))})
        ' The exported table follows the selection order: Young, then Adams.
        Assert.Equal({"Young", "Adams"}, et.GetSelectedTable(False).Rows.Cast(Of DataRow).Select(Function(r) r("LastName").ToString).ToArray)
    End Sub

    ' EtExportPaidNotPaidAsss's settings, answered "No" to "Show Menus?": sums per employee and per employee/paid.
    <Fact>
    Public Sub PaidNotPaidReportSumsPerGroup()
        Dim Eaa() As String = {"", "AID", "JobTitle", "JobDesc", "Employee", "SiteName", "CustomerName", "JobStartDate",
            "JobEndDate", "Notified", "Confirmed", "Paid", "Reminded", "HoursWorked", "FlatRateFee", "PrimaryTeam", "JID",
            "EmpHrlyRate", "HourlyPay", "TotalPay", "Status"}
        Dim tbl As New DataTable
        For k = 1 To 20
            ' Columns 13, 14, 18 and 19 (HoursWorked, FlatRateFee, HourlyPay, TotalPay) are Double
            ' so that they can be summed; the rest are text.
            tbl.Columns.Add(Eaa(k), If(k = 13 Or k = 14 Or k = 18 Or k = 19, GetType(Double), GetType(String)))
        Next
        ' Each array holds Employee, Paid, JobStartDate, HoursWorked, HourlyPay, FlatRateFee and
        ' TotalPay, in that order.
        For Each r In {({"Lee, Al", "N", "2024-01-02", 8.0, 80.0, 5.0, 85.0}), ({"Lee, Al", "Y", "2024-01-01", 2.0, 20.0, 0.0, 20.0}),
                       ({"Lee, Al", "N", "2024-01-01", 1.0, 10.0, 0.0, 10.0}), ({"Kim, Bo", "Y", "2024-01-03", 4.0, 60.0, 1.5, 61.5})}
            Dim row = tbl.NewRow
            ' JobTitle is built from the date, so each row can be told apart in the sheet.
            row("Employee") = r(0) : row("Paid") = r(1) : row("JobStartDate") = r(2) : row("JobTitle") = "Job " & r(2)
            row("HoursWorked") = r(3) : row("HourlyPay") = r(4) : row("FlatRateFee") = r(5) : row("TotalPay") = r(6)
            tbl.Rows.Add(row)
        Next
        Dim EEHier() As String = {"", "AID", "JobTitle", "Employee"}
        Dim IDX(20) As Integer, IEESel(21) As Integer
        Dim et As New clsETEleTab
        et.bSaveHierInfo = True
        et.ExcelOn = True
        Dim c = Cnn()
        ' "Assignments_Report" is also the name of the file that ExportExcel writes, which is read
        ' back below.
        et.TabSetup(c, tbl, "1", "Assignments_Report", "Assignment_ID", 3, EEHier, 20, Eaa, IDX, IEESel)
        et.IHierOn = 1 : et.bAskNameOff = True : et.IncludeFldName = 1 : et.bEEJustNum = False : et.NEEDecPlc = 2
        ' The columns shown are Employee, Paid and JobTitle, given by their indexes in Eaa.
        et.NAtrDsp = 3 : ReDim et.IAtrDsp(20) : et.IAtrDsp(1) = 4 : et.IAtrDsp(2) = 11 : et.IAtrDsp(3) = 2
        ' Sorting on Employee, then Paid, then JobStartDate puts Kim before Lee, and Lee's unpaid
        ' job of 1/1 before the one of 1/2.
        et.NAtrSrt = 3 : ReDim et.IAtrSrt(20) : et.IAtrSrt(1) = 4 : et.IAtrSrt(2) = 11 : et.IAtrSrt(3) = 7
        et.SetSort(et.NAtrSrt, et.IAtrSrt)
        ' Eight exported columns, in the order of the expected header row: Employee, Paid,
        ' JobTitle, EmpHrlyRate, HoursWorked, HourlyPay, FlatRateFee, TotalPay.
        et.NEESel = 8 : ReDim et.IEESel(20)
        For Each p In {({1, 4}), ({2, 11}), ({3, 2}), ({4, 17}), ({5, 13}), ({6, 18}), ({7, 14}), ({8, 19})}
            et.IEESel(p(0)) = p(1)
        Next
        ' The four Double columns are the ones summed.
        et.NAgg = 4 : ReDim et.IAgg(20) : et.IAgg(1) = 13 : et.IAgg(2) = 18 : et.IAgg(3) = 14 : et.IAgg(4) = 19
        et.NAggGrp = 2 : ReDim et.IAggGrp(20) : et.IAggGrp(1) = 2 : et.IAggGrp(2) = 3
        et.ExportExcel(False)

        ' Late binding through Object lets the cells be read without typed interop calls.
        Dim xl As Object = New Microsoft.Office.Interop.Excel.Application
        Dim ws As Object = xl.Workbooks.Open(Path.Combine(Dir, "Assignments_Report.xlsx")).Worksheets(1)
        Dim got As New List(Of String)
        ' CStr turns an empty cell into an empty string and 4.0 into "4".
        For r = 1 To 11
            got.Add(String.Join("|", Enumerable.Range(1, 8).Select(Function(k) CStr(ws.Cells(r, k).Value))))
        Next
        xl.Quit()
        ' The sums traced: Lee's unpaid rows give 1+8=9 hours, 10+80=90, 0+5=5 and 10+85=95;
        ' adding his paid row gives 11, 110, 5 and 115. The blank last row shows that nothing
        ' follows the totals.
        Assert.Equal({"Employee|Paid|JobTitle|EmpHrlyRate|HoursWorked|HourlyPay|FlatRateFee|TotalPay",
                      "Kim, Bo|Y|Job 2024-01-03||4|60|1.5|61.5",
                      "Total Kim, Bo - Y||||4|60|1.5|61.5",
                      "Total Kim, Bo||||4|60|1.5|61.5",
                      "Lee, Al|N|Job 2024-01-01||1|10|0|10",
                      "Lee, Al|N|Job 2024-01-02||8|80|5|85",
                      "Total Lee, Al - N||||9|90|5|95",
                      "Lee, Al|Y|Job 2024-01-01||2|20|0|20",
                      "Total Lee, Al - Y||||2|20|0|20",
                      "Total Lee, Al||||11|110|5|115", "|||||||"}, got.ToArray)
    End Sub
End Class
