' Stands in for Excel automation (Microsoft.Office.Interop.Excel): workbooks are real .xlsx files, kept through ClosedXML.
Imports ClosedXML.Excel
Imports XLOrientation = ClosedXML.Excel.XLPageOrientation

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlPageOrientation
        xlLandscape = 2
    End Enum

    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
    End Enum

    Public Enum Constants
        xlAutomatic = -4105
    End Enum

    ''' <summary>The Excel program. CreateObject("Excel.Application") finds it by its ProgId.</summary>
    <ProgId("Excel.Application")>
    Public Class Application
        Private Shown As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public Property SheetsInNewWorkbook As Integer = 1
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        ''' <summary>
        ''' Made visible, Excel shows its workbooks: each one never saved is written as BookN.xlsx into the
        ''' folder that WORKSCHED_EXCEL_DIR names (default ~/WorkSchedExcel), where the user opens it.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return Shown
            End Get
            Set(ByVal value As Boolean)
                Shown = value
                If Not value Then Return
                Dim Dir As String = Environment.GetEnvironmentVariable("WORKSCHED_EXCEL_DIR")
                If String.IsNullOrEmpty(Dir) Then Dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "WorkSchedExcel")
                Directory.CreateDirectory(Dir)
                For Each wb As Workbook In Workbooks
                    If wb.FullName <> "" Then Continue For
                    Dim N As Integer = 1
                    Do While File.Exists(Path.Combine(Dir, "Book" & N & ".xlsx"))
                        N += 1
                    Loop
                    wb.SaveAs(Path.Combine(Dir, "Book" & N & ".xlsx"))
                Next
            End Set
        End Property

        ''' <summary>Closes every open workbook without saving.</summary>
        Public Sub Quit()
            For Each wb As Workbook In Workbooks
                wb.Close()
            Next
        End Sub
    End Class

    Public Class Workbooks : Implements IEnumerable
        Private ReadOnly App As Application
        Friend ReadOnly Books As New List(Of Workbook)

        Friend Sub New(ByVal App As Application)
            Me.App = App
        End Sub

        ''' <summary>A new workbook with SheetsInNewWorkbook sheets named Sheet1, Sheet2, ...</summary>
        Public Function Add() As Workbook
            Dim wb As New Workbook(Me, New XLWorkbook, "")
            For i As Integer = 1 To App.SheetsInNewWorkbook
                wb.Book.Worksheets.Add("Sheet" & i)
            Next
            Books.Add(wb)
            Return wb
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As Workbook
            Using fs As FileStream = File.OpenRead(Filename)
                wb = New Workbook(Me, New XLWorkbook(fs), Filename)
            End Using
            Books.Add(wb)
            Return wb
        End Function

        ''' <summary>1-based, as in Excel.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Workbook
            Get
                Return Books(Index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Books.ToArray().GetEnumerator()   ' a copy: Close removes the book during a For Each
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Owner As Workbooks
        Friend ReadOnly Book As XLWorkbook
        Friend FullName As String

        Friend Sub New(ByVal Owner As Workbooks, ByVal Book As XLWorkbook, ByVal FullName As String)
            Me.Owner = Owner
            Me.Book = Book
            Me.FullName = FullName
        End Sub

        ''' <summary>1-based index or sheet name.</summary>
        Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
            Get
                Return New Worksheet(If(TypeOf Index Is String, Book.Worksheet(CStr(Index)), Book.Worksheet(CInt(Index))))
            End Get
        End Property

        ''' <summary>Without a FileFormat Excel writes its default format (.xlsx content) whatever the extension is.</summary>
        Public Sub SaveAs(ByVal Filename As String)
            ' Through a stream left open: ClosedXML reads the stream it last saved to when it saves again.
            Dim ms As New MemoryStream
            Book.SaveAs(ms)
            File.WriteAllBytes(Filename, ms.ToArray())
            FullName = Filename
        End Sub

        Public Sub Save()
            SaveAs(FullName)
        End Sub

        ''' <summary>Closes without saving (the callers save first, or pass False).</summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            Owner.Books.Remove(Me)
            Book.Dispose()
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ByVal Sheet As IXLWorksheet)
            Me.Sheet = Sheet
        End Sub

        Public Property Name As String
            Get
                Return Sheet.Name
            End Get
            Set(ByVal value As String)
                Sheet.Name = value
            End Set
        End Property

        Public ReadOnly Property Range(ByVal Address As String) As Range
            Get
                Return New Range(Sheet.Range(Address))
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal Row As Integer, ByVal Col As Integer) As Range
            Get
                Return New Range(Sheet.Cell(Row, Col).AsRange())
            End Get
        End Property

        Public ReadOnly Property Rows(ByVal Row As Integer) As Range
            Get
                Return New Range(Sheet.Row(Row).AsRange())
            End Get
        End Property

        ''' <summary>Every column of the sheet, left to right.</summary>
        Public ReadOnly Iterator Property Columns As IEnumerable
            Get
                For c As Integer = 1 To XLHelper.MaxColumnNumber
                    Yield New Range(Sheet.Column(c).AsRange())
                Next
            End Get
        End Property

        Public ReadOnly Property Hyperlinks As New Hyperlinks

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup(Sheet.PageSetup)
            End Get
        End Property

        ''' <summary>
        ''' Prints the used cells to the default printer, a page after another, with the page setup's orientation and
        ''' centre header. A sheet wider than the page goes down, then over: all rows of the columns that fit, then the next columns.
        ''' </summary>
        Public Sub PrintOut()
            Dim Used As IXLRange = Sheet.RangeUsed()
            Dim Header As String = Sheet.PageSetup.Header.Center.GetText(XLHFOccurrence.OddPages)
            Dim R As Integer = 1, C0 As Integer = 1
            Using pd As New PrintDocument, Fnt As New Drawing.Font("Arial", 9), Bold As New Drawing.Font("Arial", 9, FontStyle.Bold)
                pd.DocumentName = Sheet.Name
                ' Landscape goes as the paper turned: Mono sends Landscape as CUPS's landscape option, which cuts each page after the first at the upright width.
                If Sheet.PageSetup.PageOrientation = XLOrientation.Landscape Then
                    Dim Paper As PaperSize = pd.DefaultPageSettings.PaperSize
                    pd.DefaultPageSettings.PaperSize = New PaperSize(Paper.PaperName, Paper.Height, Paper.Width)
                End If
                AddHandler pd.PrintPage,
                    Sub(s As Object, e As PrintPageEventArgs)
                        ' Drawn in points, the unit of row heights; the margins come in 1/100 inch.
                        e.Graphics.PageUnit = GraphicsUnit.Point
                        Dim m As Rectangle = e.MarginBounds, b As New RectangleF(m.X * 0.72F, m.Y * 0.72F, m.Width * 0.72F, m.Height * 0.72F), y As Single = b.Top
                        e.Graphics.DrawString(Header, Bold, Brushes.Black, b.Left + (b.Width - e.Graphics.MeasureString(Header, Bold).Width) / 2, b.Top - 2 * Bold.SizeInPoints)
                        Dim W() As Single = If(Used Is Nothing, {}, Enumerable.Range(1, Used.ColumnCount()).Select(Function(c) Used.Column(c).Cells().Max(Function(cl) e.Graphics.MeasureString(cl.GetFormattedString(), Bold).Width) + 6).ToArray())
                        Dim C1 As Integer = C0
                        Do While C1 < W.Length AndAlso W.Skip(C0 - 1).Take(C1 - C0 + 2).Sum() <= b.Width
                            C1 += 1
                        Loop
                        Do While Used IsNot Nothing AndAlso R <= Used.RowCount() AndAlso y < b.Bottom
                            Dim x As Single = b.Left, h As Single = CSng(Used.Row(R).WorksheetRow().Height)
                            For c As Integer = C0 To C1
                                Dim cell As IXLCell = Used.Cell(R, c)
                                e.Graphics.DrawString(cell.GetFormattedString(), If(cell.Style.Font.Bold, Bold, Fnt), Brushes.Black, x, y)
                                x += W(c - 1)
                            Next
                            y += h
                            R += 1
                        Loop
                        If Used IsNot Nothing AndAlso R > Used.RowCount() Then R = 1 : C0 = C1 + 1
                        e.HasMorePages = Used IsNot Nothing AndAlso C0 <= Used.ColumnCount()
                    End Sub
                pd.Print()
            End Using
        End Sub
    End Class

    Public Class Range
        Friend ReadOnly Rng As IXLRange

        Friend Sub New(ByVal Rng As IXLRange)
            Me.Rng = Rng
        End Sub

        ''' <summary>
        ''' Get: the top-left cell's value, Nothing when empty, else a Double, Boolean, Date or String.
        ''' Set: an array fills the range from its top-left (a 1-D array along the first row) and what
        ''' lies outside the range is left out; a single value fills every cell.
        ''' </summary>
        Public Property Value As Object
            Get
                Dim v As XLCellValue = Rng.FirstCell().Value
                Select Case True
                    Case v.IsBlank : Return Nothing
                    Case v.IsNumber : Return v.GetNumber()
                    Case v.IsBoolean : Return v.GetBoolean()
                    Case v.IsDateTime : Return v.GetDateTime()
                    Case Else : Return v.ToString()
                End Select
            End Get
            Set(ByVal value As Object)
                Dim a As Array = TryCast(value, Array)
                For Each cell As IXLCell In Rng.Cells(False)
                    Dim r As Integer = cell.Address.RowNumber - Rng.RangeAddress.FirstAddress.RowNumber
                    Dim c As Integer = cell.Address.ColumnNumber - Rng.RangeAddress.FirstAddress.ColumnNumber
                    If a Is Nothing Then
                        cell.Value = XLCellValue.FromObject(value, Nothing)
                    ElseIf a.Rank = 1 Then
                        If r = 0 And c < a.Length Then cell.Value = XLCellValue.FromObject(a.GetValue(a.GetLowerBound(0) + c), Nothing)
                    ElseIf r < a.GetLength(0) And c < a.GetLength(1) Then
                        cell.Value = XLCellValue.FromObject(a.GetValue(a.GetLowerBound(0) + r, a.GetLowerBound(1) + c), Nothing)
                    End If
                Next
            End Set
        End Property

        Public Function Resize(ByVal RowSize As Integer, ByVal ColumnSize As Integer) As Range
            Dim f As IXLAddress = Rng.RangeAddress.FirstAddress
            Return New Range(Rng.Worksheet.Range(f.RowNumber, f.ColumnNumber, f.RowNumber + RowSize - 1, f.ColumnNumber + ColumnSize - 1))
        End Function

        ''' <summary>The height in points of the first row; setting it sets every row of the range.</summary>
        Public Property RowHeight As Double
            Get
                Return Rng.FirstRow().WorksheetRow().Height
            End Get
            Set(ByVal value As Double)
                For Each r As IXLRangeRow In Rng.Rows()
                    r.WorksheetRow().Height = value
                Next
            End Set
        End Property

        Public ReadOnly Property Font As New Font(Me)

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Rng.Worksheet.Range(1, Rng.RangeAddress.FirstAddress.ColumnNumber, XLHelper.MaxRowNumber, Rng.RangeAddress.LastAddress.ColumnNumber))
            End Get
        End Property

        ''' <summary>Fits the width of each column of the range to its contents.</summary>
        Public Sub AutoFit()
            For Each c As IXLRangeColumn In Rng.Columns()
                c.WorksheetColumn().AdjustToContents()
            Next
        End Sub
    End Class

    Public Class Font
        Private ReadOnly Owner As Range

        Friend Sub New(ByVal Owner As Range)
            Me.Owner = Owner
        End Sub

        Public Property Bold As Boolean
            Get
                Return Owner.Rng.Style.Font.Bold
            End Get
            Set(ByVal value As Boolean)
                Owner.Rng.Style.Font.Bold = value
            End Set
        End Property
    End Class

    Public Class Hyperlinks
        ''' <summary>Links the Anchor cell to Address, showing TextToDisplay when given.</summary>
        Public Sub Add(ByVal Anchor As Object, ByVal Address As String, Optional ByVal SubAddress As Object = Nothing,
                       Optional ByVal ScreenTip As Object = Nothing, Optional ByVal TextToDisplay As Object = Nothing)
            Dim cell As IXLCell = CType(Anchor, Range).Rng.FirstCell()
            cell.SetHyperlink(New XLHyperlink(New Uri(Address)))
            If TextToDisplay IsNot Nothing Then cell.Value = CStr(TextToDisplay)
        End Sub
    End Class

    Public Class PageSetup
        Private ReadOnly PS As IXLPageSetup

        Friend Sub New(ByVal PS As IXLPageSetup)
            Me.PS = PS
        End Sub

        Public WriteOnly Property Orientation As XlPageOrientation
            Set(ByVal value As XlPageOrientation)
                PS.PageOrientation = If(value = XlPageOrientation.xlLandscape, XLOrientation.Landscape, XLOrientation.Portrait)
            End Set
        End Property

        Public WriteOnly Property CenterHeader As String
            Set(ByVal value As String)
                PS.Header.Center.Clear()
                PS.Header.Center.AddText(value)
            End Set
        End Property
    End Class

End Namespace
