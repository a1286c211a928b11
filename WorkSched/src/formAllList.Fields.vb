Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ' Form-level variables

    Private xlMaximized As Integer = -4137
    Private frmPrev As System.Windows.Forms.Form

    ' -----------------------------------------------------------------------
    ' vars giving sort order for column headings in each grid (chosen by user)
    ' -----------------------------------------------------------------------
    Private strSortSql() As String = {"", " Asc", " Desc"}  ' index by intTemp+1
    '       but index by intColumn in CheckBox files, as intTemp not set
    Private strSortKeyRefs As String = ""   ' last col clicked = sort col
    ''' <summary>
    ''' Direction strings start with a space so they can be appended straight after the sort key.
    ''' Each grid keeps its own key and direction, so sorting one grid leaves the others unchanged.
    ''' </summary>
    Private strSortDirRefs As String = " Asc"      ' " Asc" or " Desc"
    Private strSortKeyTeams As String = ""   ' last col clicked = sort col
    Private strSortDirTeams As String = " Asc"      ' " Asc" or " Desc"
    Private strSortKeyTmems As String = ""   ' last col clicked = sort col
    Private strSortDirTmems As String = " Asc"      ' " Asc" or " Desc"
    Private strSortKeyCustomers As String = ""   ' last col clicked = sort col
    Private strSortDirCustomers As String = " Asc"      ' " Asc" or " Desc"
    Private strSortKeySites As String = ""   ' last col clicked = sort col
    Private strSortDirSites As String = " Asc"      ' " Asc" or " Desc"
    ''' <summary>
    ''' Stays empty until a Jobs column header is clicked.
    ''' </summary>
    Private strSortKeyJobs As String = ""   ' last col clicked = sort col
    Private strSortDirJobs As String = " Asc"      ' " Asc" or " Desc"
    ' the following must be in the same order as the columns in the table
    Private strColumnsJobs() As String = {"J.Job_ID", "J.DID", "JobTitle", "S1.CustomerName", "T1.SiteName", "J.JobStartDate",
                                   "J.JobStartDate", "J.JobEndDate", "J.JobEndDate", "Status", "TeamTitle",
                                   "J.Job_ID"}
    Private strSortKeyAsss As String = ""   ' last col clicked = sort col
    Private strSortDirAsss As String = " Asc"      ' " Asc" or " Desc"
    ''' <summary>
    ''' One entry per Assignments grid column position, as with strColumnsJobs, so the order must
    ''' follow the grid's columns. Multiplying by 10 sorts by job first, then by position within the
    ''' job, as long as Pos stays between 0 and 9. For example, Job_ID 12 with Pos 3 sorts as 123.
    ''' Some fields appear twice because two grid columns sort by the same field.
    ''' </summary>
    Private strColumnsAsss() As String = {"A.Job_ID*10 + A.Pos", "A.DID*10 + A.Pos",
                                  "J.Job_ID", "J.DID", "JobTitle", "S1.CustomerName", "T1.SiteName",
                                   "J.JobStartDate", "J.JobStartDate", "J.JobEndDate", "J.JobEndDate", "E.Lastname,E.Firstname",
                                    "Status",
                                          "A.Notified",
                                          "A.Confirmed", "A.ReminderSent", "A.Paid", "HoursWorked", "FlatRateFee"}

    ''' <summary>
    ''' VB declares arrays by upper bound, so this holds NumCombos + 1 combos, indexed 0 to
    ''' NumCombos.
    ''' </summary>
    Public ddlSelectDropDowns(CInt(NumCombos)) As ComboBox    ' points to combos in EmpInfo

    ''' <summary>
    ''' InitializeComponent must run first so the control fields exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
