<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadieR0PhaseCurrentCalibration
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
        Me.btnCalibratePhaseCurrent = New System.Windows.Forms.Button
        Me.tssAcadiaPhaseCurrentCalibration = New System.Windows.Forms.ToolStrip
        Me.tssMessage = New System.Windows.Forms.ToolStripLabel
        Me.mnuAcadiaPhaseCurrentCalibration = New System.Windows.Forms.MenuStrip
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeCalibrationTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAutomaticCalibrationMode = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuManualCalibrationMode = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectLoopToTuneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTuneTargetLoop1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTuneTargetLoop2 = New System.Windows.Forms.ToolStripMenuItem
        Me.txtCalibratePhaseCurrentsOutput = New System.Windows.Forms.TextBox
        Me.btnOpenLogFile = New System.Windows.Forms.Button
        Me.btnOpenVTTFile = New System.Windows.Forms.Button
        Me.btnDisableOutputCurrent = New System.Windows.Forms.Button
        Me.tssAcadiaPhaseCurrentCalibration.SuspendLayout()
        Me.mnuAcadiaPhaseCurrentCalibration.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCalibratePhaseCurrent
        '
        Me.btnCalibratePhaseCurrent.Location = New System.Drawing.Point(295, 27)
        Me.btnCalibratePhaseCurrent.Name = "btnCalibratePhaseCurrent"
        Me.btnCalibratePhaseCurrent.Size = New System.Drawing.Size(142, 44)
        Me.btnCalibratePhaseCurrent.TabIndex = 0
        Me.btnCalibratePhaseCurrent.Text = "Calibrate Phase Currents"
        Me.btnCalibratePhaseCurrent.UseVisualStyleBackColor = True
        Me.btnCalibratePhaseCurrent.Visible = False
        '
        'tssAcadiaPhaseCurrentCalibration
        '
        Me.tssAcadiaPhaseCurrentCalibration.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tssAcadiaPhaseCurrentCalibration.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.tssAcadiaPhaseCurrentCalibration.Location = New System.Drawing.Point(0, 503)
        Me.tssAcadiaPhaseCurrentCalibration.Name = "tssAcadiaPhaseCurrentCalibration"
        Me.tssAcadiaPhaseCurrentCalibration.Size = New System.Drawing.Size(751, 25)
        Me.tssAcadiaPhaseCurrentCalibration.TabIndex = 1
        Me.tssAcadiaPhaseCurrentCalibration.Text = "ToolStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(39, 22)
        Me.tssMessage.Text = "Ready"
        '
        'mnuAcadiaPhaseCurrentCalibration
        '
        Me.mnuAcadiaPhaseCurrentCalibration.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.mnuAcadiaPhaseCurrentCalibration.Location = New System.Drawing.Point(0, 0)
        Me.mnuAcadiaPhaseCurrentCalibration.Name = "mnuAcadiaPhaseCurrentCalibration"
        Me.mnuAcadiaPhaseCurrentCalibration.Size = New System.Drawing.Size(751, 24)
        Me.mnuAcadiaPhaseCurrentCalibration.TabIndex = 2
        Me.mnuAcadiaPhaseCurrentCalibration.Text = "MenuStrip1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeCalibrationTypeToolStripMenuItem, Me.SelectLoopToTuneToolStripMenuItem1})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'ChangeCalibrationTypeToolStripMenuItem
        '
        Me.ChangeCalibrationTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutomaticCalibrationMode, Me.mnuManualCalibrationMode})
        Me.ChangeCalibrationTypeToolStripMenuItem.Name = "ChangeCalibrationTypeToolStripMenuItem"
        Me.ChangeCalibrationTypeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ChangeCalibrationTypeToolStripMenuItem.Text = "Change Calibration Type"
        Me.ChangeCalibrationTypeToolStripMenuItem.Visible = False
        '
        'mnuAutomaticCalibrationMode
        '
        Me.mnuAutomaticCalibrationMode.Checked = True
        Me.mnuAutomaticCalibrationMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuAutomaticCalibrationMode.Name = "mnuAutomaticCalibrationMode"
        Me.mnuAutomaticCalibrationMode.Size = New System.Drawing.Size(225, 22)
        Me.mnuAutomaticCalibrationMode.Text = "Automatic Calibration Mode"
        '
        'mnuManualCalibrationMode
        '
        Me.mnuManualCalibrationMode.Name = "mnuManualCalibrationMode"
        Me.mnuManualCalibrationMode.Size = New System.Drawing.Size(225, 22)
        Me.mnuManualCalibrationMode.Text = "Manual Calibration Mode"
        '
        'SelectLoopToTuneToolStripMenuItem1
        '
        Me.SelectLoopToTuneToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTuneTargetLoop1, Me.mnuTuneTargetLoop2})
        Me.SelectLoopToTuneToolStripMenuItem1.Name = "SelectLoopToTuneToolStripMenuItem1"
        Me.SelectLoopToTuneToolStripMenuItem1.Size = New System.Drawing.Size(204, 22)
        Me.SelectLoopToTuneToolStripMenuItem1.Text = "Select Loop to Tune"
        '
        'mnuTuneTargetLoop1
        '
        Me.mnuTuneTargetLoop1.Checked = True
        Me.mnuTuneTargetLoop1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuTuneTargetLoop1.Name = "mnuTuneTargetLoop1"
        Me.mnuTuneTargetLoop1.Size = New System.Drawing.Size(110, 22)
        Me.mnuTuneTargetLoop1.Text = "Loop 1"
        '
        'mnuTuneTargetLoop2
        '
        Me.mnuTuneTargetLoop2.Enabled = False
        Me.mnuTuneTargetLoop2.Name = "mnuTuneTargetLoop2"
        Me.mnuTuneTargetLoop2.Size = New System.Drawing.Size(110, 22)
        Me.mnuTuneTargetLoop2.Text = "Loop 2"
        '
        'txtCalibratePhaseCurrentsOutput
        '
        Me.txtCalibratePhaseCurrentsOutput.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCalibratePhaseCurrentsOutput.Location = New System.Drawing.Point(12, 83)
        Me.txtCalibratePhaseCurrentsOutput.Multiline = True
        Me.txtCalibratePhaseCurrentsOutput.Name = "txtCalibratePhaseCurrentsOutput"
        Me.txtCalibratePhaseCurrentsOutput.ReadOnly = True
        Me.txtCalibratePhaseCurrentsOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCalibratePhaseCurrentsOutput.Size = New System.Drawing.Size(727, 361)
        Me.txtCalibratePhaseCurrentsOutput.TabIndex = 3
        Me.txtCalibratePhaseCurrentsOutput.Visible = False
        '
        'btnOpenLogFile
        '
        Me.btnOpenLogFile.Location = New System.Drawing.Point(104, 450)
        Me.btnOpenLogFile.Name = "btnOpenLogFile"
        Me.btnOpenLogFile.Size = New System.Drawing.Size(142, 50)
        Me.btnOpenLogFile.TabIndex = 4
        Me.btnOpenLogFile.Text = "Open Test Log File"
        Me.btnOpenLogFile.UseVisualStyleBackColor = True
        '
        'btnOpenVTTFile
        '
        Me.btnOpenVTTFile.Location = New System.Drawing.Point(508, 450)
        Me.btnOpenVTTFile.Name = "btnOpenVTTFile"
        Me.btnOpenVTTFile.Size = New System.Drawing.Size(142, 50)
        Me.btnOpenVTTFile.TabIndex = 5
        Me.btnOpenVTTFile.Text = "Open Detailed Log File"
        Me.btnOpenVTTFile.UseVisualStyleBackColor = True
        '
        'btnDisableOutputCurrent
        '
        Me.btnDisableOutputCurrent.Location = New System.Drawing.Point(486, 27)
        Me.btnDisableOutputCurrent.Name = "btnDisableOutputCurrent"
        Me.btnDisableOutputCurrent.Size = New System.Drawing.Size(164, 44)
        Me.btnDisableOutputCurrent.TabIndex = 6
        Me.btnDisableOutputCurrent.Text = "Disable Output Current"
        Me.btnDisableOutputCurrent.UseVisualStyleBackColor = True
        '
        'AcadieR0PhaseCurrentCalibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 528)
        Me.Controls.Add(Me.btnDisableOutputCurrent)
        Me.Controls.Add(Me.btnOpenVTTFile)
        Me.Controls.Add(Me.btnOpenLogFile)
        Me.Controls.Add(Me.txtCalibratePhaseCurrentsOutput)
        Me.Controls.Add(Me.tssAcadiaPhaseCurrentCalibration)
        Me.Controls.Add(Me.mnuAcadiaPhaseCurrentCalibration)
        Me.Controls.Add(Me.btnCalibratePhaseCurrent)
        Me.MainMenuStrip = Me.mnuAcadiaPhaseCurrentCalibration
        Me.Name = "AcadieR0PhaseCurrentCalibration"
        Me.Text = "AcadieR0 Phase Current Calibration"
        Me.tssAcadiaPhaseCurrentCalibration.ResumeLayout(False)
        Me.tssAcadiaPhaseCurrentCalibration.PerformLayout()
        Me.mnuAcadiaPhaseCurrentCalibration.ResumeLayout(False)
        Me.mnuAcadiaPhaseCurrentCalibration.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCalibratePhaseCurrent As System.Windows.Forms.Button
    Friend WithEvents tssAcadiaPhaseCurrentCalibration As System.Windows.Forms.ToolStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents mnuAcadiaPhaseCurrentCalibration As System.Windows.Forms.MenuStrip
    Friend WithEvents txtCalibratePhaseCurrentsOutput As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenLogFile As System.Windows.Forms.Button
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeCalibrationTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManualCalibrationMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutomaticCalibrationMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectLoopToTuneToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTuneTargetLoop1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTuneTargetLoop2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenVTTFile As System.Windows.Forms.Button
    Friend WithEvents btnDisableOutputCurrent As System.Windows.Forms.Button
End Class
