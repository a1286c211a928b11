Partial Class formAllList
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbCustomerJobs As System.Windows.Forms.ComboBox
    Friend WithEvents DGJobs As System.Windows.Forms.DataGridView
    Friend WithEvents TC As System.Windows.Forms.TabControl
    Friend WithEvents grpBtnJobs As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbFunctionsRefs As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbFunctionsJobs As System.Windows.Forms.ComboBox
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbSiteJobs As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbRefRefs As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbDateJobs As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeleteJobsAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDeleteRefsAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSitesAllDisplayed As System.Windows.Forms.Button
End Class
