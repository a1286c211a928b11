' Lets the user set print preferences in the shared Pref object. Load fills the checkboxes from
' Pref, OK writes them back and saves them with Pref.Write, and Cancel closes without changes.
' FileType must be set before the form loads, since the captions use it and "Calendar" hides the
' landscape option.
Option Strict On
Imports WSCode.clsGlobals
Public Class formSiteSchedPrintOptions
    Public FileType As String
    Private Sub formSitePrintOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Print " & FileType & " Site Schedules Options"
        Label1.Text = "This option will Print the " & FileType & " Site Schedule Files that were written to disk to the default Printer."

        ' The directory, item-selection and notify flags are the same Pref fields the export
        ' options dialog edits, so changing them here also changes that dialog's defaults.
        chkDefaultDirectory.Checked = Pref.bExportUseDefaultDir
        chkSelectRefs.Checked = Pref.bExportSelectItems
        chkNotifyConfirmSent.Checked = Pref.bExportInform
        chkLandscape.Checked = Pref.bPrintLandscape

        ' A hidden landscape checkbox keeps its loaded value, so OK stores it back unchanged.
        If FileType = "Calendar" Then
            Me.chkLandscape.Visible = False
        Else
            Me.chkLandscape.Visible = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
        Pref.bExportSelectItems = chkSelectRefs.Checked
        Pref.bExportInform = chkNotifyConfirmSent.Checked
        Pref.bPrintLandscape = chkLandscape.Checked

        Pref.Write()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Printing")
    End Sub
End Class
