Imports System.Data
Imports System.Data.SqlClient
Imports WSCode.clsDB

''' <summary>
''' Lists the announcements for the current Cmp_ID in a grid, shows the selected one's text and hide
''' flag in editing controls, and writes adds, updates and deletes back to WS_Announcements.
''' LoadSelectorAndGrid rebuilds the grid and sets bLoaded only after binding, so selection events
''' raised while the grid is rebinding do not call LoadSelection. LoadSelection reads the selected
''' row into the shared DRead reader, which GetData reads. One click handler serves three buttons
''' and branches on sender. After each write it reloads the grid and re-reads the selection.
''' </summary>
Public Class formAnnAddEdit
    Public fMain As formMain
    Dim bAskSave As Boolean
    Public bLoaded As Boolean = False
    Dim LastCount As Integer
    Dim J As Integer
    Dim MenuType As String = "Assignment"
    ''' <summary>
    ''' Shared by LoadSelection and GetData/GetDatee, and it must already be positioned on a row
    ''' before either helper reads it.
    ''' </summary>
    Public DRead As OleDbDataReader
    Public strCnn As String
    Public bMessageSent As Boolean = False

    Public tbl As DataTable = Nothing
    Public tblCCs As DataTable = Nothing
    Public tblRecs As DataTable = Nothing
    Public IAnn_ID As Integer
    Public Ann_Message As String
    ''' <summary>
    ''' Concatenated straight into the ORDER BY clause together with SortDirection, which needs its
    ''' own leading space (for example " Desc"). When this is empty, the grid sorts newest Ann_Date
    ''' first.
    ''' </summary>
    Public SortField As String = ""
    Public SortDirection As String = ""
    Public Dr As OleDbDataReader
    Public IRefAssignerID As Integer

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because the grid and label must exist before they are
        ' filled.
        LoadSelectorAndGrid()
    End Sub

    Public Sub LoadSelection()
        If GVAnn.RowCount > 0 Then
            ' The first cell holds Ann_ID because the grid query selects Ann_ID as its first
            ' column.
            IAnn_ID = GVAnn.SelectedRows(0).Cells(0).Value
            DRead = Dbo.GenGetReader("Select * from WS_Announcements where Ann_ID=" & IAnn_ID.ToString & " ")

            If DRead.HasRows Then
                DRead.Read()
                Try
                    txtMessage.Text = GetData("Message")
                    ' Only "Y" checks the box. Any other value, including NULL (which GetData
                    ' turns into ""), leaves it unchecked.
                    chkHideAnn.Checked = IIf(GetData("Ann_Hide").ToString() = "Y", True, False)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try


            End If
            DRead.Close()
        Else
            txtMessage.Text = ""
            chkHideAnn.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Turns DBNull into an empty string so callers can compare and display the value without null
    ''' checks.
    ''' </summary>
    Private Function GetData(ByVal Fld As String) As String
        If IsDBNull(DRead(Fld)) = False Then
            Return DRead(Fld).ToString
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Returns the field as a short date, or today's date when the field is NULL or does not parse
    ''' as a date.
    ''' </summary>
    Private Function GetDatee(ByVal Fld As String) As String
        If IsDBNull(DRead(Fld)) = False Then
            If IsDate(GetData(Fld)) Then
                Return CDate(GetData(Fld)).ToShortDateString
            End If
        End If
        Return Date.Today.ToShortDateString
    End Function

    Protected Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click, btnAdd.Click, btnUpdate.Click
        Dim strDate As String = ""
        Dim IDHide As String = "N"
        Dim Sql As String
        Dim ID As Integer

        Try
            ' ID stays 0 when the grid is empty, and the SQL below is then built with Ann_ID=0.
            If GVAnn.RowCount > 0 Then ID = GVAnn.SelectedRows(0).Cells(0).Value
            ' Single quotes are removed because the text is placed inside quoted SQL literals, so
            ' "Don't" is stored as "Dont".
            Ann_Message = Replace(txtMessage.Text.Trim(), "'", "")
            If Ann_Message Is Nothing Then Ann_Message = ""

            If chkHideAnn.Checked = True Then IDHide = "Y"

            If sender Is btnDelete Then
                Sql = "Delete From WS_Announcements Where Ann_ID=" & ID.ToString & " "
                Dbo.GenNonQuerySql(Sql)
                LoadSelectorAndGrid()
                If GVAnn.RowCount > 0 Then LoadSelection()
                MessageBox.Show(" Announcement: " & ID.ToString & " was Deleted.")
            Else ' Update Button Clicked
                ' Only add and update reach this check. Delete does not need any text.
                If Ann_Message.Trim.Length = 0 Then
                    MessageBox.Show("No Text is in the Announcement.", "Text is missing.", MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' Assigning Now to a String formats it with the current culture's date format
                ' before it goes into the SQL.
                strDate = Now
                ' The author is the first employee this query returns with
                ' InternetDisplayPrivilege=4. If no such employee exists, IRefAssignerID keeps its
                ' previous value, which starts at 0.
                Dr = Dbo.GenGetReader("Select Employee_ID From WS_Employees Where InternetDisplayPrivilege=4 ")
                If Dr.HasRows Then
                    Dr.Read()
                    IRefAssignerID = CInt(Dr(0))
                End If
                Dr.Close()
                If sender Is btnUpdate Then
                    Sql = "Update WS_Announcements Set EmpAuthor_ID=" & IRefAssignerID.ToString & ", Ann_Date='" & strDate & "', " _
                    & "Message='" & Ann_Message & "', Ann_Hide='" & IDHide & "' Where Ann_ID=" & ID.ToString & " "
                    Dbo.GenNonQuerySql(Sql)
                    LoadSelectorAndGrid()
                    If GVAnn.RowCount > 0 Then LoadSelection()
                    MessageBox.Show("Announcement ID: " & ID.ToString & " was updated.")
                ElseIf sender Is btnAdd Then
                    Sql = "Insert into WS_Announcements (EmpAuthor_ID,Ann_Date,Message,Ann_Hide,Cmp_ID ) " _
                    & "values (" & IRefAssignerID.ToString & ",'" & strDate & "','" & Ann_Message & "','" & IDHide & "', " _
                    & Cmp_ID.ToString & " )"
                    Dbo.GenNonQuerySql(Sql)
                    LoadSelectorAndGrid()
                    If GVAnn.RowCount > 0 Then LoadSelection()
                    ' The new row's ID is read back as the largest Ann_ID for this Cmp_ID.
                    tbl = Dbo.GetTab("Select Max(Ann_ID) from WS_Announcements Where Cmp_ID=" & Cmp_ID.ToString, "LastAnnID")
                    If tbl.Rows.Count = 1 Then
                        ID = tbl.Rows(0).Item(0).ToString
                        MessageBox.Show("Announcement ID: " & ID.ToString & " was Added.")
                    Else
                        MessageBox.Show("Problem getting last inserts Ann_ID")
                    End If

                End If
            End If ' Delete or (Add or Update)

        Catch ex As Exception
            MessageBox.Show("Sorry, There was a problem with the Announcement Update.<br>" & ex.Message)
        End Try
    End Sub

    Private Sub LoadSelectorAndGrid()
        Try
            ' Cleared first so that SelectionChanged events fired while rebinding the DataSource
            ' are ignored.
            bLoaded = False
            Dim sqlMain As String = "Select Ann_ID, E.Firstname+' '+E.Lastname as Author, An.Ann_Date, An.Ann_Hide, Message "
            Dim sqlFrom As String = "from WS_Announcements An left join WS_Employees E on An.EmpAuthor_ID=E.Employee_ID "
            Dim sqlWhere As String = "Where An.Cmp_ID =" & Cmp_ID.ToString & " "
            Dim sqlOrder As String

            If SortField.Length = 0 Then
                sqlOrder = "Order by Ann_Date Desc "
            Else
                sqlOrder = "Order by " & SortField & SortDirection
            End If

            Dim sql As String = sqlMain & sqlFrom & sqlWhere & sqlOrder
            tblRecs = Dbo.GetTab(sql, "Anns")
            GVAnn.DataSource = tblRecs.DefaultView
            GVAnn.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            GVAnn.AutoResizeColumns()

            MessGrid.Text = tblRecs.Rows.Count.ToString & " Announcements are in the Annoucements Table."
            ' Centers the label, so a client width of 600 and a label width of 200 give Left =
            ' 200.
            MessGrid.Left = CInt((Me.ClientSize.Width - MessGrid.Width) / 2)

            bLoaded = True
        Catch ex As Exception
            MessageBox.Show("Sorry, There was a problem loading the Announcement.<br>" & ex.Message)
        End Try

    End Sub

    Private Sub GVAnn_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GVAnn.SelectionChanged
        ' Any exception from LoadSelection is swallowed here without a message.
        If bLoaded Then
            Try
                LoadSelection()
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        txtMessage.Text = ""

    End Sub
  
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file's keyword index at the "Announcements" entry.
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Announcements")
    End Sub
End Class
