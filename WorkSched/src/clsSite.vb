' Models one customer site as a stored record and builds the SQL text that inserts, updates, looks
' up, lists and deletes it in the WS_Sites table, joined to WS_Customers for the customer name.
' GetData loads a row produced by the GetFldsFromDBSql select into the public fields, and the
' Add/Save SQL builders write those same fields back. Every text value is put into SQL through
' SqlText. Removal is split in two: IsOkToRemoveFromDB asks the user first, then RemoveFromDB
' deletes the site together with its jobs and their assignments.
Imports System.Data.OleDb
<System.Serializable()> _
Public Class clsSite
    Inherits clsItem

    Public CustomerID As Integer = 0
    Public SiteName As String = ""
    Public SiteContactFirstname As String = ""
    Public SiteContactLastname As String = ""
    Public SiteContactHomePhone As String = ""
    Public SiteContactWorkPhone As String = ""
    Public SiteContactCellPhone As String = ""
    Public SiteContactEmail As String = ""
    Public SiteType As String = ""
    Public Clss As String = ""
    Public CustomerName As String = ""
    Public StreetAddr As String = ""
    Public City As String = ""
    Public State As String = ""
    Public Zip As String = ""

    Public Sub New()
        MyBase.New()
        ItemID = 0
        DIDfld = "SiteDID"
    End Sub

    Public Overrides ReadOnly Property TextA() As String
        Get
            ' The customer name is looked up only while CustomerName is empty, and the result is
            ' stored in CustomerName, so later reads skip the lookup. If the customer is not in
            ' XCustomers, the name stays empty and the text starts with a space, e.g. " North
            ' Yard".
            If CustomerName.Length = 0 Then
                If Not XCustomers.oItems.Contains(CustomerID) Then
                    ' Assume Customer file not Set Up Yet
                Else
                    C = XCustomers.oItems(CustomerID)
                    CustomerName = C.Name
                End If
            End If

            TextA = CustomerName & " " & SiteName
        End Get
    End Property
    ' Empty for a site with neither a customer nor a site name: an import does not add it.
    Public Overrides ReadOnly Property TextARaw() As String
        Get
            Return (CustomerName & " " & SiteName).Trim
        End Get
    End Property
    Public ReadOnly Property Address() As String
        Get
            ' Street, city, state and zip are joined with commas except before the zip, e.g. "12
            ' Main St, Springfield, IL 62701"; SiteAddress below puts a comma before the zip as
            ' well.
            Address = StreetAddr & ", " & City & ", " & State & " " & Zip
        End Get
    End Property

    Private Shared Function SqlText(ByVal s As String) As String
        ' Doubles each single quote so a value such as O'Neil becomes O''Neil and stays inside its
        ' quoted SQL literal. Nothing becomes an empty literal.
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

    Public Overrides Function AddtoDBSql() As String
        ' The column list and the value list must stay in the same order. CustomerID, Cmp_ID and
        ' DID are numbers and are written unquoted.
        AddtoDBSql = "Insert into WS_Sites (Cmp_ID,DID,Customer_ID,SiteName,SiteType,Class,StreetAddr,City,State,Zip,SiteContactFirstname,SiteContactLastname,SiteContactHomePhone,SiteContactWorkPhone,SiteContactCellPhone,SiteContactEmail) values (" & _
        Cmp_ID.ToString & "," & DID.ToString & "," & CustomerID & ",'" & _
        SqlText(SiteName) & "','" & _
        SqlText(SiteType) & "','" & _
        SqlText(Clss) & "','" & _
        SqlText(StreetAddr) & "','" & _
        SqlText(City) & "','" & _
        SqlText(State) & "','" & _
        SqlText(Zip) & "','" & _
        SqlText(SiteContactFirstname) & "','" & _
        SqlText(SiteContactLastname) & "','" & _
        SqlText(SiteContactHomePhone) & "','" & _
        SqlText(SiteContactWorkPhone) & "','" & _
        SqlText(SiteContactCellPhone) & "','" & _
        SqlText(SiteContactEmail) & "')"
    End Function

    Public Overrides Function SavetoDBSql() As String
        ' Updates every editable column of the row whose Site_Id is ItemID, but leaves Cmp_ID and
        ' DID unchanged.
        SavetoDBSql = "Update WS_Sites Set Customer_ID=" & CustomerID & ",SiteName='" & _
        SqlText(SiteName) & "',Class='" & _
        SqlText(Clss) & "',StreetAddr='" & _
        SqlText(StreetAddr) & "',City='" & _
        SqlText(City) & "',State='" & _
        SqlText(State) & "',Zip='" & _
        SqlText(Zip) & "',SiteType='" & _
        SqlText(SiteType) & "',SiteContactFirstname='" & _
        SqlText(SiteContactFirstname) & "',SiteContactLastname='" & _
        SqlText(SiteContactLastname) & "',SiteContactHomePhone='" & _
        SqlText(SiteContactHomePhone) & "',SiteContactWorkPhone='" & _
        SqlText(SiteContactWorkPhone) & "',SiteContactCellPhone='" & _
        SqlText(SiteContactCellPhone) & "',SiteContactEmail='" & _
        SqlText(SiteContactEmail) & "'where Site_Id=" & ItemID
    End Function
    Public Overrides Function RemoveFromDB() As Boolean
        Dim sSQL As String

        ' When NoWrite() is true the function exits without setting its result, so it returns
        ' False.
        If NoWrite() Then Exit Function

        Try
            sSQL = "Delete from WS_Sites where Site_Id=" & ItemID
            Dbo.GenNonQuerySql(sSQL)

            ' Job IDs are read from WS_Jobs before those jobs are deleted, so each job's rows in
            ' WS_Assignments can still be found. Deleting the jobs first would leave their
            ' assignments behind.
            sSQL = "Select Job_ID From WS_Jobs where WS_Jobs.Site_ID=" & ItemID
            Dr = Dbo.GenGetReader(sSQL)
            While Dr.Read
                sSQL = "Delete from WS_Assignments where Job_ID=" & Dr.Item(0).ToString
                Dbo.GenNonQuerySql(sSQL)
            End While
            ' The reader is closed before the final delete on WS_Jobs, the table it was reading.
            Dr.Close()

            sSQL = "Delete from WS_Jobs where WS_Jobs.Site_ID=" & ItemID
            Dbo.GenNonQuerySql(sSQL)
            SetReloadFlags("D")

            RemoveFromDB = True
        Catch ex As Exception
            ' Any failure in the sequence shows this message and returns False. Deletes that
            ' already ran before the failure are not undone here.
            MessageBox.Show("Unable to read" & " Jobs/Sites" & " Table in Database." & vbNewLine & "Table may be in Edit mode.")
            RemoveFromDB = False
        End Try
    End Function

    Public Overrides Function GetFldsFromDBSql() As String
        ' A left join keeps sites whose Customer_ID has no matching customer; for them
        ' CustomerName is null. With '+' concatenation a null CustomerName also makes ItemText
        ' null, and GetData then leaves ItemText as "".
        GetFldsFromDBSql = "Select WS_Sites.*,WS_Customers.CustomerName,WS_Customers.CustomerName+' '+WS_Sites.SiteName as ItemText from WS_Sites left join WS_Customers on WS_Sites.Customer_ID=WS_Customers.Customer_ID "

    End Function

    Public Overrides Function GetItemFromDBSql() As String
        GetItemFromDBSql = GetFldsFromDBSql() & " where Site_Id=" & ItemID
    End Function
    
    Public Overrides Function GetItemIDFromDBSql() As String

        ' Identifies a site by its customer, its name and its company. Two sites with the same
        ' name under one customer would return more than one Site_ID.
        GetItemIDFromDBSql = "Select Site_ID From WS_Sites Where Customer_ID=" & CustomerID.ToString & " and SiteName='" & SqlText(SiteName) & "' " & " and Cmp_ID=" & Cmp_ID.ToString
    End Function
    
    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is placed between the company filter and the ORDER BY, so it must be empty
        ' or text that continues the WHERE clause.
        GetItemsFromDBSql = GetFldsFromDBSql() & " Where WS_Sites.Cmp_ID=" & Cmp_ID.ToString & Constraints & " Order by CustomerName, WS_Sites.SiteName "
    End Function
    
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        ' Every field is reset before the row is read, so a null column leaves a default value
        ' rather than one from a previously loaded row. State defaults to DBPrefs.gState instead
        ' of an empty string.
        ItemID = Rw.Item("Site_ID")
        ItemText = ""
        CustomerID = 0
        SiteName = ""
        SiteType = ""
        Clss = ""
        StreetAddr = ""
        City = ""
        State = DBPrefs.gState
        Zip = ""
        SiteContactFirstname = ""
        SiteContactLastname = ""
        SiteContactHomePhone = ""
        SiteContactWorkPhone = ""
        SiteContactCellPhone = ""
        SiteContactEmail = ""
        CustomerName = ""

        If Not IsDBNull(Rw.Item("DID")) Then DID = Rw.Item("DID")
        If Not IsDBNull(Rw.Item("ItemText")) Then ItemText = Rw.Item("ItemText")
        If Not IsDBNull(Rw.Item("Customer_ID")) Then CustomerID = Rw.Item("Customer_ID")
        If Not IsDBNull(Rw.Item("SiteName")) Then SiteName = Rw.Item("SiteName")
        If Not IsDBNull(Rw.Item("Class")) Then Clss = Rw.Item("Class")
        If Not IsDBNull(Rw.Item("StreetAddr")) Then StreetAddr = Rw.Item("StreetAddr")
        If Not IsDBNull(Rw.Item("City")) Then City = Rw.Item("City")
        If Not IsDBNull(Rw.Item("State")) Then State = Rw.Item("State")
        If Not IsDBNull(Rw.Item("Zip")) Then Zip = Rw.Item("Zip")
        If Not IsDBNull(Rw.Item("SiteType")) Then SiteType = Rw.Item("SiteType")
        If Not IsDBNull(Rw.Item("SiteContactFirstname")) Then SiteContactFirstname = Rw.Item("SiteContactFirstname")
        If Not IsDBNull(Rw.Item("SiteContactLastname")) Then SiteContactLastname = Rw.Item("SiteContactLastname")
        If Not IsDBNull(Rw.Item("SiteContactHomePhone")) Then SiteContactHomePhone = Rw.Item("SiteContactHomePhone")
        If Not IsDBNull(Rw.Item("SiteContactWorkPhone")) Then SiteContactWorkPhone = Rw.Item("SiteContactWorkPhone")
        If Not IsDBNull(Rw.Item("SiteContactCellPhone")) Then SiteContactCellPhone = Rw.Item("SiteContactCellPhone")
        If Not IsDBNull(Rw.Item("SiteContactEmail")) Then SiteContactEmail = Rw.Item("SiteContactEmail")
        If Not IsDBNull(Rw.Item("CustomerName")) Then CustomerName = Rw.Item("CustomerName")
    End Sub

    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim bRemove As Boolean = True
        Dim sSQL As String, DT As DataTable

        Try
            sSQL = "Select * from WS_Jobs where WS_Jobs.Site_ID=" & ItemID
            DT = Dbo.GetTab(sSQL, "RefJobs")
            ' When the site has jobs, the user is always asked, whatever bAsk is, and the message
            ' warns that the jobs will go too. With no jobs, bAsk decides between a plain
            ' confirmation and removing without asking.
            If DT.Rows.Count > 0 Then
                bRemove = MessageBox.Show(Text & " is currently assigned to " & DT.Rows.Count & " Job(s)." & vbCrLf & "Do you still want to delete the Site (and its Jobs)?", "Delete " & Text & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
            Else
                If bAsk Then
                    bRemove = MessageBox.Show("Delete Site: " & Text & "?", "Delete Site?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                Else
                    bRemove = True
                End If
            End If

            Return bRemove
        Catch ex As Exception
            MessageBox.Show("Unable to read" & " Jobs" & " Table in Database." & vbNewLine & "Table may be in Edit mode.")
            ' A failed query of WS_Jobs blocks the removal by returning False.
            IsOkToRemoveFromDB = False
        End Try
    End Function
    
    Public Overrides Function GetItemTextFromDBSql() As String
        Dim sSQL As String
        ' Filters by company, customer and exact site name. This is the same key that
        ' GetItemIDFromDBSql uses, but here it returns the full joined fields.
        sSQL = GetFldsFromDBSql() & " Where WS_Sites.Cmp_ID=" & Cmp_ID.ToString & " and WS_Sites.Customer_ID=" & CustomerID.ToString & " and SiteName='" & SqlText(SiteName) & "'"
        Return sSQL
    End Function

    Public Overrides Sub Show(ByVal SiteNum As Integer)

        ' One entry or none in XCustomers counts as no customers, and the site form is not opened.
        If XCustomers.oItems.Count <= 1 Then
            MessageBox.Show("No possible Customer Sites exist because no Customers are currently defined.", "No Customers Exist", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Any previous form is disposed and a new one is built on every call. Setup runs before
        ' ShowItem is set, and ShowDialog blocks until the form closes.
        If frmSite IsNot Nothing Then frmSite.Dispose()
        frmSite = New formSiteAddEdit
        frmSite.WindowState = FormWindowState.Normal
        frmSite.Setup()
        frmSite.ShowItem = SiteNum
        frmSite.BringToFront()
        frmSite.ShowDialog()
    End Sub
    Public Function SiteAddress() As String
        Return StreetAddr & ", " & City & ", " & State & ", " & Zip
    End Function
End Class
