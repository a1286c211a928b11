' Picker and report table over a DataTable: rows in hierarchy/sort order, a selection, and an Excel aggregate report.
' Arrays are 1-based, as the callers pass them. ID(i) and the rows are indexed by position in the current order.
Public Class clsETEleTab
    ''' <summary>
    ''' Ise(1..Nse) holds positions in mRows of the selected rows, in selection order; the I… arrays
    ''' are read from index 1 and their N… counts say how many entries are used.
    ''' </summary>
    Public ID(), Ise(), IAtrDsp(), IAtrSrt(), IEESel(), IAgg(), IAggGrp() As Integer
    Public Nse, ICancel, NAtrDsp, NAtrSrt, NEESel, NAgg, NAggGrp, IHierOn, IncludeFldName, NEEDecPlc As Integer
    Public bSaveHierInfo, ExcelOn, bAskNameOff, bEEJustNum As Boolean
    Private mCnn As OleDbConnection, mTbl As DataTable, mTabName, mIdFld As String
    Private mNEE, mNTot As Integer, mHier(), mEaa() As String
    Private mRows() As DataRow

    Public Sub TabSetup(ByVal cnn As OleDbConnection, ByVal tbl As DataTable, ByVal chp As String, ByVal tableName As String, _
            ByVal idField As String, ByVal nEE As Integer, ByVal eeHier() As String, ByVal nTot As Integer, _
            ByVal eaa() As String, ByVal idx() As Integer, ByVal ieeSel() As Integer)
        mCnn = cnn : mTbl = tbl : mTabName = tableName : mIdFld = idField
        mNEE = nEE : mHier = eeHier : mNTot = nTot : mEaa = eaa
        ' Any earlier selection is dropped: Nse goes to 0 and Ise keeps only its unused slot 0.
        IEESel = ieeSel : NEESel = 0 : Nse = 0 : ReDim Ise(0)
        ' Both arrays get Count+1 slots so that rows sit at 1 to Count and slot 0 stays empty.
        ReDim mRows(tbl.Rows.Count), ID(tbl.Rows.Count)
        tbl.Rows.CopyTo(mRows, 1)
        SetIDs()
    End Sub

    Private Sub SetIDs()
        ' The ID column is looked up again on each call, so IDs always follow the current order of
        ' mRows.
        Dim c As Integer = mTbl.Columns.IndexOf(mIdFld)  ' the paid/not-paid table has no such column: ID 0
        For i As Integer = 1 To UBound(mRows)
            ID(i) = If(c < 0, 0, CInt(mRows(i)(c)))
        Next
    End Sub

    ' Sort columns: those set by SetSort, else the hierarchy.
    Private Function SortCols() As List(Of String)
        Dim l As New List(Of String)
        ' With no SetSort columns, the hierarchy entries mHier(1..mNEE) are used, which are the
        ' same columns DspCols shows first.
        For k As Integer = 1 To If(NAtrSrt > 0, NAtrSrt, mNEE)
            l.Add(If(NAtrSrt > 0, mEaa(IAtrSrt(k)), mHier(k)))
        Next
        Return l
    End Function

    Public Sub Sort()
        ' The selection is held as row objects before mRows is reordered, because Ise holds
        ' positions that the new order invalidates.
        Dim sel As List(Of DataRow) = SelRows()
        Dim i As Integer = 0
        ' The sort string joins the column names in brackets, e.g. "[A],[B]"; rows are written
        ' back from slot 1, so slot 0 stays empty.
        For Each v As DataRowView In New DataView(mTbl, "", "[" & String.Join("],[", SortCols()) & "]", DataViewRowState.CurrentRows)
            i += 1 : mRows(i) = v.Row
        Next
        For k As Integer = 1 To Nse
            ' Each selected row is found again by identity; slot 0 holds no row, so a found row
            ' gets a position of 1 or more.
            Ise(k) = Array.IndexOf(mRows, sel(k - 1))
        Next
        SetIDs()
    End Sub

    Public Sub SetSort(ByVal n As Integer, ByVal iAtr() As Integer)
        NAtrSrt = n : IAtrSrt = iAtr
        Sort()
    End Sub

    ' Puts row iRow (position in the current order) at selection iPos; a position past Nse appends.
    Public Sub AddSel(ByVal iRow As Integer, ByVal iPos As Integer)
        ' Both statements run only when appending; slots between the old Nse and iPos stay 0.
        If iPos > Nse Then Nse = iPos : ReDim Preserve Ise(Nse)
        Ise(iPos) = iRow
    End Sub

    Private Function SelRows() As List(Of DataRow)
        Dim l As New List(Of DataRow)
        For k As Integer = 1 To Nse
            l.Add(mRows(Ise(k)))
        Next
        Return l
    End Function

    ' The selected rows; with none selected (and bSelOnly False) every row. After a cancel, no rows.
    Public Function GetSelectedTable(ByVal bSelOnly As Boolean) As DataTable
        Dim t As DataTable = mTbl.Clone
        If ICancel <> 1 Then
            ' Skip(1) leaves out the empty slot 0; with bSelOnly True and nothing selected,
            ' SelRows is empty and so is the table.
            For Each r As DataRow In If(Nse = 0 And Not bSelOnly, mRows.Skip(1), SelRows())
                t.ImportRow(r)
            Next
        End If
        Return t
    End Function

    ' Shows the rows in sort order with the hierarchy and display columns; OK keeps the ticked rows as the selection.
    Public Sub Present(ByVal iType As Integer)
        ' Sorting first makes the list's item order match mRows, which the ticks and ApplySel rely
        ' on.
        Sort()
        Using f As New frmPick(Me)
            ' Any close other than OK, including the window's close box, counts as a cancel and
            ' leaves the selection as it was.
            ICancel = If(f.ShowDialog() = DialogResult.OK, 0, 1)
            If ICancel = 0 Then f.ApplySel()
        End Using
    End Sub

    ' Writes <database folder>\<table name>.xlsx: the output columns (IEESel) of the selected (or all) rows in sort
    ' order, and after each group a "Total" row with the sums of the IAgg columns. A group level L (IAggGrp) groups
    ' by the first L-1 sort columns, so level 1 is the grand total.
    Public Sub ExportExcel(ByVal bMenus As Boolean)
        Sort()
        Dim cols As New List(Of String), agg As New List(Of Integer), grp As New List(Of Integer)
        For k As Integer = 1 To If(NEESel > 0, NEESel, mNTot)
            cols.Add(mEaa(If(NEESel > 0, IEESel(k), k)))
        Next
        For k As Integer = 1 To NAgg
            ' Each aggregate is stored as its column's position in cols, which is where its total
            ' goes in a Total row.
            agg.Add(cols.IndexOf(mEaa(IAgg(k))))
        Next
        For k As Integer = 1 To NAggGrp
            grp.Add(IAggGrp(k))
        Next
        ' Deepest level first, so inner totals are written before outer ones; level 1 reads no
        ' sort columns, so its key never changes and it closes only at the end.
        grp.Sort() : grp.Reverse()
        Dim outRows As New List(Of Object())
        If IncludeFldName = 1 Then outRows.Add(cols.Cast(Of Object).ToArray)
        Dim sums(grp.Count, agg.Count) As Double, prev As DataRow = Nothing
        ' The loop runs one pass past the last row, with r Nothing, to write the totals of every
        ' still-open group.
        For i As Integer = 1 To UBound(mRows) + 1
            Dim r As DataRow = If(i > UBound(mRows), Nothing, mRows(i))
            ' The search starts at index 1 so that the unused Ise(0) never matches.
            If r IsNot Nothing AndAlso Nse > 0 AndAlso Array.IndexOf(Ise, i, 1) < 0 Then Continue For
            For g As Integer = 0 To grp.Count - 1
                ' A group closes when its key differs from that of the previous written row; prev
                ' is Nothing before the first row, so no empty total leads.
                If prev IsNot Nothing AndAlso (r Is Nothing OrElse GrpKey(r, grp(g)) <> GrpKey(prev, grp(g))) Then
                    Dim a(cols.Count - 1) As Object
                    ' For level 1 the key is empty and Trim leaves just "Total".
                    a(0) = Trim("Total " & GrpKey(prev, grp(g)))
                    For j As Integer = 0 To agg.Count - 1
                        ' The sum is reset as it is written, so the next group at this level
                        ' starts from zero.
                        a(agg(j)) = Math.Round(sums(g, j), NEEDecPlc) : sums(g, j) = 0
                    Next
                    outRows.Add(a)
                End If
            Next
            If r Is Nothing Then Exit For
            outRows.Add(cols.Select(Function(c) CellVal(r(c))).ToArray)
            For j As Integer = 0 To agg.Count - 1
                For g As Integer = 0 To grp.Count - 1
                    ' Every row adds to the running sum of every level; DBNull cells add nothing.
                    If Not IsDBNull(r(cols(agg(j)))) Then sums(g, j) += CDbl(r(cols(agg(j))))
                Next
            Next
            prev = r
        Next
        ' Range.Value takes one rectangular array, so the ragged rows are copied into a 2-D block
        ' and written in a single assignment.
        Dim arr(outRows.Count - 1, cols.Count - 1) As Object
        For i As Integer = 0 To outRows.Count - 1
            For j As Integer = 0 To cols.Count - 1
                arr(i, j) = outRows(i)(j)
            Next
        Next
        Dim oXL As Object = New Microsoft.Office.Interop.Excel.Application
        oXL.DisplayAlerts = False
        oXL.SheetsInNewWorkbook = 1
        Dim oBook As Object = oXL.Workbooks.Add
        Dim oSheet As Object = oBook.Worksheets(1)
        oSheet.Name = mTabName
        oSheet.Range("A1").Resize(outRows.Count, cols.Count).Value = arr
        If IncludeFldName = 1 Then oSheet.Rows(1).Font.Bold = True
        oBook.SaveAs(ReportFile())
        oBook.Close()
        oXL.Quit()
        If bMenus Then MessageBox.Show("Report written to: " & ReportFile(), mTabName)
    End Sub

    Private Function GrpKey(ByVal r As DataRow, ByVal lvl As Integer) As String
        ' Level L joins the first L-1 sort column values with " - ", e.g. level 3 over values A
        ' and B gives "A - B".
        Return String.Join(" - ", SortCols().Take(lvl - 1).Select(Function(c) r(c).ToString))
    End Function

    Private Function CellVal(ByVal v As Object) As Object
        Dim tc As TypeCode = Type.GetTypeCode(v.GetType)
        ' Type codes SByte through Decimal cover the integer and floating types, which are rounded
        ' to NEEDecPlc places; anything else, DBNull included, is written as text.
        Return If(tc >= TypeCode.SByte And tc <= TypeCode.Decimal, CObj(Math.Round(CDbl(v), NEEDecPlc)), v.ToString)
    End Function

    Friend Function ReportFile() As String
        Dim b As New Common.DbConnectionStringBuilder
        b.ConnectionString = mCnn.ConnectionString
        ' For a Data Source of C:\db\w.mdb, k points at the last "\" and the file becomes
        ' C:\db\<table name>.xlsx; with no separator, the folder is My Documents.
        Dim ds As String = If(b.ContainsKey("Data Source"), b("Data Source").ToString, "")
        Dim k As Integer = ds.LastIndexOfAny("\/".ToCharArray)
        Return If(k > 0, ds.Substring(0, k), Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)) & "\" & mTabName & ".xlsx"
    End Function

    ' Hierarchy columns, then the display columns (IAtrDsp, or every attribute column).
    Private Function DspCols() As List(Of String)
        ' Skip(1) leaves out mHier(0), so the list starts with the same hierarchy columns that
        ' SortCols uses.
        Dim l As New List(Of String)(mHier.Skip(1).Take(mNEE))
        For k As Integer = 1 To If(NAtrDsp > 0, NAtrDsp, mNTot)
            Dim s As String = mEaa(If(NAtrDsp > 0, IAtrDsp(k), k))
            ' A display column already listed among the hierarchy columns is not added again.
            If Not l.Contains(s) Then l.Add(s)
        Next
        Return l
    End Function

    Private Class frmPick
        Inherits Form
        Private et As clsETEleTab, lv As New ListView

        Sub New(ByVal e As clsETEleTab)
            et = e
            Text = e.mTabName : Width = 640 : Height = 480 : StartPosition = FormStartPosition.CenterParent
            lv.Dock = DockStyle.Fill : lv.View = View.Details : lv.CheckBoxes = True : lv.FullRowSelect = True
            Dim cols As List(Of String) = e.DspCols
            For Each c As String In cols
                lv.Columns.Add(c, 120)
            Next
            For i As Integer = 1 To UBound(e.mRows)
                Dim r As DataRow = e.mRows(i)
                lv.Items.Add(New ListViewItem(cols.Select(Function(c) r(c).ToString).ToArray))
            Next
            For k As Integer = 1 To e.Nse
                ' Ise holds 1-based positions, while ListView items are 0-based.
                lv.Items(e.Ise(k) - 1).Checked = True
            Next
            Dim p As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            ' With right-to-left flow, Cancel ends up rightmost, then OK, then Excel Out.
            p.Controls.AddRange({btnCancel, btnOK})
            If e.ExcelOn Then
                Dim btnExcel As New Button With {.Text = "Excel Out"}
                AddHandler btnExcel.Click, Sub()
                                         ' The ticks on screen become the selection before the
                                         ' export, which sorts again and reads Ise.
                                         ApplySel()
                                         et.ExportExcel(True)
                                     End Sub
                p.Controls.Add(btnExcel)
            End If
            AcceptButton = btnOK : CancelButton = btnCancel
            Controls.Add(lv) : Controls.Add(p)
        End Sub

        Friend Sub ApplySel()
            ' The selection is rebuilt from the ticks alone, each appended at Nse+1.
            et.Nse = 0
            For Each i As Integer In lv.CheckedIndices
                ' CheckedIndices are 0-based item indexes, and +1 turns them into mRows positions.
                et.AddSel(i + 1, et.Nse + 1)
            Next
        End Sub
    End Class
End Class
