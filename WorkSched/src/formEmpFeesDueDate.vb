''' <summary>
''' Lets the user view and set the shared fees-due date in clsGlobals.dtFeesDueDate. Load shows the
''' stored date if one is set, or else today; OK writes the picked value back and closes the dialog
''' with an OK result.
''' </summary>
Public Class formEmpFeesDueDate

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        With dtStartTime
            clsGlobals.dtFeesDueDate = .Value
        End With

        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()

    End Sub

    Private Sub formStartTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With dtStartTime
            .CustomFormat = clsGlobals.Pref.Display_mmddyy
            ' Dates on or before 1/1/1900, such as an unset Date, count as no stored date.
            If clsGlobals.dtFeesDueDate > #1/1/1900# Then
                .Value = clsGlobals.dtFeesDueDate
            Else
                .Value = Date.Today
            End If
        End With

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, _
                        HelpNavigator.KeywordIndex, "Paying Employees")
    End Sub
End Class
