' The program shares its state in clsGlobals, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's message boxes while a test runs: each box is closed with the button named
''' Answer (its first button when that is missing) and its caption and text are kept in Shown.
''' </summary>
Public Class Ui
    Implements IDisposable
    Public ReadOnly Shown As New List(Of String)
    Public Answer As String
    ' The next file dialog gets this name and its Open button (then it is cleared); a dialog that refuses the name is closed.
    Public FileName As String
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private WithEvents Tm As New System.Windows.Forms.Timer With {.Interval = 25}

    Public Sub New(Optional ByVal Answer As String = "OK")
        Me.Answer = Answer
        Tm.Start()
    End Sub

    Private Sub Tm_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tm.Tick
        For Each Fm As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
            Dim Btns = Fm.Controls.OfType(Of Button).ToList
            Shown.Add(Fm.Text & ": " & MsgText(Fm))
            Dim B = Btns.FirstOrDefault(Function(x) x.Text.Replace("&", "") = Answer)
            If B Is Nothing Then B = Btns.FirstOrDefault
            If B Is Nothing Then Fm.Close() Else B.PerformClick()
        Next
        For Each Fm As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "DialogForm" And FileName IsNot Nothing).ToList
            Dim Dlg = TryCast(Fm.GetType.GetField("owner", Flags).GetValue(Fm), FileDialog)
            If Dlg Is Nothing Then Continue For
            Shown.Add(Fm.Text & ": " & FileName)
            CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dlg), ComboBox).Text = FileName
            FileName = Nothing
            ' Pressed after this tick, so a box the dialog shows is answered by the next one.
            Dim Open = CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Dlg), Button)
            Fm.BeginInvoke(Sub()
                               Open.PerformClick()
                               If Fm.Visible Then Fm.Close()
                           End Sub)
        Next
    End Sub

    ' Mono's message box keeps its text in a private field.
    Private Shared Function MsgText(ByVal Fm As Form) As String
        Dim F = Fm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(F Is Nothing, "", CStr(F.GetValue(Fm)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Tm.Dispose()
    End Sub
End Class
