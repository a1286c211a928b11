Partial Class formMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsmiEmailSitesCal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrintEmpsCal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrintSiteCal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGroupEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOpenExistingSSDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCreateNewSSDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCompanies As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmrReminderEmail As System.Windows.Forms.Timer
    Friend WithEvents tsmiImportCompany As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportCompanyAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportCompanySS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSitesAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportJobsAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportAssignmentsAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportTmemAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetWebAnnouncementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiJobDates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactBraveLioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
