' Shifts job start and end date/times by a chosen number of hours, days, months or years, and
' deletes jobs whose end date is older than a chosen number of months. The load handler fills the
' drop-downs, and the button handlers ask for confirmation before calling ChgJobDates or
' DeletePastJobs. ChgJobDates picks either every job in XJobs or the rows listed in
' frmAll2.TblJobs, then passes each job to ChgDateTime, which shifts the dates, optionally
' rebuilds the title and saves. Both bulk routines reuse the public field J for the current job,
' refresh frmAll2's tables when done and report how many jobs they handled.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports GenSubs

Public Class formChgJobTime
    Private fMain As formMain
    Public J As clsJob
    Public Resp As MsgBoxResult

    Public Sub New(ByVal fMainI As formMain)

        ' This call is required by the Windows Form Designer.
        MyBase.New()
        ' The main form reference is stored before InitializeComponent builds the controls.
        fMain = fMainI
        InitializeComponent()

    End Sub

    Private Sub formChgGameTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ddlUnits.Items.Clear()
        ddlUnits.Items.Add("Hours")
        ddlUnits.Items.Add("Days")
        ddlUnits.Items.Add("Months")
        ddlUnits.Items.Add("Years")

        ddlNumber.Items.Clear()
        For i = 1 To 31
            ddlNumber.Items.Add(i.ToString)
        Next i

        ddlMonths.Items.Clear()
        For i = 1 To 6
            ddlMonths.Items.Add(i.ToString)
        Next i

        ' Selecting the first entries means each drop-down's Text holds a number or unit from the
        ' start, so the later CInt calls have a value to convert.
        ddlUnits.SelectedIndex = 0
        ddlNumber.SelectedIndex = 0
        ddlMonths.SelectedIndex = 0

        ' The auto-title option starts from the saved database preference but can be changed for
        ' this run only.
        chkAutoCreateTitle.Checked = DBPrefs.bJobTitleAutoCreate

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Jobs")
    End Sub

    Private Sub btnChgGameDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChgGameDates.Click
        Dim AS_word As String = "Adding"
        Dim AllStr As String = ""
        ' This label is for the all-jobs case and shows one less than the collection count; the
        ' subset branch below replaces it.
        Dim AllListSubset As String = "All (" & (XJobs.oItems.Count - 1).ToString & " Jobs)"

        If rbSubtract.Checked Then
            AS_word = "Subtracting"
        End If

        If rbSubset.Checked Then
            ' Subset mode depends on the table held by frmAll2, so it stops here if none exists.
            If frmAll2.TblJobs Is Nothing Then
                MessageBox.Show("No Jobs are currently selected in the AllList form.", "No Jobs Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            AllStr = "Moving a Subset of the Jobs could cause Employees and Sites to have conflicts in Schedules with other existing Jobs.  Program does not check here for conflicts." & vbCrLf & vbCrLf
            AllListSubset = "Current AllList Subset (" & frmAll2.TblJobs.Rows.Count.ToString & " Jobs)"
        End If


        ' The change runs only on a Yes answer. For example, Subtract with 3 and Days asks about
        ' Subtracting 3 of that unit.
        If MessageBox.Show(AllStr & "Change " & AllListSubset & " Start and End Date/Times by " & AS_word & " " & _
        ddlNumber.Text & " " & SingPlrl(ddlUnits.Text, CInt(ddlNumber.Text)) & "?", _
            "Change " & AllListSubset & " Date/Times", _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ChgJobDates()
        End If
    End Sub

    Public Sub ChgJobDates()
        Dim NUnits As Integer = CInt(ddlNumber.Text)
        Dim NT As New clsAsss
        Dim I1 As Integer
        If NoWrite() Then Exit Sub
        ' Subtracting is done by negating the count, so 3 becomes -3 and AddDays(-3) moves both
        ' dates back three days.
        If rbSubtract.Checked Then NUnits = NUnits * -1
        If rbSubset.Checked Then
            For Each R As DataRow In frmAll2.TblJobs.Rows
                ' Rows whose Job_ID GetJob cannot resolve are skipped and left out of the count.
                If GetJob(CInt(R("Job_ID")), J) Then
                    ChgDateTime(J, NUnits)
                    I1 += 1
                End If
            Next R
        Else
            For Each E1 As DictionaryEntry In XJobs.oItems
                J = CType(E1.Value, clsJob)
                ' Entries with an ItemID that is not positive are neither changed nor counted.
                If J.ItemID > 0 Then
                    ChgDateTime(J, NUnits)
                    I1 += 1
                End If
            Next
        End If

        ' The tables are rebuilt so the list reflects the new dates.
        frmAll2.InitItemsTables()
        MessageBox.Show(I1.ToString & " Jobs Date/Times have been changed.", _
        I1.ToString & " Jobs Date/Times Changed", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Both dates move by the same amount. Months and Years clamp to the month's last day, so Jan
    ''' 31 plus one month lands on Feb 28 or 29. Unit text that matches no case leaves the dates as
    ''' they are but still saves.
    ''' </summary>
    Public Sub ChgDateTime(J As clsJob, NUnits As Integer)
        Select Case ddlUnits.Text
            Case "Hours"
                J.JobStartDate = J.JobStartDate.AddHours(NUnits)
                J.JobEndDate = J.JobEndDate.AddHours(NUnits)
            Case "Days"
                J.JobStartDate = J.JobStartDate.AddDays(NUnits)
                J.JobEndDate = J.JobEndDate.AddDays(NUnits)

            Case "Months"
                J.JobStartDate = J.JobStartDate.AddMonths(NUnits)
                J.JobEndDate = J.JobEndDate.AddMonths(NUnits)

            Case "Years"
                J.JobStartDate = J.JobStartDate.AddYears(NUnits)
                J.JobEndDate = J.JobEndDate.AddYears(NUnits)

        End Select

        ' The title is rebuilt after the dates change and before saving, so the saved record
        ' carries it.
        If chkAutoCreateTitle.Checked Then
            J.ResetJobTitle()
        End If
        J.SavetoDB()
    End Sub

    Public Sub DeletePastJobs()
        ' Negating the month count makes the cutoff lie in the past. For example, 2 gives a cutoff
        ' of now minus two months, and only jobs that ended strictly before it are removed.
        Dim NMonths As Integer = CInt(ddlMonths.Text) * -1
        Dim I As Integer

        For Each E As DictionaryEntry In XJobs.oItems
            Me.J = CType(E.Value, clsJob)
            If J.ItemID > 0 AndAlso J.JobEndDate < Microsoft.VisualBasic.Now.AddMonths(NMonths) Then
                J.RemoveFromDB()
                I = I + 1
            End If
        Next

        ' The tables are rebuilt so deleted jobs drop out of the list.
        frmAll2.InitItemsTables()

        MessageBox.Show(I.ToString & " Jobs with End Dates before " & Microsoft.VisualBasic.Now.AddMonths(NMonths).ToString("MM/dd/yyyy hh:mm tt") & " were Deleted.", _
        I.ToString & " Jobs were Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub btnDeletePastGames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePastGames.Click
        If MessageBox.Show("Delete Past Jobs with End Dates that are " & ddlMonths.Text & _
                                " or more Months Old?", "Delete Past Jobs?", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            DeletePastJobs()
        End If
    End Sub


End Class
