<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IoutTelemetryCorrectionTool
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
        Me.nudCorrectFactor = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnUpdateRegister = New System.Windows.Forms.Button()
        Me.btnProgramToDevice = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.lblMfrMtpLeft = New System.Windows.Forms.Label()
        CType(Me.nudCorrectFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudCorrectFactor
        '
        Me.nudCorrectFactor.DecimalPlaces = 3
        Me.nudCorrectFactor.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudCorrectFactor.Location = New System.Drawing.Point(173, 12)
        Me.nudCorrectFactor.Name = "nudCorrectFactor"
        Me.nudCorrectFactor.Size = New System.Drawing.Size(55, 20)
        Me.nudCorrectFactor.TabIndex = 0
        Me.nudCorrectFactor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Correction Factor"
        '
        'btnUpdateRegister
        '
        Me.btnUpdateRegister.Location = New System.Drawing.Point(15, 61)
        Me.btnUpdateRegister.Name = "btnUpdateRegister"
        Me.btnUpdateRegister.Size = New System.Drawing.Size(111, 23)
        Me.btnUpdateRegister.TabIndex = 2
        Me.btnUpdateRegister.Text = "Update Register"
        Me.btnUpdateRegister.UseVisualStyleBackColor = True
        '
        'btnProgramToDevice
        '
        Me.btnProgramToDevice.Location = New System.Drawing.Point(159, 61)
        Me.btnProgramToDevice.Name = "btnProgramToDevice"
        Me.btnProgramToDevice.Size = New System.Drawing.Size(120, 23)
        Me.btnProgramToDevice.TabIndex = 3
        Me.btnProgramToDevice.Text = "Program to Device"
        Me.btnProgramToDevice.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(3, 114)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 13)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.Text = "Ready"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(79, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Default/Factory value = 1.000"
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(156, 87)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(83, 13)
        Me.label11.TabIndex = 6
        Me.label11.Text = "MFR MTP Left: "
        '
        'lblMfrMtpLeft
        '
        Me.lblMfrMtpLeft.AutoSize = True
        Me.lblMfrMtpLeft.Location = New System.Drawing.Point(236, 87)
        Me.lblMfrMtpLeft.Name = "lblMfrMtpLeft"
        Me.lblMfrMtpLeft.Size = New System.Drawing.Size(27, 13)
        Me.lblMfrMtpLeft.TabIndex = 7
        Me.lblMfrMtpLeft.Text = "N/A"
        '
        'IoutTelemetryCorrectionTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(317, 131)
        Me.Controls.Add(Me.lblMfrMtpLeft)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnProgramToDevice)
        Me.Controls.Add(Me.btnUpdateRegister)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudCorrectFactor)
        Me.Name = "IoutTelemetryCorrectionTool"
        Me.Text = "Iout Telemetry Correction Tool"
        CType(Me.nudCorrectFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudCorrectFactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUpdateRegister As System.Windows.Forms.Button
    Friend WithEvents btnProgramToDevice As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents lblMfrMtpLeft As System.Windows.Forms.Label
End Class
