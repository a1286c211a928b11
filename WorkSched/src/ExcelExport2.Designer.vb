<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExcelExport2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lbColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnUnSelectAll As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents rbComma As System.Windows.Forms.RadioButton
    Friend WithEvents rbPipe As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbSelected As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rbFormat As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcelExport2))
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.btnUnSelectAll = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lbColumns = New System.Windows.Forms.CheckedListBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.rbComma = New System.Windows.Forms.RadioButton()
        Me.rbPipe = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbSelected = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbFormat = New System.Windows.Forms.RadioButton()
        Me.grpBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnUnSelectAll)
        Me.grpBtn.Controls.Add(Me.btnSelectAll)
        Me.grpBtn.Controls.Add(Me.btnCancel)
        Me.grpBtn.Controls.Add(Me.btnOK)
        Me.grpBtn.Location = New System.Drawing.Point(60, 308)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(300, 43)
        Me.grpBtn.TabIndex = 0
        Me.grpBtn.TabStop = False
        '
        'btnUnSelectAll
        '
        Me.btnUnSelectAll.Location = New System.Drawing.Point(227, 14)
        Me.btnUnSelectAll.Name = "btnUnSelectAll"
        Me.btnUnSelectAll.Size = New System.Drawing.Size(62, 20)
        Me.btnUnSelectAll.TabIndex = 3
        Me.btnUnSelectAll.Text = "&UnSel All"
        Me.ToolTip1.SetToolTip(Me.btnUnSelectAll, "Unselect All Columns")
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(153, 14)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(63, 20)
        Me.btnSelectAll.TabIndex = 2
        Me.btnSelectAll.Text = "&Select All"
        Me.ToolTip1.SetToolTip(Me.btnSelectAll, "Select All Columns")
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(80, 14)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(62, 20)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Cancel Export")
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(7, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(62, 20)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        '
        'lbColumns
        '
        Me.lbColumns.CheckOnClick = True
        Me.lbColumns.Location = New System.Drawing.Point(16, 24)
        Me.lbColumns.Name = "lbColumns"
        Me.lbColumns.Size = New System.Drawing.Size(180, 244)
        Me.lbColumns.TabIndex = 3
        Me.lbColumns.ThreeDCheckBoxes = True
        '
        'rbComma
        '
        Me.rbComma.Location = New System.Drawing.Point(176, 270)
        Me.rbComma.Name = "rbComma"
        Me.rbComma.Size = New System.Drawing.Size(73, 36)
        Me.rbComma.TabIndex = 4
        Me.rbComma.Text = "Comma Delimited"
        Me.ToolTip1.SetToolTip(Me.rbComma, "Puts a Comma between Columns")
        '
        'rbPipe
        '
        Me.rbPipe.Location = New System.Drawing.Point(248, 270)
        Me.rbPipe.Name = "rbPipe"
        Me.rbPipe.Size = New System.Drawing.Size(74, 36)
        Me.rbPipe.TabIndex = 5
        Me.rbPipe.Text = "Tab Delimited"
        Me.ToolTip1.SetToolTip(Me.rbPipe, "Puts a Tab character between Columns")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 14)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Available Columns"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbSelected
        '
        Me.lbSelected.Location = New System.Drawing.Point(216, 24)
        Me.lbSelected.Name = "lbSelected"
        Me.lbSelected.Size = New System.Drawing.Size(180, 238)
        Me.lbSelected.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(216, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Selected Columns"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbFormat
        '
        Me.rbFormat.Checked = True
        Me.rbFormat.Location = New System.Drawing.Point(91, 274)
        Me.rbFormat.Name = "rbFormat"
        Me.rbFormat.Size = New System.Drawing.Size(79, 28)
        Me.rbFormat.TabIndex = 10
        Me.rbFormat.TabStop = True
        Me.rbFormat.Text = "Formatted"
        Me.ToolTip1.SetToolTip(Me.rbFormat, "Writes each column in 25 charac" & _
        "ters")
        '
        'ExcelExport2
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(412, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.rbFormat)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbSelected)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbPipe)
        Me.Controls.Add(Me.rbComma)
        Me.Controls.Add(Me.lbColumns)
        Me.Controls.Add(Me.grpBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HP.SetHelpKeyword(Me, "Excel Export")
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me, "Excel Export")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ExcelExport2"
        Me.HP.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select the Columns to Export"
        Me.grpBtn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
