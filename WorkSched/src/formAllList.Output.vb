' Exports the currently selected list either to a new Excel workbook or to a text or HTML file,
' handles several reference-tab events, and mails a copy of the open database. Both exports first
' call GetData, which fills ColNamesSel and CVals, and they stop if blnEECancel is set. Each then
' writes a header row followed by data rows, turning SiteAddress cells into Google Maps links
' whose start point comes from GetSrcDest. PutOutTextList chains GetTextOutFileName and
' OutputText. The mail routine copies the database to an upload file in the database folder, then
' attaches the copy and sends it through a client prepared by SetupGmailServer.
Option Explicit On

Imports VB = Microsoft.VisualBasic

Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Net.Mail
Imports GenSubs.GSubs

Imports System.IO

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles
#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles
#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Builds a one-sheet Excel workbook from the data GetData loads, with headers in row 1 and
    ''' values from row 2, then shows Excel to the user. Errors inside the Excel work get their own
    ''' message, and anything escaping that block gets the generic exception message.
    ''' </summary>
    Public Sub OutputExcel(ByVal elist As Subject)
        Dim ASubject As String = elist.ToString
        Dim tmpAddress As String
        Dim URL As String
        Dim I As Integer
        Dim J As Integer
        Dim strMapDest As String = ""
        Dim bDestInit As Boolean
        Dim IEmpNameCol As Integer = -1

        Try
            frmAll2.Show()

            ' The arrays and counts written below are read only after this call, so it must run
            ' first. A cancel during it sets blnEECancel, and the export ends before Excel is
            ' started.
            GetData(elist, "Excel")
            If blnEECancel Then Exit Sub

            Try
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()

                'Start Excel and get Application object.
                OExcelList = CreateObject("Excel.Application")
                ' With a single sheet, Worksheets(1) is the only sheet, and it is the one renamed
                ' after the subject below.
                OExcelList.SheetsInNewWorkbook = 1
                OBookList = OExcelList.Workbooks.Add
                OSheetList = OBookList.Worksheets(1)

                ' Doubling the height of row 1 and making it bold sets the header names apart from
                ' the data rows.
                OSheetList.Rows(1).RowHeight = OSheetList.Rows(1).RowHeight * 2
                OSheetList.Rows(1).font.bold = True
                ' Assigning a whole array to a resized range writes the block in one call rather
                ' than one cell at a time.
                OSheetList.Range("A1").Resize(1, NEESel).Value = CopyArray(ColNamesSel)
                ' Data starts at A2 and spans NRowsList + 1 rows. With NRowsList = 3, for example,
                ' the block covers rows 2 through 5.
                OSheetList.Range("A2").Resize(NRowsList + 1, NEESel).Value = CopyArray(CVals)

                If SchedType = "Site" Then
                    ' IEmpNameCol stays -1 when no Employee column is found. The checks below use
                    ' >= 0, so any Employee column drives the lookup. If there are several
                    ' matches, the last one wins.
                    For I = 0 To NColsList - 1
                        If ColNamesSel(I) = "Employee" Then
                            IEmpNameCol = I
                        End If
                    Next
                End If

                For I = 0 To NEESel - 1
                    If ColNamesSel(I) = "SiteAddress" Then
                        For J = 2 To NRowsList + 1
                            ' Each cell is handled in its own Try. An empty cell has a Value of
                            ' Nothing, so ToString throws and only that row goes without a link.
                            Try
                                tmpAddress = OSheetList.cells(J, I + 1).Value.ToString
                                If IEmpNameCol >= 0 Then
                                    ' Looks up the row's employee name in XEmployees before
                                    ' GetSrcDest runs, so the start address can depend on the row.
                                    XEmployees.FindItemWithText((OSheetList.cells(J, IEmpNameCol + 1).value.ToString), E)
                                End If

                                If tmpAddress.Length > 0 Then
                                    ' bDestInit and strMapDest are read right after this call.
                                    ' When a start address is reported, the link gives directions
                                    ' from it to the site; otherwise it is a plain map search for
                                    ' the site address.
                                    Call GetSrcDest(bDestInit, strMapDest, E)
                                    If bDestInit Then
                                        URL = "http://maps.google.com/maps?saddr=" & Uri.EscapeDataString(strMapDest) & "&daddr=" & Uri.EscapeDataString(tmpAddress)
                                    Else
                                        URL = "http://maps.google.com?q=" & Uri.EscapeDataString(tmpAddress)
                                    End If

                                    ' The address itself is passed as the display text, so the
                                    ' cell still shows the address while linking to the map.
                                    OSheetList.hyperlinks.add(OSheetList.cells(J, I + 1), URL,, , tmpAddress)
                                End If
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                Next

                ' set EE Availability columns width to fit the contents
                SetExcelAutoFit(NEESel, OSheetList)

                ' The sheet takes the subject's text as its name. Excel rejects names that are too
                ' long or contain certain characters, and such a failure is reported by the Catch
                ' below.
                OSheetList.name = ASubject
                ' Excel becomes visible only after the sheet is filled, so the user sees the
                ' finished workbook.
                OExcelList.Visible = True

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                System.Windows.Forms.Application.DoEvents()

            Catch ex As Exception
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MsgBox("** An error occurred loading Excel **." & vbCrLf & ex.Message)
            Finally
                Try
                    ' Errors while releasing the Excel object are swallowed, so they cannot
                    ' replace the message already shown.
                    OExcelList.Dispose()
                Catch
                End Try
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the file only when the save dialog is confirmed. It passes bInform = True so the
    ''' row-count summary is shown afterward.
    ''' </summary>
    Public Sub PutOutTextList(ByVal elist As Subject)
        Dim TextOutFileName As String = ""

        If GetTextOutFileName(TextOutFileName, elist) Then
            OutputText(TextOutFileName, elist, True)
        End If
    End Sub

    ''' <summary>
    ''' Writes the header row and then the data rows field by field through WriteTextField. bInform
    ''' controls the closing summary, and pressing Cancel there sets blnEECancel for the caller to
    ''' see.
    ''' </summary>
    Public Sub OutputText(ByVal TextOutFileName As String, ByVal elist As Subject, ByVal bInform As Boolean)
        Dim ASubject As String = elist.ToString
        Dim wr As StreamWriter = Nothing
        Dim j As Integer
        Dim bDestInit As Boolean
        Dim IEmpNameCol As Integer = -1
        Dim URL As String
        Dim strMapDest As String = ""

        Try
            frmAll2.Show()

            GetData(elist, "Text")
            If blnEECancel Then Exit Sub

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' Dimension 0 of CVals holds rows and dimension 1 holds columns, matching the CVals(i,
            ' j) indexing below.
            NColsList = CVals.GetUpperBound(1)
            NRowsList = CVals.GetUpperBound(0)

            If ITextOutputType = TextOutputType.FORMATTED Then
                ' For formatted output, column widths are worked out from the headers and all the
                ' values before anything is written.
                SetTextOutputColumnWids(ColNamesSel, CVals)
            End If

            Try
                ' The user is asked only when the file exists and auto-replace is off. A cancel,
                ' seen through blnEECancel, or a No that keeps the file stops the export here.
                If (System.IO.File.Exists(TextOutFileName) And Not Pref.bExportAutoReplaceFiles) Then
                    If AskYesNoCancel("Replace " & TextOutFileName & "?",
                        "Replace Existing File", Pref.bExportInform) Then
                        System.IO.File.Delete(TextOutFileName)
                    End If
                    If blnEECancel Or System.IO.File.Exists(TextOutFileName) Then Exit Sub
                End If

                ' The StreamWriter(path) constructor creates the file or overwrites it. With
                ' auto-replace on, an existing file is therefore overwritten without asking.
                wr = New System.IO.StreamWriter(TextOutFileName)
                If bTextFilesAsHtml Then
                    wr.Write("<table>")
                End If
                ' The bold flag is set only around the header row and cleared again before the
                ' data rows are written.
                bTextOutputTypeBold = True
                For j = 0 To NColsList - 1
                    ' The third argument marks whether another field follows on the same line.
                    ' With 4 columns, j = 0 to 2 pass True and j = 3 passes False.
                    WriteTextField(wr, ColNamesSel(j),
                                    (j < NColsList - 1), j)
                Next
                wr.WriteLine()
                bTextOutputTypeBold = False

                If SchedType = "Site" And ITextOutputType = TextOutputType.HTML Then
                    For j = 0 To NColsList - 1
                        If ColNamesSel(j) = "Employee" Then
                            IEmpNameCol = j
                        End If
                    Next
                End If

                For i = 0 To NRowsList - 1
                    For j = 0 To NColsList - 1
                        If ITextOutputType = TextOutputType.CSV Then
                            ' Commas are stripped from each value so they cannot be read as field
                            ' breaks; "Smith, J" becomes "Smith J". The change is made in CVals
                            ' itself.
                            CVals(i, j) = Replace(CVals(i, j), ",", "")
                        ElseIf ITextOutputType = TextOutputType.HTML Then
                            ' The address is URL-escaped inside the href and HTML-encoded as the
                            ' link text, so characters such as & or < neither break the link nor
                            ' show as markup. The target attribute opens the map in a new window.
                            If ColNamesSel(j) = "SiteAddress" Then
                                Try
                                    If IEmpNameCol >= 0 Then
                                        XEmployees.FindItemWithText(CVals(i, IEmpNameCol), E)
                                    End If

                                    Call GetSrcDest(bDestInit, strMapDest, E)


                                    If bDestInit Then
                                        URL = "<a href='http://maps.google.com/maps?saddr=" & Uri.EscapeDataString(strMapDest) & "&daddr=" & Uri.EscapeDataString(CVals(i, j)) & "' target='_Blank'>" & System.Net.WebUtility.HtmlEncode(CVals(i, j)) & "</a>"
                                    Else
                                        URL = "<a href='http://maps.google.com?q=" & Uri.EscapeDataString(CVals(i, j)) & "' target='_Blank'>" & System.Net.WebUtility.HtmlEncode(CVals(i, j)) & "</a>"
                                    End If

                                    ' The anchor replaces the value in CVals, so after an HTML
                                    ' export the array holds markup instead of the plain address.
                                    CVals(i, j) = URL

                                Catch ex As Exception

                                End Try
                            End If
                        End If

                        WriteTextField(wr, CVals(i, j),
                                        (j < NColsList - 1), j)
                    Next

                    wr.WriteLine()
                Next
                If ITextOutputType = TextOutputType.HTML Then
                    wr.Write("</table>")
                End If
                ' Closing here flushes the file before the summary is shown. The second Close in
                ' Finally then has no further effect on a closed StreamWriter.
                wr.Close()

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                System.Windows.Forms.Application.DoEvents()

                If bInform Then
                    ' The count shown is NRowsList, the number of data rows the loop above wrote.
                    If MessageBox.Show(NRowsList.ToString & " " & ASubject & " were written to: " & vbCrLf &
                                       TextOutFileName,
                                       NRowsList.ToString & " " & ASubject & " were written.",
                                       MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                        blnEECancel = True
                    End If
                End If
            Catch ex As Exception
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MsgBox("** An error occurred writing to the text file **." & vbCrLf & ex.Message)
            Finally
                If wr IsNot Nothing Then
                    wr.Close()
                End If
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the dialog is cancelled and leaves TextOutFileName unchanged. If ADBName
    ''' is Jobs after RmvExt and the list text is Employees, the suggested name is
    ''' Jobs_Employees.txt, or .html in HTML mode.
    ''' </summary>
    Public Function GetTextOutFileName(ByRef TextOutFileName As String, ByVal elist As Subject) As Boolean
        Dim ADBName As String = Dbo.FileName
        Dim sActiveListName As String = elist.ToString
        Dim tstr As String = "txt"

        If bTextFilesAsHtml Then
            tstr = "html"
        End If

        RmvExt(ADBName)

        SF1.InitialDirectory = Pref.DBDir
        SF1.DefaultExt = tstr
        SF1.FileName = ADBName & "_" & sActiveListName & "." & tstr
        SF1.Title = "Enter the Text file to Export the " & sActiveListName & " to."
        ' Turning off CheckFileExists lets the user type the name of a file that does not exist
        ' yet.
        SF1.CheckFileExists = False
        ' The filter holds two description and pattern pairs: the chosen extension first, then all
        ' files. FilterIndex is 1-based, so 1 selects the extension filter.
        SF1.Filter = "*." & tstr & "|*." & tstr & "|*.*|*.*"
        SF1.FilterIndex = 1
        If (SF1.ShowDialog <> Windows.Forms.DialogResult.OK) Then
            Return False
        Else
            TextOutFileName = SF1.FileName
            Return True
        End If
    End Function

    Private Sub RefList2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TC.Enter
        ' Runs on TC's Enter event and reloads the references only while ILoadedRefs equals 1.
        If ILoadedRefs = 1 Then
            initRefs()
        End If
    End Sub

    Private Sub cmdRefreshRefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        initRefs()
    End Sub

    ''' <summary>
    ''' Reloads the references on every click of EmpsTab, whatever the value of ILoadedRefs.
    ''' </summary>
    Private Sub RefsTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmpsTab.Click
        initRefs()
    End Sub

    Private Sub btnShowAllRefs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowAllRefs.Click
        ' Puts every filter combo back on its first entry and clears the available-time check. The
        ' table is then reloaded only while ILoadedRefs equals 1.
        cmbClassRefs.SelectedIndex = 0
        cmbActiveRefs.SelectedIndex = 0
        cmbRefRefs.SelectedIndex = 0
        cmbCityRefs.SelectedIndex = 0
        cmbPrimaryTeamEmps.SelectedIndex = 0
        cmbFunctionsRefs.SelectedIndex = 0
        chkAvailableTime.Checked = False

        If ILoadedRefs = 1 Then
            LoadTableEmps()
        End If
    End Sub

    Private Sub DGRefs_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGRefs.ColumnHeaderMouseClick
        ' Stores the clicked column's name, and the grid's sort order converted by strSortSql, in
        ' shared fields for later use.
        strSortKeyRefs = TblRefs.Columns(e.ColumnIndex).ToString
        strSortDirRefs = strSortSql(DGRefs.SortOrder)
    End Sub

    Private Sub btnDeleteRefsAllDisplayed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteRefsAllDisplayed.Click
        Dim tblrow As DataRow
        Dim irow As Integer = -1
        Dim NumDeld As Integer
        Dim bDelete As Boolean

        If MessageBox.Show("Delete all Employees in the current Display List?",
                        "Delete Confirm.", MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ' Each row's first column is read as an ID and passed to XEmployees.ChkRemove. Only
            ' rows for which it returns True are counted, and IDNoRefs keeps the last ID it was
            ' given.
            For Each tblrow In TblRefs.Rows
                irow = irow + 1
                IDNoRefs = CInt(tblrow(0))
                bDelete = XEmployees.ChkRemove(IDNoRefs)
                If bDelete Then
                    NumDeld = NumDeld + 1
                End If
            Next

            ' The tables are rebuilt once, after every removal has been tried, rather than once
            ' per row.
            InitItemsTables()


            ' No message appears when ChkRemove returned False for every row.
            If NumDeld > 0 Then
                MessageBox.Show(NumDeld.ToString & " Employees Deleted.",
                                "Employees Deleted.", MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the message is sent. A missing setting, a No at the prompt, a missing
    ''' database file or an exception all return False after a message.
    ''' </summary>
    Public Function EmailCurrentDatabase() As Boolean
        Dim mm As MailMessage
        Dim destAddr As String = "support@brightmoor.example"
        Dim attachFile As Attachment
        Dim client As SmtpClient = New SmtpClient()
        Dim smtpCount As Integer = 0
        Dim CurrentDBName As String = ""

        ' The company code goes into both the subject and the body, so the mailed database can be
        ' identified.
        If Company_Code.Trim.Length = 0 Then
            System.Windows.Forms.MessageBox.Show("Company Code has not been entered yet.  Company Code can be entered in the 'Database Preferences' form." & vbCrLf & vbCrLf &
                              "A Company Code needs to be entered before the Database can be mailed so it can be identified.", "Company Code has not been entered", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Return False
        End If

        If MessageBox.Show("Mail Current Database to: Brightmoor Systems (" & destAddr & ")?",
                           "Mail Current Database", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
            = System.Windows.Forms.DialogResult.No Then
            Return False
        Else
            Try

                mm = New MailMessage()

                mm.To.Add(destAddr)
                ' A Gmail address must be set in preferences because it becomes the From address
                ' of the message.
                If Pref.AssignersGmailAddr.Length = 0 Then
                    MessageBox.Show("Program Preferences has no Gmail Address specified, this is needed to send the email thru Gmail.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
                mm.From = New MailAddress(Pref.AssignersGmailAddr)

                mm.Body = "Please find attached Work Scheduler Database to post to the internet for " & DBPrefs.TypeofWork & " Company_Code: " & Company_Code
                mm.Subject = "Work Scheduler Database for " & DBPrefs.TypeofWork & " Company_Code: " & Company_Code

                ' The database path is checked before anything is deleted or copied.
                If Not File.Exists(Dbo.DbName) Then
                    MessageBox.Show("Current Database was not found at this location:" & vbCrLf & vbCrLf & Dbo.DbName,
                                    "Current Database file not found.", MessageBoxButtons.OK, MessageBoxIcon.Question)
                    Return False
                End If

                ' delete the existing db file if exists

                MessageBox.Show("Current Database will be copied to 'UploadDB.mdb' replacing a 'UploadDB.mdb' that may exist." & vbCrLf & vbCrLf &
                                    "UploadDB.mdb will then be emailed to Brightmoor Systems to replace the current Database Accessed on the Internet for Company Code: " & Company_Code,
                                    "Current Database will be copied to UploadDB.mdb for Emailing", MessageBoxButtons.OK, MessageBoxIcon.Information)

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()

                ' Builds the copy's path in Pref.DBDir and adds a trailing backslash if needed.
                ' For example, C:\Data becomes C:\Data\UploadDB.mdb.
                CurrentDBName = Pref.DBDir
                If Not CurrentDBName.EndsWith("\") Then
                    CurrentDBName = CurrentDBName & "\"
                End If
                tmp = CurrentDBName & "UploadDB.mdb"
                ' If that path is the open database itself (compared case-insensitively),
                ' UploadDB2.mdb is used instead, so the delete below never removes the source.
                If tmp.ToLower <> Dbo.DbName.ToLower Then
                    CurrentDBName = tmp
                Else
                    CurrentDBName = CurrentDBName & "UploadDB2.mdb"
                End If

                ' File.Copy without its overwrite argument throws when the target exists, so any
                ' old copy is deleted first.
                If System.IO.File.Exists(CurrentDBName) Then
                    System.IO.File.Delete(CurrentDBName)
                End If

                System.IO.File.Copy(Dbo.DbName, CurrentDBName)

                ' The attachment is built from the copy, not from the open database file.
                attachFile = New Attachment(CurrentDBName)

                Try
                    mm.Attachments.Add(attachFile)

                    ' SetupGmailServer prepares the client, and it must run before Send.
                    SetupGmailServer(client)
                    Me.Cursor = Cursors.WaitCursor
                    client.Send(mm)
                    Me.Cursor = Cursors.Default
                    smtpCount = smtpCount + 1

                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    MessageBox.Show("Mail sent with attached Database to: " & vbCrLf & vbCrLf &
                                "Brightmoor Systems" & vbCrLf &
                                "Email Address: " & destAddr, "Mail Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True

                Catch ex As Exception
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    MessageBox.Show("Problem attaching database and sending email message.  Gmail Username or Password may not be correct." & vbCrLf & vbCrLf &
                                    "Problem sending Gmail was:" & vbCrLf & ex.Message,
                                    "Problem sending email message", MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    Return False
                Finally
                    ' Runs on success and on failure, releasing the attachment's file, the message
                    ' and the client. Because the inner Catch returns, the outer Catch only sees
                    ' errors from the delete, the copy or the creation of the attachment.
                    attachFile.Dispose()
                    mm.Dispose()
                    client.Dispose()
                End Try

            Catch ex As Exception
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MessageBox.Show("Problem deleting, copying, or attaching Database: " & CurrentDBName & vbCrLf & ex.Message,
                                "Problem sending Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End Try
        End If
    End Function
End Class
