' Event handlers for the assignment side of the all-list form: sorting, bulk deletion, resetting
' the filters, opening the create and set dialogs, and keeping the on-or-after date filters in
' step with the jobs side. The assignments and jobs grids share sort state through the strSortKey
' and strSortDir fields kept for each list. Several handlers end by rebuilding the tables through
' LoadTableAsss, LoadTableJobs or InitTables, and the ILoadedAsss and ILoadedJobs flags decide
' whether a reload may run.
Imports System.Windows.Forms
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Environment
Imports GenSubs
Imports WSCode
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

#Region "Jobs Declarations"
#End Region

#Region "Assignments Declarations"
#End Region

#Region "Assignment Code"

    Private Sub DGAsss_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGAsss.ColumnHeaderMouseClick
        Dim strFld As String = strSortKeyAsss
        ' Headers past the end of strColumnsAsss have no sort key, so clicks on them are ignored;
        ' without this check the lookup below would go out of range.
        If e.ColumnIndex > strColumnsAsss.Length - 1 Then Exit Sub

        strSortKeyAsss = strColumnsAsss(e.ColumnIndex).ToString
        ' Date columns are sorted by reloading both tables in the toggled direction rather than by
        ' the grid, e.g. a second click on JobStartDate turns " Asc" into " Desc" and both lists
        ' reload in that order.
        If strSortKeyAsss.Contains("JobStartDate") _
                    Or strSortKeyAsss.Contains("JobEndDate") Then
            If strSortDirAsss = " Asc" Then strSortDirAsss = " Desc" Else strSortDirAsss = " Asc"  'cycle the sort order for clicks on this column
            strSortKeyJobs = strSortKeyAsss
            strSortDirJobs = strSortDirAsss
            LoadTableAsss(False)
            LoadTableJobs()
        Else
            strSortDirAsss = strSortSql(DGAsss.SortOrder)  'get the next sort order

            'also sort Jobs
            If DGJobs.Columns.Contains(DGAsss.Columns(e.ColumnIndex).Name) Then
                strSortKeyJobs = strSortKeyAsss
                strSortDirJobs = strSortDirAsss
                ' The jobs grid is sorted in place only when it has a column of the same name; the
                ' direction string carries a leading space, hence Trim, and " Asc" maps to 0
                ' (Ascending) while anything else maps to 1 (Descending).
                DGJobs.Sort(DGJobs.Columns(DGAsss.Columns(e.ColumnIndex).Name), _
                        IIf(strSortDirJobs.Trim.ToLower = "asc", 0, 1))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes every row now in TblAsss after confirmation, taking each ID from the row's first
    ''' column.
    ''' </summary>
    Private Sub btnDeleteAsssAllDisplayed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAsssAllDisplayed.Click
        Dim oAss As New clsAss
        Dim Res As DialogResult = MessageBox.Show("Delete all Assignments in the current Display List?", _
                    "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Dim iItm As Integer = -1
        Dim iCt As Integer
        If Res = Windows.Forms.DialogResult.Yes Then
            Dim bMail As Boolean = False
            ' The email prompt appears only when the database preference allows it; answering No,
            ' or the preference being off, sends each row through XAsss.ChkRemove instead of
            ' loading the assignment.
            If clsGlobals.DBPrefs.bSendDeletedAssignmentEmails Then
                bMail = MessageBox.Show("Send Deleted Assignment Emails to each Employee?", _
                            "Send Emails Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
            End If
            For Each row As DataRow In TblAsss.Rows
                iItm += 1
                IDNoAsss = row(0)
                If bMail Then
                    ' The one oAss instance is refilled by GetAss for each row; rows GetAss can't
                    ' resolve are skipped and not counted.
                    If clsGlobals.GetAss(IDNoAsss, oAss) Then
                        DeleteAssA(oAss)
                        iCt += 1
                    End If
                Else
                    If clsGlobals.XAsss.ChkRemove(IDNoAsss) Then iCt += 1
                End If
            Next
            ' The tables are rebuilt even when nothing was deleted; the count message shows only
            ' when iCt is above zero.
            InitItemsTables()
            If iCt > 0 Then MessageBox.Show(iCt.ToString & " Assignments Deleted.", "Assignments Deleted.", MessageBoxButtons.OK, _
                    MessageBoxIcon.Asterisk)
        End If
    End Sub

#Region "Assignment Search Events"

    Private Sub btnShowAsss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAllAsss.Click
        'force a full SELECT TblAsss since changing Selection Boxes clears TblAsss
        cmbJob_IDAsss.SelectedIndex = 0
        cmbJobTitleAsss.SelectedIndex = 0
        cmbStatusAsss.SelectedIndex = 0
        cmbDateAsss.SelectedIndex = 0
        cmbRefAsss.SelectedIndex = 0
        cmbCustomerAsss.SelectedIndex = 0
        cmbSiteNameAsss.SelectedIndex = 0
        cmbSiteAsss.SelectedIndex = 0
        cmbFunctionsAsss.SelectedIndex = 0
        ' The reload comes after all nine resets so it sees every filter at index 0, and it is
        ' skipped unless ILoadedAsss is 1.
        If ILoadedAsss = 1 Then LoadTableAsss(False)
    End Sub

#End Region

#Region "Menu Item Events"
    Private Sub btnCreateSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateSites.Click
        ' The site creator opens only when oItems holds more than one entry; with one or none the
        ' message is shown instead.
        If clsGlobals.XCustomers.oItems.Count > 1 Then
            Dim f As New formCreateSites
            f.ShowDialog()
        Else
            MessageBox.Show("No Customers have been defined yet." & vbNewLine & _
                  "This menu item creates Sites for the currently defined Customers." & _
                  "  First define the Customers to contain the Sites.", _
              "No Customers defined to contain the Sites.", _
          MessageBoxButtons.OK, _
          MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnCreateJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateJobs.Click
        Dim f As New formCreateJobs
        f.ShowDialog()
        ' Disposed here: left to the finalizer, Mono's date picker Dispose can fail at Exit.
        f.Dispose()
    End Sub

    Private Sub btnSetAssignments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetAssignments.Click
        Dim f As New formSetAssignments
        ' ShowDialog does not dispose the form when it closes, so it is disposed once the dialog
        ' returns.
        f.ShowDialog()
        f.Dispose()
    End Sub
#End Region


    Private Sub btnAddAsss_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAsss.Click
        Dim Ass As New clsAss
        Ass.ItemID = 0
        Ass.Show(Ass.ItemID)
        InitTables()
    End Sub

    Private Sub ddlGamesOnOrAfter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlJobsOnOrAfter.SelectedIndexChanged
        If ILoadedJobs = 1 Then
            ' Mirrors this filter into the assignments one; that change raises the other handler
            ' once, and since it writes back the same index the exchange stops there.
            ddlAsssOnOrAfter.SelectedIndex = ddlJobsOnOrAfter.SelectedIndex
            LoadTableAsss(False)
            LoadTableJobs()
        End If
    End Sub

    Private Sub ddlAsssOnOrAfter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlAsssOnOrAfter.SelectedIndexChanged
        If ILoadedAsss = 1 Then
            ' The same mirroring the other way round, but here jobs reload before assignments.
            ddlJobsOnOrAfter.SelectedIndex = ddlAsssOnOrAfter.SelectedIndex
            LoadTableJobs()
            LoadTableAsss(False)
        End If
    End Sub

#End Region
End Class
