Partial Class formMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        bSendReminderEmailForce = False
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OF1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents stbMain As System.Windows.Forms.StatusBar
    Friend WithEvents pnlDBName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlDate As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ilsMain As System.Windows.Forms.ImageList
    Friend WithEvents SF1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExcelCurrentTab As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExcelRefSch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExcelSiteSch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMailRefSch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMailSiteSch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbListCurrentTab As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShowListAllForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCreateSites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCreateJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiProgramPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCreateNewDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOpenExistingDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DatabasePreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRefSchedules As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRefSchedulesExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSiteSchedules As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiQuickAdd As System.Windows.Forms.ToolStripMenuItem
End Class
