''' <summary>
''' Maps an announcement record in RS_Announcements to SQL text and back. Each override builds an
''' insert, update, delete or select statement from the object's fields, and GetData fills those
''' fields from a reader row. The select statements all start from GetFldsFromDBSql, which adds an
''' ItemText column taken from Message so GetData can read the message under that name. After
''' loading, Name holds the message, and TextA returns it.
''' </summary>
<Serializable()> _
Public Class clsAnn
    Inherits clsItem
    Public Name As String = ""
    Public Ann_Message As String
    Public Ann_Date As String = ""
    Public Ann_Hide As String = "N"
    Public IRefAssignerID As Integer
    Public IAnn_ID2 as Integer

    Public Sub New()
        ItemID = 0
        DIDfld = "AnnDID"
    End Sub
    Public Overrides ReadOnly Property TextA() As String
        Get
            Return Name
        End Get
    End Property

    ''' <summary>
    ''' Doubles every single quote so the text stays inside the quoted literal it is joined into,
    ''' e.g. O'Neil becomes O''Neil; Nothing yields an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

    Public Overrides Function AddtoDBSql() As String
        Return "Insert into RS_Announcements (DID,RefAuthor_ID,Ann_Date,Message,Ann_Hide,Cmp_ID ) values (" _
                   & DID.ToString & "," & IRefAssignerID.ToString & ",'" & SqlText(Ann_Date) & "','" & SqlText(Ann_Message) & "','" & SqlText(Ann_Hide) & "', " & Cmp_ID.ToString & " )"
    End Function

    Public Overrides Function SavetoDBSql() As String
        Return "Update RS_Announcements Set RefAuthor_ID=" & IRefAssignerID.ToString _
            & ", Ann_Date='" & SqlText(Ann_Date) & "', Message='" & SqlText(Ann_Message) _
            & "', Ann_Hide='" & SqlText(Ann_Hide) & "' Where Ann_ID=" & IAnn_ID2.ToString
    End Function

    Public Overrides Function RemoveFromDBSql() As String
        Return "Delete from RS_Announcements where RS_Announcements.Ann_ID=" & ItemID
    End Function

    Public Overrides Function GetFldsFromDBSql() As String
        Return "Select *, Message+'' as ItemText from RS_Announcements "
    End Function
    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where Ann_ID=" & ItemID
    End Function

    ''' <summary>
    ''' Finds a row's key by matching message, date, DID and company instead of by ItemID, so it can
    ''' be used before the object holds its Ann_ID.
    ''' </summary>
    Public Overrides Function GetItemIDFromDBSql() As String
        Return "Select Ann_ID From RS_Announcements Where Message='" & SqlText(Ann_Message) & "' and Ann_Date='" & SqlText(Ann_Date) & "' and DID=" & DID.ToString & " and Cmp_ID=" & Cmp_ID.ToString
    End Function

    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is joined straight after the company filter, so it must be empty or begin
        ' with its own connector such as " and ...".
        Return GetFldsFromDBSql() & " Where Cmp_ID=" & Cmp_ID.ToString & Constraints & " Order by Ann_ID "
    End Function

    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        ItemID = Rw("Ann_ID")
        ' Clears the fields first so a null column leaves a blank value rather than one kept from
        ' a previously loaded row.
        DID = 0 : ItemText = "" : Name = "" : Ann_Message = "" : Ann_Date = ""
        If Not IsDBNull(Rw("DID")) Then DID = Rw("DID")
        ' All three assignments belong to the single-line If, so the message fills ItemText,
        ' Ann_Message and Name alike.
        If Not IsDBNull(Rw("ItemText")) Then ItemText = Rw("ItemText") : Ann_Message = ItemText : Name = ItemText
        If Not IsDBNull(Rw("Ann_Date")) Then Ann_Date = Rw("Ann_Date").ToString
    End Sub

    Public Overrides Sub Show(ByVal IAnnNum As Integer)

    End Sub

End Class
