''' <summary>
''' The month calendar behind formCalendar: the assignments of the employee or site chosen in its
''' combos (CalAsss, all months), one month (IMonth, 1 to NMonths, named strMonths(IMonth - 1)) drawn
''' into myBitmap or onto the printer, and written to strCalFile as HTML or JPEG.
''' </summary>
Public Class clsCalendar

    Public fCal As formCalendar
    Public bShowCal As Boolean = True
    Public bFormChanged As Boolean = True
    Public bPrint As Boolean = False
    Public PlotObj As Graphics
    Public myBitmap As Bitmap
    Public strCalFile As String = ""
    Public LocBox As New clsBox
    Public PrintBox As New clsBox
    Public IDepthUp As Integer = 0
    Public IDepthRight As Integer = 0
    Public IMonth As Integer = 1
    Public IFirstMonth, ILastMonth, NMonths As Integer
    Public strMonths() As String
    Public CalAsss As New List(Of clsAss)

    Private dtFirst As Date
    Private strSelKey As String = ""
    Private ICalText As Integer = 1
    Private CalE As clsEmployee
    Private CalS As clsSite
    Private TitleFont As New clsFont(14), DayFont As New clsFont(9), TextFont As New clsFont(7)

    Public Sub New()
        SetMonths(Today, Today)
    End Sub

    Public Sub Showform()
        If fCal Is Nothing Then fCal = New formCalendar
        fCal.MyShow()
    End Sub

    Public Sub InitialSize()
        fCal.Size = New Size(Screen.PrimaryScreen.WorkingArea.Width * 3 \ 4, Screen.PrimaryScreen.WorkingArea.Height * 9 \ 10)
        bFormChanged = True
    End Sub

    ''' <summary>
    ''' The month list runs from the month of the first job to that of the last; a new selection
    ''' starts at the current month, or the nearest end of the list. The calendar file is rewritten
    ''' each time, where formCalendar.GetCalFileName names it ("" when nothing is selected).
    ''' </summary>
    Public Sub ShowCalHtml()
        If Not bShowCal Then Exit Sub
        If fCal Is Nothing Then Showform()
        Dim A As clsAss, Jobs As New Hashtable
        Dim bJobs As Boolean = fCal.rbJobs.Checked And fCal.cmbRefAsss.SelectedIndex <= 0
        fCal.LoadTableAsss()
        CalAsss.Clear()
        For Each R As DataRow In fCal.TblAsss.Rows
            A = XAsss.oItems(CInt(R("Assign_ID")))
            If A Is Nothing OrElse A.G Is Nothing Then Continue For
            If bJobs Then
                If Jobs.Contains(A.Job_ID) Then Continue For
                Jobs.Add(A.Job_ID, A)
            End If
            CalAsss.Add(A)
        Next
        If CalAsss.Count = 0 Then
            SetMonths(Today, Today)
        Else
            SetMonths(CalAsss.Min(Function(x) x.G.JobStartDate), CalAsss.Max(Function(x) x.G.JobEndDate))
        End If
        Dim Key As String = fCal.cmbRefAsss.Text & "|" & fCal.cmbSiteAsss.Text & "|" & bJobs.ToString
        If Key <> strSelKey Then IMonth = (Today.Year - dtFirst.Year) * 12 + Today.Month - dtFirst.Month + 1
        strSelKey = Key
        IMonth = Math.Max(IFirstMonth, Math.Min(ILastMonth, IMonth))

        ' The employee's address gives the map links; entries show the site, the employee or the job.
        CalE = Nothing : CalS = Nothing
        If fCal.cmbRefAsss.SelectedIndex > 0 Then XEmployees.FindItemWithText(fCal.cmbRefAsss.Text, CalE)
        If fCal.cmbSiteAsss.SelectedIndex > 0 Then XSites.FindItemWithText(fCal.cmbSiteAsss.Text, CalS)
        ICalText = If(CalE IsNot Nothing, 2, If(bJobs, 3, 1))

        DrawCalendar()
        strCalFile = ""
        fCal.AutoSaveCalFile(strCalFile, E, fCal.S, fCal.IFiletype, True, Pref.bCalFilesAsHtml)
        Dim bHtml As Boolean = Pref.bCalFilesAsHtml And strCalFile.Length > 0
        fCal.WebBrowser.Visible = bHtml
        If bHtml Then fCal.WebBrowser.Navigate(strCalFile)
    End Sub

    Private Sub SetMonths(ByVal D1 As Date, ByVal D2 As Date)
        dtFirst = New Date(D1.Year, D1.Month, 1)
        NMonths = Math.Max(1, (D2.Year - D1.Year) * 12 + D2.Month - D1.Month + 1)
        ReDim strMonths(NMonths - 1)
        For k As Integer = 0 To NMonths - 1
            strMonths(k) = dtFirst.AddMonths(k).ToString("MMMM_yyyy", Globalization.CultureInfo.InvariantCulture)
        Next
        IFirstMonth = 1 : ILastMonth = NMonths
    End Sub

    Private Function MonthStart() As Date
        Return dtFirst.AddMonths(IMonth - 1)
    End Function

    Private Function Title() As String
        Dim Who As String = ""
        If fCal.cmbRefAsss.SelectedIndex > 0 Then Who = fCal.cmbRefAsss.Text
        If fCal.cmbSiteAsss.SelectedIndex > 0 Then Who &= " " & fCal.cmbSiteAsss.Text
        Return MonthStart().ToString("MMMM yyyy", Globalization.CultureInfo.InvariantCulture) & ": " & Who.Trim
    End Function

    Private Function DayTexts(ByVal dt As Date, ByVal bHyperlink As Boolean) As String()
        Return (From A In CalAsss Where A.G.JobStartDate.Date <= dt And A.G.JobEndDate.Date >= dt
                Select A.CalText(ICalText, dt, bHyperlink, CalE, CalS)).ToArray
    End Function

    ''' <summary>
    ''' On screen the month is drawn into myBitmap, sized to the form below its selectors, and then
    ''' shown on the form; with bPrint it is drawn onto PlotObj (the printer) inside PrintBox.
    ''' </summary>
    Public Sub DrawCalendar()
        If bPrint Then
            LocBox = PrintBox
        Else
            If fCal Is Nothing OrElse fCal.bLoaded Then Showform()
            If bFormChanged Or myBitmap Is Nothing Then
                myBitmap = New Bitmap(Math.Max(fCal.ClientSize.Width, 400), Math.Max(fCal.ClientSize.Height - fCal.IDisplayTop, 300))
                bFormChanged = False
            End If
            PlotObj = Graphics.FromImage(myBitmap)
            PlotObj.Clear(Color.White)
            LocBox = New clsBox(0, 0, myBitmap.Height, myBitmap.Width)
        End If
        Dim D0 As Date = MonthStart(), Off As Integer = D0.DayOfWeek, NDays As Integer = Date.DaysInMonth(D0.Year, D0.Month)
        Dim W As Integer = LocBox.IWid - 1, TH As Integer = LocBox.IHeight \ 12, HH As Integer = LocBox.IHeight \ 20
        Dim CW As Integer = W \ 7, RH As Integer = (LocBox.IHeight - 1 - TH - HH) \ ((Off + NDays + 6) \ 7)
        Dim Bx As New clsBox(0, 0, TH, W)
        Bx.IColor = Color.LightSteelBlue : Bx.ShadeToColor = Color.White : Bx.IShade = ShadingDirection.LeftToRight
        Bx.Draw()
        MText(Title(), Bx, 0, TitleFont)
        For k As Integer = 0 To 6
            Bx = New clsBox(k * CW, TH, HH, CW)
            Bx.IColor = Color.LightSteelBlue : Bx.ShadeToColor = Color.White : Bx.IShade = ShadingDirection.BottomToTop
            Bx.Draw()
            MText(Globalization.CultureInfo.InvariantCulture.DateTimeFormat.DayNames(k), Bx, 0, DayFont)
        Next
        For d As Integer = 0 To NDays - 1
            Bx = New clsBox(((Off + d) Mod 7) * CW, TH + HH + ((Off + d) \ 7) * RH, RH, CW)
            If D0.AddDays(d) = Today Then Bx.IColor = Color.LightYellow
            Bx.Draw()
            MText((d + 1).ToString, Bx, 0, DayFont)
            MText(String.Join(vbCrLf, DayTexts(D0.AddDays(d), False)), Bx, DayFont.font.Height, TextFont)
        Next
        ' The bitmap's Graphics is released once the month is drawn: left to the finalizer, it can
        ' outlive the bitmap after the bitmap was printed, and the program crashes as it ends.
        If Not bPrint Then PlotObj.Dispose() : fCal.DisplayForm()
    End Sub

    Private Sub MText(ByVal s As String, ByVal Bx As clsBox, ByVal IDown As Integer, ByVal F As clsFont)
        PlotObj.DrawString(s, F.font, New SolidBrush(F.foreColor), New RectangleF(LocBox.ILeft + Bx.ILeft + 2, LocBox.ITop + Bx.ITop + IDown + 1, Bx.IWid - 4, Bx.IHeight - IDown - 2))
    End Sub

    ''' <summary>
    ''' A bar at (x, y) from LocBox's corner: filled (IShade a ShadingDirection, 0 plain), with a
    ''' top and right face IDepthUp/IDepthRight deep when I3D is 1, outlined when bBox.
    ''' </summary>
    Public Sub MBar(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal IDepthUp As Integer, ByVal IDepthRight As Integer,
                    ByVal IFill As Integer, ByVal I3D As Integer, ByVal IColor As Color, ByVal IShade As Integer, ByVal ShadeTo As Color, ByVal bBox As Boolean, ByVal P As Pen)
        Dim R As New Rectangle(LocBox.ILeft + x, LocBox.ITop + y, w, h)
        If I3D = 1 Then
            Dim Top() As Point = {New Point(R.Left, R.Top), New Point(R.Left + IDepthRight, R.Top - IDepthUp), New Point(R.Right + IDepthRight, R.Top - IDepthUp), New Point(R.Right, R.Top)}
            Dim Side() As Point = {New Point(R.Right, R.Top), New Point(R.Right + IDepthRight, R.Top - IDepthUp), New Point(R.Right + IDepthRight, R.Bottom - IDepthUp), New Point(R.Right, R.Bottom)}
            If IFill = 1 Then
                PlotObj.FillPolygon(New SolidBrush(ControlPaint.Light(IColor)), Top)
                PlotObj.FillPolygon(New SolidBrush(ControlPaint.Dark(IColor)), Side)
            End If
            If bBox Then PlotObj.DrawPolygon(P, Top) : PlotObj.DrawPolygon(P, Side)
        End If
        If IFill = 1 And w > 0 And h > 0 Then
            Dim Ang() As Single = {0, 270, 0, 315, 225}
            If IShade = 0 Then
                PlotObj.FillRectangle(New SolidBrush(IColor), R)
            Else
                PlotObj.FillRectangle(New Drawing2D.LinearGradientBrush(R, IColor, ShadeTo, Ang(IShade)), R)
            End If
        End If
        If bBox Then PlotObj.DrawRectangle(P, R)
    End Sub

    Public Sub MLine(ByVal x As Integer, ByVal y As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal P As Pen)
        PlotObj.DrawLine(P, LocBox.ILeft + x, LocBox.ITop + y, LocBox.ILeft + x + dx, LocBox.ITop + y + dy)
    End Sub

    ''' <summary>
    ''' The month IMonth as an h2 title and a table of weeks; each day lists its entries, the sites
    ''' linked to maps. The file is a fragment, so mails can embed it (clsGlobals.EmailTextCalEmbed).
    ''' </summary>
    Public Sub WriteCalendarHtml(ByVal FileName As String)
        Dim D0 As Date = MonthStart(), Off As Integer = D0.DayOfWeek, NDays As Integer = Date.DaysInMonth(D0.Year, D0.Month)
        Dim Sw As New IO.StreamWriter(FileName)
        Sw.WriteLine("<h2>" & Title() & "</h2>")
        Sw.WriteLine("<table border='1' cellspacing='0' cellpadding='3' width='100%'>")
        Sw.WriteLine("<tr><th>" & String.Join("</th><th>", Globalization.CultureInfo.InvariantCulture.DateTimeFormat.DayNames) & "</th></tr>")
        For c As Integer = 0 To ((Off + NDays + 6) \ 7) * 7 - 1
            If c Mod 7 = 0 Then Sw.Write("<tr>")
            If c < Off Or c >= Off + NDays Then
                Sw.Write("<td></td>")
            Else
                Sw.Write("<td valign='top' width='14%'><b>" & (c - Off + 1).ToString & "</b><br>" &
                         String.Join("<br>", DayTexts(D0.AddDays(c - Off), True)) & "</td>")
            End If
            If c Mod 7 = 6 Then Sw.WriteLine("</tr>")
        Next
        Sw.WriteLine("</table>")
        Sw.Close()
    End Sub

End Class
