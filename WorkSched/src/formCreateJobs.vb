' Runs a dialog that creates one Job for each Customer Site the user picks. Loading checks that
' Sites exist and presets the start date to tomorrow at the preferred job time. Clicking Select
' Sites fills SitesSel through clsGlobals.EtSelectSites and then runs CreateJobs at once.
' CreateJobs builds each Job in the shared clsGlobals.G, saves the ones XJobs accepts, refreshes
' frmAll2's tables and reports the counts. NJobsCreated adds up over every run while the dialog is
' open and is shown in lblNumberOfJobs.
Imports WSC = WSCode.clsGlobals

Public Class formCreateJobs

    Public SitesSel As DataTable

    Public et As ET.clsETEleTab = Nothing
    Public NJobsCreated As Integer = 0


    Private Sub formCreateJobs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Only proceeds when the Sites collection holds more than one item; otherwise the form
        ' cancels and closes during Load.
        If clsGlobals.XSites.oItems.Count > 1 Then
            Me.Label1.Text = "Select the Customer Sites to create Jobs for. " & vbCrLf & _
                            vbCrLf & _
                            "The program will create a Job for each Site selected."
            ' Date text and job-time text are joined into one string, which Visual Basic converts
            ' to the picker's Date value.
            Me.dteJobDate.Value = (Date.Today.AddDays(1)).ToShortDateString & " " & clsGlobals.DBPrefs.strJobTime
        Else
            MessageBox.Show("No Sites are defined yet." & vbCrLf & _
                                "Sites must be created in the database before Jobs can be automatically generated.", _
                                "No Sites Created Yet.", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
        ' Shows 0 on first load, since NJobsCreated starts at zero.
        Me.lblNumberOfJobs.Text = Me.NJobsCreated.ToString()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, _
                        HelpNavigator.KeywordIndex, "Create Jobs")
    End Sub

    Private Sub btnSelectSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectSites.Click
        SitesSel = clsGlobals.EtSelectSites(et, "", "Add Jobs")
        Me.CreateJobs()
    End Sub

    Sub CreateJobs()
        Dim i, j, ISiteNo, NJobsAdded, NJobsNotAdded As Integer
        Dim StartDate As Date
        Dim Site As clsSite = Nothing
        StartDate = (Date.Today.ToShortDateString & " " & clsGlobals.DBPrefs.strJobTime)
        StartDate = Me.dteJobDate.Value
        If Me.SitesSel.Rows.Count = 0 Then
            MessageBox.Show("No Sites were selected.", _
                                "No Sites Selected.", _
                                 MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            Exit Sub
        End If

        NJobsAdded = 0
        ISiteNo = 0
        NJobsNotAdded = 0
        Cursor.Current = Cursors.WaitCursor
        ' j is the Job count before this run, so j + NJobsAdded is the running total; with LimMax
        ' 50 and j 48, the loop stops once a third Job is added (51 > 50).
        j = clsGlobals.XJobs.oItems.Count
        With (et)
            ' Loops over et's selected entries (.Nse), not over SitesSel's rows.
            For i = 1 To .Nse
                If clsGlobals.bLimitedVersion And (j + NJobsAdded > clsGlobals.XJobs.LimMax) Then
                    MessageBox.Show("Maximum Jobs allowed in the Limited version: " & clsGlobals.XJobs.LimMax.ToString, _
                                    "Limited Version Maximum Jobs Exceeded.", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
                    Exit For
                End If
                ISiteNo = ISiteNo + 1

                ' The Site is fetched from XSites using the key et returns for the i-th selection.
                Site = clsGlobals.XSites.oItems(CInt(.ID(.Ise(i))))

                clsGlobals.G = New clsJob
                clsGlobals.G.Site_ID = Site.ItemID
                ' Starts are staggered one day per Site: the first uses the chosen date, the third
                ' gets date + 2. ISiteNo also counts rejected Sites, so a rejection leaves a gap
                ' day.
                clsGlobals.G.JobStartDate = StartDate.AddDays(ISiteNo - 1)
                clsGlobals.G.JobEndDate = clsGlobals.DBPrefs.GetDefJobEndDate(clsGlobals.G.JobStartDate)
                clsGlobals.G.JobTitle = clsGlobals.G.JobStartDate & " " & Site.TextA
                If clsGlobals.XJobs.LastAutoNumber > 0 Then
                    ' Appends the expected next ID, e.g. LastAutoNumber 41 gives "(ID:42)";
                    ' skipped while no number has been issued yet.
                    clsGlobals.G.JobTitle = clsGlobals.G.JobTitle + " (ID:" & CInt(clsGlobals.XJobs.LastAutoNumber + 1).ToString() & ")"
                End If


                clsGlobals.Msg = ""
                If clsGlobals.XJobs.IsOkToAddtoDB(clsGlobals.G, clsGlobals.Msg) Then
                    ' If AddtoDB returns False, neither counter changes, so that Site is left out
                    ' of both totals in the message.
                    If clsGlobals.G.AddtoDB(False, True) Then NJobsAdded = NJobsAdded + 1
                Else
                    NJobsNotAdded = NJobsNotAdded + 1
                End If

                If clsGlobals.bLimitedVersion And (j + NJobsAdded > clsGlobals.XJobs.LimMax) Then
                    Exit For
                End If
            Next
        End With

        ' Reloads the main item tables so the new Jobs show up elsewhere.
        clsGlobals.frmAll2.InitItemsTables()

        Cursor.Current = Cursors.Default

        clsGlobals.Msg = NJobsAdded.ToString & " Jobs Added." & vbCrLf
        If NJobsNotAdded > 0 Then
            clsGlobals.Msg = clsGlobals.Msg & NJobsNotAdded.ToString & " Jobs not created because Sites have Schedule conflicts."
        End If

        MessageBox.Show(clsGlobals.Msg, _
                            "Jobs Added.", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

        ' Adds to earlier runs, so repeated Select Sites clicks keep a cumulative total.
        Me.NJobsCreated = Me.NJobsCreated + NJobsAdded
        Me.lblNumberOfJobs.Text = Me.NJobsCreated.ToString()

    End Sub

End Class
