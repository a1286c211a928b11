' Edits the site records held in XSites through one reusable form. A combo lists the entry at key
' 0, used for adding, followed by the sites shown in frmAll2's site grid. Choosing an entry runs
' LoadItem, which copies the site into the text boxes and switches the save button between "Add"
' and "Save". Saving goes from AskSave to ChkSave, which validates, and then to SaveItem, which
' writes to the database, refreshes the main form's tables and rebuilds the combo with LoadItems.
' Setup must be called before use because it fills both combos.
Imports GenSubs

Public Class formSiteAddEdit : Implements BaseItemAddEditForm
    ''' <summary>
    ''' Working reference that LoadItem, SaveItem and ChgItem each reassign, so its value outside
    ''' those calls is whatever the last one left.
    ''' </summary>
    Private S As clsSite
    ''' <summary>
    ''' The site currently on screen. LoadItem sets it, and SaveItem, DeleteItem and ShowItem
    ''' replace it.
    ''' </summary>
    Private curItem As clsSite
    Private C As clsCustomer

    Private ChkAdd As Boolean
    Private MenuType As String = "Sites"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Position()
    End Sub

    Private Sub SiteAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' No prompt is shown: validation and saving run at once for both adding and editing.
        AskSave(False) ' this Will save if you are editing, but ask you Or not save if adding

    End Sub
    Private Sub cmbSites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        LoadItem(cmbItems.SelectedItem)
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub
    Private Sub SiteAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Position()
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub
    Private Sub SiteAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The form is hidden, and the close is cancelled unless gClosing is set or the form is
        ' modal, so the same instance is kept and shown again later.
        Hide()
        If Not gClosing And Not Modal Then e.Cancel = True
    End Sub
    Private Sub SiteAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If ChgItem() Then
            AskSave(True)
        End If
        Hide()
    End Sub
    Private Sub cmbSites_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        ' Pending edits are saved without a prompt before the list opens, so choosing another site
        ' cannot silently drop them.
        If ChgItem() Then
            ChkAdd = True
            cmdSave_Click(sender, e)
            ChkAdd = False
        End If
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        ' Opens the help file at the "Sites" keyword in its index.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Sites")
    End Sub
    Public Function ChkSave(ByRef Msg As String) As Boolean Implements BaseItemAddEditForm.ChkSave
        ' Msg builds up every validation message, so the user sees all problems in one box.
        Msg = ""
        Dim AllOK As Boolean = True, TItem As clsSite
        ' "None" is the first customer entry, added by LoadCustomers. The box is blank when Setup
        ' loads the new site before the customers: its "(new)" customer is listed as "None".
        If cmbCustomer.Text = "None" Or cmbCustomer.SelectedIndex < 0 Then
            Msg += "Customer is not assigned yet." : AllOK = False
            cmbCustomer.Focus()
        End If
        ' Duplicate names are checked on customer plus site name. For example, customer "Acme"
        ' with site "North" looks up "Acme North".
        Dim FullName As String = cmbCustomer.Text & " " & txtSiteName.Text
        ' see if this Site by Name already exists
        If XSites.FindItemWithText(FullName, TItem) Then ' returns the found item in TItem - check if IDs match
            ' For a new site (ItemID 0), any match is a duplicate. For an existing site, a match
            ' counts only when both IDs are positive and they differ, so finding the site itself
            ' passes.
            If curItem.ItemID = 0 Or (curItem.ID > 0 And TItem.ID > 0 And TItem.ID <> curItem.ItemID) Then _
                    Msg += FullName & " already Exists." & vbCrLf : AllOK = False
        End If
        ' The placeholder name "(new)" is refused only when nothing else failed, which keeps the
        ' message list short.
        If AllOK And txtSiteName.Text = "(new)" Then Msg += "SiteName cannot be '(new)'." : AllOK = False 'Still NEW
        Return AllOK
    End Function
    ' THIS IS THE KEY SUB - it gets the values from the screen field and Saves it using OBJECT Methods
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        ' In add mode the values go into a fresh object, and the placeholder entry stays
        ' untouched.
        If cmdSave.Text = "Add" Then curItem = New clsSite ' make a New one
        S = curItem

        ' blnTitlesChanged records that the displayed title pieces changed.
        If S.CustomerName <> cmbCustomer.Text Or S.SiteName <> txtSiteName.Text Then blnTitlesChanged = True

        ' The customer ID is reset and then found by exact name match against the customer list.
        ' "None" matches no customer, which leaves the ID at 0.
        S.CustomerID = 0 : Dim ce As System.Collections.DictionaryEntry
        For Each ce In XCustomers.oItems
            C = ce.Value
            If C.Name = cmbCustomer.Text Then S.CustomerID = C.ItemID : S.CustomerName = C.Name
        Next

        S.SiteName = txtSiteName.Text
        S.Clss = txtClass.Text
        S.StreetAddr = txtStreetAddr.Text
        S.City = txtCity.Text
        S.State = txtState.Text
        S.Zip = txtZip.Text
        S.SiteType = txtAgeGroup.Text

        S.SiteContactFirstname = txtFirstname.Text
        S.SiteContactLastname = txtLastname.Text
        S.SiteContactHomePhone = txtHomePhone.Text
        S.SiteContactWorkPhone = txtWorkPhone.Text
        S.SiteContactCellPhone = txtCellPhone.Text
        S.SiteContactEmail = txtEmail.Text

        If cmdSave.Text = "Save" Then
            S.SavetoDB()
            ' Refreshes frmAll2's tables so the grid, and therefore LoadItems, see the saved
            ' values.
            frmAll2.InitItemsTables()
            SB.Panels(0).Text = S.Text & " saved."
            MessageBox.Show(S.Text & " saved.", "Site Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            S.AddtoDB(False, True)
            XSites.oAdd(S)
            ' After an add, curItem goes back to entry 0, the adding entry, rather than to the new
            ' site.
            curItem = XSites.oItems(0)
            frmAll2.initSites()
            SB.Panels(0).Text = S.Text & " added."
            MessageBox.Show(S.Text & " added.", "Site Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Rebuilds the combo so a renamed or added site appears in grid order.
        LoadItems()
        Return True
    End Function
    ' compare all the items except those calculated
    Public Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        S = curItem : Dim AnyChgs As Boolean = False
        ' An untouched "(new)" placeholder never reports changes, so moving away from it never
        ' asks to save.
        If txtSiteName.Text = "(new)" Then
            AnyChgs = False
        Else
            If S.SiteName <> txtSiteName.Text Then AnyChgs = True
            If S.Clss <> txtClass.Text Then AnyChgs = True
            If S.StreetAddr <> txtStreetAddr.Text Then AnyChgs = True
            If S.City <> txtCity.Text Then AnyChgs = True
            If S.State <> txtState.Text Then AnyChgs = True
            If S.Zip <> txtZip.Text Then AnyChgs = True
            If S.SiteType <> txtAgeGroup.Text Then AnyChgs = True

            If S.SiteContactFirstname <> txtFirstname.Text Then AnyChgs = True
            If S.SiteContactLastname <> txtLastname.Text Then AnyChgs = True
            If S.SiteContactHomePhone <> txtHomePhone.Text Then AnyChgs = True
            If S.SiteContactWorkPhone <> txtWorkPhone.Text Then AnyChgs = True
            If S.SiteContactCellPhone <> txtCellPhone.Text Then AnyChgs = True
            If S.SiteContactEmail <> txtEmail.Text Then AnyChgs = True
        End If
        Return AnyChgs

    End Function
    ' MAIN Sub that Shows the records 1 by 1.  Since this multiplexes the curItem pointer, the LATER routines must set curItem 1st!
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        'load Site info    
        Dim de As System.Collections.DictionaryEntry
        ' Linear search by display text. If no entry matches, S is left at the last entry visited.
        For Each de In XSites.oItems
            S = CType(de.Value, clsSite)
            If S.Text = Name Then Exit For
        Next
        ' The customer box is set to "none" first, then the site's customer name is selected when
        ' it has a customer ID.
        cmbCustomer.Text = "none" : If S.CustomerID > 0 Then C = XCustomers.oItems(S.CustomerID) : cmbCustomer.SelectedItem = C.Name
        txtSiteName.Text = S.SiteName
        txtFirstname.Text = S.SiteContactFirstname
        txtLastname.Text = S.SiteContactLastname
        txtHomePhone.Text = S.SiteContactHomePhone
        txtWorkPhone.Text = S.SiteContactWorkPhone
        txtCellPhone.Text = S.SiteContactCellPhone
        txtEmail.Text = S.SiteContactEmail
        txtClass.Text = S.Clss
        txtStreetAddr.Text = S.StreetAddr
        txtCity.Text = S.City
        txtState.Text = S.State
        txtZip.Text = S.Zip
        txtAgeGroup.Text = S.SiteType
        curItem = S
        ' ItemID 0 marks the adding entry, and cmdSave.Text is the flag that SaveItem, AskSave and
        ' ChkDelete read for the mode.
        If S.ItemID = 0 Then
            cmdSave.Text = "Add"
            ToolTip1.SetToolTip(cmdSave, "Add this Site")
            SB.Panels(0).Text = "Add " & curItem.Text
        Else
            cmdSave.Text = "Save"
            ToolTip1.SetToolTip(cmdSave, "Save this Site")
            ' Shows the position as index over last index. With four combo entries and the third
            ' selected, this reads "(2/3)".
            SB.Panels(0).Text = "Edit: " & curItem.Text & " (" & cmbItems.SelectedIndex & "/" & cmbItems.Items.Count - 1 & ")"
        End If
    End Sub
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems

        'loadCombo and set the cur and orig values = first item
        Dim id As Integer
        Dim de As System.Collections.DictionaryEntry
        ' All bInGrid flags are cleared first, so only sites currently listed in the grid end up
        ' marked.
        For Each de In XSites.oItems
            S = CType(de.Value, clsSite)
            S.bInGrid = False
        Next
        cmbItems.Items.Clear()
        ' Entry 0 is always listed first, so index 0 is the adding entry.
        cmbItems.Items.Add(XSites.oItems.Item(0).Text)
        For Each dgrow As DataGridViewRow In frmAll2.DGSites.Rows
            ' Cell 0 of each grid row holds the site's ItemID. The combo therefore follows the
            ' grid's row order, and navigation follows it too.
            id = dgrow.Cells(0).Value
            For Each de In XSites.oItems
                S = CType(de.Value, clsSite)
                If S.ItemID = id Then S.bInGrid = True : cmbItems.Items.Add(S.Text) : Exit For
            Next
        Next
        ' After Items.Clear the selection is -1, so setting any index raises SelectedIndexChanged,
        ' which loads the item.
        If curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
            cmbItems.SelectedIndex = 0
        Else
            S = curItem
            ' The current site is restored only if it is found past index 0. Otherwise the form
            ' falls back to the adding entry.
            If cmbItems.FindStringExact(curItem.Text) > 0 Then
                cmbItems.SelectedItem = curItem.Text
            Else
                cmbItems.SelectedIndex = 0
            End If
        End If
    End Sub
    Public Sub LoadCustomers()
        cmbCustomer.Items.Clear()
        ' "None" is always the first customer choice, which ChkSave treats as unassigned.
        cmbCustomer.Items.Add("None")
        XCustomers.LoadComboWithItems(cmbCustomer, False)
        cmbCustomer.SelectedIndex = 0
        If curItem IsNot Nothing Then cmbCustomer.SelectedItem = curItem.CustomerName
    End Sub
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadItems()
        LoadCustomers()
        Position()  ' align the buttons
        HP.HelpNamespace = HelpFile
    End Sub
    Private Sub Position()
        ' Places the button group three button heights above the bottom and centres it. For a
        ' 600x400 client area, 25-high buttons and a 300-wide group, top is 325 and left is 150.
        grpBtn.Top = ClientSize.Height - cmdSave.Height * 3
        grpBtn.Left = (ClientSize.Width - grpBtn.Width) \ 2
    End Sub
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        ' Removes the site by its ID. Clearing curItem then makes LoadItems select entry 0.
        XSites.Remove(curItem.ID) ' Remove from XSites
        curItem = Nothing
        frmAll2.InitItemsTables()
        LoadItems()
    End Sub
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        ' With bAskSave False the confirmation is skipped, and saving goes straight to validation.
        If bAskSave Then
            Dim Change As Boolean
            If cmdSave.Text = "Save" Then
                Change = (MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
            Else
                Change = (MessageBox.Show("Add the " & Sing(MenuType) & ": " & curItem.Text & "?", "Add the " & Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
            End If
            ' Declining returns False without validating or saving.
            If Not Change Then Return False
        End If

        If ChkSave(Msg) Then
            If SaveItem() Then
                ' After an add, the combo returns to the adding entry so another site can be
                ' entered.
                If cmdSave.Text = "Add" Then cmbItems.SelectedIndex = 0
                Return True
            Else
                Return False
            End If
        Else
            MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & vbCrLf & Msg, Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function
    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' The adding entry has no stored record, so deleting it is refused.
        If curItem.ItemID = 0 Then MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information) : Return
        If curItem.IsOkToRemoveFromDB(True) Then DeleteItem() ' asks "Are you Sure?"
    End Sub
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        ' Navigation goes ahead whatever AskSave returns. Declined or invalid edits are therefore
        ' replaced on screen.
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex < cmbItems.Items.Count - 1 Then
            ' Changing the index raises the combo handler, which loads the item. The next line
            ' loads it again by text.
            cmbItems.SelectedIndex += 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub
    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub
    ' property to get/set which Item is being shown 
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            ' Returns the ItemID of the site on screen.
            ShowItem = curItem.ItemID
        End Get
        Set(ByVal Value As Integer)
            ' Looks up the site by ItemID. If the combo already shows that text, no change event
            ' fires, so the item is loaded directly.
            curItem = XSites.oItems(Value)
            If cmbItems.SelectedItem <> curItem.Text Then
                cmbItems.SelectedItem = curItem.Text
                ' cause this this will call the LoadItem 
            Else
                LoadItem(curItem.Text)
            End If
        End Set
    End Property

    Private Sub cmbCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCustomer.SelectedIndexChanged

    End Sub

    Private Sub pbAddress1_Click(sender As Object, e As EventArgs) Handles pbAddress1.Click
        Try
            ' Opens a Google Maps search for the escaped address through the system's default
            ' handler. Any failure to start it is shown as a message.
            System.Diagnostics.Process.Start("http://maps.google.com?q=" & Uri.EscapeDataString(SiteAddress()))
        Catch ex As Exception : MessageBox.Show(ex.Message)
        End Try
    End Sub

    Function SiteAddress() As String
        ' The four address boxes are joined with commas even when blank. An empty city gives, for
        ' example, "12 Main St, , OH, 44101".
        SiteAddress = txtStreetAddr.Text & ", " & txtCity.Text & ", " & txtState.Text & ", " & txtZip.Text
    End Function
End Class
