' Base record class for company-scoped tables: it holds the shared fields, builds SQL text through
' overridable *Sql functions that derived record types replace, and runs that SQL through Dbo.
' AddtoDB, SavetoDB and RemoveFromDB each return False without touching the database when
' NoWrite() is true. After a successful write, each of them calls SetReloadFlags with "A", "S" or
' "D" to mark which cached lists must be reloaded. An add runs in a fixed order: optionally take
' the next DID, insert, then read back the new ID by matching the item text. The public reader Dr
' is shared by the read methods.
Option Explicit On
Imports System.Data.OleDb

Public Class clsItem
    Implements IComparable

    ''' <summary>
    ''' 0 means not yet stored; Text shows "(new)" for it.
    ''' </summary>
    Public ItemID As Integer = 0
    Public DID As Integer = 0
    ''' <summary>
    ''' Name of the WS_Companys column that holds this type's DID counter, used by NextDID.
    ''' </summary>
    Public DIDfld As String = ""
    Public ItemText As String = ""
    Public ItemInfo1 As String = ""
    Public ItemInfo2 As String
    Public AddDate As Date = Now
    Public ActiveFlag As String
    Dim Ic As Integer
    Public bInGrid As Boolean
    Public Dr As OleDbDataReader
    Public Dr2 As OleDbDataReader
    Public DT As DataTable
    Public Drow As DataRow
    ''' <summary>
    ''' Appended verbatim after the Cmp_ID filter in GetItemsFromDBSql, so it must begin with its
    ''' own " and ...".
    ''' </summary>
    Public Constraints As String = ""

    'Constructors

    Sub New()

    End Sub

    Sub New(ID As Integer)
        ItemID = ID
    End Sub

    ''' <summary>
    ''' Marks global lists for reload based on the concrete type and the operation code: "A" add,
    ''' "S" save, "D" delete. For example, a clsTeam with "S" sets the Teams, Tmems, Emps and Jobs
    ''' flags, while "A" sets only Teams and Tmems.
    ''' </summary>
    Sub SetReloadFlags(strFunction As String)
        Dim tmp1 As String

        tmp1 = strFunction

        If TypeOf Me Is clsEmployee Then
            blnEmpsChanged = True
            blnTeamsChanged = True
            blnTmemsChanged = True

            If tmp1 = "D" Then
                blnJobsChanged = True
                blnAsssChanged = True
            End If

        ElseIf TypeOf Me Is clsTeam Then
            blnTeamsChanged = True
            blnTmemsChanged = True
            If tmp1 <> "A" Then
                blnEmpsChanged = True
                blnJobsChanged = True
            End If

        ElseIf TypeOf Me Is clsTmem Then
            blnTmemsChanged = True

            Select Case tmp1
                Case "A"
                    blnTeamsChanged = True
                Case "D"
                    blnEmpsChanged = True
                    blnTeamsChanged = True
            End Select

        ElseIf TypeOf Me Is clsCustomer Then
            blnCustomersChanged = True
            If tmp1 <> "A" Then blnSitesChanged = True

        ElseIf TypeOf Me Is clsSite Then
            blnSitesChanged = True
            If tmp1 <> "A" Then
                blnJobsChanged = True
                blnAsssChanged = True
            End If
        ElseIf TypeOf Me Is clsJob Then
            blnJobsChanged = True
            blnAsssChanged = True

        ElseIf TypeOf Me Is clsAss Then
            blnAsssChanged = True
            blnJobsChanged = True
        End If
        ' This check runs for every type, so pending title changes always force Jobs and
        ' Assignments to reload.
        If blnTitlesChanged Then

            blnJobsChanged = True
            blnAsssChanged = True
        End If

    End Sub
    ''' <summary>
    ''' Reads this type's DID counter for the current company, adds one and writes it back; the read
    ''' must come first. A missing row or a null counter yields 1. For example, a stored 41 writes
    ''' and returns 42.
    ''' </summary>
    Function NextDID() As Integer
        Dim NextID As Integer = 0
        Dim dR As OleDbDataReader

        dR = Dbo.GenGetReader("Select " & DIDfld & "  from WS_Companys where Cmp_ID=" & Cmp_ID.ToString)
        If dR.HasRows Then
            dR.Read()
            If Not IsDBNull(dR.Item(0)) Then
                NextID = dR.Item(0)
            End If
        End If
        dR.Close()
        NextID = NextID + 1

        Dbo.GenNonQuerySql("Update WS_Companys Set " & DIDfld & "=" & NextID.ToString & " where Cmp_ID=" & Cmp_ID.ToString)

        Return NextID.ToString
    End Function

    ''' <summary>
    ''' Orders items by Text, so "(new)" items sort by that literal; returns -1 when obj's text is
    ''' greater, giving ascending order.
    ''' </summary>
    Public Overridable Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo

        Ic = 0
        If obj.text > Text Then
            Ic = -1
        ElseIf obj.text < Text Then
            Ic = 1
        End If

        Return Ic
    End Function

    'Properties
    ReadOnly Property ID As Integer
        Get
            Return ItemID
        End Get
    End Property

    Overridable ReadOnly Property Text As String
        Get
            ' Unsaved items show "(new)" whatever their text; derived classes change the saved
            ' form by overriding TextA.
            If ItemID = 0 Then
                Return "(new)"
            Else
                Return TextA
            End If
        End Get
    End Property

    Overridable ReadOnly Property TextA As String
        Get
            Return ItemText
        End Get
    End Property
    Overridable ReadOnly Property TextARaw As String
        Get
            Return TextA.Trim
        End Get
    End Property

    'Database Functions
    Overridable Function AddtoDB(bNotify As Boolean, bNextDID As Boolean) As Boolean
        Dim strSql As String

        If NoWrite() Then Return False

        Try

            ' The DID is assigned before the SQL is built, so the insert can include it.
            If bNextDID Then DID = NextDID()
            strSql = AddtoDBSql()

            Dbo.GenNonQuerySql(strSql)

            ' The new key is found by Cmp_ID plus ItemText, so it relies on that text identifying
            ' the row.
            ItemID = GetItemIDFromDB()  'Get Assigned Id

            SetReloadFlags("A")

        Catch ex As Exception
            MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
            Return False
        End Try

        Return True

    End Function

    Overridable Function AddtoDBSql() As String

        Return "Insert into Items (Cmp_ID,ItemText,ItemInfo1,ItemInfo2) values (" &
            Cmp_ID.ToString & ",'" & Replace(ItemText, "'", "''") & "','" & Replace(ItemInfo1, "'", "''") & "','" &
            Replace(ItemInfo2, "'", "''") & "')"
    End Function

    Overridable Function SavetoDB() As Boolean
        Dim strSql As String

        If NoWrite() Then Return False

        strSql = SavetoDBSql()

        Try
            Dbo.GenNonQuerySql(strSql)

            SetReloadFlags("S")
        Catch ex As Exception
            MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Only ItemInfo1 and AddDate are written here; single quotes are doubled for SQL literals.
    ''' </summary>
    Overridable Function SavetoDBSql() As String

        Return "Update Items Set " &
                "ItemInfo1='" & Replace(ItemInfo1, "'", "''") & "'," &
                "AddDate=" & Dbo.SqlDate(AddDate) &
                " where Item_Id=" & ID

    End Function


    Overridable Function RemoveFromDB(ID As Integer) As Boolean

        ' Sets ItemID first so the delete SQL and the error message use the given ID.
        ItemID = ID
        Return RemoveFromDB()

    End Function

    Overridable Function RemoveFromDB() As Boolean
        Dim strSql As String

        If NoWrite() Then Return False

        strSql = RemoveFromDBSql()

        Try
            Dbo.GenNonQuerySql(strSql)

            SetReloadFlags("D")

        Catch ex As Exception
            MessageBox.Show("Error deleting Item: " & Text & " ." & vbCrLf & ex.Message)
            Return False
        End Try

        Return True

    End Function
    Overridable Function RemoveFromDBSql() As String

        Return "Delete from Items where Item_Id=" & ItemID
    End Function

    ''' <summary>
    ''' If no row matches, the fields keep their current values and the result is still True; False
    ''' means only that an exception occurred.
    ''' </summary>
    Overridable Function GetFromDB(ID As Integer) As Boolean
        Dim strSql As String

        Try
            ItemID = ID
            strSql = GetItemFromDBSql()
            Dr = Dbo.GenGetReader(strSql)

            If Dr.HasRows Then
                Dr.Read()
                GetData(Dr)
            End If
            Dr.Close()

        Catch ex As Exception
            MessageBox.Show("Error getting Item ID: " & ID.ToString & " DID: " & DID.ToString & " ." & vbCrLf & ex.Message)
            Return False
        End Try

        Return True

    End Function

    Public Overridable Function GetFldsFromDBSql() As String
        Return "Select * from Items "
    End Function
    Public Overridable Function GetItemFromDBSql() As String

        Return GetFldsFromDBSql() & " where Item_Id=" & ItemID
    End Function
    ''' <summary>
    ''' Returns 0 on an exception; if no row is found, ItemID keeps its prior value and is returned.
    ''' </summary>
    Public Overridable Function GetItemIDFromDB() As Integer
        Dim strSql As String

        Try
            strSql = GetItemIDFromDBSql()
            Dr = Dbo.GenGetReader(strSql)

            If Dr.HasRows Then
                Dr.Read()
                ItemID = Dr.Item(0)
            End If
            Dr.Close()

        Catch ex As Exception
            MessageBox.Show("Error getting Item ID: " & ID.ToString & " DID: " & DID.ToString & " ." & vbCrLf & ex.Message)
            Return 0
        End Try

        Return ItemID

    End Function

    Public Overridable Function GetItemIDFromDBSql() As String

        Return "Select Item_ID From Items Where Cmp_ID=" & Cmp_ID.ToString & " and ItemText='" & Replace(ItemText, "'", "''") & "'"

    End Function

    Public Overridable Function GetItemsFromDBSql() As String

        Return GetFldsFromDBSql() & " Where Cmp_ID=" & Cmp_ID.ToString & Constraints & " Order by ItemInfo1"

    End Function


    ''' <summary>
    ''' ActiveFlag is always "Y". Null columns leave the existing field values in place, and
    ''' ItemInfo2 is not read.
    ''' </summary>
    Public Overridable Sub GetData(Dr As OleDbDataReader)

        ItemID = Dr("Item_ID")
        ActiveFlag = "Y"

        If Not IsDBNull(Dr("ItemText")) Then ItemText = Dr("ItemText")
        If Not IsDBNull(Dr("ItemInfo1")) Then ItemInfo1 = Dr("ItemInfo1")
        If Not IsDBNull(Dr("AddDate")) Then AddDate = Dr("AddDate")

    End Sub
    Overridable Sub Show(ItemNum As Integer)
    End Sub

    Overridable Function IsOkToRemoveFromDB(bAsk As Boolean) As Boolean

        Return True
    End Function
    ''' <summary>
    ''' Case-insensitive match: the column goes through Dbo's upper-case function and the search
    ''' text is upper-cased before quoting.
    ''' </summary>
    Public Overridable Function GetItemTextFromDBSql() As String
        Return GetFldsFromDBSql() &
                " Where Cmp_ID=" & Cmp_ID.ToString &
                " and " & Dbo.SqlUpper() & "(ItemText)='" & Replace(ItemText.ToUpper, "'", "''") & "' "

    End Function
    ''' <summary>
    ''' Overwrites ItemText with the argument so GetItemTextFromDBSql can use it. With bGet, the
    ''' first matching row is loaded into this item. A Nothing reader or an exception gives False.
    ''' </summary>
    Public Overridable Function ExistsInDBText(Text As String, bGet As Boolean) As Boolean
        Dim strSql As String

        ExistsInDBText = False
        Try
            ItemText = Text
            strSql = GetItemTextFromDBSql()
            Dr = Dbo.GenGetReader(strSql)

            If Not Dr Is Nothing Then
                If Dr.HasRows Then
                    ExistsInDBText = True
                    If bGet Then
                        Dr.Read()
                        GetData(Dr)

                    End If
                End If
                Dr.Close()

            End If

        Catch ex As Exception
            MessageBox.Show("Error getting Item ID: " & ID.ToString & " DID: ." & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

End Class
