''' <summary>
''' General helpers: file and folder pickers, file name parts, list names, key sorting and search.
''' Paths may use "\" or "/" (the program builds them with "\").
''' </summary>
Public Class GSubs
    Private Shared ReadOnly Seps() As Char = {"\"c, "/"c}

    ''' <summary>
    ''' Folder browser. Path is the starting folder and comes back as the chosen one, or "" on
    ''' cancel. bFlag is False at every caller and changes nothing.
    ''' </summary>
    Public Shared Sub GetFolderName(ByRef Path As String, ByVal bFlag As Boolean, ByVal Title As String)
        Using fbd As New FolderBrowserDialog
            fbd.Description = Title
            fbd.SelectedPath = Path
            Path = If(fbd.ShowDialog() = DialogResult.OK, fbd.SelectedPath, "")
        End Using
    End Sub

    ''' <summary>
    ''' Open-file dialog starting in Dir. FileName is "" on cancel. A FileName that comes in as a
    ''' full path comes back as the chosen full path; otherwise Dir comes back as the chosen
    ''' folder with its trailing separator and FileName as the bare name, so Dir &amp; FileName is the file.
    ''' </summary>
    Public Shared Sub GetFileName(ByRef Dir As String, ByRef FileName As String, ByVal Title As String, ByVal Filter As String)
        Dim bFull As Boolean = FileName.IndexOfAny(Seps) >= 0
        Using ofd As New OpenFileDialog
            ofd.Title = Title
            ofd.Filter = Filter
            ofd.InitialDirectory = Dir
            If ofd.ShowDialog() <> DialogResult.OK Then
                FileName = ""
            ElseIf bFull Then
                FileName = ofd.FileName
            Else
                FileParts(ofd.FileName, Dir, FileName)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Save dialog starting in Dir with the name part of FileName. FileName comes back as the
    ''' chosen full path, or "" on cancel.
    ''' </summary>
    Public Shared Sub PutFileName(ByVal Dir As String, ByRef FileName As String, ByVal Title As String, ByVal Filter As String)
        Dim Fldr As String = "", Name As String = ""
        FileParts(FileName, Fldr, Name)
        Using sfd As New SaveFileDialog
            sfd.Title = Title
            sfd.Filter = Filter
            sfd.InitialDirectory = Dir
            sfd.FileName = Name
            FileName = If(sfd.ShowDialog() = DialogResult.OK, sfd.FileName, "")
        End Using
    End Sub

    ''' <summary>Appends Ext unless FileName already ends with it (any case). nFnd: 1 if it did, else 0.</summary>
    Public Shared Sub AddExt(ByRef FileName As String, ByVal Ext As String, ByRef nFnd As Integer)
        nFnd = If(FileName.EndsWith(Ext, StringComparison.OrdinalIgnoreCase), 1, 0)
        If nFnd = 0 Then FileName &= Ext
    End Sub

    ''' <summary>Removes the extension of the name part, e.g. "C:\a.b\Sched.mdb" gives "C:\a.b\Sched".</summary>
    Public Shared Sub RmvExt(ByRef FileName As String)
        Dim i As Integer = FileName.LastIndexOf("."c)
        If i > FileName.LastIndexOfAny(Seps) Then FileName = FileName.Substring(0, i)
    End Sub

    ''' <summary>Splits a full path into the folder, with its trailing separator, and the name with extension.</summary>
    Public Shared Sub FileParts(ByVal FullName As String, ByRef Folder As String, ByRef Name As String)
        Dim i As Integer = FullName.LastIndexOfAny(Seps)
        Folder = FullName.Substring(0, i + 1)
        Name = FullName.Substring(i + 1)
    End Sub

    ''' <summary>
    ''' Sorts Keys(1 To N) ascending (Order 1, the only order used) and moves Codes along with
    ''' them; Keys2 receives the sorted keys (the caller passes the same array).
    ''' </summary>
    Public Shared Sub SortCWB(ByRef Keys() As String, ByRef Keys2() As String, ByRef Codes() As Integer, ByVal N As Integer, ByVal Order As Integer)
        Array.Sort(Keys, Codes, 1, N, StringComparer.Ordinal)
        Keys2 = Keys
    End Sub

    ''' <summary>
    ''' Binary search of Key in the keys sorted by SortCWB, Keys(1 To N). Found is 1 and Pos the
    ''' sorted position when present; Found is 0 otherwise.
    ''' </summary>
    Public Shared Sub SrchCL(ByVal Key As String, ByVal Keys() As String, ByVal N As Integer, ByRef Found As Integer, ByRef Pos As Integer)
        Dim i As Integer = Array.BinarySearch(Keys, 1, N, Key, StringComparer.Ordinal)
        Found = If(i > 0, 1, 0)
        Pos = Math.Max(i, 0)
    End Sub

    ''' <summary>Doubles single quotes so the value can stand inside a quoted SQL constant.</summary>
    Public Shared Function FixSQLConst(ByVal S As String) As String
        Return S.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Copies a 1-D array (as one row) or a 2-D array into a 2-D Object array of the same size,
    ''' the form a worksheet range's Value takes.
    ''' </summary>
    Public Shared Function CopyArray(ByVal A As Object) As Object
        Dim Src As Array = A
        Dim NR As Integer = If(Src.Rank = 1, 1, Src.GetLength(0)), NC As Integer = Src.GetLength(Src.Rank - 1)
        Dim R(NR - 1, NC - 1) As Object
        For i As Integer = 0 To NR - 1
            For j As Integer = 0 To NC - 1
                R(i, j) = If(Src.Rank = 1, Src.GetValue(j), Src.GetValue(i, j))
            Next
        Next
        Return R
    End Function

    ''' <summary>The singular of a list name: "Employees" gives "Employee"; a singular word comes back unchanged.</summary>
    Public Shared Function Sing(ByVal Plural As String) As String
        Return If(Plural.EndsWith("s"), Plural.Substring(0, Plural.Length - 1), Plural)
    End Function

    ''' <summary>The word (singular or plural) in the singular when N is 1, else in the plural.</summary>
    Public Shared Function SingPlrl(ByVal Word As String, ByVal N As Integer) As String
        Return Sing(Word) & If(N = 1, "", "s")
    End Function
End Class

''' <summary>Sing and SingPlrl for files that import only the namespace GenSubs.</summary>
Public Module GenModule
    Public Function Sing(ByVal Plural As String) As String
        Return GSubs.Sing(Plural)
    End Function

    Public Function SingPlrl(ByVal Word As String, ByVal N As Integer) As String
        Return GSubs.SingPlrl(Word, N)
    End Function
End Module
