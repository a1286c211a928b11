' Options dialog shown before emailing site schedule files: Load fills three check boxes from
' clsGlobals.Pref, OK stores them back and calls Pref.Write, and Cancel only closes. FileType has
' to be assigned before Load runs, because the caption and explanation text are built from it.
Imports System.Windows.Forms
Imports System
Imports System.Data.SqlClient
Imports GenSubs
Imports WSCode
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing

Public Class formSiteSchedMailOptions
    Public FileType As String

    Private Sub formSiteMailOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Mail " & FileType & " Site Schedules Options"
        Me.Label1.Text = "This option will Email the " & FileType & " Site Schedule Files that were written to disk to the SiteContactes for the Sites that you select."
        Me.chkDefaultDirectory.Checked = clsGlobals.Pref.bExportUseDefaultDir
        ' chkSelectSites is backed by bExportSelectItems, the same preference the employee print
        ' options show as chkSelectRefs, so a change saved here also shows up there.
        Me.chkSelectSites.Checked = clsGlobals.Pref.bExportSelectItems
        Me.chkNotifyConfirmSent.Checked = clsGlobals.Pref.bExportInform
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        clsGlobals.Pref.bExportUseDefaultDir = Me.chkDefaultDirectory.Checked
        clsGlobals.Pref.bExportSelectItems = Me.chkSelectSites.Checked
        clsGlobals.Pref.bExportInform = Me.chkNotifyConfirmSent.Checked
        clsGlobals.Pref.Write()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Mailing")
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
