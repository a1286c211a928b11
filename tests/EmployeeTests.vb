Imports WorkSched
Imports WorkSched.clsGlobals

''' <summary>Employee jobs: the add/edit form's save paths, the All List Employees tab and its buttons.</summary>
Public Class EmployeeTests

    ' Opens the dialog on an employee (0 = "(new)") as clsEmployee.Show does, without showing it.
    Private Shared Function Dlg(ByVal ID As Integer) As formEmpAddEdit
        Dim F As New formEmpAddEdit
        F.Setup()
        F.ShowItem = ID
        Return F
    End Function

    Private Shared Function AddEmp(ByVal First As String, ByVal Last As String, ByVal City As String, ByVal Clss As String) As Integer
        Using F As formEmpAddEdit = Dlg(0)
            F.txtFirstname.Text = First : F.txtLastname.Text = Last : F.txtCity.Text = City : F.txtClass.Text = Clss
            Assert.True(F.AskSave(False))
        End Using
        Dim E As clsItem = Nothing
        Assert.True(XEmployees.FindItemWithText(Last & ", " & First, E))
        Return E.ItemID
    End Function

    Private Shared Function Scalar(ByVal Sql As String) As Object
        Return New OleDbCommand(Sql, Dbo.cnn).ExecuteScalar()
    End Function

    Private Shared Function Rows() As List(Of String)
        Return frmAll2.DGRefs.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("Lastname").Value)).ToList
    End Function

    <Fact>
    Public Sub AddFromTheDialogWritesTheRowAndListsIt()
        Using Db As New ProgramDb
            Dim ID As Integer = AddEmp("Ann", "Lee", "Erie", "A")
            Assert.Equal("Erie", Scalar("Select City from WS_Employees where Employee_ID=" & ID))
            Assert.Contains("Employee Added: Lee, Ann added.", Db.Boxes.Shown)
            Assert.Equal({"Lee"}, Rows())
        End Using
    End Sub
End Class
