''' <summary>
''' Lets the user build a list of site names and create site records from it for customers. On load,
''' the clbAvl checklist is filled from clsGlobals.AvlSites, and cmbSCL is filled with "All"
''' followed by each customer whose ItemID is positive. Checking or unchecking a name in clbAvl adds
''' it to or removes it from clbSel through clbAvl_ItemCheck. The buttons select all, remove all,
''' remove the checked names, or add a typed name, and each path skips names clbSel already holds.
''' CreateSites creates one site per clbSel name for every customer, while CreateSites2 creates
''' nudSites numbered "Site n" sites for all customers or the chosen one. Both reuse the shared
''' clsGlobals.C and clsGlobals.S, then refresh frmAll2 and report a count.
''' </summary>
Public Class formCreateSites
    Private bHandleCheck As Boolean = True
    ''' <summary>
    ''' The upper bound is AvlSites.Length, so the array has one slot more than there are names.
    ''' Load fills it in clbAvl order, so SelSites(k) is the text of clbAvl item k.
    ''' </summary>
    Public SelSites(clsGlobals.AvlSites.Length) As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub CreateSites_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim N As Integer

        clbAvl.Items.Clear()
        clbAvl.Items.AddRange(clsGlobals.AvlSites)
        N = clsGlobals.AvlSites.Length

        ' The loop counter is the shared clsGlobals.i, not a local.
        For clsGlobals.i = 1 To N
            SelSites(clsGlobals.i - 1) = clsGlobals.AvlSites(clsGlobals.i - 1)
        Next

        cmbSCL.Items.Clear()
        cmbSCL.Items.Add("All")

        ' Only customers with a positive ItemID are listed, so every customer sits at index 1 or
        ' above. CreateSites2 treats index 0 as "All".
        For Each D As DictionaryEntry In clsGlobals.XCustomers.oItems
            clsGlobals.C = D.Value
            If clsGlobals.C.ItemID > 0 Then
                cmbSCL.Items.Add(clsGlobals.C.Name)
            End If
        Next

        cmbSCL.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the box changes state, so the transition is read from CurrentValue to
    ''' NewValue. Any other transition, including one to or from Indeterminate, falls to the empty
    ''' Else branch and changes nothing.
    ''' </summary>
    Private Sub clbAvl_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbAvl.ItemCheck
        Dim bok As Boolean
        Dim i As Integer
        Dim i0 As Integer

        If e.CurrentValue = CheckState.Unchecked And e.NewValue = CheckState.Checked Then
            'unchecked to checked
            bok = True
            ' Matches by text, so a name that is already in clbSel, whether typed or added by
            ' Select All, is not added twice.
            For i = 1 To clbSel.Items.Count
                If clbAvl.Items.Item(e.Index).ToString = clbSel.Items.Item(i - 1).ToString Then
                    bok = False
                End If
            Next
            If bok = True Then
                ' Uses SelSites rather than the clbAvl item. Because Load filled both in the same
                ' order, they hold the same text.
                clbSel.Items.Add(SelSites(e.Index).ToString)
            End If

        ElseIf e.CurrentValue = CheckState.Checked And e.NewValue = CheckState.Unchecked Then
            'checked to unchecked
            i0 = 0
            ' Only the first clbSel entry with the same text is removed.
            For i = 1 To clbSel.Items.Count
                If clbAvl.Items.Item(e.Index).ToString = clbSel.Items.Item(i - 1).ToString Then
                    i0 = i
                    Exit For
                End If
            Next
            If i0 > 0 Then
                clbSel.Items.Remove(clbSel.Items.Item(i0 - 1))
            End If
        Else
            'must be ignore
        End If
    End Sub

    Private Sub clbSel_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbSel.ItemCheck

    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Dim i As Integer

        ' Removes from the end so the remaining indexes stay valid. Because clbSel is empty before
        ' the unchecks below, clbAvl_ItemCheck finds nothing to remove for them.
        For i = clbSel.Items.Count To 1 Step -1
            clbSel.Items.Remove(clbSel.Items.Item(i - 1))
        Next
        For i = clbAvl.Items.Count To 1 Step -1
            clbAvl.SetItemChecked(i - 1, False)
        Next
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim i As Integer
        Dim j As Integer
        Dim bok As Boolean

        ' Each name missing from clbSel is added unchecked, and then its clbAvl box is checked. If
        ' that check fires clbAvl_ItemCheck, the handler finds the name already present and adds
        ' nothing.
        For i = 1 To clbAvl.Items.Count
            bok = True
            For j = 1 To clbSel.Items.Count
                If clbAvl.Items(i - 1) = clbSel.Items(j - 1) Then
                    bok = False
                End If
            Next
            If bok = True Then
                clbSel.Items.Add(clbAvl.Items(i - 1).ToString, False)
            End If
            clbAvl.SetItemChecked(i - 1, True)
        Next
    End Sub

    Private Sub btnAddSiteName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSiteName.Click
        Dim SN As String
        Dim i As Integer
        Dim bOK As Boolean

        ' Input is trimmed, and blank input is rejected. The duplicate test below is an exact,
        ' case-sensitive string comparison.
        SN = txtSiteName.Text.Trim
        If SN.Length = 0 Then
            MessageBox.Show("No Site Name has been entered.", "No Site Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        bOK = True
        For i = 1 To clbSel.Items.Count
            If SN = clbSel.Items(i - 1).ToString Then
                bOK = False
            End If
        Next

        If bOK = True Then
            ' A typed name has no matching clbAvl entry, so only btnRemoveAll or btnRemoveChecked
            ' removes it.
            clbSel.Items.Add(SN)
        Else
            MessageBox.Show("Site Name has been selected or entered.", "Site Name already selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing leaves in place any sites already created by either create button.
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate1.Click
        If clbSel.Items.Count = 0 Then
            MessageBox.Show("No Site Names have been selected yet.", "No Site Names Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        CreateSites()
    End Sub

    ''' <summary>
    ''' Runs after a Yes confirmation, pairing every listed customer with every clbSel name. A pair
    ''' rejected by IsOkToAddtoDB is counted as existing, and an accepted pair counts as added only
    ''' when AddtoDB returns True. For example, 3 customers and 2 names with one rejected pair give
    ''' "5 Sites Added." and "1 Sites Already Exist." when every add succeeds.
    ''' </summary>
    Public Sub CreateSites()
        Dim Rslt As DialogResult
        Dim iCreate As Integer
        Dim iExist As Integer
        Dim i As Integer
        Dim Msg As String

        Rslt = MessageBox.Show("Add This set of Sites for every Customer?", "Add Sites?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Rslt = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        iCreate = 0
        iExist = 0
        For Each D As DictionaryEntry In clsGlobals.XCustomers.oItems
            clsGlobals.C = D.Value
            ' Skips customers without a positive ItemID, the same rule used to fill cmbSCL.
            If clsGlobals.C.ItemID > 0 Then
                For i = 1 To clbSel.Items.Count
                    clsGlobals.S = New clsSite
                    ' Each pair gets a fresh clsSite, which is held in the shared clsGlobals.S
                    ' while it is checked and saved.
                    clsGlobals.S.SiteName = clbSel.Items(i - 1)
                    clsGlobals.S.CustomerID = clsGlobals.C.ItemID
                    clsGlobals.S.CustomerName = clsGlobals.C.TextA
                    Msg = ""
                    If clsGlobals.XSites.IsOkToAddtoDB(clsGlobals.S, Msg) = True Then
                        If clsGlobals.S.AddtoDB(False, True) = True Then
                            iCreate += 1
                        End If
                    Else
                        iExist += 1
                    End If
                Next
            End If
        Next
        ' Refreshes frmAll2's item tables so the new sites appear there.
        clsGlobals.frmAll2.InitItemsTables()
        Cursor.Current = Cursors.Default

        Msg = iCreate.ToString & " Sites Added." & vbCrLf
        If iExist > 0 Then
            Msg = Msg & iExist.ToString & " Sites Already Exist."
        End If

        MessageBox.Show(Msg, "Sites Added.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Creates nudSites sites named "Site n" either for each listed customer or for the one chosen
    ''' in cmbSCL. Unlike CreateSites, rejected sites are not counted.
    ''' </summary>
    Public Sub CreateSites2()
        Dim Rslt As DialogResult
        Dim iCreate As Integer
        Dim i As Integer
        Dim Msg As String
        Dim NextSiteNum As Integer
        Dim BL As clsSite
        Dim N As Integer

        If cmbSCL.SelectedIndex = 0 Then
            Rslt = MessageBox.Show("Add " & nudSites.Value.ToString & " Sites for Every Customer?", "Add Sites?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            Rslt = MessageBox.Show("Add " & nudSites.Value.ToString & " Sites for Customer: " & cmbSCL.Text & "?", "Add Sites?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If
        If Rslt = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        iCreate = 0
        If cmbSCL.SelectedIndex = 0 Then
            'all customers
            For Each D As DictionaryEntry In clsGlobals.XCustomers.oItems
                clsGlobals.C = D.Value
                If clsGlobals.C.ItemID > 0 Then
                    ' Numbering restarts at 1 for each customer and carries across that customer's
                    ' sites. This way each new site starts searching above the number the previous
                    ' one used.
                    NextSiteNum = 0
                    ' nudSites.Value is a Decimal, so it is converted once to an Integer loop
                    ' bound.
                    N = CInt(nudSites.Value)
                    For i = 1 To N
                        clsGlobals.S = New clsSite
                        ' Steps the number up until XSites finds no item with the site's TextA.
                        ' For example, if the lookups for numbers 1 and 2 succeed, this site gets
                        ' number 3.
                        Do
                            NextSiteNum = NextSiteNum + 1
                            clsGlobals.S.SiteName = "Site " & NextSiteNum.ToString
                            clsGlobals.S.CustomerID = clsGlobals.C.ItemID
                            clsGlobals.S.CustomerName = clsGlobals.C.TextA
                        Loop Until clsGlobals.XSites.FindItemWithText(clsGlobals.S.TextA, BL) = False

                        Msg = ""
                        If clsGlobals.XSites.IsOkToAddtoDB(clsGlobals.S, Msg) = True Then
                            If clsGlobals.S.AddtoDB(False, True) = True Then
                                iCreate += 1
                            End If
                        End If
                    Next
                End If
            Next
        Else
            'selected customer
            clsGlobals.XCustomers.FindItemWithText(cmbSCL.Text, clsGlobals.C)

            If clsGlobals.C.ItemID > 0 Then
                NextSiteNum = 0
                N = CInt(nudSites.Value)
                For i = 1 To N
                    clsGlobals.S = New clsSite
                    Do
                        NextSiteNum = NextSiteNum + 1
                        clsGlobals.S.SiteName = "Site " & NextSiteNum.ToString
                        clsGlobals.S.CustomerID = clsGlobals.C.ItemID
                        clsGlobals.S.CustomerName = clsGlobals.C.TextA
                    Loop Until clsGlobals.XSites.FindItemWithText(clsGlobals.S.TextA, BL) = False

                    Msg = ""
                    If clsGlobals.XSites.IsOkToAddtoDB(clsGlobals.S, Msg) = True Then
                        If clsGlobals.S.AddtoDB(False, True) = True Then
                            iCreate += 1
                        End If
                    End If
                Next
            End If
        End If
        clsGlobals.frmAll2.InitItemsTables()
        Cursor.Current = Cursors.Default

        ' Only created sites are reported, because this path does not count rejections.
        Msg = iCreate.ToString & " Sites Added." & vbCrLf

        MessageBox.Show(Msg, "Sites Added.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub clbSel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnRemoveChecked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveChecked.Click
        Dim i As Integer
        Dim j As Integer
        Dim bFound As Boolean = False


        ' Walks backward because a removal, whether direct or through clbAvl_ItemCheck, must not
        ' shift the entries not yet visited.
        For i = clbSel.Items.Count To 1 Step -1
            If clbSel.GetItemChecked(i - 1) = True Then
                'this one is checked... remove it
                bFound = False
                For j = clbAvl.Items.Count To 1 Step -1
                    ' Only a clbAvl entry that is both the same text and currently checked is
                    ' unchecked. An unchecked match would cause no transition, so no removal would
                    ' happen through the handler.
                    If clbSel.Items(i - 1).ToString = clbAvl.Items(j - 1).ToString AndAlso clbAvl.GetItemChecked(j - 1) Then
                        bFound = True
                        ' Unchecking the clbAvl entry fires clbAvl_ItemCheck, which removes the
                        ' matching name from clbSel. Only names not found checked in clbAvl are
                        ' removed directly below.
                        clbAvl.SetItemChecked(j - 1, False)
                        Exit For
                    End If
                Next
                If bFound = False Then
                    clbSel.Items.Remove(clbSel.Items(i - 1))
                End If
            End If
        Next

    End Sub

    Private Sub btnCreate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate2.Click
        CreateSites2()
    End Sub

    Private Sub btnOk_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Closes without returning a result or creating anything.
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        ' Opens the help file's keyword index at the "Create Sites" entry.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Create Sites")
    End Sub


End Class
