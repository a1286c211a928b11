' Loads the program preferences held in Pref into the form's controls when the form is built, lets
' the user edit them, and copies them back into Pref only when OK is pressed. OK then checks or
' creates the three working folders, writes the preferences, reloads frmAll2 if the date format
' changed, and copies the default database into the database folder if it is not there. The
' test-email button puts the typed address and password into Pref only for the test and then
' restores the saved ones. The SQL Server checkbox drives SetSSMenus at once, and Cancel reapplies
' the stored setting.
Imports System.Net.Mail
Imports GenSubs.GSubs

Public Class formPreferencesProg
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        txtAssignersEmail.Text = Pref.AssignersGmailAddr
        txtGmailPassword.Text = Pref.GmailPassword

        lblRSDir.Text = Pref.RefExDir
        lblTSDir.Text = Pref.SiteExDir

        lblDBDir.Text = Pref.DBDir

        ' Any stored extension other than "xls" (in any case), including an empty one, selects
        ' xlsx.
        If Pref.ExcelExt.ToLower = "xls" Then
            rbExcelXls.Checked = True
        Else
            rbExcelXlsx.Checked = True
        End If

        chkAlwaysWriteSchedules.Checked = Pref.bAlwaysWriteSchedules
        chkAlwaysExportFullSchedules.Checked = Pref.bAlwaysExportFullSchedules
        chkTextFilesAsHtml.Checked = Pref.bTextFilesAsHtml
        chkEmailTextEmbed.Checked = Pref.bEmailTextEmbed
        chkCalFilesAsHtml.Checked = Pref.bCalFilesAsHtml
        chkEmailCalEmbed.Checked = Pref.bEmailCalEmbed
        ' The rule from chkCalFilesAsHtml_CheckedChanged is applied here directly, because that
        ' handler runs only when the value actually changes.
        If chkCalFilesAsHtml.Checked <> True Then
            chkEmailCalEmbed.Checked = False
            chkEmailCalEmbed.Enabled = False
        End If

        cmbDateFormat.Items.Clear()
        cmbDateFormat.Items.Add("MM/dd/yy")
        cmbDateFormat.Items.Add("MM/dd/yyyy")
        cmbDateFormat.Items.Add("yy/MM/dd")
        cmbDateFormat.Items.Add("yyyy/MM/dd")
        cmbDateFormat.Items.Add("dd/MM/yy")
        cmbDateFormat.Items.Add("dd/MM/yyyy")
        ' A stored format outside these six leaves the combo text as it was.
        If cmbDateFormat.Items.Contains(Pref.Display_mmddyy) Then
            cmbDateFormat.Text = Pref.Display_mmddyy
        End If

        txtLocSSServer.Text = Pref.LocalServer
        txtLocSSDB.Text = Pref.LocalDB
        txtRemSSServer.Text = Pref.RemoteServer
        txtRemSSDB.Text = Pref.RemoteDB

        chkEnableSqlServer.Checked = Pref.bSSEnable
        ' SetSSMenus also sets frmMain's menu items, so opening the form applies the stored SQL
        ' Server setting to the main menu immediately.
        SetSSMenus(chkEnableSqlServer.Checked)

    End Sub

    Private Sub PreferencesProg_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Pref.AssignersGmailAddr = txtAssignersEmail.Text
        Pref.GmailPassword = txtGmailPassword.Text

        Pref.RefExDir = lblRSDir.Text

        Pref.SiteExDir = lblTSDir.Text

        Pref.DBDir = lblDBDir.Text
        If rbExcelXls.Checked Then
            Pref.ExcelExt = "xls"
        Else
            Pref.ExcelExt = "xlsx"
        End If
        ' On first run, with no preferences file, the folders are created without asking.
        ' Otherwise each missing folder is offered for creation. A refusal or failure leaves the
        ' form open with nothing written, though Pref already holds the new folder and extension
        ' values.
        If Not Pref.bPreferencesFileExists Then
            If Not CreateFolders() Then
                Exit Sub
            End If
            MessageBox.Show("Folders have been created or already exist.", "Folders Created")
        Else    'check folders exist
            If Not ChkDirectoryExists("Default Database Folder", Pref.DBDir, lblDBDir.Text) Then
                Exit Sub
            End If
            If Not ChkDirectoryExists("Default Employee Schedule Folder", Pref.RefExDir, lblRSDir.Text) Then
                Exit Sub
            End If
            If Not ChkDirectoryExists("Default Site Schedule Folder", Pref.SiteExDir, lblTSDir.Text) Then
                Exit Sub
            End If
        End If

        Pref.bAlwaysExportFullSchedules = chkAlwaysExportFullSchedules.Checked
        Pref.bAlwaysWriteSchedules = chkAlwaysWriteSchedules.Checked
        Pref.bTextFilesAsHtml = chkTextFilesAsHtml.Checked
        ' The unqualified bAlwaysWriteSchedules and bTextFilesAsHtml are kept equal to the Pref
        ' values just set.
        bAlwaysWriteSchedules = Pref.bAlwaysWriteSchedules
        bTextFilesAsHtml = Pref.bTextFilesAsHtml
        Pref.bEmailTextEmbed = chkEmailTextEmbed.Checked
        Pref.bCalFilesAsHtml = chkCalFilesAsHtml.Checked
        Pref.bEmailCalEmbed = chkEmailCalEmbed.Checked

        Dim RefreshFrmAll As Boolean = False
        ' Only a changed format sets RefreshFrmAll, which triggers the frmAll2 reload after
        ' Pref.Write.
        If Pref.Display_mmddyy <> cmbDateFormat.Text Then
            RefreshFrmAll = True
            ' The date selectors' choice is rewritten in the new format: the reload reads it in that one.
            For Each Cmb As ComboBox In {frmAll2.cmbDateJobs, frmAll2.cmbDateAsss}
                ' Index 0 is skipped and left as it is. For example, "03/15/24" read with
                ' "MM/dd/yy" becomes "2024/03/15" when the new format is "yyyy/MM/dd".
                If Cmb.SelectedIndex > 0 Then Cmb.Items(Cmb.SelectedIndex) = Date.ParseExact(Cmb.Text, Pref.Display_mmddyy, Globalization.DateTimeFormatInfo.InvariantInfo).ToString(cmbDateFormat.Text)
            Next
        End If
        Pref.Display_mmddyy = cmbDateFormat.Text
        Dbo.Display_mmddyy = Pref.Display_mmddyy

        Pref.LocalServer = txtLocSSServer.Text
        Pref.LocalDB = txtLocSSDB.Text
        Pref.RemoteServer = txtRemSSServer.Text
        Pref.RemoteDB = txtRemSSDB.Text

        Pref.bSSEnable = chkEnableSqlServer.Checked

        ' Preferences are written before the reload and the database copy, so a failed copy below
        ' does not undo the save.
        Pref.Write()

        If RefreshFrmAll Then
            frmMain.RefreshFrmAll2(False)
        End If

        'copy default Database if doesn't exists
        Try
            ' The paths are joined by plain concatenation, so the directory or DefDBFileName must
            ' supply the separator. An existing database is never overwritten, and a copy failure
            ' only shows a message; OK still completes.
            If IO.File.Exists(Application.StartupPath & Pref.DefDBFileName) And _
                    Not IO.File.Exists(Pref.DBDir & Pref.DefDBFileName) Then
                IO.File.Copy(Application.StartupPath & Pref.DefDBFileName, Pref.DBDir & Pref.DefDBFileName)
            End If
        Catch ex As Exception
            MessageBox.Show("Problem copying Default database, WorkSched.mdb, from install directory to default directory." & vbCrLf & vbCrLf & _
                            "From: " & Application.StartupPath & Pref.DefDBFileName & vbCrLf & _
                            "To: " & Pref.DBDir & Pref.DefDBFileName, "Database copy problem", _
                             MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        DialogResult = System.Windows.Forms.DialogResult.OK
        ' Program preferences are also stored in the database, but only when one is open.
        If Dbo.bDBOpen Then DBPrefs.PutTheseProgPrefInDB()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns True for a blank or existing folder, or one the user agrees to create and that is
    ''' created. It returns False on No or on a failed creation, which stops btnOK_Click before
    ''' anything is written.
    ''' </summary>
    Private Function ChkDirectoryExists(Desc As String, strPrefDir As String, strSetting As String) As Boolean

        ' A blank setting is accepted without creating anything.
        If strSetting.Trim.Length = 0 Then
            strPrefDir = strSetting
            Return True
        End If
        If System.IO.Directory.Exists(strSetting) Then
            strPrefDir = strSetting
            Return True
        End If

        If MessageBox.Show(Desc & ": '" & strSetting & _
                           "' does not exist." & vbCrLf & vbCrLf & _
                           "Did you want to create it?", Desc & " does not exist.", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            Try
                Dim dir As IO.DirectoryInfo = System.IO.Directory.CreateDirectory(strSetting)
                MessageBox.Show("Folder: " & dir.FullName & " was created.", Desc & " Created.")
                strPrefDir = dir.FullName
                Return True
            Catch ex As Exception
                MessageBox.Show("Folder: " & strSetting & " could not be created." & vbCrLf & vbCrLf & ex.Message)
                Return False
            End Try
        End If

        Return False
    End Function
    Private Sub btnDBDir_Click(sender As System.Object, e As System.EventArgs) Handles btnDBDir.Click
        ' sPath is seeded from the saved Pref value rather than the label, and is read back after
        ' GetFolderName.
        Dim sPath As String = Pref.DBDir
        GetFolderName(sPath, False, "Default Work Scheduler Database Directory")
        ' An empty path leaves the label as it was. Pref is changed only on OK.
        If Len(sPath) > 0 Then
            lblDBDir.Text = sPath
        End If
    End Sub

    Private Sub btnRSBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnRSBrowse.Click
        Dim sPath As String = Pref.RefExDir
        GetFolderName(sPath, False, "Default Employee Schedule Excel Directory")
        If Len(sPath) > 0 Then
            lblRSDir.Text = sPath
        End If
    End Sub

    Private Sub btnTSBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnTSBrowse.Click
        Dim sPath As String = Pref.SiteExDir
        GetFolderName(sPath, False, "Default Site Schedule Excel Directory")
        If Len(sPath) > 0 Then
            lblTSDir.Text = sPath
        End If
    End Sub

    ''' <summary>
    ''' Fills only the labels whose Pref folder is empty, using the root of the startup drive. For
    ''' example, a root of "C:\" gives "C:\WorkScheduler\Databases".
    ''' </summary>
    Sub SetDefaultFolderNames()
        Dim root As String = System.IO.Path.GetPathRoot(Application.StartupPath)

        If Pref.DBDir.Length = 0 Then
            lblDBDir.Text = root & "WorkScheduler\Databases"
        End If
        If Pref.RefExDir.Length = 0 Then
            lblRSDir.Text = root & "WorkScheduler\EmployeeSchedule"
        End If
        If Pref.SiteExDir.Length = 0 Then
            lblTSDir.Text = root & "WorkScheduler\SiteSchedule"
        End If

    End Sub
    ''' <summary>
    ''' Creates the three folders in order and stops at the first failure. Unlike
    ''' ChkDirectoryExists, a blank label counts as a failure here, so the first-run OK needs all
    ''' three folders filled in.
    ''' </summary>
    Public Function CreateFolders() As Boolean

        If Not CreateFolder(Pref.DBDir, lblDBDir.Text) Then
            Return False
        End If

        If Not CreateFolder(Pref.RefExDir, lblRSDir.Text) Then
            Return False
        End If

        If Not CreateFolder(Pref.SiteExDir, lblTSDir.Text) Then
            Return False
        End If
        CreateFolders = True

    End Function
    ''' <summary>
    ''' An existing folder counts as success. A blank setting fails without a message, while a
    ''' creation failure shows the exception text.
    ''' </summary>
    Public Function CreateFolder(strPrefDir As String, strSetting As String) As Boolean

        If strSetting.Trim.Length = 0 Then
            Return False
        End If

        If IO.Directory.Exists(strSetting) Then
            strPrefDir = strSetting
            Return True
        End If

        Try
            strPrefDir = IO.Directory.CreateDirectory(strSetting).FullName
            Return True
        Catch ex As Exception
            MessageBox.Show("Folder: " & strSetting & " could not be created." & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Without a preferences file, Cancel is refused and the form stays open, so the first run
        ' has to go through OK.
        If IO.File.Exists(Pref.PreferencesFile) = False Then
            MessageBox.Show("No Program Preference File currently exists.  Please select 'OK' so that " + _
                            "the Program Preference File can be written and the example default " + _
                            "database can be copied.", "No Program Preference File exists", MessageBoxButtons.RetryCancel, _
                            MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Resets the menus and server fields to the stored SQL Server flag, undoing any toggling
        ' of the checkbox while the form was open.
        SetSSMenus(Pref.bSSEnable)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles rbExcelXls.CheckedChanged

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click

        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Preferences")

    End Sub

    Private Sub btnTestEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTestEmail.Click
        Dim smail As SmtpClient = New SmtpClient()
        Dim msg As MailMessage = Nothing

        ' The saved address and password are kept here and put back into Pref after the calls
        ' return.
        Dim Assigners As String = Pref.AssignersGmailAddr
        Dim AsgsPassword As String = Pref.GmailPassword
        Pref.AssignersGmailAddr = txtAssignersEmail.Text
        Pref.GmailPassword = txtGmailPassword.Text

        ' AndAlso skips the server setup when IsGmailSet returns False, and the success message
        ' appears only if both calls return True.
        If IsGmailSet(True, False) AndAlso SetupGmailServer(smail, msg, True) Then
            MessageBox.Show("Test Message was sent.  No error was received.", "Test Message Sent", _
                             MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Pref.AssignersGmailAddr = Assigners
        Pref.GmailPassword = AsgsPassword


    End Sub

    ''' <summary>
    ''' Turns on all six output checkboxes. Setting chkCalFilesAsHtml last re-enables the embed box
    ''' through its handler. The folders, date format and server fields are untouched, and nothing
    ''' is saved until OK.
    ''' </summary>
    Private Sub btnSetDefaults_Click(sender As Object, e As EventArgs) Handles btnSetDefaults.Click
        chkAlwaysWriteSchedules.Checked = True
        chkTextFilesAsHtml.Checked = True
        chkAlwaysExportFullSchedules.Checked = True
        chkEmailTextEmbed.Checked = True
        chkEmailCalEmbed.Checked = True
        chkCalFilesAsHtml.Checked = True
    End Sub

    Private Sub chkCalFilesAsHtml_CheckedChanged(sender As Object, e As EventArgs) Handles chkCalFilesAsHtml.CheckedChanged
        ' Embedding calendars requires HTML calendar files, so clearing HTML also clears and locks
        ' the embed option.
        If chkCalFilesAsHtml.Checked Then
            chkEmailCalEmbed.Enabled = True
        Else
            chkEmailCalEmbed.Enabled = False
            chkEmailCalEmbed.Checked = False
        End If
    End Sub

    Private Sub chkEnableSqlServer_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSqlServer.CheckedChanged
        SetSSMenus(chkEnableSqlServer.Checked)
    End Sub
    ''' <summary>
    ''' Called from the constructor, the checkbox handler and Cancel, so frmMain's SQL Server menu
    ''' items follow the checkbox live while the form is open.
    ''' </summary>
    Sub SetSSMenus(bEnable As Boolean)
        'controls whether Sql Server menu items are available.
        frmMain.tsmiOpenExistingSSDatabase.Enabled = bEnable
        frmMain.tsmiCreateNewSSDatabase.Enabled = bEnable
        txtLocSSDB.Enabled = bEnable
        txtLocSSServer.Enabled = bEnable
        txtRemSSDB.Enabled = bEnable
        txtRemSSServer.Enabled = bEnable
    End Sub

End Class
