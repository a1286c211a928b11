' Exports and prints per-employee and per-site schedules, one file per selected item, and prints
' the Excel or text files those exports leave on disk. Each of the four entry points runs the same
' sequence: set the shared SchedType, clear the shared cancel flag blnEECancel, show an options
' dialog, settle the directory, build a table of items from the user's selection or from frmAll2's
' full tables, switch frmAll2 to its Assignments tab, then handle the items one by one. A ByRef
' counter runs through the writer and the printer, so the closing message reports how many files
' were handled. Text printing is split between PrintTextFile, which sets the shared title
' PrintFilename, and the shared PrintPage and endPrnt handlers, which read from and then close the
' shared reader FiletoPrint.
Imports System.Drawing.Printing
Imports System.IO
Imports WorkSched.clsGlobals
Imports Microsoft.Office.Interop
Imports ET
Imports GenSubs.GSubs
Imports WSCode.WFuncs

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    '
    '  TC Exports/Prints
    '

    '**************************************************************************************
    '*
    '*   Export Ref Schedules
    '*
    '*
    Public Sub ExportRefScheds(FileType As String)
        ' Writes one schedule file per selected employee in the format named by FileType and
        ' reports how many were written. frmAll2.WrtAssignmentsXlsTxtCal writes the Assignments
        ' view, so each employee's name is put into the assignment filter box before that call.
        Dim IRef As Integer
        Dim FileName As String = ""
        Dim TRef As DataTable
        Dim ETLib As ET.clsETEleTab = Nothing

        Dim ORes As DialogResult
        Dim Loc As String = ""
        Dim IFileCnt As Integer

        Try
            ' SchedType is shared rather than passed, so it is set first, before the options
            ' dialog and the writer are called.
            SchedType = "Emp"

            ' The flag is shared with the calls below and is tested after each of them; clearing
            ' it here keeps a cancel from an earlier run from ending this one at once.
            blnEECancel = False

            Dim N As New formEmpSchedExportOptions
            N.FileType = FileType

            ORes = N.ShowDialog()
            ' Only Cancel aborts; any other result from the options dialog carries on.
            If ORes = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' The preference directory is the default; GetDirLoc can replace Loc, and an empty Loc
            ' on return ends the export with nothing written and no summary message.
            FileDirectory = Pref.RefExDir
            If Not Pref.bExportUseDefaultDir Then
                Loc = Pref.RefExDir
                GetDirLoc(Loc, "Directory Location of Employee Schedules.")
                If Len(Loc) = 0 Then Exit Sub
                FileDirectory = Loc
            End If
            IFileCnt = 0
            If Pref.bExportSelectItems Then
                '
                '  get lists of employees and sites
                '
                frmAll2.TC.SelectedIndex = 0
                ' The table counts as a subset when it holds fewer rows than the item count minus
                ' one; with 50 items, 48 rows prompts the user while 49 does not.
                If frmAll2.TblRefs.Rows.Count < XEmployees.oItems.Count - 1 Then
                    ' blnEECancel is tested right after this prompt, so the export stops if the
                    ' flag is set by then; a False answer keeps the current subset to choose from.
                    If AskYesNoCancel("Currently a Subset of Employees are Displayed." + vbCrLf + vbCrLf + "Select from All Employees?", "Employees to Select from", True) Then
                        frmAll2.btnShowAllRefs.PerformClick()
                    End If
                    If blnEECancel Then Exit Sub
                End If
                '
                '  allow selection of specific Refs and Sites
                '
                TRef = EtSelectEmps(ETLib, "")
            Else
                ' Without selection every row of frmAll2's employee table is exported;
                ' InitAllTables runs first so that table is filled, and the form is shown.
                frmAll2.InitAllTables()
                frmAll2.Show()
                TRef = frmAll2.TblRefs
            End If

            ' Tab 6 is the Assignments tab that holds the filter boxes and the Show All button;
            ' when full schedules are wanted, the Show All click widens the view before any file
            ' is written.
            frmAll2.TC.SelectedIndex = 6
            If Pref.bAlwaysExportFullSchedules Then frmAll2.btnShowAllAsss.PerformClick()
            '
            ' loop back thru selected Refs
            '
            For Each RRow0 As DataRow In TRef.Rows
                IRef = Convert.ToInt32(RRow0.Item(0))
                ' E is not declared here; GetItem fills this shared variable, and the name check,
                ' the file name and the writer all read it.
                XEmployees.GetItem(IRef, E)
                ' Rows for the "(new)" placeholder are skipped and produce no file.
                If E.Text = "(new)" Then Continue For
                ' Only a match at an index above 0 counts; otherwise the filter box is left as it
                ' is and the assignments table is reloaded when ILoadedAsss is 1.
                If Not frmAll2.cmbRefAsss.FindStringExact(E.Text) > 0 Then
                    If ILoadedAsss = 1 Then LoadTableAsss(True)
                Else
                    ' Setting the box's text to the employee's name is how the loop points the
                    ' Assignments view at this employee before writing.
                    frmAll2.cmbRefAsss.Text = E.Text
                End If
                FileName = EmpSchedFileName(FileType, E, True)
                ' IFileCnt is passed by reference so the writer's count reaches the summary
                ' message; the cancel flag is read right after, so a cancel inside the writer
                ' stops the loop once the current item is done.
                frmAll2.WrtAssignmentsXlsTxtCal(FileName, FileType, Pref.bExportInform, IFileCnt)
                If blnEECancel Then Exit For
            Next
            ' Puts the assignment filter back to ALL after the loop, whether the loop finished or
            ' was cancelled.
            ShowAllCmb(cmbRefAsss)
            ' Both outcomes report the count actually written and the directory used; only the
            ' wording and the title differ.
            If blnEECancel Then
                MessageBox.Show("Canceled: Employee Schedules Export to " + FileType + " Files." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + IFileCnt.ToString + " Employee Schedules were written to directory:" + Chr(13) + Chr(10) + FileDirectory, FileType + " Files Export Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Employee Schedules Export to " + FileType + " Files." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + IFileCnt.ToString + " Employee Schedules were written to directory:" + Chr(13) + Chr(10) + FileDirectory, FileType + " Files Export Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Any exception ends the whole export with a message, so items after the failing one
            ' are not written and the filter is not reset to ALL.
            MessageBox.Show("Unexpected Exception while Exporting Employee Schedules to " + FileType + "." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    '**************************************************************************************
    '
    '   Export Site Schedules
    '
    Public Sub ExportSiteScheds(FileType As String)
        ' Site counterpart of ExportRefScheds, with the same order of steps but using the site
        ' options dialog, Pref.SiteExDir, frmAll2.TblSites, tab 4 for choosing, and the site
        ' filter box cmbSiteAsss.
        Dim FileName As String = ""
        Dim TSite As DataTable
        Dim ETLib As ET.clsETEleTab = Nothing

        Dim ORes As DialogResult
        Dim Loc As String
        Dim IFileCnt As Integer

        Try
            SchedType = "Site"

            blnEECancel = False

            Dim N As New formSiteSchedExportOptions
            N.FileType = FileType


            ORes = N.ShowDialog()
            If ORes = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' Same directory rule as the employee export: the preference is the default, and an
            ' empty location from GetDirLoc ends the run.
            FileDirectory = Pref.SiteExDir
            If Not Pref.bExportUseDefaultDir Then
                Loc = Pref.SiteExDir
                GetDirLoc(Loc, "Directory Location of Site Schedules.")
                If Len(Loc) = 0 Then Exit Sub
                FileDirectory = Loc
            End If
            IFileCnt = 0
            If Pref.bExportSelectItems Then
                frmAll2.TC.SelectedIndex = 4
                ' Same subset test as for employees: fewer rows than XSites.oItems.Count minus one
                ' counts as a subset.
                If frmAll2.TblSites.Rows.Count < XSites.oItems.Count - 1 Then
                    If AskYesNoCancel("Currently a Subset of Sites are Displayed." + vbCrLf + vbCrLf + "Select from All Sites?", "Sites to Select from", True) Then
                        frmAll2.btnShowAllSites.PerformClick()
                    End If
                    If blnEECancel Then Exit Sub
                End If
                ' The loop reads Item(0) of each returned row as the site number.
                TSite = EtSelectSites(ETLib, "", "")
            Else
                frmAll2.InitAllTables()
                frmAll2.Show()
                TSite = frmAll2.TblSites
            End If

            frmAll2.TC.SelectedIndex = 6
            If Pref.bAlwaysExportFullSchedules Then frmAll2.btnShowAllAsss.PerformClick()
            '
            '  loop thru all selected sites
            '
            For Each SRow0 As DataRow In TSite.Rows
                ' GetSite fills the shared S, which the checks, the file name and the writer below
                ' read.
                GetSite(Convert.ToInt32(SRow0.Item(0)), S)
                If S.Text = "(new)" Then Continue For
                ' As for employees, only a match above index 0 moves the filter to this site;
                ' otherwise the assignments table may be reloaded.
                If Not frmAll2.cmbSiteAsss.FindStringExact(S.Text) > 0 Then
                    If ILoadedAsss = 1 Then LoadTableAsss(True)
                Else
                    frmAll2.cmbSiteAsss.Text = S.Text
                End If
                FileName = SiteSchedFileName(FileType, S, True)
                ' IFileCnt rises through the writer by reference; a cancel seen afterwards ends
                ' the loop and keeps the files written so far.
                frmAll2.WrtAssignmentsXlsTxtCal(FileName, FileType, Pref.bExportInform, IFileCnt)
                If blnEECancel Then Exit For
            Next

            ShowAllCmb(cmbSiteAsss)
            If blnEECancel Then
                MessageBox.Show("Canceled: Site Schedules Export to " + FileType + " Files." + vbCr + vbLf + vbCr + vbLf + IFileCnt.ToString + " Site Schedules were written to directory:" + vbCr + vbLf + FileDirectory, FileType + " Files Export Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Site Schedules Export to " + FileType + " Files." + vbCr + vbLf + vbCr + vbLf + IFileCnt.ToString + " Site Schedules were written to directory:" + vbCr + vbLf + FileDirectory, FileType + " Files Export Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Site Schedules to " + FileType + "." + vbCr + vbLf + vbCr + vbLf + ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    '
    Public Sub PrintRefScheds(FileType As String)
        ' Prints the employee schedule files in the chosen directory, asking once per employee.
        ' With bAlwaysWriteSchedules set, AutoExportEmpSched writes each file again just before it
        ' is looked up; otherwise the files must already exist from an earlier export.
        Dim IRef As Integer
        Dim FileName As String = ""
        Dim TRef As DataTable
        Dim ETLib As ET.clsETEleTab = Nothing

        Dim ORes As DialogResult
        Dim Loc As String
        Dim IFileCnt As Integer

        Try
            SchedType = "Emp"

            blnEECancel = False

            Dim N As New formEmpSchedPrintOptions
            N.FileType = FileType


            ORes = N.ShowDialog()
            If ORes = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' The directory is settled as in the export, and it is the one named in the final
            ' message.
            FileDirectory = Pref.RefExDir
            If Not Pref.bExportUseDefaultDir Then
                Loc = Pref.RefExDir
                GetDirLoc(Loc, "Directory Location of Employee Schedules.")
                If Len(Loc) = 0 Then Exit Sub
                FileDirectory = Loc
            End If
            IFileCnt = 0
            If Pref.bExportSelectItems Then
                ' Unlike the export, the subset check runs before any tab change, and the
                ' selection is made with tab 3 showing.
                If frmAll2.TblRefs.Rows.Count < XEmployees.oItems.Count - 1 Then
                    If AskYesNoCancel("Currently a Subset of Employees are Displayed." + vbCrLf + vbCrLf + "Select from All Employees?", "Employees to Select from", True) Then
                        frmAll2.btnShowAllRefs.PerformClick()
                    End If
                    If blnEECancel Then Exit Sub
                End If

                frmAll2.TC.SelectedIndex = 3
                TRef = EtSelectEmps(ETLib, "")
            Else
                frmAll2.InitAllTables()
                frmAll2.Show()
                TRef = frmAll2.TblRefs
            End If
            ' Full schedules are shown only when the files are also rewritten before printing.
            ' PerformClick does nothing on a hidden tab, so the Assignments tab is shown first, as the exports do.
            frmAll2.TC.SelectedIndex = 6
            If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then frmAll2.btnShowAllAsss.PerformClick()
            For Each RRow0 As DataRow In TRef.Rows
                IRef = Convert.ToInt32(RRow0.Item(0))
                XEmployees.GetItem(IRef, E)
                If E.Text = "(new)" Then Continue For
                If bAlwaysWriteSchedules Then
                    AutoExportEmpSched(E, FileType)
                End If

                ' The third argument is False here but True in the exports; this is the name
                ' checked on disk and printed.
                FileName = EmpSchedFileName(FileType, E, False)
                ' A calendar print does not read a file, since PrintXlsTxtCal passes no file name
                ' to CalFunction, so only Excel and text files must exist; a missing one is
                ' reported and skipped without being counted.
                If Not IO.File.Exists(FileName) And FileType <> "Calendar" Then
                    MessageBox.Show("Employee " + FileType + " File has not been Exported to disk: " + vbCrLf + vbCrLf + FileName, "Employee " + FileType + " File not found.")
                    Continue For
                End If

                ' The file is printed only when AskYesNoCancel returns True; the cancel flag is
                ' tested right after, so if it is set by then the loop ends.
                If AskYesNoCancel("Print " + FileType + " Schedule File for: " + E.NameFL + "?", "Print " + FileType + " Schedule File", Pref.bExportInform) Then PrintXlsTxtCal(FileName, FileType, Pref.bExportInform, IFileCnt)

                If blnEECancel Then Exit For
            Next

            ' Without rewriting, the assignment filter is left as it was before printing.
            If bAlwaysWriteSchedules Then ShowAllCmb(cmbRefAsss)
            If blnEECancel Then
                ' IFileCnt counts only files printed without an exception, not those skipped as
                ' missing or declined at the prompt.
                MessageBox.Show("Canceled: Employee Schedules Print " + FileType + " Files." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + IFileCnt.ToString + " Employee Schedules were Printed from Directory:" + Chr(13) + Chr(10) + FileDirectory, FileType + " Files Print Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Employee Schedules Print " + FileType + " Files." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + IFileCnt.ToString + " Employee Schedules were Printed from Directory:" + Chr(13) + Chr(10) + FileDirectory, FileType + " Files Print Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Printing Employee Schedule " + FileType + " Files." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Public Sub PrintSiteScheds(FileType As String)
        ' Site counterpart of PrintRefScheds: files come from Pref.SiteExDir or the chosen
        ' directory, are written again first by AutoExportSiteSched when bAlwaysWriteSchedules is
        ' set, and are printed after a prompt for each site.
        Dim FileName As String = ""
        Dim TSite As DataTable
        Dim ETLib As ET.clsETEleTab = Nothing

        Dim ORes As DialogResult
        Dim Loc As String
        Dim IFileCnt As Integer

        Try
            SchedType = "Site"

            blnEECancel = False

            Dim N As New formSiteSchedPrintOptions
            N.FileType = FileType

            ORes = N.ShowDialog()
            If ORes = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            FileDirectory = Pref.SiteExDir
            If Not Pref.bExportUseDefaultDir Then
                Loc = Pref.SiteExDir
                GetDirLoc(Loc, "Directory Location of Site Schedules.")
                If Len(Loc) = 0 Then Exit Sub
                FileDirectory = Loc
            End If
            IFileCnt = 0
            If Pref.bExportSelectItems Then
                '
                '  get selected sites
                '
                If frmAll2.TblSites.Rows.Count < XSites.oItems.Count - 1 Then
                    If AskYesNoCancel("Currently a Subset of Sites are Displayed." + vbCrLf + vbCrLf + "Select from All Sites?", "Sites to Select from", True) Then
                        frmAll2.btnShowAllSites.PerformClick()
                    End If
                    If blnEECancel Then Exit Sub
                End If
                frmAll2.TC.SelectedIndex = 3
                TSite = EtSelectSites(ETLib, "", "")
            Else
                frmAll2.InitAllTables()
                frmAll2.Show()
                TSite = frmAll2.TblSites
            End If
            frmAll2.TC.SelectedIndex = 6
            If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then frmAll2.btnShowAllAsss.PerformClick()
            For Each SRow0 As DataRow In TSite.Rows

                ' GetSite fills S, which the export, file-name and prompt calls below read.
                GetSite(Convert.ToInt32(SRow0.Item(0)), S)
                If S.Text = "(new)" Then Continue For
                If bAlwaysWriteSchedules Then
                    AutoExportSiteSched(S, FileType)
                End If
                FileName = SiteSchedFileName(FileType, S, False)

                ' Same rule as for employees: a missing Excel or text file is reported and
                ' skipped, while a calendar print goes ahead without a file.
                If Not IO.File.Exists(FileName) And FileType <> "Calendar" Then
                    MessageBox.Show("Site " + FileType + " File has not been Exported to disk: " + vbCrLf + vbCrLf + FileName, "Site " + FileType + " File not found.")
                    Continue For
                End If
                If AskYesNoCancel("Print " + FileType + " Schedule File for: " + S.Text + "?", "Print " + FileType + " Schedule File", Pref.bExportInform) Then PrintXlsTxtCal(FileName, FileType, Pref.bExportInform, IFileCnt)

                If blnEECancel Then Exit For
            Next

            If bAlwaysWriteSchedules Then ShowAllCmb(cmbSiteAsss)
            If blnEECancel Then
                MessageBox.Show("Canceled: Site Schedules Print " + FileType + " Files." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + IFileCnt.ToString + " Site Schedules were Printed from Directory:" + Chr(13) + Chr(10) + FileDirectory, FileType + " Files Print Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Site Schedules Print " + FileType + " Files." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + IFileCnt.ToString + " Site Schedules were Printed from Directory:" + Chr(13) + Chr(10) + FileDirectory, FileType + " Files Print Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Printing Site Schedule " + FileType + " Files." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Returns a filter box to ALL. In Windows Forms, setting Text to the value it already holds
    ''' raises no TextChanged, so when the box already reads ALL the assignments table is reloaded
    ''' here instead, and only when ILoadedAsss is 1.
    ''' </summary>
    Public Sub ShowAllCmb(cmb As ComboBox)
        'showall
        If cmb.Text = "ALL" Then
            If ILoadedAsss = 1 Then LoadTableAsss(False)
        Else
            cmb.Text = "ALL"
        End If
    End Sub

    ''' <summary>
    ''' Sends one file to the printer by format. Dest is matched case-insensitively against excel,
    ''' text and calendar, and any other value prints nothing. ICnt rises only when the Excel or
    ''' text print returns without an exception; for calendar the counter is passed by reference to
    ''' CalFunction. Errors are shown here and do not reach the caller, so the caller's loop goes
    ''' on.
    ''' </summary>
    Public Sub PrintXlsTxtCal(FileName As String, Dest As String, bInform As Boolean, ByRef ICnt As Integer)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If Dest.ToLower = "excel" Then
            Try
                PrintExcelFile(FileName)
                ICnt += 1
            Catch ex As Exception
                ' The wait cursor is dropped before the message box so it is not left showing
                ' while the error is read.
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("** An error occurred printing Excel file **." + vbCr + vbLf + ex.Message)
            Finally
                ' OExcelList, set by PrintExcelFile, is disposed even after a failure; the inner
                ' Try keeps an error from Dispose inside this method.
                Try
                    OExcelList.Dispose()
                Catch
                End Try
            End Try
        ElseIf Dest.ToLower = "text" Then
            Try
                PrintTextFile(FileName)
                ICnt += 1
            Catch ex As Exception
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("** An error occurred printing the Text file **." + vbCr + vbLf + ex.Message)
            End Try
        ElseIf Dest.ToLower = "calendar" Then
            CalFunction(3, ICnt, Pref.bExportInform)
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the first worksheet of an existing workbook through Excel automation: start Excel,
    ''' open the file, set the page, print, close without saving, then quit. The Excel, workbook and
    ''' sheet objects live in shared fields, which is how PrintXlsTxtCal can dispose OExcelList
    ''' afterwards; an exception skips Close and Quit.
    ''' </summary>
    Public Sub PrintExcelFile(Filename As String)
        Dim Fname As String = ""

        ' CreateObject starts Excel by its ProgID at run time.
        OExcelList = CreateObject("Excel.Application")
        OExcelList.SheetsInNewWorkbook = 1

        OBookList = OExcelList.Workbooks.Open(Filename)

        OSheetList = OBookList.Worksheets(1)
        With OSheetList.PageSetup
            ' Only landscape is ever set; with the preference off, the sheet keeps its own
            ' orientation.
            If Pref.bPrintLandscape Then
                .Orientation = Global.Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
            End If
        End With
        ' PrintFilename is filled from the path by FileParts and passed to RmvExt before it is
        ' used as the centre header.
        FileParts(Filename, Fname, PrintFilename)
        RmvExt(PrintFilename)
        ' The header takes at most 31 characters: a 40-character name keeps its first 31, while a
        ' 12-character name is used whole.
        OSheetList.PageSetup.CenterHeader = PrintFilename.Substring(0, IIf(PrintFilename.Length > 31, 31, PrintFilename.Length))

        OSheetList.PrintOut()
        ' False closes the workbook without saving, so the page settings made above do not change
        ' the file on disk.
        OBookList.Close(False)
        OExcelList.Quit()
    End Sub
    '
    '
    Public Sub PrintTextFile(FilenameI As String)
        ' PrintPage draws the shared PrintFilename as the title of every page, so it is set here
        ' before PrintFile is called.
        Dim Fname As String = ""
        FileParts(FilenameI, Fname, PrintFilename)
        RmvExt(PrintFilename)
        PrintFile(FilenameI)
    End Sub

    ''' <summary>
    ''' Draws one page of a text file: the title at the top in bold underline, a blank row, then
    ''' lines read from the shared reader FiletoPrint until the page is full or the reader runs out.
    ''' Each call continues from where the previous page stopped, so the pages must come in order
    ''' from one reader, and each page repeats the title.
    ''' </summary>
    Public Shared Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim yPos As Single = 0
        Dim leftMargin As Single = 0
        Dim topMargin As Single = 0
        Dim count As Integer = 0
        Dim xpos1 As Single = 0
        Dim ypos1 As Single = 0
        Dim line As String = Nothing
        Dim linesPerPage As Single = 0

        Try

            '
            '  one page
            '
            If Pref.bPrintLandscape Then
                e.PageSettings.Landscape = True
            End If

            ' Page capacity is the margin height divided by the line height; with a margin height
            ' of 900 and a line height of 15 this gives 60, so the title takes row 0, row 1 stays
            ' blank, and rows 2 to 59 hold 58 file lines.
            linesPerPage = e.MarginBounds.Height / PrintFont.GetHeight(e.Graphics)
            ' The title font is a bold underlined copy of PrintFont and is disposed once the page
            ' is drawn.
            Dim myFont1 As New Font(PrintFont, FontStyle.Underline + FontStyle.Bold)
            ' Rows are placed at count times the line height from topMargin and leftMargin, which
            ' stay 0, so drawing starts at the page origin rather than inside MarginBounds.
            ypos1 = topMargin + (count * PrintFont.GetHeight(e.Graphics))
            ' The title is centred across the margin width by subtracting its measured width and
            ' halving the rest.
            xpos1 = leftMargin + ((e.MarginBounds.Width - e.Graphics.MeasureString(PrintFilename, myFont1).Width) / 2)
            e.Graphics.DrawString(PrintFilename, myFont1, Brushes.Black, xpos1, ypos1, New StringFormat)
            count += 2
            Dim PrintFont2 As Font
            While count < linesPerPage
                ' Only the first file line on each page, at row 2, also uses the title font; later
                ' lines use PrintFont.
                If count <= 2 Then
                    PrintFont2 = myFont1
                Else
                    PrintFont2 = PrintFont
                End If
                line = FiletoPrint.ReadLine()
                ' ReadLine returns Nothing at the end of the file, which ends the page early.
                If line Is Nothing Then
                    Exit While
                End If
                yPos = topMargin + (count * PrintFont2.GetHeight(e.Graphics))
                e.Graphics.DrawString(line, PrintFont2, Brushes.Black, leftMargin, yPos, New StringFormat)
                count += 1
            End While
            myFont1.Dispose()
            ' A further page is requested whenever the last read returned a line, that is,
            ' whenever the page filled before the file ran out.
            If line IsNot Nothing Then
                e.HasMorePages = True
            End If
        Catch ex As Exception
            ' An error ends this page with a message and leaves HasMorePages unset, so no further
            ' page is requested.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox("** An error occurred printing the Text file **." + vbCr + vbLf + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' End-of-print handler that closes and disposes the shared reader PrintPage reads from, so a
    ''' later text print needs a new reader in FiletoPrint.
    ''' </summary>
    Public Shared Sub endPrnt(ByVal sender As Object, ByVal e As PrintEventArgs)
        FiletoPrint.Close()
        FiletoPrint.Dispose()
    End Sub

End Class
