''' <summary>
''' Startup splash, closed by formMain's first timer tick. It is created while clsGlobals is being
''' initialised, so it uses no clsGlobals state.
''' </summary>
Public Class formSplash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        Size = New Size(320, 120)
        Controls.Add(New Label With {.Text = "Work Scheduler", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Arial", 16)})
    End Sub
End Class
