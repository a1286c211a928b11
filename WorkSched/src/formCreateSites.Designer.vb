Partial Class formCreateSites
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents clbAvl As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbSel As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName As System.Windows.Forms.TextBox
    Friend WithEvents btnAddSiteName As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnCreate1 As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnRemoveChecked As System.Windows.Forms.Button
    Friend WithEvents gbMethod1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbMethod2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudSites As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSCL As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCreate2 As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents Label3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCreateSites))
        Me.clbAvl = New System.Windows.Forms.CheckedListBox()
        Me.clbSel = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSiteName = New System.Windows.Forms.TextBox()
        Me.btnAddSiteName = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnRemoveAll = New System.Windows.Forms.Button()
        Me.btnCreate1 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRemoveChecked = New System.Windows.Forms.Button()
        Me.gbMethod1 = New System.Windows.Forms.GroupBox()
        Me.gbMethod2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbSCL = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudSites = New System.Windows.Forms.NumericUpDown()
        Me.btnCreate2 = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.gbMethod1.SuspendLayout()
        Me.gbMethod2.SuspendLayout()
        CType(Me.nudSites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'clbAvl
        '
        Me.clbAvl.CheckOnClick = True
        Me.clbAvl.Location = New System.Drawing.Point(38, 75)
        Me.clbAvl.Name = "clbAvl"
        Me.clbAvl.Size = New System.Drawing.Size(152, 199)
        Me.clbAvl.TabIndex = 0
        '
        'clbSel
        '
        Me.clbSel.CheckOnClick = True
        Me.clbSel.Location = New System.Drawing.Point(214, 75)
        Me.clbSel.Name = "clbSel"
        Me.clbSel.Size = New System.Drawing.Size(152, 199)
        Me.clbSel.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Available Site Names"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(214, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Selected Site Names"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txtSiteName
        '
        Me.txtSiteName.Location = New System.Drawing.Point(38, 315)
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Size = New System.Drawing.Size(152, 20)
        Me.txtSiteName.TabIndex = 4
        '
        'btnAddSiteName
        '
        Me.btnAddSiteName.Location = New System.Drawing.Point(38, 339)
        Me.btnAddSiteName.Name = "btnAddSiteName"
        Me.btnAddSiteName.Size = New System.Drawing.Size(152, 23)
        Me.btnAddSiteName.TabIndex = 5
        Me.btnAddSiteName.Text = "Add Site Name"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(38, 275)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(152, 23)
        Me.btnSelectAll.TabIndex = 6
        Me.btnSelectAll.Text = "Select All"
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Location = New System.Drawing.Point(214, 298)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(152, 23)
        Me.btnRemoveAll.TabIndex = 7
        Me.btnRemoveAll.Text = "Remove All"
        '
        'btnCreate1
        '
        Me.btnCreate1.Location = New System.Drawing.Point(145, 377)
        Me.btnCreate1.Name = "btnCreate1"
        Me.btnCreate1.Size = New System.Drawing.Size(116, 23)
        Me.btnCreate1.TabIndex = 8
        Me.btnCreate1.Text = "&Create Sites"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(343, 443)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(384, 34)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Method 1 will create a Site with the selected Sites Names for every currently def" & _
    "ined Customer."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnRemoveChecked
        '
        Me.btnRemoveChecked.Location = New System.Drawing.Point(214, 275)
        Me.btnRemoveChecked.Name = "btnRemoveChecked"
        Me.btnRemoveChecked.Size = New System.Drawing.Size(152, 23)
        Me.btnRemoveChecked.TabIndex = 11
        Me.btnRemoveChecked.Text = "Remove Checked"
        '
        'gbMethod1
        '
        Me.gbMethod1.Controls.Add(Me.Label3)
        Me.gbMethod1.Controls.Add(Me.btnRemoveChecked)
        Me.gbMethod1.Controls.Add(Me.clbAvl)
        Me.gbMethod1.Controls.Add(Me.clbSel)
        Me.gbMethod1.Controls.Add(Me.Label1)
        Me.gbMethod1.Controls.Add(Me.btnCreate1)
        Me.gbMethod1.Controls.Add(Me.Label2)
        Me.gbMethod1.Controls.Add(Me.btnRemoveAll)
        Me.gbMethod1.Controls.Add(Me.txtSiteName)
        Me.gbMethod1.Controls.Add(Me.btnSelectAll)
        Me.gbMethod1.Controls.Add(Me.btnAddSiteName)
        Me.gbMethod1.Location = New System.Drawing.Point(12, 12)
        Me.gbMethod1.Name = "gbMethod1"
        Me.gbMethod1.Size = New System.Drawing.Size(406, 411)
        Me.gbMethod1.TabIndex = 12
        Me.gbMethod1.TabStop = False
        Me.gbMethod1.Text = "Create Sites - Method 1"
        '
        'gbMethod2
        '
        Me.gbMethod2.Controls.Add(Me.btnCreate2)
        Me.gbMethod2.Controls.Add(Me.nudSites)
        Me.gbMethod2.Controls.Add(Me.Label6)
        Me.gbMethod2.Controls.Add(Me.Label5)
        Me.gbMethod2.Controls.Add(Me.cmbSCL)
        Me.gbMethod2.Controls.Add(Me.Label4)
        Me.gbMethod2.Location = New System.Drawing.Point(430, 12)
        Me.gbMethod2.Name = "gbMethod2"
        Me.gbMethod2.Size = New System.Drawing.Size(319, 411)
        Me.gbMethod2.TabIndex = 13
        Me.gbMethod2.TabStop = False
        Me.gbMethod2.Text = "Create Sites - Method 2"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(307, 34)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Method 2 will create the number of Sites Specified for the  selected Customer."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmbSCL
        '
        Me.cmbSCL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSCL.FormattingEnabled = True
        Me.cmbSCL.Location = New System.Drawing.Point(156, 185)
        Me.cmbSCL.Name = "cmbSCL"
        Me.cmbSCL.Size = New System.Drawing.Size(141, 21)
        Me.cmbSCL.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Customer:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 227)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Number of Sites to Create:"
        '
        'nudSites
        '
        Me.nudSites.Location = New System.Drawing.Point(156, 225)
        Me.nudSites.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSites.Name = "nudSites"
        Me.nudSites.Size = New System.Drawing.Size(141, 20)
        Me.nudSites.TabIndex = 15
        Me.nudSites.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnCreate2
        '
        Me.btnCreate2.Location = New System.Drawing.Point(101, 377)
        Me.btnCreate2.Name = "btnCreate2"
        Me.btnCreate2.Size = New System.Drawing.Size(116, 23)
        Me.btnCreate2.TabIndex = 16
        Me.btnCreate2.Text = "&Create Sites"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(233, 443)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 14
        Me.btnOk.Text = "&Ok"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(453, 443)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 53
        Me.btnHelp.Text = "&Help"
        '
        'formCreateSites
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(761, 478)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.gbMethod2)
        Me.Controls.Add(Me.gbMethod1)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formCreateSites"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Sites Menu"
        Me.gbMethod1.ResumeLayout(False)
        Me.gbMethod1.PerformLayout()
        Me.gbMethod2.ResumeLayout(False)
        Me.gbMethod2.PerformLayout()
        CType(Me.nudSites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
