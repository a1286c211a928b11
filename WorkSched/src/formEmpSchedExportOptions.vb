''' <summary>
''' Shows the saved export preferences as checkboxes, copies them back to the shared preferences
''' object when OK is pressed, and reports OK or Cancel through DialogResult. The caller must set
''' FileType before showing the form, since Load uses it for the caption and prompt and hides the
''' field-selection option when it equals "Calendar".
''' </summary>
Public Class formEmpSchedExportOptions

    Public FileType As String

    Private Sub formRefScheduleExportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = FileType + " Employee Schedule Export Options"
        Me.Label1.Text = "This option will Export the '" & FileType & " Employee Schedule Files' that you select to the directory you specify."

        chkDefaultDirectory.Checked = clsGlobals.Pref.bExportUseDefaultDir
        chkSelectRefs.Checked = clsGlobals.Pref.bExportSelectItems
        chkAutoReplaceExistingFiles.Checked = clsGlobals.Pref.bExportAutoReplaceFiles
        chkNotifyNumberOfJobs.Checked = clsGlobals.Pref.bExportInform
        chkSelectFieldsToExport.Checked = clsGlobals.Pref.bExportSelectFlds

        ' The hidden box still holds its loaded value, so OK writes the stored preference back
        ' unchanged for calendars.
        If FileType = "Calendar" Then
            chkSelectFieldsToExport.Visible = False
        Else
            chkSelectFieldsToExport.Visible = True
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        clsGlobals.Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
        clsGlobals.Pref.bExportSelectItems = chkSelectRefs.Checked
        clsGlobals.Pref.bExportAutoReplaceFiles = chkAutoReplaceExistingFiles.Checked
        clsGlobals.Pref.bExportInform = chkNotifyNumberOfJobs.Checked
        clsGlobals.Pref.bExportSelectFlds = chkSelectFieldsToExport.Checked
        ' Preferences are changed and saved only on this path; Cancel leaves them untouched.
        clsGlobals.Pref.Write()

        ' Mirrors the just-saved field-selection choice into the global flag.
        clsGlobals.blnEEAsk = clsGlobals.Pref.bExportSelectFlds

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        HP.HelpNamespace = clsGlobals.HelpFile
        ' Opens the help file's keyword index at the "Exporting" entry.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Exporting")

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
