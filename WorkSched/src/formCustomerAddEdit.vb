''' <summary>
''' Lets the user browse, add, edit and delete customers held in the shared clsGlobals.XCustomers
''' collection, through the BaseItemAddEditForm interface. LoadItems fills the combo box with the
''' entry from oItems(0) and then each customer whose row appears in frmAll2's DGCustomers grid.
''' Selecting an entry runs LoadItem, which copies that customer into the text boxes and records it
''' in curItem. Navigating, closing and opening the list call ChgItem, and when the boxes differ
''' from curItem they call AskSave, which runs ChkSave and then SaveItem to write back, refresh
''' frmAll2's tables and reload the list. The cmdSave caption, "Add" or "Save", is the mode flag
''' that LoadItem, SaveItem and AskSave all read.
''' </summary>
Public Class formCustomerAddEdit
    Implements BaseItemAddEditForm

    ''' <summary>
    ''' Working reference that ChgItem, LoadItems and SaveItem reassign before use; read curItem,
    ''' not this, for the customer on screen.
    ''' </summary>
    Private C As clsCustomer
    ''' <summary>
    ''' Customer shown in the boxes; set by LoadItem, SaveItem and the ShowItem setter, and Nothing
    ''' after DeleteItem until LoadItems reloads.
    ''' </summary>
    Private curItem As clsCustomer
    ''' <summary>
    ''' Passed to GenSubs.GSubs.Sing to build the wording of confirmation and error messages.
    ''' </summary>
    Private MenuType As String = "Customers"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub CustomerAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Position()
        Me.HP.HelpNamespace = clsGlobals.HelpFile

    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.AskSave(False)

    End Sub
    Private Sub cmbCustomers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        Me.LoadItem(CStr(cmbItems.SelectedItem))
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Me.NextItem()

    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click

        Me.PreviousItem()

    End Sub

    Private Sub CustomerAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Position()
    End Sub


    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Me.ChkDelete()
    End Sub


    ''' <summary>
    ''' The form hides first and cancels the close unless the global closing flag is set or the form
    ''' is modal, so a modeless instance survives for reuse.
    ''' </summary>
    Private Sub CustomerAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Hide()
        If Not clsGlobals.gClosing And Not Modal Then
            e.Cancel = True

        End If

    End Sub

    ''' <summary>
    ''' The form hides whether the user declines the prompt or the save fails validation, so
    ''' declined edits are dropped.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If Me.ChgItem() Then
            Me.AskSave(True)

        End If
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Prompts before the list opens, because choosing another entry would reload the boxes and
    ''' lose pending edits.
    ''' </summary>
    Private Sub cmbItems_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        If Me.ChgItem() Then
            Me.AskSave(True)

        End If

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Me.HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, Me.HP.HelpNamespace, HelpNavigator.KeywordIndex, "Customers")

    End Sub

    ''' <summary>
    ''' Keeps the button group three button-heights above the bottom and centred; with client width
    ''' 400 and group width 200, Left becomes (400 - 200) \ 2 = 100.
    ''' </summary>
    Private Sub Position()
        Me.grpBtn.Top = ClientSize.Height - (Me.cmdSave.Height * 3)
        Me.grpBtn.Left = (ClientSize.Width - Me.grpBtn.Width) \ 2

    End Sub
    ''' <summary>
    ''' Compares each box with curItem and returns True at the first difference, which tells callers
    ''' to offer a save.
    ''' </summary>
    Private Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        Me.C = Me.curItem
        With Me.C

            ' While the name box still holds the placeholder "(new)", the record counts as
            ' unchanged, so an untouched new entry never triggers a prompt.
            If Me.txtName.Text = "(new)" Then
                Return False

            End If

            If Not (.Name = Me.txtName.Text) Then Return True
            If Not (.StreetAddr = Me.txtStreetAddr.Text) Then Return True
            If Not (.City = Me.txtCity.Text) Then Return True
            If Not (.State = Me.txtState.Text) Then Return True
            If Not (.Zip = Me.txtZip.Text) Then Return True
            If Not (.Phone = Me.txtPhone.Text) Then Return True
            If Not (.CustContactFirstName = Me.txtCustContactFirstName.Text) Then Return True
            If Not (.CustContactLastName = Me.txtCustContactLastName.Text) Then Return True
            If Not (.CustContactPhone = Me.txtCustContactPhone.Text) Then Return True
            If Not (.CustContactCellPhone = Me.txtCustContactCellPhone.Text) Then Return True
            If Not (.Email = Me.txtEmail.Text) Then Return True
            If Not (.CustomerType = Me.txtCustomerType.Text) Then Return True   'customer type

        End With
        Return False
    End Function

    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        Me.LoadItems()

    End Sub

    ''' <summary>
    ''' Returns True when the entry may be saved; Msg is cleared and then collects the reason for
    ''' each rejection.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim bChkSave As Boolean = True
        Dim XTemp As clsCustomer
        Msg = ""

        With Me
            'check for missing and invalid entries

            If clsGlobals.XCustomers.FindItemWithText(.txtName.Text, XTemp) Then
                ' And binds tighter than Or, so this rejects any name match while adding (ItemID
                ' 0), and otherwise only when both IDs are positive and the match's ID differs
                ' from curItem.ItemID, e.g. a match with ID 8 while curItem.ItemID is 5.
                If .curItem.ItemID = 0 Or _
                    .curItem.ID > 0 And XTemp.ID > 0 And _
                    XTemp.ID <> .curItem.ItemID Then
                    Msg &= .txtName.Text & " already Exists." & vbCrLf
                    bChkSave = False

                End If

            End If

            ' Plain assignment replaces Msg, which loses nothing because this check runs only when
            ' no duplicate was found.
            If bChkSave And .txtName.Text = "(new)" Then
                Msg = "Name cannot be '(new)'." & vbCrLf
                bChkSave = False

            End If
        End With

        Return bChkSave
    End Function

    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        clsGlobals.XCustomers.FindItemWithText(Name, Me.C)
        With Me
            .txtName.Text = Me.C.Name
            .txtStreetAddr.Text = Me.C.StreetAddr
            .txtCity.Text = Me.C.City
            .txtState.Text = Me.C.State
            .txtZip.Text = Me.C.Zip
            .txtPhone.Text = Me.C.Phone
            .txtCustContactFirstName.Text = Me.C.CustContactFirstName
            .txtCustContactLastName.Text = Me.C.CustContactLastName
            .txtCustContactPhone.Text = Me.C.CustContactPhone
            .txtCustContactCellPhone.Text = Me.C.CustContactCellPhone
            .txtEmail.Text = Me.C.Email
            .txtCustomerType.Text = Me.C.CustomerType
            .curItem = Me.C

            ' The placeholder switches the form into Add mode and overwrites the copied state with
            ' the default from DBPrefs.
            If Me.C.Name = "(new)" Then
                .cmdSave.Text = "Add"
                .ToolTip1.SetToolTip(.cmdSave, "Add this Customer")
                .SB.Panels(0).Text = "Add " & Me.curItem.Text
                .txtState.Text = clsGlobals.DBPrefs.gState
                'end of new customer

            Else
                .cmdSave.Text = "Save"
                .ToolTip1.SetToolTip(.cmdSave, "Save this Customer")
                ' The leading entry is left out of the count, so with six items and SelectedIndex
                ' 3 the status reads "(3/5)".
                .SB.Panels(0).Text = "Edit: " & .curItem.Text & " (" & .cmbItems.SelectedIndex & "/" & .cmbItems.Items.Count - 1 & ")"

            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears bInGrid on every customer, then sets it only for those listed in the grid, whose
    ''' first cell holds the key into oItems.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        Dim iID As Integer
        For Each oItem As DictionaryEntry In clsGlobals.XCustomers.oItems
            Me.C = oItem.Value
            C.bInGrid = False
        Next
        cmbItems.Items.Clear()
        ' The entry from oItems(0) always heads the list, ahead of the grid rows.
        cmbItems.Items.Add(clsGlobals.XCustomers.oItems(0).Text)
        For Each r As System.Windows.Forms.DataGridViewRow In clsGlobals.frmAll2.DGCustomers.Rows
            iID = CInt(r.Cells(0).Value)
            Me.C = clsGlobals.XCustomers.oItems(iID)
            Me.C.bInGrid = True
            cmbItems.Items.Add(Me.C.Text)

        Next


        With Me
            ' With no current customer, or nothing beyond the first entry, the first entry is
            ' selected.
            If .curItem Is Nothing Or .cmbItems.Items.Count <= 1 Then
                .cmbItems.SelectedIndex = 0
            Else
                Me.C = clsGlobals.XCustomers.oItems(Me.curItem.ItemID)
                ' A match must be past index 0, so a name found only at the first entry also falls
                ' back to index 0.
                If .cmbItems.FindStringExact(.curItem.Text) > 0 Then
                    .cmbItems.SelectedItem = Me.curItem.Text
                Else
                    .cmbItems.SelectedIndex = 0
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Copies the boxes into curItem and then either updates the database record or adds a new one,
    ''' depending on the cmdSave caption.
    ''' </summary>
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        With Me
            ' In Add mode a fresh object replaces curItem, so the placeholder record itself is not
            ' overwritten.
            If .cmdSave.Text = "Add" Then
                .curItem = New clsCustomer()

            End If

            .C = .curItem
            ' Only a name change raises the global titles-changed flag.
            If Not (.C.Name = .txtName.Text) Then
                clsGlobals.blnTitlesChanged = True
            End If
            .C.Name = .txtName.Text
            .C.StreetAddr = .txtStreetAddr.Text
            .C.City = .txtCity.Text
            .C.State = .txtState.Text
            .C.Zip = .txtZip.Text
            .C.Phone = .txtPhone.Text
            .C.CustContactFirstName = .txtCustContactFirstName.Text
            .C.CustContactLastName = .txtCustContactLastName.Text
            .C.CustContactPhone = .txtCustContactPhone.Text
            .C.CustContactCellPhone = .txtCustContactCellPhone.Text
            .C.Email = .txtEmail.Text
            .C.CustomerType = .txtCustomerType.Text

            If .cmdSave.Text = "Save" Then
                .C.SavetoDB()
                clsGlobals.frmAll2.InitItemsTables()
                .SB.Panels(0).Text = .C.Text & " saved."
                MessageBox.Show(.C.Text & " saved.", "Customer Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                ' A new customer goes to the database first and then into XCustomers; curItem is
                ' then pointed back at oItems(0).
                .C.AddtoDB(False, True)
                clsGlobals.XCustomers.oAdd(.C)
                .curItem = clsGlobals.XCustomers.oItems(0)
                clsGlobals.frmAll2.InitItemsTables()
                .SB.Panels(0).Text = .C.Text & " added."
                MessageBox.Show(.C.Text & " added.", "Customer Added", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            ' The reload rebuilds the combo box, so renamed or added customers appear under their
            ' new text.
            .LoadItems()

        End With

        Return True

    End Function

    ''' <summary>
    ''' Removes by ID and clears curItem, so LoadItems falls back to the first entry.
    ''' </summary>
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        clsGlobals.XCustomers.Remove(Me.curItem.ID)
        Me.curItem = Nothing
        clsGlobals.frmAll2.InitItemsTables()
        Me.LoadItems()

    End Sub

    ''' <summary>
    ''' With bAskSave False (the Save button) no confirmation is asked; otherwise the wording
    ''' follows the Save/Add mode and "No" returns False at once.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        If bAskSave Then
            Dim bYes As Boolean
            If Me.cmdSave.Text = "Save" Then
                bYes = (MessageBox.Show( _
                "Save the changes to " & Me.curItem.Text & "?", _
                "Save changes?", _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question _
                ) = DialogResult.Yes)
            Else
                bYes = (MessageBox.Show( _
                "Add the " & GenSubs.GSubs.Sing(Me.MenuType) & ": " & Me.curItem.Text & "?", _
                "Add the " & GenSubs.GSubs.Sing(Me.MenuType) & "?", _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question _
                ) = DialogResult.Yes)

            End If

            If Not bYes Then
                Return False

            End If

        End If

        ' ChkSave writes its reasons into the shared clsGlobals.Msg, which the rejection message
        ' below displays.
        If Me.ChkSave(clsGlobals.Msg) Then
            If Me.SaveItem() Then
                ' After an add the list returns to the first entry.
                If Me.cmdSave.Text = "Add" Then
                    Me.cmbItems.SelectedIndex = 0

                End If
                Return True

            Else
                Return False

            End If

        Else
            MessageBox.Show( _
                GenSubs.GSubs.Sing(Me.MenuType) & " cannot be Saved: " & vbCrLf & clsGlobals.Msg, _
                GenSubs.GSubs.Sing(Me.MenuType) & " Not Saved.", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information _
            )
            Return False

        End If
    End Function
    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' ItemID 0 marks the unsaved entry, which has nothing in the database to delete.
        If Me.curItem.ItemID = 0 Then
            MessageBox.Show( _
                "Can't delete while adding a (new) " & GenSubs.GSubs.Sing(Me.MenuType) & ".", _
                "Can't Delete", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information _
                 )
            Exit Sub

        End If

        ' Deletion proceeds only when the customer's own check allows removal.
        If Me.curItem.IsOkToRemoveFromDB(True) Then
            Me.DeleteItem()
        End If
    End Sub
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If Me.ChgItem() Then
            Me.AskSave(True)

        End If
        ' Pending edits are offered for saving before the move; past the last entry only a message
        ' is shown.
        If Me.cmbItems.SelectedIndex < Me.cmbItems.Items.Count - 1 Then
            Me.cmbItems.SelectedIndex += 1
            Me.LoadItem(Me.cmbItems.Text)

        Else
            MessageBox.Show("That's the last one.")

        End If
    End Sub


    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If Me.ChgItem() Then
            Me.AskSave(True)

        End If

        ' Same as NextItem, but stops at index 0.
        If Me.cmbItems.SelectedIndex > 0 Then
            Me.cmbItems.SelectedIndex -= 1
            Me.LoadItem(Me.cmbItems.Text)

        Else
            MessageBox.Show("That's the first one.")

        End If
    End Sub

    ''' <summary>
    ''' Reads or selects the current customer by its ItemID key into oItems.
    ''' </summary>
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            Return Me.curItem.ItemID

        End Get
        Set(ByVal Value As Integer)
            Me.curItem = clsGlobals.XCustomers.oItems(Value)
            ' Changing the selection raises SelectedIndexChanged, which loads the item; when it is
            ' already selected no change occurs, so LoadItem is called directly.
            If Me.cmbItems.SelectedItem <> Me.curItem.Text Then
                Me.cmbItems.SelectedItem = Me.curItem.Text
            Else
                Me.LoadItem(Me.curItem.Text)
            End If
        End Set
    End Property

    Private Sub SB_PanelClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles SB.PanelClick

        Return

    End Sub

    ''' <summary>
    ''' Escaping the address keeps its spaces and commas valid inside the map-search query passed to
    ''' the system's default handler.
    ''' </summary>
    Private Sub pbAddress1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAddress1.Click
        System.Diagnostics.Process.Start(" http://maps.google.com?q=" + Uri.EscapeDataString(CustAddress()))

    End Sub

    ''' <summary>
    ''' Joins the four address boxes with ", "; an empty box leaves a gap, e.g. "12 Oak St, , TX,
    ''' 75001".
    ''' </summary>
    Public Function CustAddress() As String
        Return Me.txtStreetAddr.Text & ", " & _
            Me.txtCity.Text & ", " & _
            Me.txtState.Text & ", " & _
            Me.txtZip.Text

    End Function

End Class
