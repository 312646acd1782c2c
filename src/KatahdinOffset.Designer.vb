<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinOffset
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblVoutOffset = New System.Windows.Forms.Label()
        Me.lblTemperatureOffset = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudVoutOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblIinOffset = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudIinOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.lblIinPerPhaseOffset = New System.Windows.Forms.Label()
        Me.nudIinPerPhaseOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label545 = New System.Windows.Forms.Label()
        Me.lblIoutOffset = New System.Windows.Forms.Label()
        Me.nudIoutOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label543 = New System.Windows.Forms.Label()
        Me.nudTemperatureOffset = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudVoutOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIinPerPhaseOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIoutOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTemperatureOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(130, 171)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 805
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(39, 171)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 804
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblVoutOffset
        '
        Me.lblVoutOffset.AutoSize = True
        Me.lblVoutOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVoutOffset.Location = New System.Drawing.Point(154, 132)
        Me.lblVoutOffset.Name = "lblVoutOffset"
        Me.lblVoutOffset.Size = New System.Drawing.Size(31, 13)
        Me.lblVoutOffset.TabIndex = 820
        Me.lblVoutOffset.Text = "0 mV"
        Me.lblVoutOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTemperatureOffset
        '
        Me.lblTemperatureOffset.AutoSize = True
        Me.lblTemperatureOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatureOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperatureOffset.Location = New System.Drawing.Point(154, 105)
        Me.lblTemperatureOffset.Name = "lblTemperatureOffset"
        Me.lblTemperatureOffset.Size = New System.Drawing.Size(30, 15)
        Me.lblTemperatureOffset.TabIndex = 819
        Me.lblTemperatureOffset.Text = "0 °C"
        Me.lblTemperatureOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(63, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 817
        Me.Label2.Text = "Vout Offset"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudVoutOffset
        '
        Me.nudVoutOffset.Location = New System.Drawing.Point(130, 128)
        Me.nudVoutOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVoutOffset.Name = "nudVoutOffset"
        Me.nudVoutOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudVoutOffset.TabIndex = 818
        Me.nudVoutOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIinOffset
        '
        Me.lblIinOffset.AutoSize = True
        Me.lblIinOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIinOffset.Location = New System.Drawing.Point(154, 51)
        Me.lblIinOffset.Name = "lblIinOffset"
        Me.lblIinOffset.Size = New System.Drawing.Size(24, 15)
        Me.lblIinOffset.TabIndex = 816
        Me.lblIinOffset.Text = "0 A"
        Me.lblIinOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(73, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 15)
        Me.Label10.TabIndex = 814
        Me.Label10.Text = "Iin Offset"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudIinOffset
        '
        Me.nudIinOffset.Increment = New Decimal(New Integer() {3125, 0, 0, 327680})
        Me.nudIinOffset.Location = New System.Drawing.Point(130, 49)
        Me.nudIinOffset.Maximum = New Decimal(New Integer() {46875, 0, 0, 327680})
        Me.nudIinOffset.Name = "nudIinOffset"
        Me.nudIinOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudIinOffset.TabIndex = 815
        Me.nudIinOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudIinOffset.Value = New Decimal(New Integer() {21875, 0, 0, 327680})
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label183.Location = New System.Drawing.Point(27, 79)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(101, 13)
        Me.Label183.TabIndex = 811
        Me.Label183.Text = "Iin Per Phase Offset"
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIinPerPhaseOffset
        '
        Me.lblIinPerPhaseOffset.AutoSize = True
        Me.lblIinPerPhaseOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIinPerPhaseOffset.Location = New System.Drawing.Point(154, 79)
        Me.lblIinPerPhaseOffset.Name = "lblIinPerPhaseOffset"
        Me.lblIinPerPhaseOffset.Size = New System.Drawing.Size(23, 13)
        Me.lblIinPerPhaseOffset.TabIndex = 812
        Me.lblIinPerPhaseOffset.Text = "0 A"
        Me.lblIinPerPhaseOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudIinPerPhaseOffset
        '
        Me.nudIinPerPhaseOffset.Increment = New Decimal(New Integer() {3125, 0, 0, 327680})
        Me.nudIinPerPhaseOffset.Location = New System.Drawing.Point(130, 75)
        Me.nudIinPerPhaseOffset.Maximum = New Decimal(New Integer() {46875, 0, 0, 327680})
        Me.nudIinPerPhaseOffset.Name = "nudIinPerPhaseOffset"
        Me.nudIinPerPhaseOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudIinPerPhaseOffset.TabIndex = 813
        Me.nudIinPerPhaseOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label545
        '
        Me.Label545.AutoSize = True
        Me.Label545.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label545.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label545.Location = New System.Drawing.Point(67, 24)
        Me.Label545.Name = "Label545"
        Me.Label545.Size = New System.Drawing.Size(61, 15)
        Me.Label545.TabIndex = 809
        Me.Label545.Text = "Iout Offset"
        Me.Label545.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIoutOffset
        '
        Me.lblIoutOffset.AutoSize = True
        Me.lblIoutOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIoutOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIoutOffset.Location = New System.Drawing.Point(154, 24)
        Me.lblIoutOffset.Name = "lblIoutOffset"
        Me.lblIoutOffset.Size = New System.Drawing.Size(24, 15)
        Me.lblIoutOffset.TabIndex = 808
        Me.lblIoutOffset.Text = "0 A"
        Me.lblIoutOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudIoutOffset
        '
        Me.nudIoutOffset.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudIoutOffset.Location = New System.Drawing.Point(130, 22)
        Me.nudIoutOffset.Maximum = New Decimal(New Integer() {75, 0, 0, 65536})
        Me.nudIoutOffset.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.nudIoutOffset.Name = "nudIoutOffset"
        Me.nudIoutOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudIoutOffset.TabIndex = 810
        Me.nudIoutOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label543
        '
        Me.Label543.AutoSize = True
        Me.Label543.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label543.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label543.Location = New System.Drawing.Point(16, 104)
        Me.Label543.Name = "Label543"
        Me.Label543.Size = New System.Drawing.Size(112, 15)
        Me.Label543.TabIndex = 806
        Me.Label543.Text = "Temperature Offset"
        Me.Label543.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTemperatureOffset
        '
        Me.nudTemperatureOffset.Location = New System.Drawing.Point(130, 102)
        Me.nudTemperatureOffset.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudTemperatureOffset.Minimum = New Decimal(New Integer() {32, 0, 0, -2147483648})
        Me.nudTemperatureOffset.Name = "nudTemperatureOffset"
        Me.nudTemperatureOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudTemperatureOffset.TabIndex = 807
        Me.nudTemperatureOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KatahdinOffset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(245, 214)
        Me.Controls.Add(Me.lblVoutOffset)
        Me.Controls.Add(Me.lblTemperatureOffset)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudVoutOffset)
        Me.Controls.Add(Me.lblIinOffset)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.nudIinOffset)
        Me.Controls.Add(Me.Label183)
        Me.Controls.Add(Me.lblIinPerPhaseOffset)
        Me.Controls.Add(Me.nudIinPerPhaseOffset)
        Me.Controls.Add(Me.Label545)
        Me.Controls.Add(Me.lblIoutOffset)
        Me.Controls.Add(Me.nudIoutOffset)
        Me.Controls.Add(Me.Label543)
        Me.Controls.Add(Me.nudTemperatureOffset)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KatahdinOffset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Katahdin Offset"
        CType(Me.nudVoutOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIinPerPhaseOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIoutOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTemperatureOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblVoutOffset As System.Windows.Forms.Label
    Friend WithEvents lblTemperatureOffset As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudVoutOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIinOffset As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudIinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents lblIinPerPhaseOffset As System.Windows.Forms.Label
    Friend WithEvents nudIinPerPhaseOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label545 As System.Windows.Forms.Label
    Friend WithEvents lblIoutOffset As System.Windows.Forms.Label
    Friend WithEvents nudIoutOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label543 As System.Windows.Forms.Label
    Friend WithEvents nudTemperatureOffset As System.Windows.Forms.NumericUpDown
End Class
