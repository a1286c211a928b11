' Shows a month calendar image rendered by clsGlobals.Cal below a group of two selector combo
' boxes, one of employee names and one of customer-plus-site names, and lets the user step through
' months and print, save, view or email the calendar. Changing either combo rebuilds both lists
' with SQL in which each list is limited by the other combo's selection, then asks Cal to render
' again. The print, export and email loops set Cal.IMonth to each month from IFirstMonth to
' ILastMonth and call ShowCalHtml before using Cal.strCalFile or Cal.myBitmap, so those always
' reflect the month just rendered. Closing only hides the form, so its selections and state stay
' in place for the next MyShow.
Option Strict Off
Option Explicit On

Imports System.IO


Imports WSCode
Imports GenSubs

Public Class formCalendar

    ''' <summary>
    ''' Shared PrintDocument; PrintImage and tsmiPrinterSetup_Click each declare a local
    ''' PrintDocument named pd that hides this field inside those methods.
    ''' </summary>
    Public Shared pd As Printing.PrintDocument = New Printing.PrintDocument
    ''' <summary>
    ''' Graphics for drawing straight onto the form surface; DisplayForm disposes it and creates a
    ''' new one before each draw, so it always matches the window's current state.
    ''' </summary>
    Dim FrmPlotObj As Graphics = Me.CreateGraphics()
    ''' <summary>
    ''' Vertical pixel offset at which the calendar bitmap is drawn; Load sets it to the bottom of
    ''' grpSelAsss so the image starts below the selector group.
    ''' </summary>
    Public IDisplayTop As Integer
    Public IDNoAsss As Integer
    ''' <summary>
    ''' Reload guard: 0 while LoadSelectorsAsss refills the combos and 1 once it succeeds. Handlers
    ''' test it as a Boolean under Option Strict Off, so SelectedIndexChanged events raised while
    ''' the lists are refilled do not start another reload. It stays 0 if loading throws, and the
    ''' selector handlers then do nothing until a later load succeeds.
    ''' </summary>
    Public ILoadedAsss As Integer
    Public TblAsss As DataTable
    ''' <summary>
    ''' Sort direction appended straight after the sort column in LoadTableAsss's ORDER BY, so it
    ''' needs its leading space.
    ''' </summary>
    Public strSortDirAsss As String = " Asc"
    Public Shared PrintFont As Font
    Public Shared FiletoPrint As StreamReader
    Public Shared PrintFilename As String

    ''' <summary>
    ''' Count of selector combos. The arrays below use indexes 1 to NumCombos and leave element 0
    ''' empty; at construction NumCombos is still 0, so each array has one slot until
    ''' LoadSelectorsAsss ReDims them.
    ''' </summary>
    Public NumCombos As Integer
    Public ddlSelectDropDowns(NumCombos) As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each entry is the SQL expression compared with the selection of the combo at the same index
    ''' in ddlSelectDropDowns.
    ''' </summary>
    Public ActualFldNames() As String ' set below with NumCombos

    Public Emp As clsEmployee = Nothing
    ''' <summary>
    ''' Passed ByRef to GetCalFileName, which fills it when a site is selected; the email and save
    ''' methods then pass it on.
    ''' </summary>
    Public S As clsSite = Nothing

    ''' <summary>
    ''' Set through ByRef by GetCalFileName; EmailCals sends to the employee when it is 1 and to the
    ''' site for any other value.
    ''' </summary>
    Public IFiletype As Integer  '1=Ref 2=Site 0=Neither/Undefined

    ''' <summary>
    ''' Set at the end of Load; Resize checks it so that resize events raised before loading
    ''' finishes don't trigger rendering.
    ''' </summary>
    Public bLoaded As Boolean = False

    ''' <summary>
    ''' Repaints only the cached bitmap, so covering and uncovering the window costs just a blit and
    ''' doesn't re-render the calendar.
    ''' </summary>
    Private Sub PaintHandler(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        DisplayForm()
    End Sub

    ''' <summary>
    ''' The form is only hidden on close, so this shows it again when needed and draws at once
    ''' rather than waiting for a paint.
    ''' </summary>
    Public Sub MyShow()
        If Not Me.Visible Then Me.Show()
        DisplayForm()
    End Sub

    ''' <summary>
    ''' Does nothing until Cal has produced a bitmap; otherwise draws it at the left edge,
    ''' IDisplayTop pixels down.
    ''' </summary>
    Public Sub DisplayForm()
        If Not clsGlobals.Cal.myBitmap Is Nothing Then
            If FrmPlotObj IsNot Nothing Then FrmPlotObj.Dispose()
            FrmPlotObj = Me.CreateGraphics()
            FrmPlotObj.DrawImage(clsGlobals.Cal.myBitmap, 0, IDisplayTop)
        End If
    End Sub

#Region "      Form Methods"

    ''' <summary>
    ''' Cancelling the close and hiding instead keeps this instance and its selector state alive for
    ''' MyShow.
    ''' </summary>
    Private Sub formCalendar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Order matters: IDisplayTop must come from the group's bottom before any draw, the combos
    ''' must be filled before Cal renders for the selection, bFormChanged must be set before
    ''' ShowCalHtml, and bLoaded is set last so Resize stays inert until then.
    ''' </summary>
    Private Sub formCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IDisplayTop = grpSelAsss.Bottom
        clsGlobals.Cal.InitialSize()
        LoadSelectorsAsss()
        clsGlobals.Cal.bFormChanged = True
        clsGlobals.Cal.ShowCalHtml()
        bLoaded = True
    End Sub

    ''' <summary>
    ''' Marks the form changed so Cal renders again at the new size; skipped until Load has
    ''' finished.
    ''' </summary>
    Private Sub formCalendar_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If bLoaded Then
            clsGlobals.Cal.bFormChanged = True
            clsGlobals.Cal.ShowCalHtml()
        End If
    End Sub

#End Region

#Region "       Calendar Selector Events"

    ''' <summary>
    ''' Each navigation handler sets bFormChanged before ShowCalHtml so the new month is actually
    ''' rendered.
    ''' </summary>
    Private Sub tsbFirstMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirstMonth.Click
        clsGlobals.Cal.IMonth = clsGlobals.Cal.IFirstMonth
        clsGlobals.Cal.bFormChanged = True
        clsGlobals.Cal.ShowCalHtml()
    End Sub

    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLastMonth.Click
        clsGlobals.Cal.IMonth = clsGlobals.Cal.ILastMonth
        clsGlobals.Cal.bFormChanged = True
        clsGlobals.Cal.ShowCalHtml()
    End Sub

    ''' <summary>
    ''' Moves back only while above IFirstMonth; for example with IMonth = IFirstMonth = 3 the month
    ''' stays 3, yet the calendar is still rendered again.
    ''' </summary>
    Private Sub tsbPreviousMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPreviousMonth.Click
        If clsGlobals.Cal.IMonth > clsGlobals.Cal.IFirstMonth Then
            clsGlobals.Cal.IMonth = clsGlobals.Cal.IMonth - 1
        End If
        clsGlobals.Cal.bFormChanged = True
        clsGlobals.Cal.ShowCalHtml()
    End Sub

    ''' <summary>
    ''' Mirror of the previous handler: moves forward only while below ILastMonth, so the month
    ''' never passes the last one.
    ''' </summary>
    Private Sub tsbNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNextMonth.Click
        If clsGlobals.Cal.IMonth < clsGlobals.Cal.ILastMonth Then
            clsGlobals.Cal.IMonth = clsGlobals.Cal.IMonth + 1
        End If
        clsGlobals.Cal.bFormChanged = True
        clsGlobals.Cal.ShowCalHtml()
    End Sub

#End Region

#Region "       Calendar Selector Loaders, Constraint"

    ''' <summary>
    ''' Builds the WHERE clause for filling cmb from the selections in the other combos. lWhr
    ''' arrives holding the company filter ending in " and "; each other selected combo appends
    ''' "expr=value and ". For example, filling the employee list with site "Main Hall" selected
    ''' gives " A.Cmp_ID=5 and C.CustomerName+' '+S.Sitename='Main Hall' and ", and cutting the last
    ''' four characters yields "Where  A.Cmp_ID=5 and C.CustomerName+' '+S.Sitename='Main Hall' ".
    ''' </summary>
    Private Function GetCmbWhr(ByRef cmb As ComboBox, ByVal field As String, _
        ByVal lWhr As String) As String

        Dim cmbSelectedString As String = ""

        ' Index 0 counts as no selection, so the leading entry never adds a filter.
        If cmb.SelectedIndex > 0 Then
            cmbSelectedString = cmb.SelectedItem.ToString
        End If

        ' For this set of criteria
        For i As Integer = 1 To NumCombos
            AddCmbSetupConstraint(cmb, ddlSelectDropDowns(i), ActualFldNames(i), lWhr)
        Next i

        ' Every appended piece ends in " and ", so dropping the last four characters removes the
        ' final "and" and leaves a space; an empty lWhr gives no WHERE at all.
        If Len(lWhr) > 0 Then lWhr = "Where " & lWhr.Substring(0, lWhr.Length - 4)
        GetCmbWhr = lWhr

    End Function

    ''' <summary>
    ''' Appends a filter only when OtherCmb is a different control, has items, and has something
    ''' past index 0 selected. A field name holding "|" lists alternatives that are ORed together:
    ''' "A|B" with value x becomes "(A='x' or B='x') and ". The loop counter is the shared
    ''' clsGlobals.i, so this call changes its value.
    ''' </summary>
    Private Sub AddCmbSetupConstraint(ByRef CmbBeingSetup As ComboBox, ByRef OtherCmb As ComboBox, _
            ByVal OtherCmbFieldName As String, ByRef lWhr As String)

        ' Add the other Combos' constraints to lwhr
        ' avoid this if it's CmbBeingSetup, and if it's empty or contains the "Select" cue
        If CmbBeingSetup IsNot OtherCmb AndAlso OtherCmb.Items.Count > 0 AndAlso _
                    OtherCmb.SelectedIndex > 0 Then
            If OtherCmbFieldName.Contains("|") Then
                Dim arr As String() = OtherCmbFieldName.Split("|")
                lWhr &= "("
                For clsGlobals.i = 0 To arr.Length - 1
                    lWhr &= arr(clsGlobals.i) & "=" & GetConstraintValue(arr(clsGlobals.i), OtherCmb.SelectedItem.ToString)
                    If clsGlobals.i < arr.Length - 1 Then lWhr &= " or "
                Next
                lWhr &= ") and "
            Else
                lWhr &= OtherCmbFieldName & "=" & GetConstraintValue(OtherCmbFieldName, OtherCmb.SelectedItem.ToString) & " and "
            End If
        End If

    End Sub

    ''' <summary>
    ''' Chooses how a combo's display text is written into SQL. If the field equals the expression
    ''' Dbo.SqlFormatDate gives for JobStartDate, the text is parsed with Pref.Display_mmddyy in the
    ''' invariant culture and written by Dbo.SqlDate; ParseExact throws when the text doesn't match
    ''' that pattern. Names ending in "_ID" go in unquoted after FixSQLConst, and everything else
    ''' goes in single quotes.
    ''' </summary>
    Private Function GetConstraintValue(ByVal fldName As String, ByVal Cur As String) As String
        If fldName = clsGlobals.Dbo.SqlFormatDate("JobStartDate", 1) Then
            Dim JobDate As Date
            JobDate = Date.ParseExact(Cur, clsGlobals.Pref.Display_mmddyy, System.Globalization.CultureInfo.InvariantCulture)
            GetConstraintValue = clsGlobals.Dbo.SqlDate(JobDate)
        ElseIf fldName.EndsWith("_ID") Then
            GetConstraintValue = GSubs.FixSQLConst(Cur)
        Else
            GetConstraintValue = "'" & GSubs.FixSQLConst(Cur) & "'"
        End If
    End Function

    ''' <summary>
    ''' Rebuilds both selector lists from assignments joined to employees, jobs, sites and
    ''' customers. The employee list is filled first, limited by the current site selection, and
    ''' then the site list, limited by the employee selection.
    ''' </summary>
    Public Sub LoadSelectorsAsss()

        Try

            ILoadedAsss = 0

            ' Index 1 is the site combo and index 2 the employee combo; ActualFldNames uses the
            ' same indexes, and GetCmbWhr loops over both.
            NumCombos = 2
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)

            ddlSelectDropDowns(1) = cmbSiteAsss : ddlSelectDropDowns(2) = cmbRefAsss
            ActualFldNames(1) = "C.CustomerName+' '+S.Sitename" : ActualFldNames(2) = "E.Lastname+', '+E.Firstname"
            ' Left joins keep assignments that have no matching employee, job, site or customer
            ' row.
            Dim frm As String = " From ((((WS_Assignments A left join WS_Employees E on A.Employee_ID=E.Employee_ID)" & _
                " left join WS_Jobs J on A.Job_ID=J.Job_ID) left join WS_Sites S on J.Site_ID=S.Site_ID)" & _
                " left join WS_Customers C on S.Customer_ID=C.Customer_ID) "
            ' Company filter placed first in every WHERE; the trailing " and " is needed because
            ' GetCmbWhr always cuts the last four characters.
            Dim wcr As String = " A.Cmp_ID=" & clsGlobals.Cmp_ID.ToString & " and "

            ' Refs
            clsGlobals.sql = "Select Distinct (Lastname+', '+Firstname) as FullName " & frm & GetCmbWhr(cmbRefAsss, ActualFldNames(2), wcr)
            clsGlobals.LoadCombo(cmbRefAsss, clsGlobals.sql, "FullName", 1)

            ' Sites
            clsGlobals.sql = "Select Distinct (CustomerName+' '+Sitename) as SiteFullName " & frm & GetCmbWhr(cmbSiteAsss, ActualFldNames(1), wcr)
            clsGlobals.LoadCombo(cmbSiteAsss, clsGlobals.sql, "SiteFullName", 1)

            ILoadedAsss = 1
        Catch ex As Exception
            ' On failure ILoadedAsss stays 0, which leaves the selector handlers inert until a
            ' later load succeeds.
            MessageBox.Show("Problem loading Calendar Selectors: " & ex.Message, "Calendar Selectors", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub

    ''' <summary>
    ''' Queries the assignments that match the selectors into TblAsss and sets the grid title. With
    ''' both combos on "ALL", it empties TblAsss (creating it if needed) and asks for a selection
    ''' without running a query.
    ''' </summary>
    Public Sub LoadTableAsss()
        '
        Dim wh, Sql, strGameJoin, OrderByString As String
        Dim CriteriaString As String = ""
        Dim SqlSelect As String = "Select "
        ' Sqliif shows 'None' for assignments whose Employee_ID is 0; dates and times each use two
        ' SqlFormatDate styles, and hours and fee are formatted with two decimals.
        Dim SqlSelectFields As String = "Assign_ID, WS_Assignments.Job_ID,WS_Jobs.JobTitle,S1.CustomerName,T1.SiteName," & _
             clsGlobals.Dbo.SqlFormatDate("WS_Jobs.JobStartDate", 1) & " as Job_StartDate," & _
              clsGlobals.Dbo.SqlFormatDate("WS_Jobs.JobStartDate", 3) & " as Job_StartTime," & _
              clsGlobals.Dbo.SqlFormatDate("WS_Jobs.JobEndDate", 1) & " as Job_EndDate," & _
              clsGlobals.Dbo.SqlFormatDate("WS_Jobs.JobEndDate", 3) & " as Job_EndTime," & _
             clsGlobals.Dbo.Sqliif("WS_Assignments.Employee_ID=0", "'None'", "(E.Lastname  + ', ' + E.Firstname)") & _
             " as Employee,Status,WS_Assignments.Notified,WS_Assignments.Confirmed,WS_Assignments.ReminderSent as Reminded,WS_Assignments.Paid," & _
              clsGlobals.Dbo.SqlFormatDbl("HoursWorked", 2) & " as HoursWorked," & _
              clsGlobals.Dbo.SqlFormatDbl("WS_Assignments.FlatRateFee", 2) & " as FlatRateFee"
        Dim strFrom As String = " from "
        Dim SqlFrom As String = "((((WS_Assignments left join WS_Jobs on WS_Jobs.Job_ID=WS_Assignments.Job_ID)" & _
            " left join WS_Employees E on WS_Assignments.Employee_ID=E.Employee_ID) left join WS_Sites T1 on WS_Jobs.Site_ID=T1.Site_ID)" & _
            " left join WS_Customers S1 on T1.Customer_ID=S1.Customer_ID) "
        ' Starting with a condition that holds for real rows lets every later clause begin with "
        ' and ".
        Dim SqlWhere As String = "Where (Assign_ID>0) "

        If cmbRefAsss.Text = "ALL" And cmbSiteAsss.Text = "ALL" Then
            lblGamesGridTitle.Text = "Select a Team or a Ref"
            If (TblAsss Is Nothing) Then TblAsss = New DataTable
            TblAsss.Rows.Clear()
            Exit Sub
        End If

        If Not cmbRefAsss.Text = "ALL" Then
            ' Finds the employee whose display text matches the combo and puts it in clsGlobals.E;
            ' ID 0 means no match.
            clsGlobals.XEmployees.FindItemWithText(cmbRefAsss.Text, clsGlobals.E)
            If clsGlobals.E.ID = 0 Then
                ' Filters on -1 instead of dropping the filter, so a name that isn't found doesn't
                ' widen the result to all employees.
                SqlWhere &= " and WS_Assignments.Employee_ID= -1 "
            Else
                SqlWhere &= " and WS_Assignments.Employee_ID=" & clsGlobals.E.ItemID & " "
            End If
        End If

        If Not cmbSiteAsss.Text = "ALL" Then
            ' Compares against the same customer-space-site text the site combo shows; quotes are
            ' doubled so names with apostrophes stay valid SQL.
            SqlWhere &= " and ((S1.CustomerName+' '+T1.SiteName)='" & cmbSiteAsss.Text.Replace("'", "''") & "') "
        End If

        ' CriteriaString starts empty, so the sort column falls back to JobStartDate, followed by
        ' Job_ID and then Pos ascending.
        If CriteriaString.Length = 0 Then
            CriteriaString = "JobStartDate "
        End If
        SqlWhere &= " and WS_Assignments.Cmp_ID=" & clsGlobals.Cmp_ID.ToString & " "
        OrderByString = "Order by " & CriteriaString & strSortDirAsss & ",WS_Assignments.Job_ID Asc, WS_Assignments.Pos Asc"

        Sql = SqlSelect & SqlSelectFields & strFrom & SqlFrom & SqlWhere & OrderByString
        Try
            TblAsss = clsGlobals.Dbo.GetTab(Sql, "WS_Assignments")
            ' The title shows the number of rows loaded beside XJobs.oItems.Count minus one.
            lblGamesGridTitle.Text = "Assignments  ( " & TblAsss.Rows.Count.ToString & " / " & (clsGlobals.XJobs.oItems.Count - 1).ToString & " )"
        Catch ex As Exception
            MessageBox.Show("Calendar LoadTable Assignments Problem: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both combos: reloads both lists so each is limited by the other's new selection,
    ''' then renders again. The two radio buttons are usable only while the employee combo is on
    ''' index 0.
    ''' </summary>
    Private Sub ddlAsssRef_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRefAsss.SelectedIndexChanged, cmbSiteAsss.SelectedIndexChanged
        If ILoadedAsss Then
            LoadSelectorsAsss()
            clsGlobals.Cal.ShowCalHtml()

            If cmbRefAsss.SelectedIndex = 0 Then
                rbAssignments.Enabled = True
                rbJobs.Enabled = True
            Else
                rbAssignments.Enabled = False
                rbJobs.Enabled = False
            End If

        End If
    End Sub

#End Region

#Region "       Menu and ToolBar"

    ''' <summary>
    ''' Opens clsGlobals.HelpFile at its table of contents.
    ''' </summary>
    Private Sub tsbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

    Private Sub tsmiHelpContents_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiHelpContents.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

    ''' <summary>
    ''' Opens the same help file at its index page instead.
    ''' </summary>
    Private Sub tsmiHelpIndex_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiHelpIndex.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.Index)
    End Sub

    ''' <summary>
    ''' Shows the About form modally.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim F As New formAbout
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the system's default handler; the next two menu items do the
    ''' same for other pages.
    ''' </summary>
    Private Sub RefSchedulerWebPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefSchedulerWebPageToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.scheduler.example/Work_Scheduler.aspx")
    End Sub

    Private Sub RefSchedulerOnlineViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefSchedulerOnlineViewerToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.scheduler.example/WorkNet/WN_Login.aspx")
    End Sub

    Private Sub ContactBraveLioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactBraveLioToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.scheduler.example/Contact.aspx")
    End Sub

#End Region

    ''' <summary>
    ''' With more than one month the user is asked whether to print them all; Yes hands over to
    ''' PrintAllMonths. With a single month no question is asked.
    ''' </summary>
    Private Sub tsmiPrint_Click(ByVal sender As System.Object, ByVal ee As System.EventArgs) Handles tsmiPrint.Click
        Dim sF As String = clsGlobals.Cal.strCalFile
        Dim bYes As Boolean = False         ' Print all months?
        If clsGlobals.Cal.NMonths > 1 Then
            bYes = (MessageBox.Show("Print All Months of the Schedule?", "Print All Months", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
        End If
        If bYes Then
            PrintAllMonths()
            Exit Sub
        ' don't show printer setup menu unless only one month's image is being printed

        ElseIf clsGlobals.Pref.bCalFilesAsHtml And clsGlobals.Pref.bAlwaysWriteSchedules Then
            AutoSaveCalFile(sF, clsGlobals.E, S, IFiletype, True, clsGlobals.Pref.bCalFilesAsHtml)
        End If
        ' Prints one month and shows the setup dialog first.
        PrintCal(sF, True)
    End Sub

    ''' <summary>
    ''' Renders each month in turn and prints it, showing the setup dialog only for the first month.
    ''' IMonth is left at ILastMonth afterwards.
    ''' </summary>
    Public Sub PrintAllMonths()
        For i As Integer = clsGlobals.Cal.IFirstMonth To clsGlobals.Cal.ILastMonth
            clsGlobals.Cal.IMonth = i ' move to next month
            clsGlobals.Cal.ShowCalHtml()
            PrintCal(clsGlobals.Cal.strCalFile, (i = clsGlobals.Cal.IFirstMonth))
        Next
    End Sub

    ''' <summary>
    ''' With HTML files the file at strCalFile is printed and bShowSetupMenu is not used; otherwise
    ''' the current bitmap is printed through PrintImage.
    ''' </summary>
    Public Sub PrintCal(ByVal strCalFile As String, ByVal bShowSetupMenu As Boolean)

        If clsGlobals.Pref.bCalFilesAsHtml Then
            clsGlobals.PrintFile(strCalFile)
        Else
            PrintImage(bShowSetupMenu)
        End If
    End Sub

    ''' <summary>
    ''' Makes a new PrintDocument on each call, wired to PrintFormImage. Saved printer and page
    ''' settings are copied to both the document and the shared setup dialog before the dialog is
    ''' attached. If the dialog is shown and cancelled, nothing prints. DoEvents lets the wait
    ''' cursor show before the print work starts.
    ''' </summary>
    Public Sub PrintImage(ByVal bShowSetupMenu As Boolean)

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Windows.Forms.Application.DoEvents()

        Dim pd As Printing.PrintDocument = New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf PrintFormImage

        If clsGlobals.PSDPrinterSettings IsNot Nothing Then
            pd.PrinterSettings = clsGlobals.PSDPrinterSettings
            clsGlobals.PSD.PrinterSettings = clsGlobals.PSDPrinterSettings
        End If
        If clsGlobals.PSDPageSettings IsNot Nothing Then
            pd.DefaultPageSettings = clsGlobals.PSDPageSettings
            clsGlobals.PSD.PageSettings = clsGlobals.PSDPageSettings
        End If
        clsGlobals.PSD.Document = pd

        If bShowSetupMenu Then
            If clsGlobals.PSD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                pd.Print()
            End If
        Else
            pd.Print()
        End If

        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' PrintPage handler that draws the calendar into the page margins instead of copying the
    ''' bitmap. It renders twice: first with bPrint True and PrintBox set to the margin bounds, then
    ''' with bPrint False so Cal goes back to drawing for the form. Both passes set bFormChanged so
    ''' DrawCalendar really redraws.
    ''' </summary>
    Private Sub PrintWithReDraw(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Try
            clsGlobals.Cal.PlotObj = ev.Graphics
            clsGlobals.Cal.bPrint = True
            clsGlobals.Cal.PrintBox.ITop = ev.MarginBounds.Top
            clsGlobals.Cal.PrintBox.ILeft = ev.MarginBounds.Left
            clsGlobals.Cal.PrintBox.IWid = ev.MarginBounds.Width
            clsGlobals.Cal.PrintBox.IHeight = ev.MarginBounds.Height
            clsGlobals.Cal.bFormChanged = True
            clsGlobals.Cal.DrawCalendar()
            clsGlobals.Cal.bPrint = False ' to restore size and resume plotting to form
            clsGlobals.Cal.bFormChanged = True
            clsGlobals.Cal.DrawCalendar() ' restore
        Catch ex As Exception
            MessageBox.Show("Print with ReDraw encountered a problem:" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps Cal.PlotObj to the page's Graphics just long enough to draw the bitmap, then puts the
    ''' previous one back. DrawImage with a width and height stretches the bitmap to fill the margin
    ''' box, and HasMorePages is not set, so each call prints one page.
    ''' </summary>
    Private Sub PrintFormImage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim plotObj As Graphics = clsGlobals.Cal.PlotObj
            clsGlobals.Cal.PlotObj = ev.Graphics
            clsGlobals.Cal.PlotObj.DrawImage(clsGlobals.Cal.myBitmap, ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)
            clsGlobals.Cal.PlotObj = plotObj
        Catch ex As Exception
            MessageBox.Show("Print From Image encountered a problem:" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the setup dialog with the saved settings and keeps its changes only when the user
    ''' presses OK.
    ''' </summary>
    Private Sub tsmiPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrinterSetup.Click
        Try
            Dim pd As New Printing.PrintDocument

            clsGlobals.PSD.Document = pd
            clsGlobals.PSD.PageSettings = clsGlobals.PSDPageSettings
            clsGlobals.PSD.PrinterSettings = clsGlobals.PSDPrinterSettings

            If clsGlobals.PSD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                clsGlobals.PSDPageSettings = clsGlobals.PSD.PageSettings
                clsGlobals.PSDPrinterSettings = clsGlobals.PSD.PrinterSettings
            End If
        Catch ex As Exception
            MessageBox.Show("Printer Setup encountered a problem:" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports every month with automatic replace and a summary message.
    ''' </summary>
    Private Sub tsmiExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiExport.Click
        ' messages only about number of files written
        ExportAllMonths(True, True, MessageBoxButtons.OK) ' Export all months
    End Sub

    ''' <summary>
    ''' Renders each month from IFirstMonth to ILastMonth and counts each month visited; if
    ''' blnEECancel becomes set it returns at once without a summary. For example, months 3 to 5
    ''' give NFilesWritten = 3. The summary shows the employee text, then a space, then the site
    ''' text, with only the combos past index 0 included and the result trimmed. Pressing Cancel,
    ''' which is offered only when mbbButtons includes it, sets blnEECancel so a calling loop can
    ''' stop.
    ''' </summary>
    Public Sub ExportAllMonths(ByVal bAutoReplace As Boolean, ByVal bInform As Boolean, _
            ByVal mbbButtons As MessageBoxButtons)
        Dim NFilesWritten As Integer = 0
        Dim Criteria As String = ""
        For i As Integer = clsGlobals.Cal.IFirstMonth To clsGlobals.Cal.ILastMonth
            clsGlobals.Cal.IMonth = i ' move to next month
            clsGlobals.Cal.ShowCalHtml()
            NFilesWritten += 1
            If clsGlobals.blnEECancel Then Exit Sub
        Next
        If NFilesWritten > 0 Then
            If cmbRefAsss.SelectedIndex > 0 Then
                Criteria = cmbRefAsss.Text
            End If
            If cmbSiteAsss.SelectedIndex > 0 Then
                Criteria &= " " & cmbSiteAsss.Text
            End If
            Criteria = Criteria.Trim
            If bInform Then
                If MessageBox.Show(clsGlobals.Cal.CalAsss.Count.ToString & " " & GSubs.SingPlrl("Assignment", clsGlobals.Cal.CalAsss.Count) & _
                  " over " & NFilesWritten.ToString & " " & GSubs.SingPlrl("Month File", NFilesWritten) & _
                  " were written to Calendar Files for: " & vbCrLf & Criteria, _
                  clsGlobals.Cal.CalAsss.Count.ToString & " Assignments, " & NFilesWritten.ToString & " " & _
                    GSubs.SingPlrl("Month", NFilesWritten) & " were written.", _
                  mbbButtons, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                    clsGlobals.blnEECancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the current month to a file named by GetCalFileName, with a save dialog when bAsk is
    ''' True. Returns True after a write and False when there is no name, the user declines
    ''' replacing, or an exception is caught.
    ''' </summary>
    Public Function ExportCal(ByVal bAsk As Boolean, ByVal bAutoReplace As Boolean, _
            ByVal bInform As Boolean) As Boolean

        Try

            ' get the output file name
            Dim sF As String = ""
            Dim bNoNavigate As Boolean = False

            sF = GetCalFileName("Save the Calendar File As...", bAsk, bInform, clsGlobals.E, S, IFiletype, clsGlobals.Pref.bCalFilesAsHtml)
            ' When the target is the file now loaded in WebBrowser, the browser is pointed at an
            ' empty address first so the file is not being shown while it is rewritten;
            ' bNoNavigate then makes it reload the file after writing.
            If clsGlobals.Cal.strCalFile = sF Then
                WebBrowser.Navigate("")
                Application.DoEvents()
                bNoNavigate = True
            End If
            clsGlobals.Cal.strCalFile = sF

            If clsGlobals.Cal.strCalFile.Length > 0 Then
                ' An existing file is deleted at once when bAutoReplace is True; otherwise it is
                ' asked about only when no save dialog was shown, and declining returns False.
                If System.IO.File.Exists(clsGlobals.Cal.strCalFile) Then
                    If bAutoReplace Then
                        File.Delete(clsGlobals.Cal.strCalFile)
                    ElseIf Not bAsk Then
                        If clsGlobals.AskYesNoCancel("Replace " & clsGlobals.Cal.strCalFile & "?", "Replace Existing File", True) Then
                            File.Delete(clsGlobals.Cal.strCalFile)
                        Else
                            Return False
                        End If
                    End If
                End If
                If clsGlobals.Pref.bCalFilesAsHtml Then
                    clsGlobals.Cal.WriteCalendarHtml(clsGlobals.Cal.strCalFile)
                    If bNoNavigate Then
                        WebBrowser.Navigate(clsGlobals.Cal.strCalFile)
                    End If
                Else
                    ' Backslashes from the built path are changed to the platform's separator
                    ' before saving the bitmap as JPEG.
                    clsGlobals.Cal.myBitmap.Save(clsGlobals.Cal.strCalFile.Replace("\"c, IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Problem writing Calendar File: " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the current month with no prompts: GetCalFileName builds the name, which is passed
    ''' back through strCalFile and also stored in Cal.strCalFile. An empty name (nothing selected)
    ''' writes nothing but still returns True; False comes only from an exception.
    ''' </summary>
    Public Function AutoSaveCalFile(ByRef strCalFile As String, ByRef E As clsEmployee, ByRef S As clsSite, _
            ByRef IFiletype As Integer, ByRef bDeletePreExisting As Boolean, ByVal bCalFilesAsHtml As Boolean) As Boolean
        Dim Ext As String = ".jpg"
        If bCalFilesAsHtml Then Ext = ".html"
        Try
            strCalFile = GetCalFileName("", False, False, E, S, IFiletype, bCalFilesAsHtml)
            If strCalFile.Length > 0 Then
                clsGlobals.Cal.strCalFile = strCalFile
                If bDeletePreExisting Then
                    If System.IO.File.Exists(strCalFile) Then
                        File.Delete(strCalFile)
                    End If
                End If
                If bCalFilesAsHtml Then
                    clsGlobals.Cal.WriteCalendarHtml(clsGlobals.Cal.strCalFile)
                Else
                    clsGlobals.Cal.myBitmap.Save(clsGlobals.Cal.strCalFile.Replace("\"c, IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem writing " & Ext & " file: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the calendar file name for the current month. A selected employee wins over a
    ''' selected site. For example, with the employee combo set and IMonth = 1, the name is
    ''' RefExDir\First_Last_Sched_Cal_ + strMonths(0) + ".html" when the HTML pref is on. It fills E
    ''' or S through FindItemWithText and sets IFiletype to 1 or 2. Case-blind tests also treat
    ''' "all" as no selection.
    ''' </summary>
    Public Function GetCalFileName(ByVal PromptText As String, ByVal bAsk As Boolean, _
                    ByVal bInform As Boolean, ByRef E As clsEmployee, ByRef S As clsSite, _
                    ByRef IFiletype As Integer, ByVal bCalFilesAsHtml As Boolean) As String
        Dim nFnd As Integer = 1
        Dim Ext As String = ".jpg"
        If bCalFilesAsHtml Then Ext = ".html"
        Dim calfn As String = ""
        If cmbRefAsss.Text.ToUpper <> "ALL" Then ' an Employee name or number has been selected
            clsGlobals.XEmployees.FindItemWithText(cmbRefAsss.Text, E)
            calfn = clsGlobals.Pref.RefExDir & "\" & E.Firstname & "_" & E.Lastname & "_Sched_Cal_" & _
                clsGlobals.Cal.strMonths(clsGlobals.Cal.IMonth - 1) & Ext
            IFiletype = 1 ' filetype = ref
        ElseIf cmbSiteAsss.Text.ToUpper <> "ALL" Then ' a Site is selected, presumably
            clsGlobals.XSites.FindItemWithText(cmbSiteAsss.Text, S)
            calfn = clsGlobals.Pref.SiteExDir & "\" & S.Text & "_Sched_Cal_" & _
                clsGlobals.Cal.strMonths(clsGlobals.Cal.IMonth - 1) & Ext
            IFiletype = 2 ' filetype = site
        Else
            ' With nothing selected it returns "" and shows a message only when bInform is True.
            If bInform Then
                MessageBox.Show("No Employee or Customer Site is Selected.", "No Selections Made.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            calfn = ""
            Return calfn ' no file can be written
        End If
        ' The save dialog always starts in RefExDir, even for a site file, and the user may change
        ' calfn there.
        If bAsk Then GSubs.PutFileName(clsGlobals.Pref.RefExDir, calfn, PromptText, "(*" & Ext & ")|*" & Ext & "| All Files (*.*)|*.*")

        If calfn.Length > 0 Then
            ' AddExt makes sure the chosen name carries the extension.
            GSubs.AddExt(calfn, Ext, nFnd)
        End If
        Return calfn
    End Function

    ''' <summary>
    ''' Collects the file name ShowCalHtml leaves in Cal.strCalFile for each month, skipping empty
    ''' ones, and sends them all in one email using the form-level IFiletype.
    ''' </summary>
    Public Sub EmailAllMonths(ByVal bInform As Boolean, ByVal bAsk As Boolean)
        ' collect the calendar files
        Dim alImageFiles As New ArrayList
        For i As Integer = clsGlobals.Cal.IFirstMonth To clsGlobals.Cal.ILastMonth
            clsGlobals.Cal.IMonth = i ' move to next month
            clsGlobals.Cal.ShowCalHtml()
            If clsGlobals.Cal.strCalFile.Length > 0 Then alImageFiles.Add(clsGlobals.Cal.strCalFile)
        Next
        EmailCals(alImageFiles, clsGlobals.E, S, IFiletype, bInform, bAsk)
    End Sub

    ''' <summary>
    ''' The local IFiletype hides the field and is filled by GetCalFileName. No file is written
    ''' here; the email methods ask for a file when the named one doesn't exist.
    ''' </summary>
    Public Sub EmailCal() ' one month
        Dim IFiletype As Integer
        Dim alImageFiles As New ArrayList
        clsGlobals.Cal.strCalFile = GetCalFileName("", False, False, clsGlobals.E, S, IFiletype, clsGlobals.Pref.bCalFilesAsHtml)
        If clsGlobals.Cal.strCalFile.Length > 0 Then
            alImageFiles.Add(clsGlobals.Cal.strCalFile) ' put this file on the arraylist by itself
            EmailCals(alImageFiles, clsGlobals.E, S, IFiletype, True, False)
        Else
            MessageBox.Show("No Employee or Customer Site is Selected.", _
                    "No Selection Made", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Routes to the employee email when IFiletype is 1 and to the site email for any other value,
    ''' with a wait cursor around the call.
    ''' </summary>
    Public Function EmailCals(ByVal alImageFiles As ArrayList, ByRef E As clsEmployee, ByRef S As clsSite, _
            ByRef IFiletype As Integer, ByVal bInform As Boolean, ByVal bAsk As Boolean) As Boolean
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Windows.Forms.Application.DoEvents()
        If IFiletype = 1 Then
            EmailRefCal(E, alImageFiles, bInform, bAsk)
        Else
            EmailSiteCal(S, alImageFiles, bInform, bAsk)
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' bAsk True shows a save dialog, and the overwrite question is left to that dialog.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        ExportCal(True, False, True) ' don't auto-replace; inform variable means ask about replacing
    End Sub

    ''' <summary>
    ''' Prints the current strCalFile or bitmap as it stands, without writing the file again, and
    ''' shows the setup dialog.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        PrintCal(clsGlobals.Cal.strCalFile, True) ' show the setup menu
    End Sub

    Private Sub tsbEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEmail.Click
        EmailCal()
    End Sub

    ''' <summary>
    ''' As with printing, the all-months question appears only when there is more than one month.
    ''' </summary>
    Private Sub tsmiEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiEmail.Click
        Dim bYes As Boolean = False
        If clsGlobals.Cal.NMonths > 1 Then
            bYes = (MessageBox.Show("Email All Months of the Schedule?", "Email All Months", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
        End If
        If bYes Then
            EmailAllMonths(True, False)
        Else
            EmailCal()
        End If
    End Sub

    ''' <summary>
    ''' Sends the listed calendar files to the employee's address. If SetupGmailServer returns
    ''' False, nothing happens. A missing E, ID 0 or an empty address ends the method; the Finally
    ''' block still disposes mail on those exits.
    ''' </summary>
    Public Sub EmailRefCal(ByVal E As clsEmployee, ByVal alImageFiles As ArrayList, _
                    ByVal bInform As Boolean, ByVal bAsk As Boolean)

        Dim mail As Net.Mail.MailMessage = Nothing
        Dim Attachment As Net.Mail.Attachment = Nothing

        Dim smtp As New Net.Mail.SmtpClient

        Dim sFileName As String = ""
        Dim nMailSent As Integer = 0
        If clsGlobals.SetupGmailServer(smtp, mail, False) Then
            Try
                If E Is Nothing Then Exit Sub
                If E.ID = 0 Then Exit Sub
                If E.Email.Length = 0 Then
                    MessageBox.Show(E.Text & " has no Email Address specified so this email will not be sent.", _
                                "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Define the mail message
                mail = New Net.Mail.MailMessage
                mail.To.Add(E.Email)
                ' The From attribute can be any string you want, including sender's name and email address
                mail.From = New System.Net.Mail.MailAddress(clsGlobals.Pref.AssignersGmailAddr)
                mail.Body = "In attached file please find " & clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule Calendar for: " & E.NameFL
                ' With embedding on, the plain body is replaced by the start of an HTML page;
                ' EmailTextCalEmbed adds each file's content and the page is closed after the
                ' loop. The print CSS starts each h2 on a new page.
                If clsGlobals.Pref.bEmailCalEmbed Then
                    mail.Body = "<html><head><style>@media print {h2 {page-break-before:always}}</style></head>" & _
                        "<body><h1>" & clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule for " & E.NameFL & "</h1>"
                End If
                mail.Subject = clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule Calendar for: " & E.NameFL
                For Each sFileName In alImageFiles
                    ' A missing file can be chosen by the user; a cancel or a failed choice ends
                    ' the whole email without sending.
                    If Not System.IO.File.Exists(sFileName) Then
                        ' see if it can be given a name by the user
                        Dim bOK As Boolean = clsGlobals.AskFileName(sFileName, "Schedule Calendar for " & E.NameFL, clsGlobals.Pref.RefExDir, "Calendar")
                        If clsGlobals.blnEECancel Or Not bOK Then Exit Sub
                    End If
                    If clsGlobals.Pref.bEmailCalEmbed Then
                        clsGlobals.EmailTextCalEmbed(mail, sFileName)
                    Else
                        ' Add the image attachment
                        Attachment = New System.Net.Mail.Attachment(sFileName)
                        mail.Attachments.Add(Attachment)
                    End If
                Next

                If clsGlobals.Pref.bEmailCalEmbed Then mail.Body &= "</body></html>"

                Try
                    ' Sends only when AskYesNoCancel returns True, with bAsk passed through. Send
                    ' errors are reported by ShowEmailErrorMessage, while any other error is
                    ' reported as a missing file using the last sFileName.
                    If clsGlobals.AskYesNoCancel("Mail Schedule Calendar to: " & vbCrLf & vbCrLf & _
                        E.NameFL & Chr(13) & Chr(10) & "Email Address: " & E.Email & "?", _
                         "Mail Schedule Calendar", bAsk) Then
                        Me.Cursor = Cursors.WaitCursor
                        smtp.Send(mail)
                        Me.Cursor = Cursors.Default
                        nMailSent += 1
                        If bInform Then
                            MessageBox.Show("Mail sent with attached Schedule Calendar to: " & _
                                vbCrLf & vbCrLf & E.NameFL & Chr(13) & Chr(10) & _
                                "Email Address: " & E.Email, _
                                "Mail Sent.", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    clsGlobals.ShowEmailErrorMessage(1, ex)
                End Try
            Catch ex As Exception
                MessageBox.Show(sFileName & " was not found.", "Schedule Calendar File not found.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                If mail IsNot Nothing Then mail.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as EmailRefCal but sent to the site contact.
    ''' </summary>
    Public Sub EmailSiteCal(ByVal S As clsSite, ByVal alImageFiles As ArrayList, _
                    ByVal bInform As Boolean, ByVal bAsk As Boolean)

        Dim mail As Net.Mail.MailMessage = Nothing
        Dim smtp As New Net.Mail.SmtpClient
        Dim sFileName As String = ""
        Dim Attachment As Net.Mail.Attachment = Nothing
        Dim nMailSent As Integer = 0
        Dim bOK As Boolean

        If clsGlobals.SetupGmailServer(smtp, mail, False) Then
            Try
                If S Is Nothing Then Exit Sub
                If S.ID = 0 Then Exit Sub

                If S.SiteContactEmail.Length = 0 Then
                    MessageBox.Show(S.Text & " Site Contact has no Email Address specified so this email will not be sent.", _
                           "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If

                ' Define the mail message
                mail = New Net.Mail.MailMessage
                mail.To.Add(S.SiteContactEmail)
                ' The From attribute can be any string you want, including sender's name and email address
                mail.From = New System.Net.Mail.MailAddress(clsGlobals.Pref.AssignersGmailAddr)
                mail.Body = "In attached file please find " & clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule Calendar for: " & S.Text
                If clsGlobals.Pref.bEmailCalEmbed Then
                    mail.Body = "<html><head><style>@media print {h2 {page-break-before:always}}</style></head>" & _
                        "<body><h1>" & clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule for: " & S.Text & "</h1>"
                End If
                mail.Subject = clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule Calendar for: " & S.Text
                For Each sFileName In alImageFiles
                    If Not System.IO.File.Exists(sFileName) Then
                        bOK = clsGlobals.AskFileName(sFileName, _
                                "Schedule Calendar for: " & S.Text, clsGlobals.Pref.SiteExDir, "Calendar")
                        ' A cancel ends the email, but a file the user couldn't supply is only
                        ' skipped, so the remaining files are still sent.
                        If clsGlobals.blnEECancel Then Exit Sub
                        If Not bOK Then Continue For ' couldn't be found
                    End If
                    If clsGlobals.Pref.bEmailCalEmbed Then
                        clsGlobals.EmailTextCalEmbed(mail, sFileName)
                    Else
                        ' Add the image attachment
                        Attachment = New System.Net.Mail.Attachment(sFileName)
                        mail.Attachments.Add(Attachment)
                    End If
                Next

                If clsGlobals.Pref.bEmailCalEmbed Then mail.Body &= "</body></html>"

                Try
                    If clsGlobals.AskYesNoCancel("Mail Schedule Calendar for: " & S.Text & _
                        vbCrLf & "to: " & _
                        vbCrLf & vbCrLf & S.SiteContactFirstname & " " & _
                        S.SiteContactLastname & Chr(13) & Chr(10) & _
                        "Email Address: " & S.SiteContactEmail & "?", _
                        "Mail Schedule Calendar", bAsk) Then
                        Me.Cursor = Cursors.WaitCursor
                        smtp.Send(mail)
                        Me.Cursor = Cursors.Default
                        nMailSent += 1
                        If bInform Then
                            MessageBox.Show("Mail sent with attached Schedule Calendar to: " & _
                                vbCrLf & vbCrLf & S.SiteContactFirstname & " " & _
                                S.SiteContactLastname & Chr(13) & Chr(10) & _
                                "Email Address: " & S.SiteContactEmail, _
                                "Mail Sent.", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    clsGlobals.ShowEmailErrorMessage(1, ex)
                End Try
            Catch ex As Exception
                MessageBox.Show(sFileName & " was not found.", "Schedule Calendar File not found.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                If mail IsNot Nothing Then mail.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Always writes an HTML file (last argument True) whatever the pref says, replacing any
    ''' existing one, then opens it. With nothing selected calfn stays empty.
    ''' </summary>
    Private Sub tsbView_Click(ByVal sender As Object, ByVal ee As EventArgs) Handles tsbView.Click
        Dim calfn As String = ""
        AutoSaveCalFile(calfn, clsGlobals.E, S, IFiletype, True, True)
        clsGlobals.ViewCal(calfn)
    End Sub

    ''' <summary>
    ''' Steps to the next employee and wraps from the last entry to index 0; for example, with 5
    ''' items, index 4 goes to 0. Changing SelectedIndex raises SelectedIndexChanged, which reloads
    ''' the lists and renders again.
    ''' </summary>
    Private Sub btnNextRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextRef.Click
        If cmbRefAsss.SelectedIndex < cmbRefAsss.Items.Count - 1 Then
            cmbRefAsss.SelectedIndex += 1
        Else
            cmbRefAsss.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Steps back, wrapping from index 0 to the last entry.
    ''' </summary>
    Private Sub btnPrevRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevRef.Click
        If cmbRefAsss.SelectedIndex > 0 Then
            cmbRefAsss.SelectedIndex -= 1
        Else
            cmbRefAsss.SelectedIndex = cmbRefAsss.Items.Count - 1
        End If

    End Sub

    ''' <summary>
    ''' Same wrap-around stepping for the site combo, backwards.
    ''' </summary>
    Private Sub btnPrevTeam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevTeam.Click
        If cmbSiteAsss.SelectedIndex > 0 Then
            cmbSiteAsss.SelectedIndex -= 1
        Else
            cmbSiteAsss.SelectedIndex = cmbSiteAsss.Items.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Forward stepping for the site combo, wrapping from the last entry to index 0.
    ''' </summary>
    Private Sub btnNextTeam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextTeam.Click
        If cmbSiteAsss.SelectedIndex < cmbSiteAsss.Items.Count - 1 Then
            cmbSiteAsss.SelectedIndex += 1
        Else
            cmbSiteAsss.SelectedIndex = 0
        End If
    End Sub

    Private Sub chkJustJobs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' no longer used
        If ILoadedAsss Then
            LoadSelectorsAsss()
            clsGlobals.Cal.ShowCalHtml()
        End If
    End Sub

    ''' <summary>
    ''' Renders the calendar again without reloading the selectors; ignored while a selector load is
    ''' running or after one has failed.
    ''' </summary>
    Private Sub rbAssignments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAssignments.CheckedChanged
        If ILoadedAsss Then
            clsGlobals.Cal.ShowCalHtml()
        End If
    End Sub

End Class
