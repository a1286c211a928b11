''' <summary>
''' Builds a fixed-size About dialog in code, showing the application version centred above an OK
''' button that closes it.
''' </summary>
Public Class formAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "About Work Scheduler"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(320, 150)
        ' Setting DialogResult closes the dialog when OK is clicked, so no click handler is
        ' needed.
        Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Controls.Add(New Label With {.Text = "Work Scheduler " & Application.ProductVersion, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Controls.Add(btnOK)
        AcceptButton = btnOK
    End Sub
End Class
