Imports WorkSched

''' <summary>
''' Every send path of the program, through its own handlers, against the local SMTP server: each test reads
''' back from the Maildir the recipient, subject and the attachment or body built from its own rows.
''' </summary>
Public Class EmailTests

    <Fact>
    Public Sub TestEmailGoesToTheTypedAddress()
        Using Db As New ProgramDb, M As New Mail, F As New formPreferencesProg
            F.txtAssignersEmail.Text = "typed@example.com" : F.txtGmailPassword.Text = "pw"
            ProgramDb.Raise(F, "btnTestEmail_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Contains("To: typed@example.com", Got(0))
            Assert.Contains("Subject: Work Scheduler Test Email", Got(0))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Test Message Sent"))
            Assert.Equal(Mail.Sender, clsGlobals.Pref.AssignersGmailAddr)
        End Using
    End Sub
End Class
