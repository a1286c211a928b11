Imports GenSubs.GSubs

Public Class ExcelTests

    <Fact>
    Public Sub ListExportSavedThenOpenedGivesTheSameCells()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "Ann_Lee_Sched_" & Guid.NewGuid().ToString("N") & ".xls")
        ' As GetData leaves them: ColNamesSel sized NColsList + 1, CVals(NRowsList, NEESel).
        Dim NEESel As Integer = 2, NRowsList As Integer = 2
        Dim ColNamesSel() As String = {"Employee", "SiteAddress", ""}
        Dim CVals(NRowsList, NEESel) As String
        CVals(0, 0) = "Ann Lee" : CVals(0, 1) = "12_High_St"
        CVals(1, 0) = "Bo O'Neil" : CVals(1, 1) = "3_Low_Rd"

        ' OutputExcel (formAllList.5.vb), then SaveAs and the closing of WrtAssignmentsXlsTxtCal.
        Dim OExcelList As Object = CreateObject("Excel.Application")
        OExcelList.SheetsInNewWorkbook = 1
        Dim OBookList As Object = OExcelList.Workbooks.Add
        Dim OSheetList As Object = OBookList.Worksheets(1)
        OSheetList.Rows(1).RowHeight = OSheetList.Rows(1).RowHeight * 2
        OSheetList.Rows(1).font.bold = True
        OSheetList.Range("A1").Resize(1, NEESel).Value = CopyArray(ColNamesSel)
        OSheetList.Range("A2").Resize(NRowsList + 1, NEESel).Value = CopyArray(CVals)
        Dim tmpAddress As String = OSheetList.cells(2, 2).Value.ToString
        OSheetList.hyperlinks.add(OSheetList.cells(2, 2), "http://maps.google.com?q=" & tmpAddress,, , tmpAddress)
        For Each C As Object In OSheetList.columns
            C.EntireColumn.AutoFit()
            Exit For
        Next
        OSheetList.name = "Assignments"
        OBookList.Saveas(FileName)
        OBookList.Close()
        OExcelList.displayalerts = False
        OExcelList.Quit()

        Dim OExcel2 As Object = CreateObject("Excel.Application")
        Dim OBook2 As Object = OExcel2.Workbooks.Open(FileName)
        Dim OSheet2 As Object = OBook2.Worksheets(1)
        Assert.Equal("SiteAddress", OSheet2.cells(1, 2).Value.ToString)
        Assert.Equal("Bo O'Neil", OSheet2.cells(3, 1).Value.ToString)
        Assert.Equal("12_High_St", OSheet2.cells(2, 2).Value.ToString)
        Assert.Null(OSheet2.cells(4, 1).Value)
        OBook2.Close(False)
        OExcel2.Quit()

        ' GetWorkBookName (clsGlobals.vb), early bound.
        Dim ExcelApp As New Microsoft.Office.Interop.Excel.Application
        ExcelApp.Workbooks.Open(FileName)
        Dim pWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = ExcelApp.Workbooks.Item(1).Worksheets(1)
        Assert.Equal("Assignments", pWorkSheet.Name)
        ExcelApp.Quit()
        File.Delete(FileName)
    End Sub
End Class
