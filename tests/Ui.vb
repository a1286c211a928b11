' The program shares its state in clsGlobals, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's message boxes while a test runs: each box is closed with the button named
''' Answer (its first button when that is missing) and its caption and text are kept in Shown.
''' A file dialog gets FileName typed in (its own suggestion kept when FileName is "") and its
''' Open or Save button pressed; "caption: suggested name" is kept in Shown. A dialog still open
''' after that (it refused the name) is cancelled.
''' </summary>
Public Class Ui
    Implements IDisposable
    Public ReadOnly Shown As New List(Of String)
    Public Answer As String
    Public FileName As String = ""
    Private Busy As Boolean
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
        ' Mono's file dialogs are a form of type DialogForm with an Open or Save button (its other common
        ' dialogs, such as Page Setup, are left to the test); the file name box is its editable combo box.
        ' Busy keeps the ticks inside a press (answering a box the dialog shows) from pressing again.
        Dim Fd = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType.Name = "DialogForm" AndAlso x.Visible)
        Dim Press = Fd?.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.Text = "Open" OrElse x.Text = "Save")
        If Press Is Nothing Or Busy Then Return
        Busy = True
        Dim Name = Fd.Controls.OfType(Of ComboBox).First(Function(x) x.DropDownStyle <> ComboBoxStyle.DropDownList)
        Shown.Add(Fd.Text & ": " & Name.Text)
        If FileName <> "" Then Name.Text = FileName
        Press.PerformClick()
        If Fd.DialogResult <> DialogResult.OK Then Fd.Controls.OfType(Of Button).First(Function(x) x.Text = "Cancel").PerformClick()
        Busy = False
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
