<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class msgTypeComboBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(msgTypeComboBox))
        Me.fedListview = New System.Windows.Forms.ListView()
        Me.fedColumnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fedColumnTally = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fedColumnWeight = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fedColumnSrRM = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.outageListbox = New System.Windows.Forms.ListBox()
        Me.ignoreOutageCalendar = New System.Windows.Forms.CheckBox()
        Me.suppressErrorsCheckBox = New System.Windows.Forms.CheckBox()
        Me.debugCheckBox = New System.Windows.Forms.CheckBox()
        Me.rbcLastLabel = New System.Windows.Forms.Label()
        Me.RBCButton = New System.Windows.Forms.Button()
        Me.RBCTextBox = New System.Windows.Forms.TextBox()
        Me.domainPassword = New System.Windows.Forms.TextBox()
        Me.domainName = New System.Windows.Forms.TextBox()
        Me.lowerStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mainProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.accountNameTextBox = New System.Windows.Forms.TextBox()
        Me.serviceTagTextBox = New System.Windows.Forms.TextBox()
        Me.machineDescTextBox = New System.Windows.Forms.TextBox()
        Me.tamNameTextbox = New System.Windows.Forms.TextBox()
        Me.serviceRequestTextbox = New System.Windows.Forms.TextBox()
        Me.customerNumberTextbox = New System.Windows.Forms.TextBox()
        Me.buidTextbox = New System.Windows.Forms.TextBox()
        Me.rmNameTextbox = New System.Windows.Forms.TextBox()
        Me.refreshScoreCardButton = New System.Windows.Forms.Button()
        Me.emailButton = New System.Windows.Forms.Button()
        Me.importDataButton = New System.Windows.Forms.Button()
        Me.clearFieldsButton = New System.Windows.Forms.Button()
        Me.severityTextBox = New System.Windows.Forms.TextBox()
        Me.srTitleTextBox = New System.Windows.Forms.TextBox()
        Me.noServiceRequestDumpButton = New System.Windows.Forms.Button()
        Me.ccnTextBox = New System.Windows.Forms.TextBox()
        Me.escalationTypeDropDown = New System.Windows.Forms.ComboBox()
        Me.updateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.testNetworkCheckbox = New System.Windows.Forms.CheckBox()
        Me.lowerStatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'fedListview
        '
        Me.fedListview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.fedColumnName, Me.fedColumnTally, Me.fedColumnWeight, Me.fedColumnSrRM})
        Me.fedListview.Font = New System.Drawing.Font("Microsoft JhengHei", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.fedListview.Location = New System.Drawing.Point(12, 168)
        Me.fedListview.Name = "fedListview"
        Me.fedListview.Size = New System.Drawing.Size(341, 281)
        Me.fedListview.TabIndex = 3
        Me.fedListview.UseCompatibleStateImageBehavior = False
        '
        'fedColumnName
        '
        Me.fedColumnName.Text = "FEDERAL"
        Me.fedColumnName.Width = 150
        '
        'fedColumnTally
        '
        Me.fedColumnTally.Text = "T"
        Me.fedColumnTally.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fedColumnTally.Width = 40
        '
        'fedColumnWeight
        '
        Me.fedColumnWeight.Text = "W"
        Me.fedColumnWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fedColumnWeight.Width = 40
        '
        'fedColumnSrRM
        '
        Me.fedColumnSrRM.Text = "Sr"
        Me.fedColumnSrRM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fedColumnSrRM.Width = 40
        '
        'outageListbox
        '
        Me.outageListbox.Cursor = System.Windows.Forms.Cursors.Default
        Me.outageListbox.Font = New System.Drawing.Font("Microsoft JhengHei", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.outageListbox.FormattingEnabled = True
        Me.outageListbox.ItemHeight = 15
        Me.outageListbox.Items.AddRange(New Object() {""})
        Me.outageListbox.Location = New System.Drawing.Point(12, 12)
        Me.outageListbox.Name = "outageListbox"
        Me.outageListbox.Size = New System.Drawing.Size(341, 139)
        Me.outageListbox.TabIndex = 5
        '
        'ignoreOutageCalendar
        '
        Me.ignoreOutageCalendar.AutoSize = True
        Me.ignoreOutageCalendar.ForeColor = System.Drawing.Color.White
        Me.ignoreOutageCalendar.Location = New System.Drawing.Point(168, 465)
        Me.ignoreOutageCalendar.Name = "ignoreOutageCalendar"
        Me.ignoreOutageCalendar.Size = New System.Drawing.Size(164, 20)
        Me.ignoreOutageCalendar.TabIndex = 12
        Me.ignoreOutageCalendar.Text = "Ignore Outage Calendar"
        Me.ignoreOutageCalendar.UseVisualStyleBackColor = True
        '
        'suppressErrorsCheckBox
        '
        Me.suppressErrorsCheckBox.AutoSize = True
        Me.suppressErrorsCheckBox.ForeColor = System.Drawing.Color.White
        Me.suppressErrorsCheckBox.Location = New System.Drawing.Point(168, 485)
        Me.suppressErrorsCheckBox.Name = "suppressErrorsCheckBox"
        Me.suppressErrorsCheckBox.Size = New System.Drawing.Size(113, 20)
        Me.suppressErrorsCheckBox.TabIndex = 10
        Me.suppressErrorsCheckBox.Text = "Suppress Errors"
        Me.suppressErrorsCheckBox.UseVisualStyleBackColor = True
        '
        'debugCheckBox
        '
        Me.debugCheckBox.AutoSize = True
        Me.debugCheckBox.ForeColor = System.Drawing.Color.White
        Me.debugCheckBox.Location = New System.Drawing.Point(355, 465)
        Me.debugCheckBox.Name = "debugCheckBox"
        Me.debugCheckBox.Size = New System.Drawing.Size(104, 20)
        Me.debugCheckBox.TabIndex = 9
        Me.debugCheckBox.Text = "Debug Mode"
        Me.debugCheckBox.UseVisualStyleBackColor = True
        '
        'rbcLastLabel
        '
        Me.rbcLastLabel.AutoSize = True
        Me.rbcLastLabel.ForeColor = System.Drawing.Color.White
        Me.rbcLastLabel.Location = New System.Drawing.Point(370, 433)
        Me.rbcLastLabel.Name = "rbcLastLabel"
        Me.rbcLastLabel.Size = New System.Drawing.Size(99, 16)
        Me.rbcLastLabel.TabIndex = 7
        Me.rbcLastLabel.Text = "Last RBC - None"
        '
        'RBCButton
        '
        Me.RBCButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.RBCButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RBCButton.Font = New System.Drawing.Font("Microsoft JhengHei", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.RBCButton.ForeColor = System.Drawing.Color.White
        Me.RBCButton.Location = New System.Drawing.Point(373, 397)
        Me.RBCButton.Name = "RBCButton"
        Me.RBCButton.Size = New System.Drawing.Size(29, 23)
        Me.RBCButton.TabIndex = 6
        Me.RBCButton.Text = "R"
        Me.RBCButton.UseVisualStyleBackColor = False
        '
        'RBCTextBox
        '
        Me.RBCTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RBCTextBox.Location = New System.Drawing.Point(408, 397)
        Me.RBCTextBox.Name = "RBCTextBox"
        Me.RBCTextBox.Size = New System.Drawing.Size(154, 23)
        Me.RBCTextBox.TabIndex = 2
        '
        'domainPassword
        '
        Me.domainPassword.Location = New System.Drawing.Point(12, 494)
        Me.domainPassword.Name = "domainPassword"
        Me.domainPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.domainPassword.Size = New System.Drawing.Size(149, 23)
        Me.domainPassword.TabIndex = 1
        '
        'domainName
        '
        Me.domainName.Location = New System.Drawing.Point(12, 465)
        Me.domainName.Name = "domainName"
        Me.domainName.Size = New System.Drawing.Size(149, 23)
        Me.domainName.TabIndex = 0
        '
        'lowerStatusStrip
        '
        Me.lowerStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.mainProgressBar})
        Me.lowerStatusStrip.Location = New System.Drawing.Point(0, 558)
        Me.lowerStatusStrip.Name = "lowerStatusStrip"
        Me.lowerStatusStrip.Size = New System.Drawing.Size(616, 22)
        Me.lowerStatusStrip.TabIndex = 33
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(470, 17)
        Me.ToolStripStatusLabel2.Text = "In Progress - "
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mainProgressBar
        '
        Me.mainProgressBar.Name = "mainProgressBar"
        Me.mainProgressBar.Size = New System.Drawing.Size(200, 16)
        '
        'accountNameTextBox
        '
        Me.accountNameTextBox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.accountNameTextBox.Location = New System.Drawing.Point(369, 312)
        Me.accountNameTextBox.Name = "accountNameTextBox"
        Me.accountNameTextBox.Size = New System.Drawing.Size(193, 23)
        Me.accountNameTextBox.TabIndex = 19
        '
        'serviceTagTextBox
        '
        Me.serviceTagTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.serviceTagTextBox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.serviceTagTextBox.Location = New System.Drawing.Point(369, 110)
        Me.serviceTagTextBox.Name = "serviceTagTextBox"
        Me.serviceTagTextBox.Size = New System.Drawing.Size(133, 23)
        Me.serviceTagTextBox.TabIndex = 22
        '
        'machineDescTextBox
        '
        Me.machineDescTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.machineDescTextBox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.machineDescTextBox.Location = New System.Drawing.Point(369, 139)
        Me.machineDescTextBox.Name = "machineDescTextBox"
        Me.machineDescTextBox.Size = New System.Drawing.Size(231, 23)
        Me.machineDescTextBox.TabIndex = 23
        '
        'tamNameTextbox
        '
        Me.tamNameTextbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tamNameTextbox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.tamNameTextbox.Location = New System.Drawing.Point(369, 197)
        Me.tamNameTextbox.Name = "tamNameTextbox"
        Me.tamNameTextbox.Size = New System.Drawing.Size(193, 23)
        Me.tamNameTextbox.TabIndex = 17
        '
        'serviceRequestTextbox
        '
        Me.serviceRequestTextbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.serviceRequestTextbox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.serviceRequestTextbox.Location = New System.Drawing.Point(369, 81)
        Me.serviceRequestTextbox.Name = "serviceRequestTextbox"
        Me.serviceRequestTextbox.Size = New System.Drawing.Size(133, 23)
        Me.serviceRequestTextbox.TabIndex = 15
        '
        'customerNumberTextbox
        '
        Me.customerNumberTextbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.customerNumberTextbox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.customerNumberTextbox.Location = New System.Drawing.Point(416, 226)
        Me.customerNumberTextbox.Name = "customerNumberTextbox"
        Me.customerNumberTextbox.Size = New System.Drawing.Size(146, 23)
        Me.customerNumberTextbox.TabIndex = 14
        '
        'buidTextbox
        '
        Me.buidTextbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.buidTextbox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.buidTextbox.Location = New System.Drawing.Point(369, 226)
        Me.buidTextbox.Name = "buidTextbox"
        Me.buidTextbox.Size = New System.Drawing.Size(41, 23)
        Me.buidTextbox.TabIndex = 13
        '
        'rmNameTextbox
        '
        Me.rmNameTextbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rmNameTextbox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rmNameTextbox.Location = New System.Drawing.Point(369, 168)
        Me.rmNameTextbox.Name = "rmNameTextbox"
        Me.rmNameTextbox.Size = New System.Drawing.Size(193, 23)
        Me.rmNameTextbox.TabIndex = 9
        '
        'refreshScoreCardButton
        '
        Me.refreshScoreCardButton.BackgroundImage = My.Resources.Resources.refresh
        Me.refreshScoreCardButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.refreshScoreCardButton.FlatAppearance.BorderSize = 0
        Me.refreshScoreCardButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.refreshScoreCardButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.refreshScoreCardButton.Location = New System.Drawing.Point(505, 341)
        Me.refreshScoreCardButton.Name = "refreshScoreCardButton"
        Me.refreshScoreCardButton.Size = New System.Drawing.Size(50, 50)
        Me.refreshScoreCardButton.TabIndex = 4
        Me.refreshScoreCardButton.UseVisualStyleBackColor = True
        '
        'emailButton
        '
        Me.emailButton.BackgroundImage = My.Resources.Resources.email
        Me.emailButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.emailButton.FlatAppearance.BorderSize = 0
        Me.emailButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.emailButton.Location = New System.Drawing.Point(437, 341)
        Me.emailButton.Name = "emailButton"
        Me.emailButton.Size = New System.Drawing.Size(50, 50)
        Me.emailButton.TabIndex = 24
        Me.emailButton.UseVisualStyleBackColor = True
        '
        'importDataButton
        '
        Me.importDataButton.BackgroundImage = My.Resources.Resources.android
        Me.importDataButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.importDataButton.FlatAppearance.BorderSize = 0
        Me.importDataButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.importDataButton.Location = New System.Drawing.Point(372, 341)
        Me.importDataButton.Name = "importDataButton"
        Me.importDataButton.Size = New System.Drawing.Size(50, 50)
        Me.importDataButton.TabIndex = 20
        Me.importDataButton.UseVisualStyleBackColor = True
        '
        'clearFieldsButton
        '
        Me.clearFieldsButton.BackgroundImage = My.Resources.Resources.bin
        Me.clearFieldsButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.clearFieldsButton.FlatAppearance.BorderSize = 0
        Me.clearFieldsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.clearFieldsButton.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.clearFieldsButton.Location = New System.Drawing.Point(512, 451)
        Me.clearFieldsButton.Name = "clearFieldsButton"
        Me.clearFieldsButton.Size = New System.Drawing.Size(50, 50)
        Me.clearFieldsButton.TabIndex = 21
        Me.clearFieldsButton.UseVisualStyleBackColor = True
        '
        'severityTextBox
        '
        Me.severityTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.severityTextBox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.severityTextBox.Location = New System.Drawing.Point(369, 255)
        Me.severityTextBox.Name = "severityTextBox"
        Me.severityTextBox.Size = New System.Drawing.Size(193, 23)
        Me.severityTextBox.TabIndex = 36
        '
        'srTitleTextBox
        '
        Me.srTitleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.srTitleTextBox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.srTitleTextBox.Location = New System.Drawing.Point(369, 283)
        Me.srTitleTextBox.Name = "srTitleTextBox"
        Me.srTitleTextBox.Size = New System.Drawing.Size(193, 23)
        Me.srTitleTextBox.TabIndex = 37
        '
        'noServiceRequestDumpButton
        '
        Me.noServiceRequestDumpButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.noServiceRequestDumpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.noServiceRequestDumpButton.Font = New System.Drawing.Font("Microsoft JhengHei", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.noServiceRequestDumpButton.ForeColor = System.Drawing.Color.White
        Me.noServiceRequestDumpButton.Location = New System.Drawing.Point(508, 80)
        Me.noServiceRequestDumpButton.Name = "noServiceRequestDumpButton"
        Me.noServiceRequestDumpButton.Size = New System.Drawing.Size(67, 23)
        Me.noServiceRequestDumpButton.TabIndex = 48
        Me.noServiceRequestDumpButton.Text = "NO CASE"
        Me.noServiceRequestDumpButton.UseVisualStyleBackColor = False
        '
        'ccnTextBox
        '
        Me.ccnTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ccnTextBox.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.ccnTextBox.Location = New System.Drawing.Point(508, 110)
        Me.ccnTextBox.Name = "ccnTextBox"
        Me.ccnTextBox.Size = New System.Drawing.Size(68, 23)
        Me.ccnTextBox.TabIndex = 49
        '
        'escalationTypeDropDown
        '
        Me.escalationTypeDropDown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.escalationTypeDropDown.FormattingEnabled = True
        Me.escalationTypeDropDown.Items.AddRange(New Object() {"STANDARD", "PROACTIVE", "SEVERITY-1", "EXECUTIVE"})
        Me.escalationTypeDropDown.Location = New System.Drawing.Point(369, 51)
        Me.escalationTypeDropDown.Name = "escalationTypeDropDown"
        Me.escalationTypeDropDown.Size = New System.Drawing.Size(121, 24)
        Me.escalationTypeDropDown.TabIndex = 51
        '
        'updateTimer
        '
        Me.updateTimer.Interval = 10000
        '
        'testNetworkCheckbox
        '
        Me.testNetworkCheckbox.AutoSize = True
        Me.testNetworkCheckbox.ForeColor = System.Drawing.Color.White
        Me.testNetworkCheckbox.Location = New System.Drawing.Point(355, 485)
        Me.testNetworkCheckbox.Name = "testNetworkCheckbox"
        Me.testNetworkCheckbox.Size = New System.Drawing.Size(101, 20)
        Me.testNetworkCheckbox.TabIndex = 52
        Me.testNetworkCheckbox.Text = "Test Network"
        Me.testNetworkCheckbox.UseVisualStyleBackColor = True
        '
        'msgTypeComboBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(616, 580)
        Me.Controls.Add(Me.testNetworkCheckbox)
        Me.Controls.Add(Me.escalationTypeDropDown)
        Me.Controls.Add(Me.ccnTextBox)
        Me.Controls.Add(Me.noServiceRequestDumpButton)
        Me.Controls.Add(Me.srTitleTextBox)
        Me.Controls.Add(Me.severityTextBox)
        Me.Controls.Add(Me.ignoreOutageCalendar)
        Me.Controls.Add(Me.rmNameTextbox)
        Me.Controls.Add(Me.suppressErrorsCheckBox)
        Me.Controls.Add(Me.lowerStatusStrip)
        Me.Controls.Add(Me.buidTextbox)
        Me.Controls.Add(Me.debugCheckBox)
        Me.Controls.Add(Me.customerNumberTextbox)
        Me.Controls.Add(Me.serviceRequestTextbox)
        Me.Controls.Add(Me.refreshScoreCardButton)
        Me.Controls.Add(Me.tamNameTextbox)
        Me.Controls.Add(Me.emailButton)
        Me.Controls.Add(Me.machineDescTextBox)
        Me.Controls.Add(Me.rbcLastLabel)
        Me.Controls.Add(Me.importDataButton)
        Me.Controls.Add(Me.serviceTagTextBox)
        Me.Controls.Add(Me.RBCButton)
        Me.Controls.Add(Me.accountNameTextBox)
        Me.Controls.Add(Me.outageListbox)
        Me.Controls.Add(Me.RBCTextBox)
        Me.Controls.Add(Me.fedListview)
        Me.Controls.Add(Me.clearFieldsButton)
        Me.Controls.Add(Me.domainPassword)
        Me.Controls.Add(Me.domainName)
        Me.Font = New System.Drawing.Font("Microsoft JhengHei", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "msgTypeComboBox"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "COMMANDER"
        Me.lowerStatusStrip.ResumeLayout(False)
        Me.lowerStatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents fedListview As ListView
    Friend WithEvents refreshScoreCardButton As Button
    Friend WithEvents fedColumnName As ColumnHeader
    Friend WithEvents fedColumnTally As ColumnHeader
    Friend WithEvents fedColumnWeight As ColumnHeader
    Friend WithEvents outageListbox As ListBox
    Friend WithEvents importDataButton As Button
    Friend WithEvents clearFieldsButton As Button
    Friend WithEvents fedColumnSrRM As ColumnHeader
    Friend WithEvents emailButton As Button
    Friend WithEvents RBCTextBox As TextBox
    Friend WithEvents domainPassword As TextBox
    Friend WithEvents domainName As TextBox
    Friend WithEvents RBCButton As Button
    Friend WithEvents rbcLastLabel As Label
    Friend WithEvents lowerStatusStrip As StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents mainProgressBar As ToolStripProgressBar
    Friend WithEvents debugCheckBox As CheckBox
    Friend WithEvents suppressErrorsCheckBox As CheckBox
    Friend WithEvents ignoreOutageCalendar As CheckBox
    Friend WithEvents accountNameTextBox As TextBox
    Friend WithEvents serviceTagTextBox As TextBox
    Friend WithEvents machineDescTextBox As TextBox
    Friend WithEvents tamNameTextbox As TextBox
    Friend WithEvents serviceRequestTextbox As TextBox
    Friend WithEvents customerNumberTextbox As TextBox
    Friend WithEvents buidTextbox As TextBox
    Friend WithEvents rmNameTextbox As TextBox
    Friend WithEvents severityTextBox As TextBox
    Friend WithEvents srTitleTextBox As TextBox
    Friend WithEvents noServiceRequestDumpButton As Button
    Friend WithEvents ccnTextBox As TextBox
    Friend WithEvents escalationTypeDropDown As ComboBox
    Friend WithEvents updateTimer As Timer
    Friend WithEvents testNetworkCheckbox As CheckBox
End Class
