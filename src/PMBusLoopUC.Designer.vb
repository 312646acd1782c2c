<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PMBusLoopUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    ''' <summary>
    ''' Laid out on the 712 x 555 design grid the Load handler scales from: the "Command" page holds
    ''' the command control (added at Load, 5,3) on the left and the summary list with the buttons
    ''' below it on the right; the "Status" page holds the status panel. The list, the radio buttons
    ''' and the read buttons are moved again by AdjustButtonAndSummary.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tabPMBus = New System.Windows.Forms.TabControl()
        Me.tabCommand = New System.Windows.Forms.TabPage()
        Me.tabStatus = New System.Windows.Forms.TabPage()
        Me.pnlPMBusList = New System.Windows.Forms.Panel()
        Me.pnlPMBusStatus = New System.Windows.Forms.Panel()
        Me.btnContinuous = New System.Windows.Forms.Button()
        Me.btnReadOnce = New System.Windows.Forms.Button()
        Me.btnSaveConfig = New System.Windows.Forms.Button()
        Me.btnLoadConfig = New System.Windows.Forms.Button()
        Me.btnCompareConfig = New System.Windows.Forms.Button()
        Me.btnWirteAllPMBus = New System.Windows.Forms.Button()
        Me.btnPVIDPMBusMode = New System.Windows.Forms.Button()
        Me.lblPVIDPMBusMode = New System.Windows.Forms.Label()
        Me.radBasicCommands = New System.Windows.Forms.RadioButton()
        Me.radAllCommands = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tabPMBus.SuspendLayout()
        Me.tabCommand.SuspendLayout()
        Me.tabStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPMBus
        '
        Me.tabPMBus.Controls.Add(Me.tabCommand)
        Me.tabPMBus.Controls.Add(Me.tabStatus)
        Me.tabPMBus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPMBus.Name = "tabPMBus"
        Me.tabPMBus.SelectedIndex = 0
        '
        'tabCommand
        '
        Me.tabCommand.Controls.Add(Me.pnlPMBusList)
        Me.tabCommand.Controls.Add(Me.btnContinuous)
        Me.tabCommand.Controls.Add(Me.btnReadOnce)
        Me.tabCommand.Controls.Add(Me.btnSaveConfig)
        Me.tabCommand.Controls.Add(Me.btnLoadConfig)
        Me.tabCommand.Controls.Add(Me.btnCompareConfig)
        Me.tabCommand.Controls.Add(Me.btnWirteAllPMBus)
        Me.tabCommand.Controls.Add(Me.btnPVIDPMBusMode)
        Me.tabCommand.Controls.Add(Me.lblPVIDPMBusMode)
        Me.tabCommand.Controls.Add(Me.radBasicCommands)
        Me.tabCommand.Controls.Add(Me.radAllCommands)
        Me.tabCommand.Name = "tabCommand"
        Me.tabCommand.Text = "Command"
        Me.tabCommand.UseVisualStyleBackColor = True
        '
        'tabStatus
        '
        Me.tabStatus.Controls.Add(Me.pnlPMBusStatus)
        Me.tabStatus.Name = "tabStatus"
        Me.tabStatus.Text = "Status"
        Me.tabStatus.UseVisualStyleBackColor = True
        '
        'pnlPMBusList
        '
        Me.pnlPMBusList.Location = New System.Drawing.Point(300, 3)
        Me.pnlPMBusList.Name = "pnlPMBusList"
        Me.pnlPMBusList.Size = New System.Drawing.Size(397, 433)
        '
        'pnlPMBusStatus
        '
        Me.pnlPMBusStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPMBusStatus.Location = New System.Drawing.Point(65, 13)
        Me.pnlPMBusStatus.Name = "pnlPMBusStatus"
        Me.pnlPMBusStatus.Size = New System.Drawing.Size(575, 503)
        '
        'btnContinuous
        '
        Me.btnContinuous.BackColor = System.Drawing.Color.White
        Me.btnContinuous.Location = New System.Drawing.Point(312, 442)
        Me.btnContinuous.Name = "btnContinuous"
        Me.btnContinuous.Size = New System.Drawing.Size(125, 28)
        Me.btnContinuous.Text = "Continuous Update"
        Me.btnContinuous.UseVisualStyleBackColor = False
        '
        'btnReadOnce
        '
        Me.btnReadOnce.Location = New System.Drawing.Point(312, 474)
        Me.btnReadOnce.Name = "btnReadOnce"
        Me.btnReadOnce.Size = New System.Drawing.Size(125, 28)
        Me.btnReadOnce.Text = "Read Once"
        '
        'btnSaveConfig
        '
        Me.btnSaveConfig.Location = New System.Drawing.Point(443, 442)
        Me.btnSaveConfig.Name = "btnSaveConfig"
        Me.btnSaveConfig.Size = New System.Drawing.Size(125, 28)
        Me.btnSaveConfig.Text = "Save Config"
        '
        'btnLoadConfig
        '
        Me.btnLoadConfig.Location = New System.Drawing.Point(443, 474)
        Me.btnLoadConfig.Name = "btnLoadConfig"
        Me.btnLoadConfig.Size = New System.Drawing.Size(125, 28)
        Me.btnLoadConfig.Text = "Load Config"
        '
        'btnCompareConfig
        '
        Me.btnCompareConfig.Location = New System.Drawing.Point(574, 442)
        Me.btnCompareConfig.Name = "btnCompareConfig"
        Me.btnCompareConfig.Size = New System.Drawing.Size(125, 28)
        Me.btnCompareConfig.Text = "Compare Config"
        '
        'btnWirteAllPMBus
        '
        Me.btnWirteAllPMBus.Location = New System.Drawing.Point(574, 474)
        Me.btnWirteAllPMBus.Name = "btnWirteAllPMBus"
        Me.btnWirteAllPMBus.Size = New System.Drawing.Size(125, 28)
        Me.btnWirteAllPMBus.Text = "Write All PMBus"
        '
        'btnPVIDPMBusMode
        '
        Me.btnPVIDPMBusMode.Location = New System.Drawing.Point(574, 506)
        Me.btnPVIDPMBusMode.Name = "btnPVIDPMBusMode"
        Me.btnPVIDPMBusMode.Size = New System.Drawing.Size(60, 24)
        Me.btnPVIDPMBusMode.Text = "PVID"
        Me.btnPVIDPMBusMode.Visible = False
        '
        'lblPVIDPMBusMode
        '
        Me.lblPVIDPMBusMode.AutoSize = True
        Me.lblPVIDPMBusMode.Location = New System.Drawing.Point(638, 511)
        Me.lblPVIDPMBusMode.Name = "lblPVIDPMBusMode"
        Me.lblPVIDPMBusMode.Text = "Mode"
        Me.lblPVIDPMBusMode.Visible = False
        '
        'radBasicCommands
        '
        Me.radBasicCommands.AutoSize = True
        Me.radBasicCommands.Checked = True
        Me.radBasicCommands.Location = New System.Drawing.Point(312, 506)
        Me.radBasicCommands.Name = "radBasicCommands"
        Me.radBasicCommands.Text = "Basic Commands"
        '
        'radAllCommands
        '
        Me.radAllCommands.AutoSize = True
        Me.radAllCommands.Location = New System.Drawing.Point(443, 506)
        Me.radAllCommands.Name = "radAllCommands"
        Me.radAllCommands.Text = "All Commands"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'PMBusLoopUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabPMBus)
        Me.Name = "PMBusLoopUC"
        Me.Size = New System.Drawing.Size(712, 555)
        Me.tabPMBus.ResumeLayout(False)
        Me.tabCommand.ResumeLayout(False)
        Me.tabCommand.PerformLayout()
        Me.tabStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabPMBus As System.Windows.Forms.TabControl
    Friend WithEvents tabStatus As System.Windows.Forms.TabPage

End Class
