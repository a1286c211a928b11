''' <summary>
''' Dialog for emailing schedule files already written to disk: on load it copies three export
''' preferences from Pref into checkboxes, and only OK writes them back and calls Pref.Write before
''' closing, while Cancel discards changes.
''' </summary>
Public Class formEmpSchedMailOptions
    ''' <summary>
    ''' Must be set before the form is shown, because Load puts it into the caption and the
    ''' description label.
    ''' </summary>
    Public FileType As String

    Private Sub formRefSchedMailOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Email " & FileType & " Employee Schedules Options"
        Me.Label1.Text = "This option will Email the " & FileType & " Employee Schedule Files that were written to disk to the Employees that you select."
        Me.chkDefaultDirectory.Checked = Pref.bExportUseDefaultDir
        Me.chkSelectRefs.Checked = Pref.bExportSelectItems
        Me.chkNotifyConfirmSent.Checked = Pref.bExportInform
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Pref.bExportUseDefaultDir = Me.chkDefaultDirectory.Checked
        Pref.bExportSelectItems = Me.chkSelectRefs.Checked
        Pref.bExportInform = Me.chkNotifyConfirmSent.Checked
        ' All three fields are assigned before this call so the write includes every new checkbox
        ' value.
        Pref.Write()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Me.HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Emailing")
    End Sub
End Class
