' Lets the user pick employees, site contacts and customer contacts as recipients, then sends one
' message to all of them through an SmtpClient. Each select button fills a table through a
' clsGlobals selection call, reports the rows with blank addresses, and rebuilds its own list
' (RefsToMail, SitesToMail or CustsToMail) from the rows that have one. SendEmail later reads the
' three lists, merges their addresses into the MailMessage held in email, and shows a summary of
' who was mailed. The selections must be made before Send, because SendEmail only reads the lists
' and never fills them.
Imports System.Net.Mail
Imports ET

Public Class formEmail

    Public E As clsEmployee
    Public G As clsJob


    ''' <summary>
    ''' Filled by the select buttons with the objects found by ID; SendEmail reads each entry's Text
    ''' and its address property (Email or SiteContactEmail).
    ''' </summary>
    Public RefsToMail As New ArrayList
    Public SitesToMail As New ArrayList
    Public CustsToMail As New ArrayList
    ''' <summary>
    ''' Passed to SetupGmailServer before any recipients are added, and the three loops in SendEmail
    ''' add their addresses to its To list.
    ''' </summary>
    Public email As MailMessage
    Public bEmailSent As Boolean = False

    Public SelTableEs As DataTable 'This is the table that stores all the selected Employee rows that were selected
    Public SelTableCSs As DataTable
    Public SelTableCs As DataTable 'This is the table that stores all the selected Customer rows that were selected

    Public et As ET.clsETEleTab = Nothing

    ''' <summary>
    ''' Scratch fields shared by all three select handlers; each handler resets MessNoEmail and NCnt
    ''' before its loop, so values never carry over from one handler to the next.
    ''' </summary>
    Public MessNoEmail As String = ""
    Public strTo As String = ""
    Public strEmailAddress As String = ""
    Public NCnt As Integer

    Private Sub formEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

#Region "Email Sending Section"

    ''' <summary>
    ''' Caps how many names a summary lists, both the sent-to list in SendEmail and the no-address
    ''' lists in the select handlers; the rest are reported only as a "Plus n others..." count.
    ''' </summary>
    Dim NoRecipientsToList As Integer = 30
    ''' <summary>
    ''' The bHtml flag is not consulted, so Preview and SendEmail both get the typed message text
    ''' unchanged.
    ''' </summary>
    Function EmailBody(ByVal bHtml As Boolean) As String

        EmailBody = txtAddMessage.Text

    End Function

    ''' <summary>
    ''' Returns True only when the SMTP send succeeds; every validation failure shows a box and
    ''' returns False, and the Finally disposes the client even on the early Exit Function paths.
    ''' </summary>
    Function SendEmail() As Boolean

        Dim emailClient As SmtpClient = New SmtpClient
        Dim myCount As Integer = 0
        Dim myRecipients As String = ""

        Try

            If txtEmailSubject.Text.Trim.Length = 0 Then
                MessageBox.Show("No Subject has been entered.", "No Subject Entered",
                          MessageBoxButtons.OK, MessageBoxIcon.Information)
                SendEmail = False
                Exit Function
            End If

            ' Unlike the subject, the message is not trimmed, so a body of only spaces passes this
            ' check.
            If txtAddMessage.Text.Length = 0 Then
                MessageBox.Show("No Message has been entered.", "No Message Entered",
                      MessageBoxButtons.OK, MessageBoxIcon.Information)
                SendEmail = False
                Exit Function
            End If

            ' When the setup call returns False, no branch assigns SendEmail, so the Boolean
            ' default False is returned and this function shows no message.
            If SetupGmailServer(emailClient, email, False) Then

                myCount = 0

                For Each Ecur In RefsToMail
                    E = Ecur
                    If E.Email.Trim.Length > 0 Then
                        ' Creating a MailAddress throws FormatException for a malformed address.
                        ' That lands in the outer Catch, which shows the general email problem box
                        ' with the exception message. An address already in To is not added twice,
                        ' but it still counts toward myCount.
                        If Not email.To.Contains(New MailAddress(E.Email)) Then
                            email.To.Add(E.Email)
                        End If
                        myCount += 1
                        ' Names are appended only while the running count is at most
                        ' NoRecipientsToList, so with a limit of 30 at most 30 names appear.
                        If myCount <= NoRecipientsToList Then
                            myRecipients = myRecipients & E.Text & " (" & E.Email & ")" & Chr(13) & Chr(10)
                        End If
                    End If
                Next

                ' Site contacts follow the same rules as employees, and myCount carries on from
                ' the employee loop, so the 30-name cap covers all three groups together.
                For Each Scur In SitesToMail
                    S = Scur
                    If S.SiteContactEmail.Trim.Length > 0 Then
                        If Not email.To.Contains(New MailAddress(S.SiteContactEmail)) Then
                            email.To.Add(S.SiteContactEmail)
                        End If
                        myCount += 1
                        If myCount <= NoRecipientsToList Then
                            myRecipients = myRecipients & S.Text & " (" & S.SiteContactEmail & ")" & Chr(13) & Chr(10)
                        End If
                    End If
                Next

                For Each Ccur In CustsToMail
                    C = Ccur
                    If C.Email.Trim.Length > 0 Then
                        If Not email.To.Contains(New MailAddress(C.Email)) Then
                            email.To.Add(C.Email)
                        End If
                        myCount += 1
                        If myCount <= NoRecipientsToList Then
                            myRecipients = myRecipients & C.Text & " (" & C.Email & ")" & Chr(13) & Chr(10)
                        End If
                    End If
                Next

                ' Checked after all three loops, so this box appears only when no entry in any of
                ' the three lists had a non-blank address.
                If email.To.Count = 0 Then
                    MessageBox.Show("No Recipients have been selected.  Select the people to receive the email using the buttons at the top of the form.",
                                      "No Recipients Selected yet.", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    SendEmail = False
                    Exit Function

                End If

                email.Subject = txtEmailSubject.Text
                email.Body = EmailBody(True)

                If myCount > NoRecipientsToList Then
                    ' email.To.Count holds distinct addresses, while myCount counts every entry
                    ' that has an address, so the remainder is taken from myCount. With 40
                    ' entries this adds "Plus 10 others".
                    myRecipients = myRecipients & vbCrLf & vbCrLf & "Plus " & (myCount - NoRecipientsToList) & " others..."
                End If

                ' The inner Try keeps send failures apart from the outer Catch, reporting them
                ' through ShowEmailErrorMessage with code 1, and the cursor is reset on both
                ' paths.
                Try
                    Me.Cursor = Cursors.WaitCursor
                    emailClient.Send(email)
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Mail sent to: " & vbCrLf & vbCrLf & myRecipients, "Mail Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    SendEmail = True
                Catch ex As Exception
                    Me.Cursor = Cursors.Default

                    ShowEmailErrorMessage(1, ex)

                    SendEmail = False
                End Try
            End If

        Catch ex As Exception

            MessageBox.Show("Email problem" & vbCrLf & vbCrLf & ex.Message, "Problem sending email message", MessageBoxButtons.OK, MessageBoxIcon.Information)

            SendEmail = False

        Finally

            If emailClient IsNot Nothing Then emailClient.Dispose()

        End Try

    End Function


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' bEmailSent is set before the send is attempted, so it is True after any click on Send even
    ''' when SendEmail returns False; the form closes with OK only on success and otherwise stays
    ''' open for corrections.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        Dim possNames1 As New Collection

        bEmailSent = True
        possNames1.Clear()

        If SendEmail() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' Shows the same body text that would be sent, with the subject as the box caption.
        MessageBox.Show(EmailBody(False), txtEmailSubject.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        HP.HelpNamespace = HelpFile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Emailing")
    End Sub
#End Region


    ''' <summary>
    ''' If the main form's employee table holds fewer rows than XEmployees.oItems.Count minus one,
    ''' the user is first offered the full list; when blnEECancel is set afterward, the handler
    ''' jumps to svr and leaves the previous selection and label untouched.
    ''' </summary>
    Private Sub btnSelectRefs_Click(ByVal sender As System.Object, ByVal ee As System.EventArgs) Handles btnSelectRefs.Click

        If frmAll2.TblRefs.Rows.Count < XEmployees.oItems.Count - 1 Then
            If AskYesNoCancel("Currently a Subset of Employees are Displayed." & vbCrLf & vbCrLf & "Select from All Employees?", "Employees to Select from", True) Then
                frmAll2.btnShowAllRefs.PerformClick()
            End If
            If blnEECancel Then GoTo svr
        End If

        ' RefsToMail is cleared below, so each click rebuilds the employee recipients from this
        ' table and replaces the earlier selection.
        SelTableEs = clsGlobals.EtSelectEmps(et, "")

        MessNoEmail = "The Following Selected Employees have no Email Address:" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        NCnt = 0

        RefsToMail.Clear()

        For Each Row As DataRow In SelTableEs.Rows
            'Processing For Each Selected Employee
            strEmailAddress = Row.Item("Email").ToString
            strTo = Row.Item("FirstName").ToString & " " & Row.Item("LastName").ToString
            ' E is handed to the lookup, and whatever E refers to afterward is the object added to
            ' RefsToMail.
            XEmployees.FindItemWithID(CInt(Row.Item("Employee_ID")), E)
            ' Rows without an address are counted, but only the first 30 names are listed; with
            ' 100 rows of which 35 lack one, the box lists 30 names and ends "Plus 5 others...",
            ' and the label reads 65/100.
            If strEmailAddress.Trim.Length = 0 Then
                If NCnt < NoRecipientsToList Then
                    MessNoEmail = MessNoEmail & strTo & Chr(13) & Chr(10)
                End If
                NCnt += 1
            Else
                RefsToMail.Add(E)
            End If
        Next

        If NCnt > 0 Then
            If NCnt > NoRecipientsToList Then
                MessNoEmail = MessNoEmail & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Plus " & (NCnt - NoRecipientsToList).ToString & " others..."
            End If
            lblNoRefs.Text = "No. Employees w/EmailAddress Selected: " & (SelTableEs.Rows.Count - NCnt).ToString & _
                                                           "/" & SelTableEs.Rows.Count.ToString
            MessageBox.Show(MessNoEmail, "Employees with no Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' With no blank addresses the label shows only the total, without the
            ' with-address/total split.
            lblNoRefs.Text = "No. Employees  Selected: " & SelTableEs.Rows.Count.ToString
        End If


        ' Centers the label in the client area; the division gives a Double that is rounded when
        ' stored in Left, so width 500 and label width 201 give 149.5, stored as 150.
        lblNoRefs.Left = (Me.ClientRectangle.Width - lblNoRefs.Width) / 2

' Reached by GoTo when the prompt sets blnEECancel, skipping the table, list and label updates.
svr:

        Exit Sub

    End Sub
    
    ''' <summary>
    ''' Same flow as the employee handler, run against the teams table and the site contact
    ''' selection, with the label lblNoTeamCoaches.
    ''' </summary>
    Private Sub btnSelectCoaches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCoaches.Click

        If frmAll2.TblTeams.Rows.Count < XTeams.oItems.Count - 1 Then
            If AskYesNoCancel("Currently a Subset of Teams are Displayed." & vbCrLf & vbCrLf & "Select from All Teams?", "Teams to Select from", True) Then
                frmAll2.btnShowAllTeams.PerformClick()
            End If
            If blnEECancel Then GoTo svr
        End If

        SelTableCSs = clsGlobals.EtSelectSiteSiteContactes(et, "")

        MessNoEmail = "The Following Selected Site Contacts have no Email Address:" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        NCnt = 0

        SitesToMail.Clear()

        For Each Row As DataRow In SelTableCSs.Rows
            strEmailAddress = Row.Item("SiteContactEmail").ToString
            strTo = Row.Item("SiteContactFirstName").ToString & " " & Row.Item("SiteContactLastName").ToString
            ' Rows are resolved by Site_ID, so two contact rows for one site both add that site's
            ' object; SendEmail then adds its SiteContactEmail once but counts it twice toward
            ' myCount.
            XSites.FindItemWithID(CInt(Row.Item("Site_ID")), S)
            If strEmailAddress.Trim.Length = 0 Then
                If NCnt < NoRecipientsToList Then
                    ' Each missing entry names the site's Text before the contact's name, so the
                    ' user can tell which site the contact belongs to.
                    MessNoEmail = MessNoEmail & S.Text & ", " & strTo & Chr(13) & Chr(10)
                End If
                NCnt += 1
            Else
                SitesToMail.Add(S)
            End If
        Next

        If NCnt > 0 Then
            If NCnt > NoRecipientsToList Then
                MessNoEmail = MessNoEmail & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Plus " & (NCnt - NoRecipientsToList).ToString & " others..."
            End If
            lblNoTeamCoaches.Text = "No. Site Contacts w/EmailAddress Selected: " & (SelTableCSs.Rows.Count - NCnt).ToString & _
                                                           "/" & SelTableCSs.Rows.Count.ToString
            MessageBox.Show(MessNoEmail, "Site Contacts with no Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            lblNoTeamCoaches.Text = "No. Site Contacts Selected: " & SelTableCSs.Rows.Count.ToString()
        End If

        lblNoTeamCoaches.Left = (Me.ClientRectangle.Width - lblNoTeamCoaches.Width) / 2

svr:

        Exit Sub

    End Sub

    ''' <summary>
    ''' Same flow again for customers, checking the customer table against XCustomers and offering
    ''' the full list through btnShowAllSch.
    ''' </summary>
    Private Sub btnSelectADs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectADs.Click

        If frmAll2.TblCustomer.Rows.Count < XCustomers.oItems.Count - 1 Then
            If AskYesNoCancel("Currently a Subset of Customers are Displayed." & vbCrLf & vbCrLf & "Select from All Customers?", "Customers to Select from", True) Then
                frmAll2.btnShowAllSch.PerformClick()
            End If
            If blnEECancel Then GoTo svr
        End If

        SelTableCs = clsGlobals.EtSelectCustCustContactes(et, "")

        MessNoEmail = "The Following Selected Customer Contacts have no Email Address:" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        NCnt = 0

        CustsToMail.Clear()

        For Each Row As DataRow In SelTableCs.Rows
            ' The blank check uses this row's Email column, while SendEmail reads Email from the
            ' customer object found by Customer_ID.
            strEmailAddress = Row.Item("Email").ToString
            ' As with sites, several contact rows for one Customer_ID add the same customer object
            ' more than once, and SendEmail adds that address only once.
            XCustomers.FindItemWithID(CInt(Row.Item("Customer_ID")), C)
            strTo = Row.Item("CustContactFirstName").ToString & " " & Row.Item("CustContactLastName").ToString

            If strEmailAddress.Trim.Length = 0 Then
                If NCnt < NoRecipientsToList Then
                    MessNoEmail = MessNoEmail & C.Text & ", " & strTo & Chr(13) & Chr(10)
                End If
                NCnt += 1
            Else
                CustsToMail.Add(C)
            End If
        Next

        If NCnt > 0 Then
            If NCnt > NoRecipientsToList Then
                MessNoEmail = MessNoEmail & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Plus " & (NCnt - NoRecipientsToList).ToString & " others..."
            End If
            lblNoADs.Text = "No. Customer Contacts w/EmailAddress Selected: " & (SelTableCs.Rows.Count - NCnt).ToString & _
                                                           "/" & SelTableCs.Rows.Count.ToString
            MessageBox.Show(MessNoEmail, "Customer Contacts with no Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            lblNoADs.Text = "No. Customer Contacts Selected: " & SelTableCs.Rows.Count.ToString()
        End If


        ' Centered the same way as the employee label, so a longer count text moves the label
        ' left.
        lblNoADs.Left = (Me.ClientRectangle.Width - lblNoADs.Width) / 2

svr:

        Exit Sub

    End Sub

End Class
