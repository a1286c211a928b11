Imports GenSubs

Public Class GSubsTests

    <Fact>
    Public Sub FileNamePartsAsPrintAndDbPrefsUseThem()
        Dim Fname As String = "", PrintFilename As String = ""
        ' PrintExcelFile: FileParts then RmvExt gives the page header name.
        GSubs.FileParts("C:\Out\Ann_Lee_Sched.xlsx", Fname, PrintFilename)
        Assert.Equal("C:\Out\", Fname)
        Assert.Equal("Ann_Lee_Sched.xlsx", PrintFilename)
        GSubs.RmvExt(PrintFilename)
        Assert.Equal("Ann_Lee_Sched", PrintFilename)
        ' A dot in the folder is not an extension, and a name without one stays as it is.
        Dim ADBName As String = "/home/a.b/Sched"
        GSubs.RmvExt(ADBName)
        Assert.Equal("/home/a.b/Sched", ADBName)
    End Sub

    <Fact>
    Public Sub AddExtAppendsOnlyAMissingExtension()
        Dim nFnd As Integer = 1
        Dim calfn As String = "C:\Out\Ann_Lee_Sched_Cal_March"
        GSubs.AddExt(calfn, ".jpg", nFnd)
        Assert.Equal("C:\Out\Ann_Lee_Sched_Cal_March.jpg", calfn)
        calfn = "C:\Out\Cal.JPG"
        GSubs.AddExt(calfn, ".jpg", nFnd)
        Assert.Equal("C:\Out\Cal.JPG", calfn)
    End Sub

    <Fact>
    Public Sub SingularAndPluralForMessages()
        ' Unqualified, as formSiteAddEdit and formChgJobTime call them through Imports GenSubs.
        Assert.Equal("Employee", GSubs.Sing("Employees"))
        Assert.Equal("Team Membership", GSubs.Sing("Team Memberships"))
        Assert.Equal("Assignment", Sing("Assignment"))
        Assert.Equal("Hour", SingPlrl("Hours", 1))
        Assert.Equal("Days", SingPlrl("Days", 3))
        Assert.Equal("Month Files", GSubs.SingPlrl("Month File", 2))
    End Sub

    <Fact>
    Public Sub FixSQLConstDoublesQuotes()
        Assert.Equal("'O''Brien'", "'" & GSubs.FixSQLConst("O'Brien") & "'")
    End Sub

    <Fact>
    Public Sub SortedKeywordsFindTheirOriginalSubscript()
        ' As clsPrefClass: 1-based keywords, codes start as the identity and follow the sort.
        Dim KeyWordsI() As String = {"", "/DBDir=", "/ExcelExt=", "/AlwaysExportFullSchedules=", "/SSEnable="}
        Dim N As Integer = 4, KeyWords(N) As String, IKeyWordCode(N) As Integer, Item As Integer, Pos As Integer
        For i As Integer = 1 To N
            KeyWords(i) = KeyWordsI(i)
            IKeyWordCode(i) = i
        Next
        GSubs.SortCWB(KeyWords, KeyWords, IKeyWordCode, N, 1)
        GSubs.SrchCL("/ExcelExt=", KeyWords, N, Item, Pos)
        Assert.NotEqual(0, Item)
        Assert.Equal(2, IKeyWordCode(Pos))
        GSubs.SrchCL("/DBDir=C:\a=", KeyWords, N, Item, Pos)
        Assert.Equal(0, Item)
    End Sub
End Class
