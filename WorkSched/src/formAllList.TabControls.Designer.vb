Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbCustomerType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbSiteName As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents EmpsTab As System.Windows.Forms.TabPage
    Friend WithEvents grpSelRefs As System.Windows.Forms.GroupBox
    Friend WithEvents cmbClassRefs As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCityRefs As System.Windows.Forms.ComboBox
    Friend WithEvents cmbActiveRefs As System.Windows.Forms.ComboBox
    Friend WithEvents DGRefs As System.Windows.Forms.DataGridView
    Friend WithEvents grpBtnRefs As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisplayRefs As System.Windows.Forms.Button
    Friend WithEvents btnDeleteRefs As System.Windows.Forms.Button
    Friend WithEvents btnAddRefs As System.Windows.Forms.Button
    Friend WithEvents CustomersTab As System.Windows.Forms.TabPage
    Friend WithEvents grpBtnCustomers As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisplayCustomer As System.Windows.Forms.Button
    Friend WithEvents btnDeleteCustomer As System.Windows.Forms.Button
    Friend WithEvents btnAddCustomer As System.Windows.Forms.Button
    Friend WithEvents grpSelCustomers As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCityCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStateCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents DGCustomers As System.Windows.Forms.DataGridView
    Friend WithEvents SitesTab As System.Windows.Forms.TabPage
    Friend WithEvents grpBtnSites As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisplaySites As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSites As System.Windows.Forms.Button
    Friend WithEvents btnAddSites As System.Windows.Forms.Button
    Friend WithEvents grpSelSites As System.Windows.Forms.GroupBox
    Friend WithEvents cmbClassSites As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustomerSites As System.Windows.Forms.ComboBox
    Friend WithEvents DGSites As System.Windows.Forms.DataGridView
    Friend WithEvents JobsTab As System.Windows.Forms.TabPage
    Friend WithEvents btnDisplayJobs As System.Windows.Forms.Button
    Friend WithEvents btnDeleteJobs As System.Windows.Forms.Button
    Friend WithEvents btnAddJobs As System.Windows.Forms.Button
    Friend WithEvents grpSelJobs As System.Windows.Forms.GroupBox
    Friend WithEvents cmbStatusJobs As System.Windows.Forms.ComboBox
End Class
