''' <summary>
''' Contract that a form implements to set up, load, step through, check, save and delete named
''' items; ChkSave passes a message back by reference.
''' </summary>
Public Interface BaseItemAddEditForm
    Sub Setup()
    Sub LoadItem(ByVal Name As String)
    Sub LoadItems()
    Function SaveItem() As Boolean
    Function ChkSave(ByRef Msg As String) As Boolean
    Function ChgItem() As Boolean
    Sub DeleteItem()
    Function AskSave(ByVal bAskSave As Boolean) As Boolean
    Sub ChkDelete()
    Sub NextItem()
    Sub PreviousItem()
    Property ShowItem() As Integer
End Interface
