' Holds customer records for the work schedule, split into a list class that drives import and
' bulk deletion and a single-customer class that builds the SQL for its own row in WS_Customers.
' During import, GetNewItem puts a fresh customer in CNew and SetFieldValue fills it one column at
' a time, using the column index that SetCols assigns to each name. Every query is scoped to one
' company through Cmp_ID, except DBSql, which reads the import source with Cmp_ID2. A customer row
' is only removed after IsOkToRemoveFromDB finds no rows for it in WS_Sites.
Option Strict On
Option Explicit On
Imports System.Data.OleDb
Imports WSCode
Imports GenSubs
Public Class clsCustomers : Inherits clsItems
    Private C As clsCustomer
    ''' <summary>
    ''' Customer being filled or defaulted; GetNewItem replaces it and SetNewRecordDefaults may
    ''' point it at an existing list entry.
    ''' </summary>
    Public CNew As clsCustomer
    Public Sub New()
        ListName = "Customers"
        SetCols()
    End Sub
    ''' <summary>
    ''' When ID is not in oItems, CNew is left as it was, so the defaults go to whatever customer it
    ''' already holds, or to none if it is Nothing.
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ByVal ID As Integer)
        'Setup default values for a new record
        If oItems.Contains(ID) Then
            CNew = DirectCast(oItems.Item(ID), clsCustomer)
        End If
        If Not CNew Is Nothing Then
            CNew.Name = "(new)"
            ' Same fallback state that GetData uses when the State column is NULL.
            CNew.State = DBPrefs.gState
        End If
    End Sub
    Public Overrides Sub SetCols()
        ' NImpCols is the highest index, not a count: ReDim makes 14 slots, 0 through 13, and each
        ' index must match its Case number in SetFieldValue.
        NImpCols = 13
        ReDim ImpColNames(NImpCols)
        ReDim ImpColLoc(NImpCols)
        ' Index 0 has no Case in SetFieldValue, so a source Customer_ID is located but never
        ' copied onto the customer.
        ImpColNames(0) = "Customer_ID"
        ImpColNames(1) = "CustomerName"
        ImpColNames(2) = "StreetAddr"
        ImpColNames(3) = "City"
        ImpColNames(4) = "State"
        ImpColNames(5) = "Zip"
        ImpColNames(6) = "Phone"
        ImpColNames(7) = "CustContactFirstName"
        ImpColNames(8) = "CustContactLastName"
        ImpColNames(9) = "CustContactPhone"
        ImpColNames(10) = "CustContactCellPhone"
        ImpColNames(11) = "Email"
        ImpColNames(12) = "CustomerType"
        ImpColNames(13) = "DID"
    End Sub
    ''' <summary>
    ''' Returns False and leaves the database untouched when NoWrite() is set; otherwise it deletes
    ''' this company's customers, reloads the now empty list, then clears the sites list as well.
    ''' </summary>
    Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Return False
        Dbo.GenNonQuerySql("Delete from WS_Customers Where Cmp_ID=" & Cmp_ID.ToString)
        GetItemsFromDB()
        XSites.DeleteAllItems()
        oItem.SetReloadFlags("D")
        Return True
    End Function
    ''' <summary>
    ''' CNew and INew end up as the same object, so the typed field writes in SetFieldValue are what
    ''' the base code sees through INew.
    ''' </summary>
    Public Overrides Function GetNewItem() As clsItem
        ' Set all properties of a new item
        CNew = DirectCast(GetItemOfType(), clsCustomer)
        INew = CNew
        Return CNew
    End Function
    ' Stubs to create a clsCustomer
    Overloads Overrides Function GetItemOfType() As clsItem
        Return New clsCustomer
    End Function
    ''' <summary>
    ''' Unlike the other queries, this one filters on Cmp_ID2, the company of the import source.
    ''' </summary>
    Overrides Function DBSql(ByVal Db As clsDbo) As String
        Return "Select * from WS_Customers Where Cmp_ID=" & Cmp_ID2.ToString
    End Function
    ''' <summary>
    ''' Takes one source value per call; j is the column index from SetCols. Only DID is converted,
    ''' so only a bad number such as "12a" for column 13 raises here. The user then chooses: Yes
    ''' returns True and the import goes on, No returns False.
    ''' </summary>
    Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        'Set Field value for item.
        Try
            ' An empty value leaves the field at its default instead of clearing it.
            If tmp.Length = 0 Then Return True
            Select Case j
                Case 1 : CNew.Name = tmp
                Case 2 : CNew.StreetAddr = tmp
                Case 3 : CNew.City = tmp
                Case 4 : CNew.State = tmp
                Case 5 : CNew.Zip = tmp
                Case 6 : CNew.Phone = tmp
                Case 7 : CNew.CustContactFirstName = tmp
                Case 8 : CNew.CustContactLastName = tmp
                Case 9 : CNew.CustContactPhone = tmp
                Case 10 : CNew.CustContactCellPhone = tmp
                Case 11 : CNew.Email = tmp
                Case 12 : CNew.CustomerType = tmp
                Case 13 : CNew.DID = CInt(tmp)
                Case Else
            End Select
        Catch ex As Exception
            If MessageBox.Show("Import Problem: " & ex.Message & ControlChars.CrLf &
               ControlChars.CrLf & "Do you want to continue the Importing " & ListName & "?",
              "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Return False
        End Try
        Return True
    End Function
End Class
''' <summary>
''' One customer row. Each text field starts as "" so the SQL builders never see Nothing from a
''' fresh object.
''' </summary>
<Serializable()> Public Class clsCustomer
    Inherits clsItem
    Public Name As String = ""
    Public StreetAddr As String = ""
    Public City As String = ""
    Public State As String = ""
    Public Zip As String = ""
    Public Phone As String = ""
    Public CustContactFirstName As String = ""
    Public CustContactLastName As String = ""
    Public CustContactPhone As String = ""
    Public CustContactCellPhone As String = ""
    Public Email As String = ""
    Public CustomerType As String = ""
    Public Sub New()
        ' ItemID stays 0 until GetData reads Customer_ID from a row.
        Me.ItemID = 0
        DIDfld = "CustDID"
    End Sub
    ''' <summary>
    ''' The customer name is the item's display text.
    ''' </summary>
    Public Overrides ReadOnly Property TextA() As String
        Get
            Return Name
        End Get
    End Property
    'Doubles single quotes so a value can be placed inside a SQL string literal.
    Private Shared Function SqlText(ByVal s As String) As String
        ' Nothing becomes "", and each quote is doubled, so O'Brien is written as O''Brien and the
        ' literal cannot end early.
        Return If(s, "").Replace("'", "''")
    End Function
    Public Overrides Function AddtoDBSql() As String
        ' Customer_ID is not supplied; GetItemIDFromDBSql can find the row again by name and
        ' Cmp_ID. Cmp_ID and DID are numbers and go in unquoted.
        Return "Insert into WS_Customers (Cmp_ID,DID,CustomerName,StreetAddr,City,State,Zip," &
                "Phone,CustContactFirstName,CustContactLastName,CustContactPhone,CustContactCellPhone,Email,CustomerType) values (" &
                Cmp_ID.ToString & "," & DID.ToString & ",'" & SqlText(Name) & "','" & SqlText(StreetAddr) & "','" &
                SqlText(City) & "','" & SqlText(State) & "','" & SqlText(Zip) & "','" &
                SqlText(Phone) & "','" & SqlText(CustContactFirstName) & "','" & SqlText(CustContactLastName) & "','" &
                SqlText(CustContactPhone) & "','" & SqlText(CustContactCellPhone) & "','" & SqlText(Email) & "','" & SqlText(CustomerType) & "')"
    End Function
    Public Overrides Function SavetoDBSql() As String
        ' Changes only the descriptive columns of the row matching ItemID; Cmp_ID and DID are not
        ' updated.
        Return "Update WS_Customers Set CustomerName='" & SqlText(Name) & "',StreetAddr='" & SqlText(StreetAddr) &
                "',City='" & SqlText(City) & "',State='" & SqlText(State) & "',Zip='" & SqlText(Zip) &
                "',Phone='" & SqlText(Phone) &
                "',CustContactFirstName='" & SqlText(CustContactFirstName) &
                "',CustContactLastName='" & SqlText(CustContactLastName) &
                "',CustContactPhone='" & SqlText(CustContactPhone) &
                "',CustContactCellPhone='" & SqlText(CustContactCellPhone) &
                "',Email='" & SqlText(Email) &
                "',CustomerType='" & SqlText(CustomerType) &
               "' where Customer_ID=" & ItemID
    End Function
    ''' <summary>
    ''' Returns False if WS_Sites cannot be read, if the customer has any sites, or if the user
    ''' answers No when bAsk is True. With bAsk False and no sites it returns True without asking.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim ok As Boolean = True
        Dim Sql As String
        Dim N As Integer
        'Check to see if any sites exist for this customer.
        Try
            Sql = "Select * from WS_Sites where WS_Sites.Customer_ID=" & CStr(Me.ItemID)
            Dr = Dbo.GenGetReader(Sql)
            N = 0
            ' Counts rows by reading each one; N only matters as zero or not zero and as the
            ' number shown to the user.
            Do While Dr.Read
                N = N + 1
            Loop
            Dr.Close()
        Catch ex As Exception
            MessageBox.Show("Unable to read Sites Table in Database." & ControlChars.CrLf & _
                            "Table may be in Edit mode.")
            Return False
        End Try
        Try
            If N > 0 Then
                ' With 2 sites the message reads "has 2 Site(s)" and deletion is refused.
                MessageBox.Show("The Customer: " & Me.Name & " has " & CStr(N) & " Site(s).  " & _
                                "You must first delete the Sites.")
                ok = False
            ElseIf bAsk Then ' Ask to remove customer
                ok = MessageBox.Show("Delete Customer: " & Me.Text & "?", "Delete Customer?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            Else
                ok = True
            End If
            Return ok
        Catch ex As Exception
            MessageBox.Show("Error Checking if it's ok to delete Customer: " & Me.Name & " ." & ControlChars.CrLf & _
                                ex.Message)
            Return False
        End Try
    End Function
    Public Overrides Function RemoveFromDBSql() As String
        Return "Delete from WS_Customers where WS_Customers.Customer_ID=" & ItemID
    End Function
    Public Overrides Function GetFldsFromDBSql() As String
        ' Repeats the name under the alias ItemText; it has no WHERE clause, so the callers below
        ' append their own.
        Return "Select *, CustomerName+'' as ItemText from WS_Customers "
    End Function
    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where Customer_Id=" & ItemID
    End Function
    Public Overrides Function GetItemIDFromDBSql() As String
        Return "Select Customer_ID From WS_Customers Where CustomerName='" & SqlText(Name) & "' " &
            " and Cmp_ID=" & Cmp_ID.ToString
    End Function
    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is placed straight after the Cmp_ID test, so it must be empty or begin with
        ' its own "and".
        Return GetFldsFromDBSql() & " Where Cmp_ID=" & Cmp_ID.ToString & Constraints &
            " Order by CustomerName "
    End Function
    ''' <summary>
    ''' Resets every text field first so a NULL column gives the default rather than a value left
    ''' from an earlier row. State falls back to DBPrefs.gState and CustomerType to "HS". DID is not
    ''' reset, so a NULL DID keeps the object's earlier value.
    ''' </summary>
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        ' Customer_ID is read without a NULL check.
        Me.ItemID = CInt(Rw("Customer_ID"))
        Me.ItemText = ""
        Me.Name = ""
        Me.StreetAddr = ""
        Me.City = ""
        Me.State = DBPrefs.gState
        Me.Zip = ""
        Me.Phone = ""
        Me.CustContactFirstName = ""
        Me.CustContactLastName = ""
        Me.CustContactPhone = ""
        Me.CustContactCellPhone = ""
        Me.Email = ""
        Me.CustomerType = "HS"
        If Not IsDBNull(Rw("DID")) Then Me.DID = CInt(Rw("DID"))
        If Not IsDBNull(Rw("CustomerName")) Then Me.ItemText = CStr(Rw("CustomerName"))
        If Not IsDBNull(Rw("CustomerName")) Then Me.Name = CStr(Rw("CustomerName"))
        If Not IsDBNull(Rw("StreetAddr")) Then Me.StreetAddr = CStr(Rw("StreetAddr"))
        If Not IsDBNull(Rw("City")) Then Me.City = CStr(Rw("City"))
        If Not IsDBNull(Rw("State")) Then Me.State = CStr(Rw("State"))
        If Not IsDBNull(Rw("Zip")) Then Me.Zip = CStr(Rw("Zip"))
        If Not IsDBNull(Rw("Phone")) Then Me.Phone = CStr(Rw("Phone"))
        If Not IsDBNull(Rw("CustContactFirstName")) Then Me.CustContactFirstName = CStr(Rw("CustContactFirstName"))
        If Not IsDBNull(Rw("CustContactLastName")) Then Me.CustContactLastName = CStr(Rw("CustContactLastName"))
        If Not IsDBNull(Rw("CustContactPhone")) Then Me.CustContactPhone = CStr(Rw("CustContactPhone"))
        If Not IsDBNull(Rw("CustContactCellPhone")) Then Me.CustContactCellPhone = CStr(Rw("CustContactCellPhone"))
        If Not IsDBNull(Rw("Email")) Then Me.Email = CStr(Rw("Email"))
        If Not IsDBNull(Rw("CustomerType")) Then Me.CustomerType = CStr(Rw("CustomerType"))
    End Sub
    Public Overrides Function GetItemTextFromDBSql() As String
        ' Compares names without regard to case by uppercasing both sides: ItemText "acme" is
        ' matched as 'ACME' against the uppercased column.
        Return GetFldsFromDBSql() & " Where Cmp_ID=" & Cmp_ID.ToString & " and " &
            Dbo.SqlUpper() & "(CustomerName)='" & SqlText(ItemText.ToUpper) & "' "
    End Function
    Public Overrides Sub Show(ByVal RefNum As Integer)
        'Shows AddEdit screen for this item.
        If frmSch IsNot Nothing Then frmSch.Dispose()
        ' Any earlier form is disposed first, and a new one is built for each call.
        frmSch = New formCustomerAddEdit
        frmSch.WindowState = FormWindowState.Normal
        ' Items are loaded before ShowItem selects RefNum; ShowDialog then blocks until the form
        ' closes.
        frmSch.LoadItems()
        frmSch.ShowItem = RefNum
        frmSch.BringToFront()
        frmSch.ShowDialog()
    End Sub
End Class
