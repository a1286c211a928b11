''' <summary>
''' Lets the user choose which columns to export and, for text output, the delimiter style, then
''' stores the choice in shared globals and saves it for the category. Setup must run first: it
''' fills the 1-based EECols array, lists the visible columns and re-checks those saved earlier.
''' Each check or uncheck adds or removes the name in lbSelected, so that list keeps the order of
''' checking. OkClose turns it into IEESel indexes, sets the output type, saves the names and
''' closes.
''' </summary>
Public Class ExcelExport2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Form-level counters reused by several methods; Setup relies on i's value after an early Exit
    ''' For.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim IOk As Integer
    ''' <summary>
    ''' Field names for the category, loaded by Dbo.GetCatFlds in Setup and rebuilt from the
    ''' selection in OkClose.
    ''' </summary>
    Dim Flds() As String

#End Region

    Private Sub Export_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        blnEECancel = False
        HP.HelpNamespace = HelpFile

    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click

        ' Each check raises lbColumns_ItemCheck, which also adds the name to lbSelected.
        For i = 1 To lbColumns.Items.Count
            lbColumns.SetItemChecked(i - 1, True)
        Next i

    End Sub

    Private Sub btnUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectAll.Click

        For i = 1 To lbColumns.Items.Count
            lbColumns.SetItemChecked(i - 1, False)
        Next i

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        NEESel = 0
        blnEECancel = True

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        OkClose()

    End Sub

    Public Sub OkClose()

        Dim stg As String


        blnEEAsk = False

        NEESel = 0

        ' Walking lbSelected in order makes IEESel list column numbers in the order the user
        ' checked them.
        For i = 1 To lbSelected.Items.Count

            stg = CType(lbSelected.Items(i - 1), String)

            For j = 1 To NEECols
                If EECols(j) = stg Then
                    NEESel = NEESel + 1
                    IEESel(NEESel) = j
                    IEESelF(j) = 1
                End If
            Next j

        Next i

        If NEESel = 0 Then
            ' i holds the DialogResult here; answering No leaves the form open with NEESel still
            ' 0.
            i = MessageBox.Show("No columns are selected." + vbCrLf + "Do you want to select all columns?", "No Columns Selected.", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If i <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            For j = 1 To NEECols
                NEESel = NEESel + 1
                IEESel(NEESel) = j
                IEESelF(j) = 1
            Next j
        End If

        If rbComma.Checked Then

            ITextOutputType = clsGlobals.TEXT_CSV
            EEDel = ","c

        ElseIf rbPipe.Checked Then

            ' The rbPipe option produces tab-delimited text.
            ITextOutputType = clsGlobals.TEXT_TAB
            EEDel = ControlChars.Tab

        Else

            ITextOutputType = clsGlobals.TEXT_FORMATTED

        End If

        ' HTML output overrides whichever radio button was chosen.
        If bTextFilesAsHtml = True Then
            ITextOutputType = clsGlobals.TEXT_HTML
        End If

        ' E.g. IEESel(1) = 3 and IEESel(2) = 1 give Flds = {EECols(3), EECols(1)}.
        ReDim Flds(NEESel - 1)
        For i = 0 To NEESel - 1
            Flds(i) = EECols(IEESel(i + 1))
        Next

        ' A failed save ends the whole application.
        If Not Dbo.PutCatFlds(EECat, Flds) Then END

        Me.Close()

    End Sub

    Public Sub Setup(ByVal NROCols As Integer, ByVal ColNames() As String, ByVal Dest As String)

        blnEECancel = False

        NEECols = NROCols
        ' Indexes 1 to NEECols are used; slot 0 stays empty.
        ReDim EECols(NEECols)
        ReDim IEESel(NEECols)
        ReDim IEESelF(NEECols)
        ReDim Flds(NEECols)
        For i = 1 To NEECols
            ' A line feed inside a name becomes an underscore.
            EECols(i) = ColNames(i - 1).Replace(Chr(10), "_")
        Next i

        ' Excel and HTML output take no delimiter choice, so the format options are hidden.
        If Dest.ToLower = "excel" Or bTextFilesAsHtml = True Then
            rbFormat.Visible = False
            rbComma.Visible = False
            rbPipe.Visible = False
        Else
            If ITextOutputType = clsGlobals.TEXT_FORMATTED Then rbFormat.Checked = True
            If ITextOutputType = clsGlobals.TEXT_CSV Then rbComma.Checked = True
            If ITextOutputType = clsGlobals.TEXT_TAB Then rbPipe.Checked = True
        End If

        ' The category is the caption up to its first space, e.g. "Staff Export" gives "Staff".
        EECat = Me.Text.Substring(0, Me.Text.IndexOf(" "))
        If Not Dbo.GetCatFlds(EECat, Flds) Then END

        For i = 1 To NEECols
            ' Columns ending in _ID stay in EECols but are listed only when bAdminShowActualIDs is
            ' set.
            If bAdminShowActualIDs Or (Not ColNames(i - 1).EndsWith("_ID")) Then
                lbColumns.Items.Add(EECols(i))
            End If
        Next i

        For j = 0 To Flds.GetUpperBound(0)
            IOk = 0
            For i = 1 To lbColumns.Items.Count
                If lbColumns.Items(i - 1).ToString = Flds(j) Then
                    IOk = 1
                    Exit For
                End If
            Next i
            ' After Exit For, i is one past the matching item's index, so i - 1 addresses it.
            If IOk = 1 Then lbColumns.SetItemChecked(i - 1, True)
        Next j
        ' An upper bound of 0 means at most one saved name; every listed column is then checked.
        If Flds.GetUpperBound(0) = 0 Then
            For i = 1 To lbColumns.Items.Count
                lbColumns.SetItemChecked(i - 1, True)
            Next i
        End If

    End Sub


    ''' <summary>
    ''' ItemCheck fires before the new state applies, so an item absent from CheckedItems is being
    ''' checked.
    ''' </summary>
    Private Sub lbColumns_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbColumns.ItemCheck

        Dim i As Integer
        Dim Ifnd As Integer
        Dim blnNot As Boolean

        blnNot = True

        For Each itm As Object In lbColumns.CheckedItems
            If itm = lbColumns.Items(e.Index) Then
                blnNot = False
            End If
        Next

        If blnNot = True Then
            Ifnd = 0
            For i = 1 To lbSelected.Items.Count
                If lbColumns.Items(e.Index) = lbSelected.Items(i - 1) Then Ifnd = 1
            Next i
            If Ifnd = 0 Then lbSelected.Items.Add(lbColumns.Items(e.Index))
        Else
            Ifnd = 0
            For i = 1 To lbSelected.Items.Count
                If lbColumns.Items(e.Index) = lbSelected.Items(i - 1) Then Ifnd = 1
            Next i
            If Ifnd = 1 Then lbSelected.Items.Remove(lbColumns.Items(e.Index))
        End If

    End Sub

End Class
