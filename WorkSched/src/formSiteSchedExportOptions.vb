' Lets the user set the export preferences held in the shared Pref object. Load copies Pref values
' into the checkboxes, and OK copies them back, saves them with Pref.Write and mirrors the
' field-selection flag into blnEEAsk. Cancel closes without touching Pref. The caller must set
' FileType before the form loads, because Load builds the captions from it and hides field
' selection for "Calendar".
Option Strict On
Imports WSCode.clsGlobals
Imports WSCode.clsExportExcel
Public Class formSiteSchedExportOptions
    Public FileType As String
    Private Sub formSiteScheduleExportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = FileType & " Site Schedule Export Options"
        Label1.Text = "This option will Export the '" & FileType & " Site Schedule Files' that you select to the directory you specify."

        chkDefaultDirectory.Checked = Pref.bExportUseDefaultDir
        chkSelectSites.Checked = Pref.bExportSelectItems
        chkAutoReplaceExistingFiles.Checked = Pref.bExportAutoReplaceFiles
        chkNotifyNumberOfJobs.Checked = Pref.bExportInform
        chkSelectFieldsToExport.Checked = Pref.bExportSelectFlds

        ' A hidden checkbox keeps the value loaded from Pref, so in the Calendar case OK saves the
        ' field-selection preference unchanged.
        If FileType = "Calendar" Then
            Me.chkSelectFieldsToExport.Visible = False
        Else
            Me.chkSelectFieldsToExport.Visible = True
        End If
      
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Pref.bExportUseDefaultDir = chkDefaultDirectory.Checked
		Pref.bExportSelectItems = chkSelectSites.Checked
        Pref.bExportAutoReplaceFiles = chkAutoReplaceExistingFiles.Checked
        Pref.bExportInform = chkNotifyNumberOfJobs.Checked
        Pref.bExportSelectFlds = chkSelectFieldsToExport.Checked

        Pref.Write()
        ' blnEEAsk comes from the imported shared modules and receives the same value that
        ' Pref.Write has just saved, so both agree once OK returns.
        blnEEAsk = Pref.bExportSelectFlds

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Exporting")
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
