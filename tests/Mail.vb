Imports WorkSched

''' <summary>
''' The local SMTP server (stubs/Smtp/smtpd.py) on a free port with a new Maildir, WORKSCHED_SMTP pointing
''' the program at it and a Gmail address and password in Program Preferences; all put back afterwards.
''' </summary>
Public Class Mail
    Implements IDisposable
    ''' <summary>
    ''' This address is set as the Gmail address while the server runs.
    ''' </summary>
    Public Const Sender As String = "assigner@example.com"
    ''' <summary>
    ''' A new Maildir folder for each instance. The server writes into it, and Dispose deletes it.
    ''' </summary>
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "mail_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Server As Process
    ''' <summary>
    ''' Field initializers run before the constructor body, so these are the values from before the
    ''' constructor overwrites them. Dispose puts them back.
    ''' </summary>
    Private ReadOnly Saved() As String = {clsGlobals.Pref.AssignersGmailAddr, clsGlobals.Pref.GmailPassword}

    Public Sub New()
        Dim Script As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test binaries' folder until the script is found. TrimEnd makes
        ' GetDirectoryName drop the last folder rather than just a trailing slash.
        Do Until File.Exists(Path.Combine(Script, "stubs/Smtp/smtpd.py"))
            Script = Path.GetDirectoryName(Script.TrimEnd("/"c))
        Loop
        ' Port 0 lets the system pick a free port. The listener is stopped at once so the server
        ' can bind that port.
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = CType(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        ' The server gets the script path, the port and the Maildir as arguments. Input and output
        ' are redirected so Dispose and the ready check below can use them.
        Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Format("""{0}"" {1} ""{2}""", Path.Combine(Script, "stubs/Smtp/smtpd.py"), Port, Dir)) With
                               {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Dim Ready = Server.StandardOutput.ReadLineAsync()
        ' Waits up to 60 s for the first output line to be "ready". Otherwise Dispose cleans up
        ' and the constructor throws.
        If Not Ready.Wait(60000) OrElse Ready.Result <> "ready" Then Dispose() : Throw New TimeoutException("The SMTP stand-in did not start")
        Environment.SetEnvironmentVariable("WORKSCHED_SMTP", "localhost:" & Port)
        ' A Gmail address and password must be present in Program Preferences for the program to
        ' send mail.
        clsGlobals.Pref.AssignersGmailAddr = Sender : clsGlobals.Pref.GmailPassword = "secret"
    End Sub

    ' The messages received so far, in the order they came; waits up to 20 s for Count of them.
    Public Function Received(Optional ByVal Count As Integer = 1) As List(Of Message)
        ' Polls every 100 ms. After 20 s it returns what has arrived, which may be fewer than
        ' Count messages.
        Dim Until As Date = Now.AddSeconds(20)
        Do While Now < Until AndAlso Files.Length < Count
            Threading.Thread.Sleep(100)
        Loop
        ' Files with equal write times are ordered by file name.
        Return Files.OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).ThenBy(Function(f) f).Select(Function(f) New Message(File.ReadAllText(f))).ToList
    End Function

    ''' <summary>A received message: its headers, and its MIME parts' headers and decoded contents.</summary>
    Public Class Message
        Public ReadOnly Head As String
        Public ReadOnly Parts As New List(Of KeyValuePair(Of String, Byte()))

        Public Sub New(ByVal Raw As String)
            ' Line endings become LF, so a blank line is always two LFs.
            Raw = Raw.Replace(vbCrLf, vbLf)
            Head = Raw.Substring(0, Raw.IndexOf(vbLf & vbLf))
            ' The boundary is read from the headers, with or without quotes around it.
            Dim Boundary = Text.RegularExpressions.Regex.Match(Head, "boundary=""?([^"";\n]+)")
            Dim Bodies() As String = If(Boundary.Success, Raw.Split({"--" & Boundary.Groups(1).Value}, StringSplitOptions.None), {Raw})
            ' Splitting on "--boundary" gives the preamble first and the text after the closing
            ' boundary last, and both are skipped. A message without a boundary is handled as one
            ' part, headers included.
            For Each B In If(Boundary.Success, Bodies.Skip(1).Take(Bodies.Length - 2), Bodies)
                ' The part headers end at the first blank line. The line break after the boundary
                ' line stays at the start of PartHead.
                Dim h As Integer = B.IndexOf(vbLf & vbLf, 1)
                Dim PartHead As String = B.Substring(0, h), Content As String = B.Substring(h + 2)
                Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes(Content)
                If PartHead.ToLower.Contains("transfer-encoding: base64") Then
                    Bytes = Convert.FromBase64String(Content.Replace(vbLf, ""))
                ElseIf PartHead.ToLower.Contains("quoted-printable") Then
                    ' Soft line breaks ("=" at a line end) are joined, and each "=XX" becomes the
                    ' character with that hex code; for example "=3D" becomes "=". The result is
                    ' then encoded as UTF-8.
                    Bytes = Text.Encoding.UTF8.GetBytes(Text.RegularExpressions.Regex.Replace(Content.Replace("=" & vbLf, ""), "=([0-9A-F]{2})",
                                                        Function(x) ChrW(Convert.ToInt32(x.Groups(1).Value, 16))))
                End If
                Parts.Add(New KeyValuePair(Of String, Byte())(PartHead, Bytes))
            Next
        End Sub

        Public Function Header(ByVal Name As String) As String
            ' Matches "Name: " at the start of a header line, case-sensitive. The first match
            ' wins, and Nothing is returned when there is none.
            Dim Line = Head.Split(CChar(vbLf)).FirstOrDefault(Function(l) l.StartsWith(Name & ": "))
            Return If(Line Is Nothing, Nothing, Line.Substring(Name.Length + 2))
        End Function

        ' The text of the parts that are not attachments.
        Public Function Body() As String
            ' Joins the non-attachment parts in order, each decoded as UTF-8.
            Return String.Concat(Parts.Where(Function(p) Not p.Key.ToLower.Contains("attachment")).Select(Function(p) Text.Encoding.UTF8.GetString(p.Value)))
        End Function

        ' The attachments by file name.
        Public Function Attachments() As Dictionary(Of String, Byte())
            ' Keyed by the filename taken from each attachment part's headers; two attachments
            ' with the same filename make ToDictionary throw.
            Return Parts.Where(Function(p) p.Key.ToLower.Contains("attachment")).ToDictionary(
                Function(p) Text.RegularExpressions.Regex.Match(p.Key, "filename=""?([^"";\n]+)").Groups(1).Value, Function(p) p.Value)
        End Function
    End Class

    Private Function Files() As String()
        ' A Maildir puts delivered messages in "new". Until that folder exists the result is
        ' empty.
        Return If(Directory.Exists(Path.Combine(Dir, "new")), Directory.GetFiles(Path.Combine(Dir, "new")), {})
    End Function

    ' While the returned timer lives, Act runs once on each visible form of the named type that opens (a modal
    ' dialog the job shows), so the test's own code closes it.
    Public Shared Function OnDialog(ByVal TypeName As String, ByVal Act As Action(Of Form)) As Timer
        ' Done.Add returns False for a form already seen, so Act runs once per form even though
        ' the timer keeps ticking. The caller has to dispose the returned timer to stop it.
        Dim Tm As New Timer With {.Interval = 100}, Done As New HashSet(Of Form)
        AddHandler Tm.Tick, Sub()
                                ' ToList takes a snapshot, so Act can close forms without changing
                                ' the collection being enumerated.
                                For Each F In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.GetType.Name = TypeName AndAlso Done.Add(x)).ToList
                                    Act(F)
                                Next
                            End Sub
        Tm.Start()
        Return Tm
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The environment variable and the Gmail preferences are reset first, so they are put back
        ' even when the constructor failed after starting the server.
        Environment.SetEnvironmentVariable("WORKSCHED_SMTP", Nothing)
        clsGlobals.Pref.AssignersGmailAddr = Saved(0) : clsGlobals.Pref.GmailPassword = Saved(1)
        If Not Server.HasExited Then
            ' Closes the server's standard input, then kills it if it has not exited within 10 s.
            Server.StandardInput.Close()
            If Not Server.WaitForExit(10000) Then Server.Kill()
        End If
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
    End Sub
End Class
