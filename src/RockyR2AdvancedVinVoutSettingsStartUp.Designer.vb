<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2AdvancedVinVoutSettingsStartUp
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
        Me.btnStartFromScratch = New System.Windows.Forms.Button()
        Me.btnLoadFromDevice = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'btnStartFromScratch
        '
        Me.btnStartFromScratch.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartFromScratch.Location = New System.Drawing.Point(12, 12)
        Me.btnStartFromScratch.Name = "btnStartFromScratch"
        Me.btnStartFromScratch.Size = New System.Drawing.Size(168, 43)
        Me.btnStartFromScratch.TabIndex = 0
        Me.btnStartFromScratch.Text = "Start from scratch"
        Me.btnStartFromScratch.UseVisualStyleBackColor = True
        '
        'btnLoadFromDevice
        '
        Me.btnLoadFromDevice.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadFromDevice.Location = New System.Drawing.Point(11, 96)
        Me.btnLoadFromDevice.Name = "btnLoadFromDevice"
        Me.btnLoadFromDevice.Size = New System.Drawing.Size(169, 43)
        Me.btnLoadFromDevice.TabIndex = 1
        Me.btnLoadFromDevice.Text = "Load from current device"
        Me.btnLoadFromDevice.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.DarkCyan
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.White
        Me.RichTextBox1.Location = New System.Drawing.Point(186, 12)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(298, 59)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = "Vout = 1V, all other Vout settings are automatically generated." & Global.Microsoft.VisualBasic.ChrW(10) & "Vin = 12V, all other Vin settings are au" & _
            "tomatically generated."
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.DarkCyan
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.ForeColor = System.Drawing.Color.White
        Me.RichTextBox2.Location = New System.Drawing.Point(186, 96)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(298, 43)
        Me.RichTextBox2.TabIndex = 3
        Me.RichTextBox2.Text = "All settings will be loaded from device (If device is connected) or from GUI buff" & _
            "er (if device is not connected)."
        '
        'RockyR2AdvancedVinVoutSettingsStartUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 154)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.btnLoadFromDevice)
        Me.Controls.Add(Me.btnStartFromScratch)
        Me.Name = "RockyR2AdvancedVinVoutSettingsStartUp"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnStartFromScratch As System.Windows.Forms.Button
    Friend WithEvents btnLoadFromDevice As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
End Class
