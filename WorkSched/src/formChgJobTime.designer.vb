Partial Class formChgJobTime
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnChgGameDates As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ddlNumber As System.Windows.Forms.ComboBox
    Friend WithEvents ddlUnits As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDeletePastGames As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ddlMonths As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSubset As System.Windows.Forms.RadioButton
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSubtract As System.Windows.Forms.RadioButton
    Friend WithEvents rbAdd As System.Windows.Forms.RadioButton
    Friend WithEvents chkAutoCreateTitle As System.Windows.Forms.CheckBox

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formChgJobTime))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbSubtract = New System.Windows.Forms.RadioButton
        Me.rbAdd = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbSubset = New System.Windows.Forms.RadioButton
        Me.rbAll = New System.Windows.Forms.RadioButton
        Me.btnChgGameDates = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ddlNumber = New System.Windows.Forms.ComboBox
        Me.ddlUnits = New System.Windows.Forms.ComboBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDeletePastGames = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ddlMonths = New System.Windows.Forms.ComboBox
        Me.chkAutoCreateTitle = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAutoCreateTitle)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.btnChgGameDates)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ddlNumber)
        Me.GroupBox1.Controls.Add(Me.ddlUnits)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(18, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 219)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Change Job Start and End Date/Times"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbSubtract)
        Me.GroupBox4.Controls.Add(Me.rbAdd)
        Me.GroupBox4.Location = New System.Drawing.Point(61, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(207, 35)
        Me.GroupBox4.TabIndex = 56
        Me.GroupBox4.TabStop = False
        '
        'rbSubtract
        '
        Me.rbSubtract.AutoSize = True
        Me.rbSubtract.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSubtract.Location = New System.Drawing.Point(100, 13)
        Me.rbSubtract.Name = "rbSubtract"
        Me.rbSubtract.Size = New System.Drawing.Size(65, 17)
        Me.rbSubtract.TabIndex = 3
        Me.rbSubtract.Text = "Subtract"
        Me.rbSubtract.UseVisualStyleBackColor = True
        '
        'rbAdd
        '
        Me.rbAdd.AutoSize = True
        Me.rbAdd.Checked = True
        Me.rbAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAdd.Location = New System.Drawing.Point(41, 13)
        Me.rbAdd.Name = "rbAdd"
        Me.rbAdd.Size = New System.Drawing.Size(44, 17)
        Me.rbAdd.TabIndex = 2
        Me.rbAdd.TabStop = True
        Me.rbAdd.Text = "Add"
        Me.rbAdd.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbSubset)
        Me.GroupBox3.Controls.Add(Me.rbAll)
        Me.GroupBox3.Location = New System.Drawing.Point(34, 103)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(261, 33)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        '
        'rbSubset
        '
        Me.rbSubset.AutoSize = True
        Me.rbSubset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSubset.Location = New System.Drawing.Point(116, 8)
        Me.rbSubset.Name = "rbSubset"
        Me.rbSubset.Size = New System.Drawing.Size(125, 17)
        Me.rbSubset.TabIndex = 3
        Me.rbSubset.Text = "Current AllList Subset"
        Me.rbSubset.UseVisualStyleBackColor = True
        '
        'rbAll
        '
        Me.rbAll.AutoSize = True
        Me.rbAll.Checked = True
        Me.rbAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAll.Location = New System.Drawing.Point(19, 8)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(61, 17)
        Me.rbAll.TabIndex = 2
        Me.rbAll.TabStop = True
        Me.rbAll.Text = "All Jobs"
        Me.rbAll.UseVisualStyleBackColor = True
        '
        'btnChgGameDates
        '
        Me.btnChgGameDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChgGameDates.Location = New System.Drawing.Point(49, 180)
        Me.btnChgGameDates.Name = "btnChgGameDates"
        Me.btnChgGameDates.Size = New System.Drawing.Size(230, 23)
        Me.btnChgGameDates.TabIndex = 54
        Me.btnChgGameDates.Text = "&Change Job Start and End Date/Times"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(136, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "To Jobs Start and End Date/Time"
        '
        'ddlNumber
        '
        Me.ddlNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlNumber.FormattingEnabled = True
        Me.ddlNumber.Location = New System.Drawing.Point(11, 66)
        Me.ddlNumber.Name = "ddlNumber"
        Me.ddlNumber.Size = New System.Drawing.Size(50, 21)
        Me.ddlNumber.TabIndex = 3
        '
        'ddlUnits
        '
        Me.ddlUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlUnits.FormattingEnabled = True
        Me.ddlUnits.Location = New System.Drawing.Point(67, 66)
        Me.ddlUnits.Name = "ddlUnits"
        Me.ddlUnits.Size = New System.Drawing.Size(63, 21)
        Me.ddlUnits.TabIndex = 2
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(398, 265)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 55
        Me.btnHelp.Text = "&Help"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(238, 265)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 53
        Me.btnOK.Text = "&Close"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btnDeletePastGames)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ddlMonths)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(369, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 219)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Delete Jobs with Past End Dates"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(251, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Months Old"
        '
        'btnDeletePastGames
        '
        Me.btnDeletePastGames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeletePastGames.Location = New System.Drawing.Point(78, 113)
        Me.btnDeletePastGames.Name = "btnDeletePastGames"
        Me.btnDeletePastGames.Size = New System.Drawing.Size(173, 23)
        Me.btnDeletePastGames.TabIndex = 54
        Me.btnDeletePastGames.Text = "&Delete Jobs with Past End Dates"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Delete Jobs with End Dates Over"
        '
        'ddlMonths
        '
        Me.ddlMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlMonths.FormattingEnabled = True
        Me.ddlMonths.Location = New System.Drawing.Point(186, 66)
        Me.ddlMonths.Name = "ddlMonths"
        Me.ddlMonths.Size = New System.Drawing.Size(63, 21)
        Me.ddlMonths.TabIndex = 2
        '
        'chkAutoCreateTitle
        '
        Me.chkAutoCreateTitle.AutoSize = True
        Me.chkAutoCreateTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoCreateTitle.Location = New System.Drawing.Point(87, 149)
        Me.chkAutoCreateTitle.Name = "chkAutoCreateTitle"
        Me.chkAutoCreateTitle.Size = New System.Drawing.Size(155, 17)
        Me.chkAutoCreateTitle.TabIndex = 95
        Me.chkAutoCreateTitle.Text = "Auto Create New Job Titles"
        Me.chkAutoCreateTitle.UseVisualStyleBackColor = True
        '
        'formChgJobTime
        '
        Me.ClientSize = New System.Drawing.Size(714, 304)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formChgJobTime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Job Start and End Dates / Delete Jobs with Past End Dates"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
