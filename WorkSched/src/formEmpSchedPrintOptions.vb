' Options dialog shown before printing employee schedule files: Load copies the export and print
' preferences from clsGlobals.Pref into the check boxes, OK writes them back and saves them with
' Pref.Write, and Cancel closes without touching Pref. FileType must be set before the form loads,
' since the title, label and landscape visibility are built from it.
Imports System.Windows.Forms
Imports System
Imports System.Data.SqlClient
Imports GenSubs
Imports WSCode
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing

Public Class formEmpSchedPrintOptions
    Public FileType As String

    Private Sub formRefPrintOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Print " & FileType & " Employee Schedules Options"
        Me.Label1.Text = "This option will Print the " & FileType & " Employee Schedule Files that were written to disk to the default Printer."
        Me.chkDefaultDirectory.Checked = clsGlobals.Pref.bExportUseDefaultDir
        Me.chkSelectRefs.Checked = clsGlobals.Pref.bExportSelectItems
        Me.chkNotifyConfirmSent.Checked = clsGlobals.Pref.bExportInform
        Me.chkLandscape.Checked = clsGlobals.Pref.bPrintLandscape
        ' Calendar output hides the landscape box, but it still holds the loaded preference, so OK
        ' writes bPrintLandscape back unchanged.
        If FileType = "Calendar" Then
            Me.chkLandscape.Visible = False
        Else
            Me.chkLandscape.Visible = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        clsGlobals.Pref.bExportUseDefaultDir = Me.chkDefaultDirectory.Checked
        clsGlobals.Pref.bExportSelectItems = Me.chkSelectRefs.Checked
        clsGlobals.Pref.bExportInform = Me.chkNotifyConfirmSent.Checked
        clsGlobals.Pref.bPrintLandscape = Me.chkLandscape.Checked
        clsGlobals.Pref.Write()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns without writing, leaving every preference as it was.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Printing")
    End Sub
End Class
