''' <summary>
''' A dialog that collects SQL Server connection settings and, on OK, writes them into the shared Db
''' object with two connection strings. On load, it uses the saved default server and database when
''' they exist. Otherwise SetDB fills in the local or remote preferences. The integrated-security
''' checkbox controls, through SetSecurity, whether the username and password fields are enabled. Db
''' must be assigned before OK is clicked.
''' </summary>
Public Class formSSLogin

    Public Sql As String
    Public Mess As String = ""
    Public Db As WSCode.clsDbo ' basic ADO fns for my databases

    Private Sub formSSLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The saved defaults apply only when a server name is stored and the default database type
        ' is "SS".
        If clsGlobals.Pref.DefSSServer.Length > 0 And clsGlobals.Pref.DefDBType = "SS" Then
            Me.txtServer.Text = clsGlobals.Pref.DefSSServer
            Me.txtDatabase.Text = clsGlobals.Pref.DefDB
        Else
            SetDB()
        End If
        ' Run last so the credential fields match the checkbox, whichever branch filled in the
        ' server.
        SetSecurity()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Databases")

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' load values from form into dbClasses
        Db.SSServer = Me.txtServer.Text
        Db.SSIntegratedSecurity = Me.chkIntegratedSecurity.Checked
        Db.SSUsername = Me.txtUsername.Text
        Db.SSPassword = Me.txtPassword.Text
        Db.DbName = Me.txtDatabase.Text
        ' Both strings share the same parts. Only strCnn names the OLE DB provider.
        Db.strCnn = "Provider=SQLOLEDB;Data Source=" & CnnValue(Db.SSServer) & ";Initial Catalog=" & CnnValue(Db.DbName) & ";"
        Db.strSSCnn = "Data Source=" & CnnValue(Db.SSServer) & ";Initial Catalog=" & CnnValue(Db.DbName) & ";"
        If Me.chkIntegratedSecurity.Checked Then
            Db.strCnn &= "Integrated Security=SSPI;"
            Db.strSSCnn &= "Integrated Security=SSPI;"
        Else
            Db.strCnn &= "User Id=" & CnnValue(Db.SSUsername) & ";Password=" & CnnValue(Db.SSPassword) & ";"
            Db.strSSCnn &= "User Id=" & CnnValue(Db.SSUsername) & ";Password=" & CnnValue(Db.SSPassword) & ";"
        End If

    End Sub

    ''' <summary>
    ''' Values without a semicolon or leading quote pass through unchanged. Other values are wrapped
    ''' in double quotes with inner quotes doubled, e.g. ab"c;d becomes "ab""c;d".
    ''' </summary>
    Private Shared Function CnnValue(ByVal s As String) As String
        If s.IndexOf(";"c) < 0 AndAlso Not s.StartsWith("""") AndAlso Not s.StartsWith("'") Then Return s
        Return """" & s.Replace("""", """""") & """"
    End Function

    Private Sub chkLocalDB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLocalDB.CheckedChanged

        SetDB()

    End Sub

    Public Sub SetDB()
        If Me.chkLocalDB.Checked = False Then
            Me.txtServer.Text = clsGlobals.Pref.RemoteServer
            Me.txtDatabase.Text = clsGlobals.Pref.RemoteDB

            ' Changing Checked also raises the CheckedChanged handler. The explicit Enabled
            ' settings below cover the case where the value is unchanged.
            Me.chkIntegratedSecurity.Checked = False
            Me.txtUsername.Enabled = True
            Me.txtPassword.Enabled = True
        Else
            Me.txtServer.Text = clsGlobals.Pref.LocalServer
            Me.txtDatabase.Text = clsGlobals.Pref.LocalDB

            Me.chkIntegratedSecurity.Checked = True
            Me.txtUsername.Enabled = False
            Me.txtPassword.Enabled = False
        End If
    End Sub

    Private Sub chkIntegratedSecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIntegratedSecurity.CheckedChanged

        SetSecurity()

    End Sub
    Public Sub SetSecurity()

        If Me.chkIntegratedSecurity.Checked Then
            Me.txtUsername.Enabled = False
            Me.txtPassword.Enabled = False
        Else
            Me.txtUsername.Enabled = True
            Me.txtPassword.Enabled = True
        End If

    End Sub

End Class
