Imports WorkSched

''' <summary>
''' A new Access database made by CreateDatabase and opened the way the program opens one
''' (clsGlobals.OpenDatabase), with its message boxes answered by Ui. OpenDatabase rewrites the
''' preferences file, so the one there is put back afterwards.
''' </summary>
Public Class ProgramDb
    Implements IDisposable
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "ws_" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Boxes As New Ui("Yes")
    Private ReadOnly SavedPref As String

    Public Sub New()
        Directory.CreateDirectory(Dir)
        ' Workbooks the program makes visible are written here, not into the user's folder.
        Environment.SetEnvironmentVariable("WORKSCHED_EXCEL_DIR", Dir)
        With clsGlobals.Pref
            SavedPref = If(File.Exists(.PreferencesFile), File.ReadAllText(.PreferencesFile), Nothing)
            .InitKeyWords()
            ' The program's file dialogs open in DBDir; Mono's dialog hangs on Open when that folder is gone.
            .DBDir = Dir
        End With
        ' Main makes the main window before any database is opened; closing it took the All List form along.
        If clsGlobals.frmMain Is Nothing OrElse clsGlobals.frmMain.IsDisposed Then clsGlobals.frmMain = New formMain()
        If clsGlobals.frmAll2.IsDisposed Then clsGlobals.frmAll2 = New formAllList
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = Path.Combine(Dir, "Test.mdb")
        clsGlobals.Dbo.CreateDatabase(False)
        Assert.True(clsGlobals.OpenDatabase(False))
    End Sub

    ' A new database with the All List tables loaded from it, as after the program opens one.
    Public Shared Function Opened() As ProgramDb
        Dim Db As New ProgramDb
        clsGlobals.frmAll2.InitAllTables()
        Return Db
    End Function

    ' The first value of a query, and a statement with ? parameters, on the program's connection.
    Public Shared Function Scalar(ByVal Sql As String) As Object
        Return New OleDbCommand(Sql, clsGlobals.Dbo.cnn).ExecuteScalar()
    End Function

    Public Shared Sub Exec(ByVal Sql As String, ByVal ParamArray Vals() As Object)
        Dim Cmd As New OleDbCommand(Sql, clsGlobals.Dbo.cnn)
        For Each V As Object In Vals
            Cmd.Parameters.AddWithValue("?", V)
        Next
        Cmd.ExecuteNonQuery()
    End Sub

    ' Runs a private event handler of a form as its control would.
    Public Shared Sub Raise(ByVal Target As Object, ByVal Handler As String, Optional ByVal e As EventArgs = Nothing)
        Target.GetType.GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {Nothing, If(e, EventArgs.Empty)})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        clsGlobals.Dbo.CloseDB()
        Boxes.Dispose()
        ' The next test gets an All List form that loads its lists, as at start-up.
        clsGlobals.frmAll2.Dispose()
        clsGlobals.frmAll2 = New formAllList
        clsGlobals.blnEmpsChanged = True : clsGlobals.blnTeamsChanged = True : clsGlobals.blnTmemsChanged = True : clsGlobals.blnCustomersChanged = True
        clsGlobals.blnSitesChanged = True : clsGlobals.blnJobsChanged = True : clsGlobals.blnAsssChanged = True
        With clsGlobals.Pref
            If SavedPref Is Nothing Then File.Delete(.PreferencesFile) Else File.WriteAllText(.PreferencesFile, SavedPref)
        End With
        Directory.Delete(Dir, True)
    End Sub
End Class

''' <summary>The job and assignment dialogs, set up as the program opens them, for the tests of either.</summary>
Public Module Dialogs
    ' The dialog as clsJob.Show sets it up; shown modeless so the test can fill it.
    Public Function JobForm(ByVal ID As Integer) As formJobAddEdit
        Dim F As New formJobAddEdit With {.fMain = clsGlobals.frmMain}
        clsGlobals.frmJob = F
        F.bLoaded = False : F.Setup() : F.bLoaded = True
        F.ShowItem = ID
        F.Show()
        Return F
    End Function

    Public Function AssForm(ByVal ID As Integer) As formAssAddEdit
        Dim F As New formAssAddEdit With {.fMain = clsGlobals.frmMain}
        clsGlobals.frmAss = F
        F.bLoaded = False : F.Setup() : F.bLoaded = True
        F.ShowItem = ID
        F.Show()
        Return F
    End Function
End Module
