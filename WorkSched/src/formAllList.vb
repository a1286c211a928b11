' Holds the shared state of a tabbed Windows Forms window: class-level strings, per-tab integer
' counters and DataTables, object references for spreadsheet work, shared printing state, and
' WithEvents control fields. No procedures appear here. Because the class is Partial, every other
' part of formAllList uses these members directly, and their values persist between event handlers
' for the life of the form instance. The Shared members are the exception: they are common to all
' instances.
Imports WSCode.CodeModule
Imports WSCode.Encryption
Imports GenSubs.GenModule
Imports ET.EEModule
Imports GenSubs.HelpModule
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.ComponentModel
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports System.IO

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These strings are fields rather than locals, so a value left in one survives from one call
    ''' to the next until it is overwritten. Each starts as Nothing.
    ''' </summary>
    Dim Sql As String
    Dim Sel As String
    Dim Fld As String
    Dim Whr As String
    Dim Frm As String
    Dim Ord As String
    Dim Grp As String
    Dim Lnk As String
    ''' <summary>
    ''' This two-dimensional String array has no bounds, so it stays Nothing until a ReDim or an
    ''' assignment sizes it. Indexing it before then throws a NullReferenceException.
    ''' </summary>
    Dim CVals(,) As String
    Dim IWidth As Integer
    Dim IHeight As Integer
    Dim ILoaded As Integer
    ''' <summary>
    ''' Date fields start at Date.MinValue rather than Nothing, so an unset date can't be told apart
    ''' from that value.
    ''' </summary>
    Dim dy As Date
    Dim d2 As Date
    ''' <summary>
    ''' Public, so code outside the form can read or set it on the instance.
    ''' </summary>
    Public FileDirectory As String

#Region "List"
    '#################################################################################################################################################
    ' LIST

    Dim IDNoList As Integer
    ''' <summary>
    ''' Each tab region repeats the same pattern: an integer pair and a DataTable. The integers
    ''' start at 0 and the tables start as Nothing until something assigns them.
    ''' </summary>
    Dim ILoadedList As Integer
    Public TblList As DataTable
    ''' <summary>
    ''' These references are typed As Object, so member calls on them are late-bound and resolved at
    ''' run time. A misspelled member only fails when that line executes.
    ''' </summary>
    Dim OExcelList As Object
    Dim OBookList As Object
    Dim OSheetList As Object
    ''' <summary>
    ''' These counters are plain Integers starting at 0, so adding past Integer.MaxValue raises an
    ''' OverflowException.
    ''' </summary>
    Dim IProcList As Integer
    Dim NColsList As Integer
    Dim NRowsList As Integer
    Dim IRecList As Integer

#End Region

#Region "Refs"
    '#################################################################################################################################################
    ' REFS

    Dim IDNoRefs As Integer
    Dim ILoadedRefs As Integer
    Public TblRefs As DataTable

#End Region

#Region "Teams"
    '#################################################################################################################################################
    ' TEAMS
    Dim IDNoTeams As Integer
    Dim ILoadedTeams As Integer
    Public TblTeams As DataTable

#End Region

#Region "Tmems"
    '#################################################################################################################################################
    ' TMEMS
    Dim IDNoTmems As Integer
    Dim ILoadedTmems As Integer
    Public TblTmems As DataTable

#End Region

#Region "Customers"
    '#################################################################################################################################################
    ' CUSTOMERS
    Dim IDNoCustomer As Integer
    Dim ILoadedCustomer As Integer
    Public TblCustomer As DataTable

#End Region

#Region "Sites"
    '#################################################################################################################################################
    ' SITES
    Dim IDNoSites As Integer
    Dim ILoadedSites As Integer
    Public TblSites As DataTable

#End Region

#Region "Jobs"
    '#################################################################################################################################################
    ' JOBS

    Dim IDNoJobs As Integer
    Dim ILoadedJobs As Integer
    Public TblJobs As DataTable
#End Region

#Region "Asss"
    '#################################################################################################################################################
    ' ASSIGNMENTS
    Dim IDNoAsss As Integer
    Dim ILoadedAsss As Integer
    ''' <summary>
    ''' Unlike the other tab tables, this one is Private, so code outside the class can't reach it.
    ''' </summary>
    Private TblAsss As DataTable

    ''' <summary>
    ''' Shared fields belong to the class, not to an instance, so every open formAllList sees the
    ''' same font, reader and file name. Closing or replacing the reader through one instance
    ''' affects all of them.
    ''' </summary>
    Public Shared PrintFont As Drawing.Font
    Public Shared FiletoPrint As StreamReader
    Public Shared PrintFilename As String


#End Region

    'MODULE VARIABLES FOR ALL TABS
    '============================================================
    Dim NumCombos As Integer
    ''' <summary>
    ''' A dynamic array with no bounds, so it stays Nothing until it is sized.
    ''' </summary>
    Dim ActualFldNames() As String

#Region "Designer"
    ''' <summary>
    ''' WithEvents lets Handles clauses in the class attach to these controls' events. Assigning a
    ''' different control to a field moves those handlers to the new control automatically.
    ''' </summary>
    Friend WithEvents btnDeleteAsss As Button
    Friend WithEvents DGAsss As DataGridView
    Friend WithEvents TeamsTab As TabPage
    Friend WithEvents grpBtnTeams As GroupBox
    Friend WithEvents btnDeleteTeamsAll As Button
    Friend WithEvents btnDeleteTeamsAllDisplayed As Button
    Friend WithEvents btnDisplayTeams As Button
    Friend WithEvents btnDeleteTeams As Button
    Friend WithEvents BtnAddTeams As Button
    Friend WithEvents DGTeams As DataGridView
    Friend WithEvents grpSelTeams As GroupBox
    Friend WithEvents btnShowAllTeams As Button
    Friend WithEvents lblTeamsGridTitle As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents cmbTeamTitle As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents cmbTeamType As ComboBox
    Friend WithEvents TMemsTab As TabPage
    Friend WithEvents grpBtnTmems As GroupBox
    Friend WithEvents btnDeleteTmemsAll As Button
    Friend WithEvents btnDeleteTmemsAllDisplayed As Button
    Friend WithEvents btnDisplayTmems As Button
    Friend WithEvents btnDeleteTmems As Button
    Friend WithEvents BtnAddTmems As Button
    Friend WithEvents grpSelTmems As GroupBox
    Friend WithEvents Label29 As Label
    Friend WithEvents cmbTeamTypeTmems As ComboBox
    Friend WithEvents btnShowAllTmems As Button
    Friend WithEvents lblTmemsGridTitle As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents cmbTeamTitleTmems As ComboBox
    Friend WithEvents DGTMems As DataGridView
    Friend WithEvents Label30 As Label
    Friend WithEvents cmbEmpTmems As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents cmbJobTitleAsss As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents cmbPrimaryTeamEmps As ComboBox
    Friend WithEvents ddlJobsOnOrAfter As ComboBox
    Friend WithEvents ddlAsssOnOrAfter As ComboBox
    Friend WithEvents chkShowImage As CheckBox
    Friend WithEvents lblAmtNotPaid As Label
    Friend WithEvents lblJobsGridTitle As Label
#End Region

End Class
