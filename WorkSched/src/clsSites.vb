' Keeps the company's site list in step with the database and maps imported rows onto new sites.
' GetNewItem makes the blank site SNew, and SetFieldValue then fills it column by column, so
' GetNewItem has to run before any field of a row is set. When the Customer column's lookup leaves
' ItemID at 0, a customer with that name is added, so a site import can also grow the customer
' list.
Imports System.Data.OleDb
Imports WSCode.LoadingDataSet
Imports GenSubs.Subs
Imports SW = System.Windows

Public Class clsSites : Inherits clsItems
    Dim S As clsSite
    Public SNew As clsSite
    Dim NCustomersAlreadyExist, NCustomersAdded As Integer
    Dim CustomerAddMess, MessCustomersAdded As String
    Sub New()
        CustomerAddMess = ""
        MessCustomersAdded = ""
        ListName = "Sites"
    End Sub
    ''' <summary>
    ''' Returns False and changes nothing when writing is off. The delete runs first so that
    ''' GetItemsFromDB reloads an empty list; the job list is then emptied through
    ''' XJobs.DeleteAllItems.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean
        If clsGlobals.NoWrite() Then Return False
        clsGlobals.Dbo.GenNonQuerySql("Delete from WS_Sites Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString)
        GetItemsFromDB() : XJobs.DeleteAllItems() : oItem.SetReloadFlags("D")
        Return True
    End Function
    Public Overrides Sub SetCols()
        ' An upper bound of 15 gives 16 slots, 0 to 15; each index is the j that SetFieldValue
        ' receives.
        NImpCols = 15 : ReDim ImpColNames(NImpCols) : ReDim ImpColLoc(NImpCols)
        ImpColNames(0) = "Site_ID"
        ImpColNames(1) = "CustomerName"
        ImpColNames(2) = "SiteName"
        ImpColNames(3) = "SiteType"
        ImpColNames(4) = "Class"
        ImpColNames(5) = "SiteContactFirstName"
        ImpColNames(6) = "SiteContactLastName"
        ImpColNames(7) = "SiteContactHomePhone"
        ImpColNames(8) = "SiteContactWorkPhone"
        ImpColNames(9) = "SiteContactCellPhone"
        ImpColNames(10) = "SiteContactEmail"
        ImpColNames(11) = "StreetAddr"
        ImpColNames(12) = "City"
        ImpColNames(13) = "State"
        ImpColNames(14) = "Zip"
        ImpColNames(15) = "DID"
    End Sub
    Public Overrides Function GetNewItem() As clsItem
        SNew = GetItemOfType() : INew = SNew : Return SNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsSite
    End Function
    Public Overrides Function DBSql(ByVal Db As WSCode.clsDbo) As String
        ' The left join keeps sites whose Customer_ID matches no customer, with a null
        ' CustomerName; the filter uses Cmp_ID2.
        Return "Select S.*,CustomerName from WS_Sites S left join WS_Customers C on S.Customer_ID=C.Customer_ID Where S.Cmp_ID=" & clsGlobals.Cmp_ID2.ToString
    End Function
    Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Try
            ' An empty cell leaves the field unset and still counts as success; column 0 (Site_ID)
            ' has no case, so an imported ID is never copied.
            If tmp.Length = 0 Then Return True
            Select Case j
                Case 1
                    XCustomers.FindItemWithText(tmp, C)
                    If C.ItemID = 0 Then
                        C = New clsCustomer
                        C.ItemID = 0 : C.Name = tmp
                        ' A customer made here has no DID in the source: it takes the next customer DID.
                        XCustomers.bCreateNextDIDs = True
                        XCustomers.AddItem(C, NCustomersAlreadyExist, CustomerAddMess, NCustomersAdded, MessCustomersAdded)
                    End If
                    SNew.CustomerName = tmp : SNew.CustomerID = C.ItemID
                Case 2 : SNew.SiteName = tmp
                Case 3 : SNew.SiteType = tmp
                Case 4 : SNew.Clss = tmp
                Case 5 : SNew.SiteContactFirstname = tmp
                Case 6 : SNew.SiteContactLastname = tmp
                Case 7 : SNew.SiteContactHomePhone = tmp
                Case 8 : SNew.SiteContactWorkPhone = tmp
                Case 9 : SNew.SiteContactCellPhone = tmp
                Case 10 : SNew.SiteContactEmail = tmp
                Case 11 : SNew.StreetAddr = tmp
                Case 12 : SNew.City = tmp
                Case 13 : SNew.State = tmp
                Case 14 : SNew.Zip = tmp
                ' "12" gives 12, while text such as "abc" throws into the Catch below.
                Case 15 : SNew.DID = CInt(tmp)
            End Select
        Catch ex As Exception
            ' Yes keeps the import going with this field unset; No returns False.
            If MessageBox.Show("Import Problem: " & ex.Message & vbCrLf & vbCrLf & "Do you want to continue the Importing " & ListName & "?", _
               "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return False
        End Try
        Return True
    End Function
End Class
