<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SvpPMBus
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
        Me.btnTestAllTests = New System.Windows.Forms.Button()
        Me.chkInvalidData = New System.Windows.Forms.CheckBox()
        Me.chkValidData = New System.Windows.Forms.CheckBox()
        Me.lblCmds = New System.Windows.Forms.Label()
        Me.cboPMBusCommands = New System.Windows.Forms.ComboBox()
        Me.btnRunPMBusTest = New System.Windows.Forms.Button()
        Me.txtTestResults = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnTestAllTests
        '
        Me.btnTestAllTests.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTestAllTests.Location = New System.Drawing.Point(284, 225)
        Me.btnTestAllTests.Name = "btnTestAllTests"
        Me.btnTestAllTests.Size = New System.Drawing.Size(75, 23)
        Me.btnTestAllTests.TabIndex = 14
        Me.btnTestAllTests.Text = "Test All"
        Me.btnTestAllTests.UseVisualStyleBackColor = True
        '
        'chkInvalidData
        '
        Me.chkInvalidData.AutoSize = True
        Me.chkInvalidData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkInvalidData.Location = New System.Drawing.Point(310, 39)
        Me.chkInvalidData.Name = "chkInvalidData"
        Me.chkInvalidData.Size = New System.Drawing.Size(112, 17)
        Me.chkInvalidData.TabIndex = 12
        Me.chkInvalidData.Text = "Invalid Data Tests"
        Me.chkInvalidData.UseVisualStyleBackColor = True
        '
        'chkValidData
        '
        Me.chkValidData.AutoSize = True
        Me.chkValidData.Checked = True
        Me.chkValidData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkValidData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkValidData.Location = New System.Drawing.Point(310, 16)
        Me.chkValidData.Name = "chkValidData"
        Me.chkValidData.Size = New System.Drawing.Size(104, 17)
        Me.chkValidData.TabIndex = 11
        Me.chkValidData.Text = "Valid Data Tests"
        Me.chkValidData.UseVisualStyleBackColor = True
        '
        'lblCmds
        '
        Me.lblCmds.AutoSize = True
        Me.lblCmds.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCmds.Location = New System.Drawing.Point(16, 20)
        Me.lblCmds.Name = "lblCmds"
        Me.lblCmds.Size = New System.Drawing.Size(91, 13)
        Me.lblCmds.TabIndex = 10
        Me.lblCmds.Text = "PMBus Command"
        '
        'cboPMBusCommands
        '
        Me.cboPMBusCommands.FormattingEnabled = True
        Me.cboPMBusCommands.Location = New System.Drawing.Point(114, 17)
        Me.cboPMBusCommands.Name = "cboPMBusCommands"
        Me.cboPMBusCommands.Size = New System.Drawing.Size(176, 21)
        Me.cboPMBusCommands.TabIndex = 9
        '
        'btnRunPMBusTest
        '
        Me.btnRunPMBusTest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRunPMBusTest.Location = New System.Drawing.Point(125, 225)
        Me.btnRunPMBusTest.Name = "btnRunPMBusTest"
        Me.btnRunPMBusTest.Size = New System.Drawing.Size(75, 23)
        Me.btnRunPMBusTest.TabIndex = 8
        Me.btnRunPMBusTest.Text = "Run Test"
        Me.btnRunPMBusTest.UseVisualStyleBackColor = True
        '
        'txtTestResults
        '
        Me.txtTestResults.Location = New System.Drawing.Point(19, 67)
        Me.txtTestResults.Multiline = True
        Me.txtTestResults.Name = "txtTestResults"
        Me.txtTestResults.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTestResults.Size = New System.Drawing.Size(442, 142)
        Me.txtTestResults.TabIndex = 17
        '
        'SvpPMBus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 260)
        Me.Controls.Add(Me.txtTestResults)
        Me.Controls.Add(Me.btnTestAllTests)
        Me.Controls.Add(Me.chkInvalidData)
        Me.Controls.Add(Me.chkValidData)
        Me.Controls.Add(Me.lblCmds)
        Me.Controls.Add(Me.cboPMBusCommands)
        Me.Controls.Add(Me.btnRunPMBusTest)
        Me.Name = "SvpPMBus"
        Me.Text = "SvpPMBus"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTestAllTests As System.Windows.Forms.Button
    Friend WithEvents chkInvalidData As System.Windows.Forms.CheckBox
    Friend WithEvents chkValidData As System.Windows.Forms.CheckBox
    Friend WithEvents lblCmds As System.Windows.Forms.Label
    Friend WithEvents cboPMBusCommands As System.Windows.Forms.ComboBox
    Friend WithEvents btnRunPMBusTest As System.Windows.Forms.Button
    Friend WithEvents txtTestResults As System.Windows.Forms.TextBox
End Class
