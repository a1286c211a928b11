' Keeps the program's preferences in public fields and saves and loads them as a text file of
' "/Keyword=value" lines. The constructor sets the file path inside a WorkScheduler folder at the
' root of the startup drive. InitKeyWords must run before Write or Read, because both index
' KeyWordsI and would fail on an empty array. Write puts each setting on its own line and ends
' with "/End="; Read opens the file in the shared reader SR, takes lines through ReadRec, and
' assigns each recognised value to its field until it meets "/End=" or a long run of empty reads.
Imports GenSubs

Public Class clsPrefClass

#Region "Variables"
    Public PreferencesFile As String
    ''' <summary>
    ''' The arrays are ReDim'd to this bound, so indexes run 0 to 27 and slot 0 is never used.
    ''' </summary>
    Public NKeyWords As Integer = 27      'NKeyWords variable must be <= highest array subscript of variables
    Public KeyWordsI() As String
    ''' <summary>
    ''' KeyWords is the copy of KeyWordsI that gets reordered by SortCWB, and IKeyWordCode keeps
    ''' each entry's original KeyWordsI index alongside it.
    ''' </summary>
    Public KeyWords() As String, IKeyWordCode() As Integer

    Private SRLine As String
    Public AssignersGmailAddr As String = "AGmailName@Gmail.com"
    Public GmailPassword As String = "password"
    Public RefExDir As String = ""
    Public SiteExDir As String = ""
    Public DBDir As String = ""
    Public DefDB As String = "", DefDBType As String = "Access", DefSSServer As String = ""
    ''' <summary>
    ''' Read opens this reader and ReadRec reads from it, so ReadRec only works while a Read is in
    ''' progress.
    ''' </summary>
    Private SR As System.IO.StreamReader 'declares a stream reader

    Public bPreferencesFileExists As Boolean = False
    Public DefDBFileName As String = "\WorkSched.mdb", ExcelExt As String = "xls"
    Public bExportUseDefaultDir As Boolean = True, bExportSelectItems As Boolean = False
    Public bExportSelectFlds As Boolean = False, bExportAutoReplaceFiles As Boolean = True
    Public bExportInform As Boolean = False
    Public bPrintLandscape As Boolean = True
    Public bAlwaysWriteSchedules As Boolean = True
    Public bTextFilesAsHtml As Boolean = True
    Public bAlwaysExportFullSchedules As Boolean = True
    Public bEmailTextEmbed As Boolean = True
    Public bCalFilesAsHtml As Boolean = True
    Public bEmailCalEmbed As Boolean = True
    ''' <summary>
    ''' Saved and loaded under the "/DateFormat=" keyword.
    ''' </summary>
    Public Display_mmddyy As String = "MM/dd/yy"
    Public RemoteServer As String = "", RemoteDB As String = ""
    Public LocalServer As String = "", LocalDB As String = ""
    Public bSSEnable As Boolean = False

#End Region


    Public Sub New()
        ' For example, a startup path of C:\Apps\WorkSched gives the root "C:\", the folder
        ' C:\WorkScheduler and the file C:\WorkScheduler\RefSched_Preferences.txt.
        Dim D1 As String = IO.Path.GetPathRoot(Application.StartupPath)
        Dim strDefaultFolder As String = D1 & "WorkScheduler"
        CreateFolder(strDefaultFolder, strDefaultFolder)
        ' The path is set even when CreateFolder fails, so a later Write can still throw when it
        ' opens the file.
        PreferencesFile = strDefaultFolder & "\RefSched_Preferences.txt"
    End Sub

    ''' <summary>
    ''' Returns False for a blank setting or a failed create, showing a message in the second case,
    ''' and True when the folder already exists or has just been created.
    ''' </summary>
    Public Function CreateFolder(ByVal strPrefDir As String, ByVal strSetting As String) As Boolean
        If strSetting.Trim.Length = 0 Then Return False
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

    ''' <summary>
    ''' Fills the keyword table that Write and Read both depend on; it must run before either of
    ''' them.
    ''' </summary>
    Public Sub InitKeyWords()
        ReDim KeyWordsI(NKeyWords) : ReDim KeyWords(NKeyWords) : ReDim IKeyWordCode(NKeyWords)
        KeyWordsI(1) = "/End="
        KeyWordsI(2) = "/RefExDir="
        KeyWordsI(3) = "/SiteExDir="
        KeyWordsI(4) = "/AssignersEmail="
        KeyWordsI(5) = "/SMTPServer="
        KeyWordsI(6) = "/DefDB="
        KeyWordsI(7) = "/DBDir="
        KeyWordsI(8) = "/ExcelExt="
        KeyWordsI(9) = "/ExportUseDefaultDir="
        KeyWordsI(10) = "/ExportSelectItems="
        KeyWordsI(11) = "/ExportSelectFlds="
        KeyWordsI(12) = "/ExportAutoReplaceFiles="
        KeyWordsI(13) = "/ExportInform="
        KeyWordsI(14) = "/CalFilesAsHtml="
        KeyWordsI(15) = "/EmailTextEmbed="
        KeyWordsI(16) = "/AlwaysWriteSchedules="
        KeyWordsI(17) = "/TextFilesAsHtml="
        KeyWordsI(18) = "/AlwaysExportFullSchedules="
        KeyWordsI(19) = "/EmailCalEmbed="
        KeyWordsI(20) = "/DateFormat="
        KeyWordsI(21) = "/RemoteServer="
        KeyWordsI(22) = "/RemoteDB="
        KeyWordsI(23) = "/LocalServer="
        KeyWordsI(24) = "/LocalDB="
        KeyWordsI(25) = "/DefSSServer="
        KeyWordsI(26) = "/DefDBType="
        KeyWordsI(27) = "/SSEnable="

        ' Each code starts out equal to its own index, so after the reorder IKeyWordCode(k) still
        ' tells which KeyWordsI entry is now at position k.
        For i = 1 To NKeyWords
            KeyWords(i) = KeyWordsI(i)
            IKeyWordCode(i) = i
        Next i
        ' KeyWords and IKeyWordCode are passed to the call together, so each code stays paired
        ' with its keyword.
        GSubs.SortCWB(KeyWords, KeyWords, IKeyWordCode, NKeyWords, 1)
    End Sub

    ''' <summary>
    ''' Returns False only for an empty line or the end of the file, since ReadLine then gives
    ''' Nothing and Len(Nothing) is 0; any other line returns True, whether or not it holds a known
    ''' keyword.
    ''' </summary>
    Private Function ReadRec(ByRef SRLine As String, ByRef Keyword As String, _
                             ByRef Valu As String, ByRef ICurKeyWord As Integer) As Boolean
        Dim Pos As Integer = 0, Item As Integer
        Valu = ""
        SRLine = SR.ReadLine()
        If Len(SRLine) = 0 Then Return False

        ' Split is at the first "=", so "/DBDir=C:\a=b" gives the keyword "/DBDir=" and the
        ' value "C:\a=b".
        Pos = SRLine.IndexOf("=")
        If SRLine.StartsWith("/") And Pos > 0 Then
            Keyword = SRLine.Substring(0, Pos + 1)
            If SRLine.Length > Pos + 1 Then Valu = SRLine.Substring(Pos + 1)
            ' The search runs on the reordered KeyWords, so the position it returns in ICurKeyWord
            ' is a sorted position and not a KeyWordsI index.
            GSubs.SrchCL(Keyword, KeyWords, NKeyWords, Item, ICurKeyWord)
            ' The code treats a zero Item as no match, and then sets ICurKeyWord to 0, an index
            ' that no keyword uses.
            If Item = False Then
                ICurKeyWord = 0
            Else
                ' Turns the sorted position back into the KeyWordsI index; for example, finding
                ' "/DBDir=" gives 7.
                ICurKeyWord = IKeyWordCode(ICurKeyWord)
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns False only when the dialog ends with Cancel; any other result counts as accepted.
    ''' </summary>
    Public Function Edit() As Boolean
        Dim frmPrefProg As New formPreferencesProg
        frmPrefProg.SetDefaultFolderNames()
        If frmPrefProg.ShowDialog() = DialogResult.Cancel Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The file is rebuilt from scratch each time: it is deleted first and then rewritten in
    ''' KeyWordsI order.
    ''' </summary>
    Public Sub Write()
        If Len(PreferencesFile) = 0 Then Return
        If IO.File.Exists(PreferencesFile) Then IO.File.Delete(PreferencesFile)
        Dim sw As IO.StreamWriter
        sw = New IO.StreamWriter(PreferencesFile)
        ' Empty text settings are left out of the file, so on the next Read those fields keep
        ' their current values.
        If RefExDir.Length > 0 Then sw.WriteLine(KeyWordsI(2) & RefExDir)
        If SiteExDir.Length > 0 Then sw.WriteLine(KeyWordsI(3) & SiteExDir)
        sw.WriteLine(KeyWordsI(4) & AssignersGmailAddr)
        ' The password is written encrypted for the current user, not as plain text.
        sw.WriteLine(KeyWordsI(5) & Convert.ToBase64String(Security.Cryptography.ProtectedData.Protect(Text.Encoding.UTF8.GetBytes(GmailPassword), Nothing, Security.Cryptography.DataProtectionScope.CurrentUser)))
        If DefDB.Length > 0 Then sw.WriteLine(KeyWordsI(6) & DefDB)
        If DBDir.Length > 0 Then sw.WriteLine(KeyWordsI(7) & DBDir)
        sw.WriteLine(KeyWordsI(8) & ExcelExt)
        sw.WriteLine(KeyWordsI(9) & bExportUseDefaultDir.ToString)
        sw.WriteLine(KeyWordsI(10) & bExportSelectItems.ToString)
        sw.WriteLine(KeyWordsI(11) & bExportSelectFlds.ToString)
        sw.WriteLine(KeyWordsI(12) & bExportAutoReplaceFiles.ToString)
        sw.WriteLine(KeyWordsI(13) & bExportInform.ToString)
        sw.WriteLine(KeyWordsI(14) & bCalFilesAsHtml.ToString)
        sw.WriteLine(KeyWordsI(15) & bEmailTextEmbed.ToString)
        sw.WriteLine(KeyWordsI(16) & bAlwaysWriteSchedules.ToString)
        sw.WriteLine(KeyWordsI(17) & bTextFilesAsHtml.ToString)
        sw.WriteLine(KeyWordsI(18) & bAlwaysExportFullSchedules.ToString)
        sw.WriteLine(KeyWordsI(19) & bEmailCalEmbed.ToString)
        sw.WriteLine(KeyWordsI(20) & Display_mmddyy)
        If RemoteServer.Length > 0 Then sw.WriteLine(KeyWordsI(21) & RemoteServer)
        If RemoteDB.Length > 0 Then sw.WriteLine(KeyWordsI(22) & RemoteDB)
        If LocalServer.Length > 0 Then sw.WriteLine(KeyWordsI(23) & LocalServer)
        If LocalDB.Length > 0 Then sw.WriteLine(KeyWordsI(24) & LocalDB)
        If DefSSServer.Length > 0 Then sw.WriteLine(KeyWordsI(25) & DefSSServer)
        sw.WriteLine(KeyWordsI(26) & DefDBType)
        ' The line is written only when the flag is True, so a False value is stored by leaving
        ' the line out and relies on the field's default of False.
        If bSSEnable Then sw.WriteLine(KeyWordsI(27) & bSSEnable.ToString)

        ' Read stops at this line, so any text after it in the file is ignored.
        sw.WriteLine(KeyWordsI(1))       'write the full file end flag
        sw.Close()
    End Sub

    Public Sub Read()
        Dim Item As Integer, KeyWord As String = "", Valu As String = ""
        Dim bEnd As Boolean, m As Integer, ICurKeyWord As Integer
        If Not IO.File.Exists(PreferencesFile) Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        ' Stays open in SR for ReadRec to use until the loop below finishes.
        SR = New IO.StreamReader(PreferencesFile)
        bEnd = False
        Do    'read the appropriate information from the user Preferences file
            ' Because m is reset for each record, a file with no "/End=" still ends: at end of
            ' file every ReadRec returns False, and after 100 of them bEnd is set.
            m = 0 'm is a forced exit counter to keep this from getting caught in an endless loop
            Do While (ReadRec(SRLine, KeyWord, Valu, ICurKeyWord) = False And (bEnd = False))
                m = m + 1   'read a Preferences file line until a meaningful record is found
                If m = 100 Then bEnd = True
            Loop
            If bEnd Then Exit Do
            ' Matching is done on the keyword text against KeyWordsI; the ICurKeyWord code that
            ' ReadRec returns is not used here.
            Select Case KeyWord
                Case KeyWordsI(1)
                    bEnd = True    ' END of valid information check
                    Exit Do

                Case KeyWordsI(2)  'RefExDir
                    RefExDir = Valu
                Case KeyWordsI(3)  'SiteExDir
                    SiteExDir = Valu

                Case KeyWordsI(4)
                    AssignersGmailAddr = Valu

                Case KeyWordsI(5)
                    ' A value that does not decrypt was written as plain text, and is taken as it is.
                    Try
                        ' Unprotect with CurrentUser scope only succeeds for the same Windows user
                        ' account that wrote the value.
                        GmailPassword = Text.Encoding.UTF8.GetString(Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(Valu), Nothing, Security.Cryptography.DataProtectionScope.CurrentUser))
                    Catch
                        GmailPassword = Valu
                    End Try

                Case KeyWordsI(6)  'DefDB
                    DefDB = Valu
                Case KeyWordsI(7)  'DBDir
                    DBDir = Valu
                Case KeyWordsI(8)  'ExcelExt
                    ExcelExt = Valu
                Case KeyWordsI(9)  'bExportUseDefaultDir
                    ' CBool accepts the "True" or "False" text that Write stores with ToString,
                    ' and throws for text it cannot convert.
                    bExportUseDefaultDir = CBool(Valu)
                Case KeyWordsI(10)  'bExportSelectItems
                    bExportSelectItems = CBool(Valu)
                Case KeyWordsI(11)  'bExportSelectFlds
                    bExportSelectFlds = CBool(Valu)
                Case KeyWordsI(12)  'bExportAutoReplaceFiles
                    bExportAutoReplaceFiles = CBool(Valu)
                Case KeyWordsI(13)  'bExportInform
                    bExportInform = CBool(Valu)
                Case KeyWordsI(14)  'bCalFilesAsHtml
                    bCalFilesAsHtml = CBool(Valu)
                Case KeyWordsI(15)  'bEmailTextEmbed
                    bEmailTextEmbed = CBool(Valu)
                Case KeyWordsI(16)  'bAlwaysWriteSchedules
                    bAlwaysWriteSchedules = CBool(Valu)
                Case KeyWordsI(17)  'bTextFilesAsHtml
                    bTextFilesAsHtml = CBool(Valu)
                Case KeyWordsI(18)  'bAlwaysExportFullSchedules
                    bAlwaysExportFullSchedules = CBool(Valu)
                Case KeyWordsI(19)  'bEmailCalEmbed
                    bEmailCalEmbed = CBool(Valu)
                Case KeyWordsI(20)  'Display_mmddyy
                    Display_mmddyy = Valu
                Case KeyWordsI(21)
                    RemoteServer = Valu
                Case KeyWordsI(22)
                    RemoteDB = Valu
                Case KeyWordsI(23)
                    LocalServer = Valu
                Case KeyWordsI(24)
                    LocalDB = Valu
                Case KeyWordsI(25)  'DefSSServer
                    DefSSServer = Valu
                Case KeyWordsI(26)
                    DefDBType = Valu
                Case KeyWordsI(27)
                    bSSEnable = CBool(Valu)
            End Select
        Loop Until bEnd
        Msg = ""
        SR.Close()
        Cursor.Current = Cursors.Default
    End Sub
End Class
