Partial Class formQuickAdd
    Inherits System.Windows.Forms.Form

    Public NSlots As Integer = 10
    Public Emps(NSlots) As clsEmployee
    Public Custs(NSlots) As clsCustomer
    Public Teams(NSlots) As clsTeam
    Public Tmems(NSlots) As clsTmem
    Public Sites(NSlots) As clsSite
    Public Jobs(NSlots) As clsJob
    Public Asss(NSlots) As clsAss

    Public cmbTMEmps(NSlots) As ComboBox
    Public cmbTMTeams(NSlots) As ComboBox
    Public cmbJobsCSs(NSlots) As ComboBox
    Public cmbJobsCusts(NSlots) As ComboBox
    Public cmbAsssJobs(NSlots) As ComboBox
    Public cmbAsssEmps(NSlots) As ComboBox

    Friend WithEvents btnAsssAdd As System.Windows.Forms.Button
    Friend WithEvents Label57 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EmpsTab As System.Windows.Forms.TabPage
    Friend WithEvents grpBtnRefs As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefsSave As System.Windows.Forms.Button
    Friend WithEvents CustsTab As System.Windows.Forms.TabPage
    Friend WithEvents TeamsTab As System.Windows.Forms.TabPage
    Friend WithEvents JobsTab As System.Windows.Forms.TabPage
    Friend WithEvents TC As System.Windows.Forms.TabControl
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
End Class
