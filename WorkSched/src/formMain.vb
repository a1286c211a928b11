' Declares part of the main Windows form: public fields other code can read or set, and the
' component container the form designer uses.
Option Explicit On

Imports WorkSched.General
Imports WorkSched.frmErrorHandler
Imports GenSubs.General
Imports GenSubs.CalenderedDates
Imports ET.EmailToolsModule
Imports ET.EmailTools
Imports WorkSched.Calendar

Partial Public Class formMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Boolean field starts as False until some code sets it.
    ''' </summary>
    Public bSendReminderEmailForce As Boolean
    ''' <summary>
    ''' Integer fields start at 0, as does IAssSelectorShift below.
    ''' </summary>
    Public IJobSelectorShift As Integer

    Public IAssSelectorShift As Integer

#Region "Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

#End Region

End Class
