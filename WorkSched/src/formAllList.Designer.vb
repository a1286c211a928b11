Partial Class formAllList
    Inherits System.Windows.Forms.Form

    Public Shared pd As New Printing.PrintDocument

    Friend WithEvents lblRefsGridTitle As System.Windows.Forms.Label
    Friend WithEvents lblCustomersGridTitle As System.Windows.Forms.Label
    Friend WithEvents lblSitesGridTitle As System.Windows.Forms.Label
    Friend WithEvents btnShowAllJobs As System.Windows.Forms.Button
    Friend WithEvents btnShowAllRefs As System.Windows.Forms.Button
    Friend WithEvents btnShowAllSch As System.Windows.Forms.Button
    Friend WithEvents btnShowAllSites As System.Windows.Forms.Button
    Friend WithEvents btnDeleteJobsAll As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbSiteNameJobs As System.Windows.Forms.ComboBox
    Friend WithEvents ilAllView As System.Windows.Forms.ImageList
    Friend WithEvents chkAvailableTime As System.Windows.Forms.CheckBox
    Friend WithEvents dtStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnDeleteCustomersAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDeleteRefsAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteCustomersAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSitesAll As System.Windows.Forms.Button
    Friend WithEvents AsssTab As System.Windows.Forms.TabPage
    Friend WithEvents grpSelAsss As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbSiteNameAsss As System.Windows.Forms.ComboBox
    Friend WithEvents btnShowAllAsss As System.Windows.Forms.Button
    Friend WithEvents lblAsssGridTitle As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbDateAsss As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbSiteAsss As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFunctionsAsss As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbStatusAsss As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbCustomerAsss As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbRefAsss As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbJob_IDAsss As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbJob_IDJobs As System.Windows.Forms.ComboBox
    Friend WithEvents btnCreateSites As System.Windows.Forms.Button
    Friend WithEvents btnCreateJobs As System.Windows.Forms.Button
    Friend WithEvents SF1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbSiteType As System.Windows.Forms.ComboBox
    Friend WithEvents grpBtnAsss As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddAsss As System.Windows.Forms.Button
    Friend WithEvents btnSetAssignments As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAsssAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAsssAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDisplayAsss As System.Windows.Forms.Button
End Class
