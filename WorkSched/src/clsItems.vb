' Keeps a list of items in memory, reads it from the open database, and imports new items from a
' second Access database, an Excel sheet or a text file. Each item sits in two Hashtables, one
' keyed by ItemID and one by text. A placeholder item with text "(new)" is always added first.
' Import calls OpenSetupImpDSCols to open the source and map columns with SetCols then SetColLoc.
' It then loops GetNextRecord, GetFieldValue, SetFieldValue and AddItem, calls ShowImportMessages,
' and reloads the list with GetItemsFromDB. Derived classes supply the item type, SQL, column
' names and field parsing through the overridable members, and these steps share their state in
' the public fields below.
Option Compare Binary
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports GenSubs
Public MustInherit Class clsItems

    ''' <summary>
    ''' oItems and oItemsText hold the same objects under two keys and are changed together by oAdd,
    ''' Remove and Clear. The entry under key 0 is taken as the placeholder added by AddFirstItem.
    ''' </summary>
    Public oItems As New Hashtable(),
        oItemsText As New Hashtable(),
        oItem As clsItem,
       ListName As String = "Items",
        bItemsChanged As Boolean,
        Dr As OleDbDataReader,
        IBlank As Integer,
        tmp As String,
        ImportFileName As String

    ''' <summary>
    ''' ISplitType is 0 after OpenSetupImpDSCols resets it, 1 for space-aligned fixed-width text, 2
    ''' for comma and 3 for tab. The N counters and Mess strings collect the import summary shown by
    ''' ShowImportMessages.
    ''' </summary>
    Public NImpCols As Integer,
           NImpSrcCols As Integer = MaxCol,
           LastAutoNumber As Integer,
           NAlreadyExist As Integer = 0,
           NNotAdded As Integer = 0,
           NAdded As Integer = 0,
           MessItemsAlreadyExist As String = "",
           MessItemsNotAdded As String = "",
           MessItemsAdded As String = "",
           SplitStr As String = ",",
           ISplitType As Integer = 1,
           NameParts() As String = {""},
           NCol As Integer

    ''' <summary>
    ''' Caps the number of fixed-width columns SetupTextCols will detect. VB array bounds are upper
    ''' indexes, so arrays declared with MaxCol have MaxCol+1 slots.
    ''' </summary>
    Public Const MaxCol As Integer = 100

    ''' <summary>
    ''' These are indexed from 1 by column number. The slot after the last column holds the header
    ''' length, which serves as the end position of the last column.
    ''' </summary>
    Public ImpSrcColStartPos(MaxCol) As Integer,
           ImpSrcColLen(MaxCol) As Integer
    ''' <summary>
    ''' Sized when the object is built, so NImpSrcCols still holds MaxCol here and the array takes
    ''' zero-based source column titles 0 to MaxCol. A source with more columns throws inside
    ''' OpenSetupImpDSCols, and its Catch reports the failure.
    ''' </summary>
    Public ImpSrcColTit(NImpSrcCols) As String,
           ImpDataSrc As DSrc,
           IDinDb2 As Integer

    Public bExit As Boolean,
           SR As IO.StreamReader,
           SRLine As String,
           SRLineNew As String = ""
    Public InputTbl As DataTable,
           InputRow As DataRow,
           IRec As Integer,
           INew As clsItem

    Public LimMax As Integer,
           bLimMaxInformed As Boolean,
           blnItemsChanged As Boolean

    ''' <summary>
    ''' Sized from NImpCols as it stands at construction. SetColLoc walks indexes 0 to NImpCols, so
    ''' these arrays must have at least NImpCols+1 slots by the time it runs.
    ''' </summary>
    Public ImpColNames(NImpCols) As String,
           ImpColLoc(NImpCols) As Integer

    ''' <summary>
    ''' Passed to AddtoDB for each imported item. When it is False, ShowImportMessages afterwards
    ''' calls SetMaxDIDs.
    ''' </summary>
    Public bCreateNextDIDs As Boolean = False

    ''' <summary>
    ''' Import guard: returns True, after telling the user, when no database is open, so the caller
    ''' can stop.
    ''' </summary>
    Public Function DboNotOpen() As Boolean

        If Not dbo.bDBOpen Then
            MessageBox.Show("No Database is currently open. First open, or create a database to import into.", "No Database is open.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End If
        Return False

    End Function
    Public Sub SetLastAutoNumber()
        Dim cmdGetID As _
            New OleDbCommand("SELECT @@IDENTITY", dbo.cnn)
        LastAutoNumber = CInt(cmdGetID.ExecuteScalar)
    End Sub

    ''' <summary>
    ''' On a miss, Item is still set, to the key-0 entry when the list has entries or to a new blank
    ''' item otherwise, so callers must test the return value rather than Item.
    ''' </summary>
    Public Function FindItemWithID(ByVal ID As Integer, ByRef Item As clsItem) As Boolean
        If oItems.Contains(ID) Then
            Item = CType(oItems(ID), clsItem)
            Return True
        Else
            If oItems.Count > 0 Then
                Item = CType(oItems(0), clsItem)
            Else
                Item = GetItemOfType()
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Lookup is by exact key in the Hashtable, so the text must match case and spacing. On a miss,
    ''' the fallback for Item is the same as in FindItemWithID.
    ''' </summary>
    Public Function FindItemWithText(ByVal text As String, ByRef Item As clsItem) As Boolean

        If oItemsText.ContainsKey(text) Then
            Item = CType(oItemsText(text), clsItem)
            Return True
        Else
            If oItems.Count > 0 Then
                Item = CType(oItems(0), clsItem)
            Else
                Item = GetItemOfType()
            End If
            Return False
        End If

    End Function

    ''' <summary>
    ''' A duplicate text throws from Hashtable.Add. After warning the user, the item is stored under
    ''' the text plus the first free number from 2 up, for example "Smith3" when "Smith" and
    ''' "Smith2" are taken. A duplicate ItemID in oItems.Add is not caught here and goes to the
    ''' caller.
    ''' </summary>
    Public Overridable Function oAdd(ByVal ItemAdd As clsItem) As Boolean
        Try
            oItemsText.Add(ItemAdd.Text, ItemAdd)
        Catch
            MessageBox.Show(ListName + ": '" + ItemAdd.Text + "' exists in the Database multiple times." + vbCrLf + vbCrLf + "Titles need to be Unique.  Please make them unique - first thing.", "Title Exists Multiple Times", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim i As Integer = 2
            Dim text As String = ItemAdd.Text + i.ToString
            Do While oItemsText.Contains(text)
                i += 1
                text = ItemAdd.Text + i.ToString
            Loop
            oItemsText.Add(text, ItemAdd)
        End Try
        oItems.Add(ItemAdd.ItemID, ItemAdd)
        Return True
    End Function
    Public Sub Clear()
        oItems.Clear()
        oItemsText.Clear()
    End Sub
    ''' <summary>
    ''' Under NoWrite nothing happens and the default False is returned. The item leaves both maps
    ''' only when RemoveFromDB reports success and its ID is in oItems. Errors are shown and return
    ''' False.
    ''' </summary>
    Public Overridable Function Remove(ByRef Item As clsItem) As Boolean
        If NoWrite Then
        Else
            Try
                If Item.RemoveFromDB Then
                    If oItems.Contains(Item.ID) Then
                        oItems.Remove(Item.ID)
                        oItemsText.Remove(Item.Text)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error deleting " + GSubs.Sing(ListName) + ": " + Item.Text + " ." + vbCrLf + ex.Message)
                Return False
            End Try
            Return True
        End If
    End Function
    ''' <summary>
    ''' Looks up the item by ID and hands it to Remove(Item). It returns True whenever no exception
    ''' occurs, including when the ID is not in the list.
    ''' </summary>
    Public Overridable Function Remove(ByVal ID As Integer) As Boolean
        Dim Item1 As clsItem = Nothing
        If NoWrite Then
        Else
            Try
                If oItems.Contains(ID) Then
                    Item1 = CType(oItems(ID), clsItem)
                    Me.Remove(Item1)
                End If
            Catch ex As Exception
                MessageBox.Show("Error deleting " + GSubs.Sing(ListName) + ": " + Item1.Text + " ." + vbCrLf + ex.Message)
                Return False
            End Try
            Return True
        End If
    End Function
    ''' <summary>
    ''' GetItem only finds IDs above 0, so the placeholder can never be removed here. The default
    ''' False is returned when the item is missing or IsOkToRemoveFromDB refuses. This overwrites
    ''' the shared oItem field.
    ''' </summary>
    Public Overridable Function ChkRemove(ByVal ID As Integer) As Boolean
        If GetItem(ID, oItem) Then
            If oItem.IsOkToRemoveFromDB(False) Then
                Return Me.Remove(oItem)
            End If
        End If
    End Function

    ''' <summary>
    ''' Rebuilds both maps from the database. The query comes from the placeholder's
    ''' GetItemsFromDBSql, so the derived item type decides which rows are read. Any read error, or
    ''' too many rows for the limited version, returns False.
    ''' </summary>
    Public Overridable Function GetItemsFromDB() As Boolean
        Dim SQL As String,
            Item1 As clsItem = Nothing
        Try
            Clear()
            AddFirstItem()
            Item1 = CType(oItems(0), clsItem)
            SQL = Item1.GetItemsFromDBSql
            Dr = dbo.GenGetReader(SQL)
            ' Each row gets a fresh item from GetNewItem. That item fills itself from the shared
            ' reader Dr and then goes through oAdd.
            Do While Dr.Read
                Item1 = GetNewItem()
                Item1.GetData(Dr)
                If Not oAdd(Item1) Then
                    MessageBox.Show("Redundant Title: " + Item1.Text + " in database must be removed.", "Title occurs multiple times in database.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False  'Cannot Open Database then
                End If
            Loop
            If LimitExceeded() Then Return False

        Catch ex As Exception
            MessageBox.Show("Unable to read " + ListName + " Table in Database." + vbCrLf + "Table may be in Edit mode, or" + vbCrLf + "Database may not be a Ref Scheduler Database.")
            Return False  'Cannot Open Database then
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Count includes the placeholder, hence LimMax + 1. With LimMax 50, up to 51 entries
    ''' (placeholder plus 50 items) pass. LimMax 0 means no limit, and the check only applies when
    ''' bLimitedVersion is set. The message shows the major and minor file version of the running
    ''' assembly.
    ''' </summary>
    Public Overridable Function LimitExceeded() As Boolean
        If bLimitedVersion And LimMax <> 0 And oItems.Count > LimMax + 1 Then
            MessageBox.Show("Maximum " + ListName + " of " + LimMax.ToString + " exceeded in Database:" + vbCrLf + vbCrLf + dbo.DbName + vbCrLf + vbCrLf + "This database cannot be used in the Limited Version of Work Scheduler:" + vbCrLf + vbCrLf + "Work Scheduler Limited Version " + CType(System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart, String) + "." + CType(System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart, String) + vbCrLf + vbCrLf + "The Work Scheduler Release Version is needed to read this database." + vbCrLf + vbCrLf + "The Release Version is available at www.scheduler-vendor.example.", "Work Scheduler Database Max " + ListName + " Exceeded", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True    'Cannot Open Database then
        Else
            Return False   'Can Open Database
        End If
    End Function
    ''' <summary>
    ''' Creates the placeholder and leaves the shared oItem pointing at it, which DeleteAllItems
    ''' relies on for SetReloadFlags. SetNewRecordDefaults is empty here and can be overridden to
    ''' fill the placeholder.
    ''' </summary>
    Public Overridable Sub AddFirstItem()
        oItem = GetNewItem()
        SetNewRecordDefaults(0)
        oAdd(oItem)
    End Sub
    Public Overridable Sub SetNewRecordDefaults(ByVal ID As Integer)
    End Sub
    ''' <summary>
    ''' Deletes every Items row for the current Cmp_ID, then resets the list to only the
    ''' placeholder. Under NoWrite nothing happens and the default False is returned.
    ''' </summary>
    Public Overridable Function DeleteAllItems() As Boolean
        If NoWrite Then
        Else
            dbo.GenNonQuerySql("Delete from Items Where Cmp_ID=" + Cmp_ID.ToString)
            Clear()
            AddFirstItem()
            oItem.SetReloadFlags("D")
            Return True
        End If

    End Function

    ''' <summary>
    ''' Texts come from the item objects, not the oItemsText keys, and are sorted with
    ''' ArrayList.Sort. This overwrites the shared oItem field with the last item enumerated.
    ''' </summary>
    Public Sub LoadComboWithItems(ByRef cmb As System.Windows.Forms.ComboBox, ByVal bIncludeFirst As Boolean)
        'This sub adds all items to a combo, sorting by Text
        Dim sl As New ArrayList, DictEntry, de As DictionaryEntry
        Dim IE As IDictionaryEnumerator
        IE = Me.oItems.GetEnumerator
        Do While IE.MoveNext()
            de = IE.Current
            Me.oItem = CType(de.Value, clsItem)
            sl.Add(Me.oItem.Text)
        Loop
        sl.Sort()
        cmb.Items.Clear()
        For Each s As String In sl
            ' The placeholder's "(new)" appears as itself only when bIncludeFirst is set, and as
            ' "None" otherwise.
            If s = "(new)" Then
                If bIncludeFirst Then
                    cmb.Items.Add(s)
                Else
                    cmb.Items.Add("None")
                End If
            Else
                cmb.Items.Add(s)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Appends reasons to Msg rather than replacing it, so several checks can add to one message.
    ''' </summary>
    Public Overridable Function IsOkToAddtoDB(ByRef Item As clsItem, ByRef Msg As String) As Boolean
        'Tests required to add a record:
        Dim Item1 As clsItem = Nothing,
            bOkToAdd As Boolean = True


        'Record with this title must not already exist:
        If Me.FindItemWithText(Item.TextA, Item1) AndAlso
          (Item.ItemID = 0 Or (Item1.ID > 0 And Item1.ID <> Item.ItemID)) Then
            ' A text match is a conflict when the item is unsaved (ItemID 0) or when the match is
            ' a stored record other than this one. For example, item 7 matching itself passes,
            ' while item 7 matching item 9 fails.
            Msg = Msg + Item.TextA + " already Exists." + vbCrLf
            bOkToAdd = False
        End If


        'Item Name must not be '(new)'
        If bOkToAdd Then
            ' "(new)" is the placeholder's text and is kept for it.
            If Item.TextA = "(new)" Then
                Msg = Msg + "Item Name cannot be '(new)'."
                bOkToAdd = False
            End If
        End If

        Return bOkToAdd
    End Function
    ''' <summary>
    ''' IDs of 0 or below count as not found, so the placeholder is never returned. On a miss, It is
    ''' a new blank item of the derived type.
    ''' </summary>
    Public Function GetItem(ByVal ID As Integer,
                            ByRef It As clsItem) As Boolean

        If (ID > 0) And (Me.oItems.Contains(ID)) Then
            It = CType(Me.oItems(ID), clsItem)
            Return True
        Else
            It = GetItemOfType()
            Return False
        End If

    End Function


    ''' <summary>
    ''' Derived classes set ImpColNames and NImpCols here. OpenSetupImpDSCols calls it just before
    ''' SetColLoc.
    ''' </summary>
    Public Overridable Sub SetCols()
        'See code in the clsItems derived classes
    End Sub
    ''' <summary>
    ''' Names are compared upper-cased with underscores and spaces removed, so "First_Name" matches
    ''' "FIRST NAME". The first matching source column wins, and -1 marks a wanted column that is
    ''' absent.
    ''' </summary>
    Public Sub SetColLoc()
        Dim j As Integer, UName As String
        For j = 0 To NImpCols
            ImpColLoc(j) = -1
            For i = 0 To NImpSrcCols - 1
                Dim SrcName As String = ImpSrcColTit(i).ToUpper.Replace("_", "").Replace(" ", "")
                UName = ImpColNames(j).ToUpper
                UName = UName.Replace("_", "")
                UName = UName.Replace(" ", "")
                If SrcName = UName Then
                    ImpColLoc(j) = i
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' The header line sets the format: a comma wins over a tab, and a tab wins over a double
    ''' space. With none of these, ISplitType and SplitStr keep their earlier values. For fixed
    ''' width, a column starts at each non-space that follows the line start or a run of two or more
    ''' spaces, while single spaces stay inside a title.
    ''' </summary>
    Public Sub SetupTextCols(ByRef SRLine As String)

        Dim bNStarted As Boolean = False

        NCol = 0
        ' ReDim clears the positions left by an earlier import.
        ReDim ImpSrcColStartPos(MaxCol)
        ReDim ImpSrcColLen(MaxCol)

        If SRLine.Contains(",") Then
            SplitStr = ","
            ISplitType = 2
        ElseIf SRLine.Contains(vbTab) Then
            SplitStr = vbTab
            ISplitType = 3
        ElseIf SRLine.Contains("  ") Then
            ISplitType = 1
            'Find starts of columns:
            For i = 0 To SRLine.Length - 1
                If SRLine.Substring(i, 1) = " " Then
                    'This char not start of text; a single space stays in the middle of text
                    'A double space ends top Text if values
                    If bNStarted AndAlso i + 1 < SRLine.Length AndAlso SRLine.Substring(i + 1, 1) = " " Then
                        bNStarted = False
                    End If
                Else
                    'This char is start of text value
                    If (Not bNStarted) And NCol < MaxCol Then
                        'This is start of text value
                        bNStarted = True
                        NCol += 1
                        ImpSrcColStartPos(NCol) = i
                    End If
                End If
            Next
            ImpSrcColStartPos(NCol + 1) = SRLine.Length
            For i = 1 To NCol
                ImpSrcColLen(i) = ImpSrcColStartPos(i + 1) - ImpSrcColStartPos(i)
            Next

            ' Runs of three or more spaces shrink to two, so each gap becomes exactly one comma
            ' below and the header splits into its titles.
            Do While (SRLine.Contains("   "))
                SRLine = SRLine.Replace("   ", "  ")
            Loop
            SplitStr = ","
            SRLine = SRLine.Trim
            SRLine = SRLine.Replace("  ", SplitStr)

        End If

        ' CChar takes the first character of SplitStr, which is the comma or the tab.
        NameParts = SRLine.Split(CChar(SplitStr))

    End Sub
    ''' <summary>
    ''' Resets the counters and puts a heading on each message. AddItem and Import then append up to
    ''' 15 names to each message.
    ''' </summary>
    Public Sub InitImportMessages()
        NAlreadyExist = 0
        NNotAdded = 0
        NAdded = 0
        MessItemsAlreadyExist = ""
        MessItemsNotAdded = ""
        MessItemsAdded = ""
        MessItemsAlreadyExist = "The following " + ListName + " already exist in the Database:" + vbCrLf + vbCrLf
        MessItemsNotAdded = "The following " + ListName + " were not added:" + vbCrLf + vbCrLf
        MessItemsAdded = "The following " + ListName + " were added to the Database:" + vbCrLf + vbCrLf
    End Sub
    ''' <summary>
    ''' Closes the text source and refreshes the item tables in frmAll2. It then shows one box for
    ''' each non-zero counter.
    ''' </summary>
    Public Sub ShowImportMessages()
        If ImpDataSrc = DSrc.Text Then SR.Close()
        ' Rows that kept the source's DIDs move the company's DID counters past them.
        If Not bCreateNextDIDs Then Dbo.SetMaxDIDs()
        frmAll2.InitItemsTables()
        Cursor.Current = Cursors.Default
        If NAdded > 0 Then
            MessageBox.Show(MessItemsAdded, NAdded.ToString + " " + ListName + " Added to the Database.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If NAlreadyExist > 0 Then
            MessageBox.Show(MessItemsAlreadyExist, NAlreadyExist.ToString + " " + ListName + " already Exist in the Database.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If NNotAdded > 0 Then
            MessageBox.Show(MessItemsNotAdded, NNotAdded.ToString + " " + ListName + " Not Added because they did not have Title/Name.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Returns False, after telling the user, on any failure. Its state (InputTbl or SR, NameParts,
    ''' ImpSrcColTit, ImpColLoc, counters and messages) is what GetNextRecord, GetFieldValue and
    ''' AddItem read afterwards.
    ''' </summary>
    Public Function OpenSetupImpDSCols(ByRef bOpenDb2 As Boolean) As Boolean

        'This sub opens the ImportDataSource and sets up the columns
        'Called by Import Sub (below)
        'Imports from Access, Excel or Text:

        Cursor.Current = Cursors.WaitCursor
        Try
            Me.ISplitType = 0
            Me.bExit = False
            Me.IRec = 0
            If DboNotOpen() Then Return False
            ' Count above 1 means the list holds real items besides the placeholder. Teams follow
            ' the employees' setting, while Excel and text sources always set True below.
            bCreateNextDIDs = (Me.oItems.Count > 1)
            If ListName = "Teams" Then bCreateNextDIDs = XEmployees.bCreateNextDIDs
            If ImpDataSrc = DSrc.AccessSS Then
                ' When bOpenDb2 is False, the dbo2 already open is used as it is.
                If bOpenDb2 Then
                    dbo2 = New WSCode.clsDbo
                    If Not OpenDb2GetCmp_ID2() Then
                        Return False
                    End If
                End If
                ' Column captions are upper-cased, the form SetColLoc compares against.
                Me.InputTbl = dbo2.GetTab(DBSql(dbo2), "ImportTbl")
                Me.NImpSrcCols = InputTbl.Columns.Count
                For i = 0 To NImpSrcCols - 1
                    Me.ImpSrcColTit(i) = InputTbl.Columns(i).Caption.ToUpper
                Next
            ElseIf ImpDataSrc = DSrc.Excel Then
                bCreateNextDIDs = True
                Me.InputTbl = GetExcelDatatable()
                Me.NImpSrcCols = InputTbl.Columns.Count
                For i = 0 To NImpSrcCols - 1
                    Me.ImpSrcColTit(i) = InputTbl.Columns(i).Caption.ToUpper
                Next
            ElseIf ImpDataSrc = DSrc.Text Then
                bCreateNextDIDs = True
                Me.SR = New System.IO.StreamReader(Me.ImportFileName)
                ' The first line is the header. An empty file yields Nothing here, which fails in
                ' SetupTextCols and is reported by the Catch.
                Me.SRLine = Me.SR.ReadLine
                SetupTextCols(SRLine)
                Me.NImpSrcCols = NameParts.Length
                For i = 0 To NImpSrcCols - 1
                    Me.ImpSrcColTit(i) = NameParts(i).ToUpper
                Next
            Else
                MessageBox.Show("Import Data Source not specified.", "Import Data Source problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            Me.InitImportMessages()

            ' SetCols must run first, because SetColLoc reads the names it sets.
            Me.SetCols()
            Me.SetColLoc()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show("Problem opening or setting up the Data Source: " + ex.Message, "Problem with Data Source", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Table sources use IRec as the zero-based row index. Text sources only count lines with it.
    ''' It is incremented after each successful read, so it ends up as the one-based number of the
    ''' current record.
    ''' </summary>
    Public Function GetNextRecord(ByRef IRec As Integer) As Boolean
        'Reads the next record from the current importcolums and returns as NameParts-

        If ImpDataSrc = DSrc.AccessSS Then
            If IRec >= InputTbl.Rows.Count Then Return False
            InputRow = InputTbl.Rows(IRec)
        ElseIf ImpDataSrc = DSrc.Excel Then
            If IRec >= InputTbl.Rows.Count Then Return False
            InputRow = InputTbl.Rows(IRec)
        Else
            SRLine = SR.ReadLine
            ' VB treats a Nothing string as empty in =, so both end of file and a blank line end
            ' the import.
            If SRLine = Nothing Then Return False
            ' Fixed width: each line is cut at the header's positions and rejoined with commas.
            ' For example, "7   Ann" is padded to 20 and becomes "7,Ann," under the header example
            ' above.
            If ISplitType = 1 Then
                SRLineNew = ""
                ' A data line shorter than the header line is padded to its length, so a short
                ' last field is read as far as it goes.
                SRLine = SRLine.PadRight(ImpSrcColStartPos(NCol + 1))
                For i As Integer = 1 To NCol
                    ' Commas are removed from each slice so they cannot create extra fields after
                    ' the rejoin.
                    SRLineNew += SRLine.Substring(ImpSrcColStartPos(i), ImpSrcColLen(i)).Replace(",", "").Trim +
                                   CType(IIf(i < NCol, ",", ""), String)
                Next
                SRLine = SRLineNew
            End If
            NameParts = SRLine.Split(CChar(SplitStr))
        End If
        IRec += 1
        Return True
    End Function
    ''' <summary>
    ''' DBNull becomes "". For text, a row with fewer parts than the column index also gives "".
    ''' ImpColLoc(j) must not be -1, which Import checks before calling.
    ''' </summary>
    Public Function GetFieldValue(ByRef j As Integer) As String
        'Get field value for Column ImpColLoc(j) in current record.
        If ImpDataSrc = DSrc.AccessSS Or ImpDataSrc = DSrc.Excel Then
            If IsDBNull(InputRow(ImpColLoc(j))) Then
                Return ""
            Else
                Return InputRow(ImpColLoc(j)).ToString().Trim
            End If
        ElseIf (ImpDataSrc = DSrc.Text) And ImpColLoc(j) < NameParts.Length Then
            Return NameParts(ImpColLoc(j)).Trim
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Shows the first three values only when there are more than three columns, and otherwise
    ''' shows the record number from IRec.
    ''' </summary>
    Public Function GetFirst3Columns() As String
        If ImpDataSrc = DSrc.AccessSS Or ImpDataSrc = DSrc.Excel Then
            If InputTbl.Columns.Count > 3 Then
                Return InputRow(0).ToString + " " + InputRow(1).ToString + " " + InputRow(2).ToString + vbCrLf
            End If
        Else
            If NameParts.Length > 3 Then
                Return NameParts(0) + " " + NameParts(1) + " " + NameParts(2) + vbCrLf
            End If
        End If
        Return "Record " + IRec.ToString + vbCrLf
    End Function


    ''' <summary>
    ''' Base query. Derived classes override it to name their own table.
    ''' </summary>
    Public Overridable Function DBSql(ByVal Db As WSCode.clsDbo) As String
        Return "Select * from Table where Cmp_ID=" + Cmp_ID2.ToString
    End Function
    ''' <summary>
    ''' GetWorkBookName fills filename, which is used as the sheet name in [name$]. With HDR=YES the
    ''' first sheet row gives the column captions. .xlsx files use the ACE provider and others use
    ''' Jet. The result is stored in InputTbl as well as returned.
    ''' </summary>
    Public Function GetExcelDatatable() As DataTable
        Dim filename As String = "",
            s As DataSet, cnTXT As OleDbConnection,
            ConStr As String = ""
        GetWorkBookName(ImportFileName, filename)

        If InStr(LCase(ImportFileName), ".xlsx") > 0 Then
            ConStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + ImportFileName + ";Extended Properties=""Excel 12.0;HDR=YES;"""
        Else
            ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ImportFileName + ";Extended Properties=""Excel 8.0;HDR=YES;"""
        End If
        cnTXT = New OleDbConnection(ConStr)

        Dim da As New OleDbDataAdapter("Select * From [" + filename + "$]", cnTXT)
        s = New DataSet
        ' Fill opens and closes the connection itself.
        da.Fill(s)
        InputTbl = s.Tables(0)
        cnTXT.Close()
        cnTXT.Dispose()
        Return InputTbl
    End Function


    ''' <summary>
    ''' Also stores the item in the shared INew field, which Import fills and passes to AddItem.
    ''' </summary>
    Public Overridable Function GetNewItem() As clsItem
        INew = Me.GetItemOfType()
        Return INew
    End Function
    Public Overridable Function GetItemOfType() As clsItem
        Return New clsItem
    End Function
    ''' <summary>
    ''' Import calls this once per located column with the raw text. Returning False ends the whole
    ''' import loop, not only the current row.
    ''' </summary>
    Public Overridable Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        'see clsItems Derived classes
        'Check Validity of Values, and add Approved lookup values if not Approved.
        Return True
    End Function
    ''' <summary>
    ''' A job counts as new only if its title is also unique among jobs. Under NoWrite nothing is
    ''' done. Names go into the MessItemsAdded field directly, the same field Import passes as
    ''' MessAdded.
    ''' </summary>
    Public Overridable Sub AddItem(ByRef IAdd As clsItem, ByRef NAlreadyExist As Integer, ByRef Mess As String, ByRef NAdded As Integer, ByRef MessAdded As String)
        'Add the Item; if it already exists then either update it (Teams) or show message that it already exists (Others)
        Dim Item1 As clsItem = Nothing
        If NoWrite Then

            ' A job's text carries its DID, which an earlier import may have renumbered, so a job is
            ' also found by its title, the key GetItemIDFromDB reads the new row back by.
        ElseIf Not Me.FindItemWithText(IAdd.TextA, Item1) And (Not TypeOf IAdd Is clsJob OrElse XJobs.IsJobTitleUnique(CType(IAdd, clsJob).JobTitle, New clsJob)) Then
            ' The limit box is shown only until bLimMaxInformed is set. After that, rows over the
            ' limit are skipped without a message.
            If (bLimitedVersion = False) Or LimMax = 0 Or Me.oItems.Count <= LimMax Then
                ' The row is written to the database before the item enters the maps.
                IAdd.AddtoDB(False, bCreateNextDIDs)
                oAdd(IAdd)
                NAdded += 1
                If NAdded <= 15 Then
                    MessItemsAdded += IAdd.Text + vbCrLf
                ElseIf NAdded = 16 Then
                    MessItemsAdded += "plus more..." + vbCrLf
                End If
            Else
                If Not bLimMaxInformed Then
                    MessageBox.Show("Maximum " + ListName + " allowed in the Limited version: " + LimMax.ToString, "Limited Version Maximum " + ListName + " Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                bLimMaxInformed = True
            End If
        Else
            If ListName = "Teams" Then
                ' An existing team is updated in place. It takes the stored ItemID so SavetoDB
                ' writes over that record, and it counts as added.
                IAdd.ItemID = Item1.ItemID
                ' The team keeps its members, and its DID when the file gives none.
                CType(IAdd, clsTeam).Members = CType(Item1, clsTeam).Members
                If IAdd.DID = 0 Then IAdd.DID = Item1.DID
                IAdd.SavetoDB()
                NAdded += 1
                If NAdded <= 15 Then
                    MessItemsAdded += IAdd.Text + vbCrLf
                ElseIf NAdded = 16 Then
                    MessItemsAdded += "plus more..." + vbCrLf
                End If
            Else
                ' For other lists a match is only counted and named, up to 15 names.
                NAlreadyExist += 1
                If NAlreadyExist <= 15 Then
                    Mess += IAdd.TextA + vbCrLf
                ElseIf NAlreadyExist = 16 Then
                    Mess += "plus more..." + vbCrLf
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs the whole import and then rebuilds the list from the database. The rebuild also runs
    ''' when the key columns are missing.
    ''' </summary>
    Public Overridable Function Import(ByRef bOpenDb2 As Boolean, ByVal ImpDS As WorkSched.DSrc) As Boolean
        Try
            'This sub does the full import, and opens and closes the ImportDataSource
            Me.ImpDataSrc = ImpDS

            'procedure opens Input (between these calls)
            If Not OpenSetupImpDSCols(bOpenDb2) Then Return False

            ' At least one of columns 1 and 2 must exist in the source, or no rows are read.
            If ImpColLoc(1) > -1 Or ImpColLoc(2) > -1 Then


                'Read InputStream or Datatable records one-by-one, adding valid records:

                Do While GetNextRecord(IRec)
                    INew = GetNewItem()

                    'Set Fields in New Item record from Input
                    For j As Integer = 0 To NImpCols
                        If ImpColLoc(j) > -1 Then
                            tmp = ""
                            ' For Employees, column 21 is not read from the source, but
                            ' SetFieldValue is still called with "".
                            If (j <> 21) Or (ListName <> "Employees") Then
                                tmp = GetFieldValue(j) 'Get Field value from Import Source
                            End If
                            If Not SetFieldValue(j, tmp, IDinDb2) Then
                                Exit Do  'If there is an Error setting the Field value, Exit Do
                            End If
                        End If
                    Next

                    ' Rows with no name text are counted and listed by their first columns instead
                    ' of being added.
                    If INew.TextARaw.Length > 0 Then
                        AddItem(INew, NAlreadyExist, MessItemsAlreadyExist, NAdded, MessItemsAdded)
                    Else
                        NNotAdded += 1
                        If NNotAdded <= 15 Then
                            MessItemsNotAdded += GetFirst3Columns()
                        ElseIf NNotAdded = 16 Then
                            MessItemsNotAdded += "plus more..." + vbCrLf
                        End If
                    End If
                Loop
                ShowImportMessages()
            Else
                MessageBox.Show("Could not locate '" + ImpColNames(1) + "' or '" + ImpColNames(2) + "' columns.", "ID and First two Columns not found in Input.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            'CLOSE INPUTS:
            If bOpenDb2 Then dbo2.CloseDB()

            '  Read DBItems into the main List used by all forms:

            GetItemsFromDB()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' dbo2 is closed only if this import opened it.
            If bOpenDb2 AndAlso dbo2 IsNot Nothing Then dbo2.CloseDB()
            Return False

        Finally
            ' Runs on every exit, including the early Return False when opening fails.
            If ImpDataSrc = DSrc.Text AndAlso SR IsNot Nothing Then SR.Close()
        End Try
        Return True
    End Function

End Class
