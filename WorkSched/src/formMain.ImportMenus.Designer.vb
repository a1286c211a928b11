Partial Class formMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsmiViewAssignments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAssignments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAssignmentsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAssignmentsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewTeamForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExportTeams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExportTeamsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExportTeamsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txmiExportTmems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txmiExportTmemsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txmiExportTmemsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewTmems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportRefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportRefsAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportRefsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportRefsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportTeams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportTeamsAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportTeamsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportTeamsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportTmem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportTmemExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportTmemText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSchools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSchoolsAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSchoolsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSchoolsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSitesExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSitesText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportJobsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromATextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportAssignments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportAssignmentsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportAssignmentsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDBStats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckAndSendReminderEmailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCalendar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiCalendar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmpSchedulesCal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSiteSchedulesCal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailEmpsCal As System.Windows.Forms.ToolStripMenuItem
End Class
