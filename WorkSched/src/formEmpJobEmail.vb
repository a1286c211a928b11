' Lets the user email a job notice to one or more employees and records whether any mail went out.
' EmpsToMail must be set before the form loads, because Load reads its Count, and G must be set
' before any body or subject is built. On Send, btnSend_Click builds either one MailMessage
' addressed to everyone or one message per employee, setting E to each recipient in turn.
' EmailEmpJob then fills in the subject and HTML body from EmailSubject and EmailBody, which
' embeds EmailJobDesc, and sends the message over SMTP. The shared email field must be created
' anew before each EmailEmpJob call, because that method disposes it.
Imports System.Net.Mail
Public Class formEmpJobEmail
    Inherits System.Windows.Forms.Form

    Public E As clsEmployee
    Public G As clsJob
    ''' <summary>
    ''' This is a VB Collection, so it is 1-based and Item(1) is the first employee.
    ''' </summary>
    Public EmpsToMail As Collection         'All the employees to email

    Dim email As MailMessage                'message server object for sending email
    ''' <summary>
    ''' Set to True once any send succeeds, so the caller can read it after the dialog closes.
    ''' </summary>
    Public bMailSent As Boolean = False


    Private Sub formRefJobEmail_Load( _
                ByVal sender As Object, _
                ByVal ev As System.EventArgs) _
            Handles MyBase.Load
        ' With one recipient, E is set here, and EmailBody later relies on it when NTo is 1.
        ' gbEmailMult is hidden because a choice between one email and separate emails only
        ' applies to several recipients.
        If EmpsToMail.Count = 1 Then            'just one employee
            E = EmpsToMail.Item(1)
            lblRefName.Text = E.Text
            lblRefEmail.Text = E.Email
            gbEmailMult.Visible = False
        Else
            lblRefName.Text = "Multiple Employees"
            lblRefEmail.Text = "Multiple"
        End If
    End Sub
    Public Function EmailBody(ByVal NTo As Integer, ByVal bHtml As Boolean) As String
        Dim Body As String
        Dim TmpEmp As clsEmployee

        ' A single recipient is named directly from E. Several recipients are all listed under one
        ' Attention line, with a blank line after them.
        If NTo = 1 Then
            Body = "Attention: " & E.Text & "<br />"
        Else
            Body = "Attention: <br />"
            For Each TmpEmp In EmpsToMail
                Body = Body & TmpEmp.Text & "<br />"
            Next
            Body = Body & "<br />"
        End If
        ' The body uses <br /> breaks even when bHtml is False. The preview turns them into line
        ' breaks itself.
        Body = Body & "Please Note:<br /><br />The following Job: <br /><br />" & EmailJobDesc(G, bHtml, NTo, E)
        ' The checked radio button picks the sentence that follows the job description. If none is
        ' checked, the description is left without an ending.
        If rbJobRequest.Checked Then
            Body = Body & "has been Assigned to you. "
        ElseIf rbInformDateTime.Checked Then
            Body = Body & "has had a Date/Time change."
        ElseIf rbInformLocation.Checked Then
            Body = Body & "has had a Job Site change."
        ElseIf rbInformCancelation.Checked Then
            Body = Body & "has been Canceled."
        ElseIf rbInformPostponement.Checked Then
            Body = Body & "has been Postponed."
        End If
        If chkRequestConfirmation.Checked Then
            Body = Body & "<br /><br />Please Confirm."
        End If
        Body = Body & "<br /><br />Thanks,"

        ' Any extra message is placed after a blank line, unless the body already ends in a break,
        ' for example "Thanks,<br /><br />Bring ladders".
        If txtAddMessage.Text.Length > 0 Then
            If Not Body.EndsWith("<br />") Then
                Body = Body & "<br /><br />"
            End If
            Body = Body & txtAddMessage.Text
        End If

        Return Body
    End Function

    Public Function EmailJobDesc(ByVal G As clsJob, ByVal bHtml As Boolean, _
                    ByVal NEmps As Integer, ByRef E As clsEmployee) As String
        Dim JobDesc As String
        Dim JobSiteLink As String
        Dim bGetDirns As Boolean = True

        ' A directions link, with the employee's address as start and the job site as destination,
        ' is only built for a single employee who has a nonzero ID and a non-blank street address.
        ' Otherwise the link is a plain map search for the site.
        If bHtml Then
            If NEmps > 1 Then bGetDirns = False
            If E Is Nothing Then
                bGetDirns = False
            ElseIf E.ID = 0 Or E.StreetAddr.Trim.Length = 0 Then
                bGetDirns = False
            End If
            If bGetDirns Then
                ' Appending "" turns a Nothing address into an empty string. EscapeDataString
                ' encodes spaces and & so the address can't break the query string.
                JobSiteLink = "<b><a href='http://maps.google.com/maps?saddr=" _
                            & Uri.EscapeDataString(E.Address & "") & "&daddr=" _
                            & Uri.EscapeDataString(G.CustomerSiteAddress & "") & "' target='_Blank'>" _
                            & G.CustomerSiteAddress & "</a></b><br /><br />"
            Else
                JobSiteLink = "<b><a href='http://maps.google.com?q=" _
                            & Uri.EscapeDataString(G.CustomerSiteAddress & "") & "' target='_Blank'>" _
                            & G.CustomerSiteAddress & "</a></b><br /><br />"
            End If

            JobDesc = "Job Title: <b>" & G.Text _
                & "</b><br />Job Site: <b>" & G.CustomerSite _
                & "</b><br />Job Site Address: " & JobSiteLink _
                & "Job Start Date: <b>" & G.JobStartDate.ToShortDateString _
                & "</b><br />Job Start Time: <b>" _
                & G.JobStartDate.ToShortTimeString _
                & "</b><br />Job End Date: <b>" & G.JobEndDate.ToShortDateString _
                & "</b><br />Job End Time: <b>" & G.JobEndDate.ToShortTimeString _
                & "</b><br /><br />"
        Else
            ' The plain-text form has no link and separates fields with CR/LF instead of <br />
            ' tags.
            JobDesc = "Job Title: " & G.Text _
                & vbCrLf & "Job Site: " & G.CustomerSite _
                & vbCrLf & "Job Site Address: " & G.CustomerSiteAddress _
                & vbCrLf & "Job Start Date: " & G.JobStartDate.ToShortDateString _
                & vbCrLf & "Job Start Time: " & G.JobStartDate.ToShortTimeString _
                & vbCrLf & "Job End Date: " & G.JobEndDate.ToShortDateString _
                & vbCrLf & "Job End Time: " & G.JobEndDate.ToShortTimeString _
                & vbCrLf & vbCrLf
        End If
        Return JobDesc
    End Function
    Public Function EmailSubject() As String
        ' For example, a TypeofWork of "Painting" and a job text of "Lobby" give "Painting Job:
        ' Lobby".
        Return clsGlobals.DBPrefs.TypeofWork & " Job: " & G.Text
    End Function
    ''' <summary>
    ''' Expects email to be already created and addressed by btnSend_Click. Returns True only when
    ''' sc.Send completes.
    ''' </summary>
    Public Function EmailEmpJob(ByVal NTo As Integer, _
                ByVal EmailToList As String) As Boolean
        Dim sc As SmtpClient
        sc = New SmtpClient
        Try
            Me.Cursor = Cursors.WaitCursor
            'email option output
            email.From = New MailAddress(clsGlobals.Pref.AssignersGmailAddr)
            email.Subject = EmailSubject()
            email.Body = EmailBody(NTo, True)
            email.IsBodyHtml = True
            ' The inner Try catches failures in server setup or sending. The outer Catch covers
            ' errors while building the message, such as an unusable From address.
            Try
                ' The client is configured through clsGlobals before Send, so credential problems
                ' surface here and are reported by the catch below.
                clsGlobals.SetupGmailServer(sc)
                Me.Cursor = Cursors.WaitCursor
                sc.Send(email)
                Me.Cursor = Cursors.Default
                MessageBox.Show("Mail sent to: " & vbCrLf & vbCrLf & EmailToList _
                            , "Mail Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            Catch ex As Exception
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MessageBox.Show( _
                  "Problem sending email message.  Gmail Username or Password may not be correct." & vbCrLf _
                     & vbCrLf & "Problem sending Gmail was:" _
                     & vbCrLf & ex.Message, _
                  "Problem sending email message.", _
                  MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End Try
        Catch ex As Exception
            MessageBox.Show("Email problem", _
                      "Problem sending email message", _
                      MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Finally
            sc.Dispose()
            email.Dispose()
        End Try
    End Function
    Private Sub btnCancel_Click( _
            ByVal sender As System.Object, _
            ByVal ev As System.EventArgs) _
        Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnSend_Click( _
            ByVal sender As System.Object, _
            ByVal ev As System.EventArgs) _
        Handles btnSend.Click
        Dim TmpEmp As clsEmployee
        Dim EmailToList As String = ""

        ' In one-email mode, all valid addresses go on a single message. Otherwise each employee
        ' gets their own message, sent with NTo = 1 so that E is named in the body.
        If rbOneEmail.Checked Then
            email = New MailMessage
            For Each TmpEmp In EmpsToMail
                E = TmpEmp
                Try
                    email.To.Add(E.Email)
                Catch ex As Exception
                    MessageBox.Show("Email address is not valid for " & E.Text & ":" _
                                    & vbCrLf & ex.Message, "Problem sending email message", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Continue For
                End Try
                ' With one employee, the confirmation shows the name and address on separate
                ' lines. With several, each employee is listed as "Name (address)" on its own
                ' line.
                If EmpsToMail.Count = 1 Then
                    EmailToList = E.Text & vbCrLf & "Email Address: " & E.Email
                Else
                    EmailToList = EmailToList _
                        & E.Text & " (" & E.Email & ")" & vbCrLf
                End If
            Next
            If EmailEmpJob(EmpsToMail.Count, EmailToList) Then
                bMailSent = True
            End If
        Else
            For Each TmpEmp In EmpsToMail
                E = TmpEmp
                email = New MailMessage
                Try
                    email.To.Add(E.Email)
                Catch ex As Exception
                    ' This message never reaches EmailEmpJob, so it is disposed here before the
                    ' next employee is tried.
                    email.Dispose()
                    MessageBox.Show("Email address is not valid for " & E.Text & ":" _
                                    & vbCrLf & ex.Message, "Problem sending email message", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Continue For
                End Try
                EmailToList = E.Text & vbCrLf & "Email Address: " & E.Email
                If EmailEmpJob(1, EmailToList) Then
                    bMailSent = True
                End If
            Next
        End If
        ' The dialog closes with OK whether or not mail was sent, so bMailSent is what records
        ' success.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub FlagNotified(ByVal E As clsEmployee)
    End Sub
    Private Sub btnPreview_Click( _
            ByVal sender As System.Object, _
            ByVal ev As System.EventArgs) _
        Handles btnPreview.Click
        ' The preview uses the first employee as E and plain-text job details, then turns every
        ' <br /> into a line break for the message box.
        If EmpsToMail.Count > 0 Then
            E = EmpsToMail.Item(1)
            MessageBox.Show(EmailBody(EmpsToMail.Count, False).Replace("<br />", vbCrLf), _
                            EmailSubject, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub btnHelp_Click( _
            ByVal sender As System.Object, _
            ByVal ev As System.EventArgs) _
        Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        ' Opens the help file from clsGlobals.HelpFile at its keyword index entry "Emailing".
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Emailing")
    End Sub

 End Class
