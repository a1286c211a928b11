Imports WorkSched
Imports WorkSched.clsGlobals
Imports System.Text.RegularExpressions

''' <summary>
''' Print jobs on the printer stand-in (stubs/Printer/pdf-printer.sh): each print becomes a PDF in
''' cups-pdf's Out folder, read back with pdftotext. Ann Lee works job Roof at Acme North on 3 Mar
''' and 20 Apr 2026, Bob Ray job Paint at Acme South on 5 Mar.
''' </summary>
Public Class PrintTests
    Implements IDisposable

    Private Shared Sub Seed(ByVal Db As ProgramDb)
        ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,ActiveFlag,Cmp_ID) values (1,'Ann','Lee','Y',1)")
        ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,ActiveFlag,Cmp_ID) values (2,'Bob','Ray','Y',1)")
        ProgramDb.Exec("Insert into WS_Customers (DID,CustomerName,Cmp_ID) values (1,'Acme',1)")
        ProgramDb.Exec("Insert into WS_Sites (DID,Customer_ID,SiteName,Cmp_ID) values (1,1,'North',1)")
        ProgramDb.Exec("Insert into WS_Sites (DID,Customer_ID,SiteName,Cmp_ID) values (2,1,'South',1)")
        Dim Jobs(,) As Object = {{"Roof", 1, #3/3/2026 9:00:00 AM#}, {"Roof", 1, #4/20/2026 9:00:00 AM#}, {"Paint", 2, #3/5/2026 9:00:00 AM#}}
        For j As Integer = 0 To 2
            ProgramDb.Exec("Insert into WS_Jobs (DID,JobTitle,Site_ID,JobStartDate,JobEndDate,Status,Cmp_ID) values (?,?,?,?,?,'Open',1)", j + 1, Jobs(j, 0), Jobs(j, 1), Jobs(j, 2), CDate(Jobs(j, 2)).AddHours(2))
            ProgramDb.Exec("Insert into WS_Assignments (DID,Job_ID,Employee_ID,Pos,Cmp_ID) values (?,?,?,0,1)", j + 1, j + 1, If(j < 2, 1, 2))
        Next
        XEmployees.GetItemsFromDB() : XCustomers.GetItemsFromDB() : XSites.GetItemsFromDB()
        XJobs.GetItemsFromDB() : XAsss.GetItemsFromDB() : XJobs.GetItemsFromDB()
        frmAll2.InitAllTables()
        frmAll2.Show()
        Pref.RefExDir = Path.Combine(Db.Dir, "Emp") : Pref.SiteExDir = Path.Combine(Db.Dir, "Site")
        Directory.CreateDirectory(Pref.RefExDir) : Directory.CreateDirectory(Pref.SiteExDir)
        ' The options dialog then prints every row from the default folders without asking.
        Pref.bExportUseDefaultDir = True : Pref.bExportSelectItems = False : Pref.bExportInform = False
        Pref.bCalFilesAsHtml = True
    End Sub

    ' Runs a Files > Print menu item of the main window, pressing OK in its options dialog after Choose has seen or changed it.
    Private Shared Sub PrintMenu(ByVal Handler As String, Optional ByVal Choose As Action(Of Form) = Nothing)
        Using Opt As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler Opt.Tick, Sub()
                                     For Each Fm As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name.EndsWith("SchedPrintOptions") AndAlso x.Visible).ToList
                                         If Choose IsNot Nothing Then Choose(Fm)
                                         CType(Fm.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                     Next
                                 End Sub
            Opt.Start()
            ProgramDb.Raise(frmMain, Handler)
        End Using
    End Sub

    ' The Calendar form on one employee, as CalFunction selects one.
    Private Shared Sub Calendar(ByVal Ref As String)
        Cal.Showform()
        For Each Cmb As String In {"cmbRefAsss", "cmbSiteAsss"}
            CType(Cal.fCal.Controls.Find(Cmb, True)(0), ComboBox).SelectedIndex = 0
        Next
        CType(Cal.fCal.Controls.Find("rbAssignments", True)(0), RadioButton).Checked = True
        CType(Cal.fCal.Controls.Find("cmbRefAsss", True)(0), ComboBox).Text = Ref
    End Sub

    ' Answers Mono's Page Setup dialog (found by its caption) with OK, after Choose has seen or changed it.
    Private Shared Function PageSetup(ByVal Choose As Action(Of Form)) As System.Windows.Forms.Timer
        Dim Tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Tm.Tick, Sub()
                                For Each Fm As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Text = "Page Setup" AndAlso x.Visible).ToList
                                    If Choose IsNot Nothing Then Choose(Fm)
                                    CType(Fm.Controls.Find("button_ok", True)(0), Button).PerformClick()
                                Next
                            End Sub
        Tm.Start()
        Return Tm
    End Function

    ' cups-pdf writes to the Out folder of its configuration, ${HOME} being the printing user's home.
    Private Shared Function PdfDir() As String
        Dim Out As String = File.ReadLines("/etc/cups/cups-pdf.conf").FirstOrDefault(Function(l) l.StartsWith("Out "))
        Dim User As String = Environment.UserName
        Dim Home As String = File.ReadLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = User)(5)
        Return If(Out, "Out /var/spool/cups-pdf/${USER}").Substring(4).Trim.Replace("${HOME}", Home).Replace("${USER}", User)
    End Function

    ' What a poppler tool (pdftotext, pdfinfo) writes about a PDF, runs of blanks made one; "" while the PDF
    ' is still being written. pdftotext keeps the layout, so a table row or a week of a month is one line.
    Private Shared Function Poppler(ByVal Tool As String, ByVal Pdf As String) As String
        Using P As Process = Process.Start(New ProcessStartInfo(Tool, """" & Pdf & """" & If(Tool = "pdftotext", " -layout -", "")) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim Text As String = P.StandardOutput.ReadToEnd()
            P.WaitForExit()
            Return If(P.ExitCode = 0, Regex.Replace(Text, " +", " "), "")
        End Using
    End Function

    ' Whether page 2 of a PDF, rendered as a printer prints it (the clip included), shows ink right of 600 pt.
    Private Shared Function InkPastUprightWidth(ByVal Pdf As String) As Boolean
        Dim Png As String = Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(Pdf))
        Using P As Process = Process.Start("pdftoppm", "-f 2 -l 2 -r 72 -png -singlefile """ & Pdf & """ """ & Png & """")
            P.WaitForExit(60000)
        End Using
        Using Img As New Bitmap(Png & ".png")
            Return Enumerable.Range(600, Math.Max(0, Img.Width - 600)).Any(Function(x) Enumerable.Range(0, Img.Height).Any(Function(y) Img.GetPixel(x, y).R < 128))
        End Using
    End Function

    ' The PDFs printed since Since, once N of them are whole (a minute at most).
    Private Shared Function Pdfs(ByVal Since As Date, ByVal N As Integer) As List(Of String)
        Dim Dir As String = PdfDir(), Found As New List(Of String), Until As Date = Date.UtcNow.AddSeconds(60)
        Do
            If Directory.Exists(Dir) Then Found = Directory.GetFiles(Dir, "*.pdf").Where(Function(f) File.GetLastWriteTimeUtc(f) >= Since AndAlso Poppler("pdfinfo", f) <> "").ToList
            If Found.Count >= N OrElse Date.UtcNow > Until Then Return Found
            Threading.Thread.Sleep(250)
        Loop
    End Function

    ' Each Files > Print menu prints one PDF per schedule (per month for calendars), holding its rows;
    ' Want gives, per PDF, texts of it joined by |. Text and calendar files are HTML, printed rendered:
    ' a row of the schedule's table, the last week of a month's grid.
    <Theory>
    <InlineData("tsmiPrintRefsExcel_Click", "Ann_Lee_Sched|Roof|03/03/26|04/20/26", "Bob_Ray_Sched|Paint|Acme")>
    <InlineData("tsmiPrintRefsText_Click", "Roof Acme North 03/03/26 09:00 am 03/03/26 11:00 am Lee, Ann|04/20/26", "Paint Acme South 03/05/26 09:00 am 03/05/26 11:00 am Ray, Bob")>
    <InlineData("tsmiPrintRefsCal_Click", "March 2026: Lee, Ann|29 30 31|AID:1,", "April 2026: Lee, Ann|26 27 28 29 30|AID:2,", "March 2026: Ray, Bob|29 30 31|AID:3,")>
    <InlineData("tsmiPrintSiteExcel_Click", "Acme North_Sched|Roof|Lee, Ann", "Acme South_Sched|Paint|Ray, Bob")>
    <InlineData("tsmiPrintSiteText_Click", "Roof Acme North 03/03/26 09:00 am 03/03/26 11:00 am Lee, Ann|04/20/26", "Paint Acme South 03/05/26 09:00 am 03/05/26 11:00 am Ray, Bob")>
    <InlineData("tsmiPrintTeamCal_Click", "March 2026: Acme North|29 30 31|Lee, Ann", "April 2026: Acme North|26 27 28 29 30|AID:2,", "March 2026: Acme South|29 30 31|Ray, Bob")>
    Public Sub ScheduleMenusPrintOnePdfPerSchedule(ByVal Handler As String, ByVal ParamArray Want() As String)
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Db)
            Dim Since As Date = Date.UtcNow
            PrintMenu(Handler)
            Dim Texts As List(Of String) = Pdfs(Since, Want.Length).Select(Function(f) Poppler("pdftotext", f)).ToList
            Assert.Equal(Want.Length, Texts.Count)
            For Each W As String In Want
                Assert.Single(Texts, Function(t) W.Split("|"c).All(Function(x) t.Contains(x)))
            Next
            Assert.Contains(Db.Boxes.Shown, Function(b) b.Contains(" Files Print Completed.: Completed: ") AndAlso b.Contains(vbCrLf & "2 "))
        End Using
    End Sub

    ' Files > Printer Setup opens on the default printer (its paper) and keeps the choice; the
    ' Calendar form's Print of the month image then shows it again and prints with it.
    <Fact>
    Public Sub PrinterSetupChoiceIsTheCalendarImagePrintsPage()
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Db)
            Dim Paper As String = "", Landscape As Boolean = PSDPageSettings.Landscape
            Try
                Using PageSetup(Sub(F)
                                    Paper = F.Controls.Find("combobox_size", True)(0).Text
                                    CType(F.Controls.Find("radio_landscape", True)(0), RadioButton).Checked = True
                                End Sub)
                    ProgramDb.Raise(frmMain, "tsmiPrinterSetup_Click")
                End Using
                Assert.Equal("A4", Paper)
                Assert.Equal(New Drawing.Printing.PrinterSettings().PrinterName, PSDPrinterSettings.PrinterName)
                Assert.True(PSDPageSettings.Landscape)

                Pref.bCalFilesAsHtml = False
                Calendar("Lee, Ann")
                Dim Since As Date = Date.UtcNow
                Using PageSetup(Nothing)
                    ProgramDb.Raise(Cal.fCal, "tsbPrint_Click")
                End Using
                Dim Pdf As String = Assert.Single(Pdfs(Since, 1))
                Dim Size As Match = Regex.Match(Poppler("pdfinfo", Pdf), "Page size: +([\d.]+) x ([\d.]+)")
                Assert.True(CDbl(Size.Groups(1).Value) > CDbl(Size.Groups(2).Value), Size.Value)
            Finally
                PSDPageSettings.Landscape = Landscape
                Cal.fCal?.Dispose() : Cal.fCal = Nothing
            End Try
        End Using
    End Sub

    ' The Calendar form's Files > Print, answered Yes to all months, prints one PDF per month.
    <Fact>
    Public Sub CalendarPrintAllMonthsPrintsOnePdfEach()
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Db)
            Calendar("Lee, Ann")
            Dim Since As Date = Date.UtcNow
            ProgramDb.Raise(Cal.fCal, "tsmiPrint_Click")
            Dim Texts As List(Of String) = Pdfs(Since, 2).Select(Function(f) Poppler("pdftotext", f)).ToList
            Cal.fCal.Dispose() : Cal.fCal = Nothing
            Assert.Contains("Print All Months: Print All Months of the Schedule?", Db.Boxes.Shown)
            Assert.Equal(2, Texts.Count)
            Assert.Single(Texts, Function(t) t.Contains("March 2026: Lee, Ann") AndAlso t.Contains("29 30 31") AndAlso t.Contains("AID:1,"))
            Assert.Single(Texts, Function(t) t.Contains("April 2026: Lee, Ann") AndAlso t.Contains("26 27 28 29 30") AndAlso t.Contains("AID:2,"))
        End Using
    End Sub

    ' The site print options show the Landscape box as the preference has it and keep what it is set to:
    ' ticked, the site workbooks print on turned paper, the second page whole past the upright width (TotalPay, SiteAddress);
    ' unticked, on upright paper, the columns past its right edge (the Employee) on further pages.
    <Fact>
    Public Sub SitePrintOptionsLandscapeBoxTurnsThePaper()
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Db)
            Pref.bPrintLandscape = True
            For Each Landscape As Boolean In {True, False}
                Dim Shown As Boolean
                Dim Since As Date = Date.UtcNow
                PrintMenu("tsmiPrintSiteExcel_Click", Sub(F)
                                                          Dim Box As CheckBox = CType(F.Controls.Find("chkLandscape", True)(0), CheckBox)
                                                          Shown = Box.Checked : Box.Checked = Landscape
                                                      End Sub)
                Assert.True(Shown)
                Dim Printed As List(Of String) = Pdfs(Since, 2)
                Dim Sizes As List(Of Match) = Printed.Select(Function(f) Regex.Match(Poppler("pdfinfo", f), "Page size: +([\d.]+) x ([\d.]+)")).ToList
                Assert.Equal(2, Sizes.Count)
                Assert.All(Sizes, Sub(Size) Assert.True((CDbl(Size.Groups(1).Value) > CDbl(Size.Groups(2).Value)) = Landscape, Size.Value))
                Assert.Equal({"Lee, Ann", "Ray, Bob"}, Printed.Select(Function(f) Regex.Match(Poppler("pdftotext", f), "Lee, Ann|Ray, Bob").Value).OrderBy(Function(n) n))
                If Landscape Then Assert.All(Printed, Sub(f) Assert.True(InkPastUprightWidth(f), f))
            Next
        End Using
    End Sub

    ' A print server that cannot be reached: PrintFile shows its message for each file and the job ends.
    <Fact>
    Public Sub UnreachablePrinterGivesPrintFilesMessage()
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Db)
            Environment.SetEnvironmentVariable("CUPS_SERVER", Path.Combine(Db.Dir, "no.sock"))
            Try
                PrintMenu("tsmiPrintRefsText_Click")
            Finally
                Environment.SetEnvironmentVariable("CUPS_SERVER", Nothing)
            End Try
            Assert.Equal(2, Db.Boxes.Shown.Where(Function(b) b = ": Problem printing in PrintFile").Count)
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Text Files Print Completed."))
        End Using
    End Sub

    ' The next test class finds the preferences as at start-up.
    Public Sub Dispose() Implements IDisposable.Dispose
        Pref = New clsPrefClass
    End Sub
End Class
