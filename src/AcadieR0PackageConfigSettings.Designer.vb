<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadieR0PackageConfigSettings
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
        Me.lblPin20 = New System.Windows.Forms.Label
        Me.lblPin33 = New System.Windows.Forms.Label
        Me.lblPin37 = New System.Windows.Forms.Label
        Me.cboPin37 = New System.Windows.Forms.ComboBox
        Me.cboPin33 = New System.Windows.Forms.ComboBox
        Me.cboPin20 = New System.Windows.Forms.ComboBox
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblPin20
        '
        Me.lblPin20.AutoSize = True
        Me.lblPin20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPin20.Location = New System.Drawing.Point(16, 67)
        Me.lblPin20.Name = "lblPin20"
        Me.lblPin20.Size = New System.Drawing.Size(44, 16)
        Me.lblPin20.TabIndex = 1
        Me.lblPin20.Text = "Pin 20"
        '
        'lblPin33
        '
        Me.lblPin33.AutoSize = True
        Me.lblPin33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPin33.Location = New System.Drawing.Point(16, 40)
        Me.lblPin33.Name = "lblPin33"
        Me.lblPin33.Size = New System.Drawing.Size(44, 16)
        Me.lblPin33.TabIndex = 2
        Me.lblPin33.Text = "Pin 33"
        '
        'lblPin37
        '
        Me.lblPin37.AutoSize = True
        Me.lblPin37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPin37.Location = New System.Drawing.Point(16, 13)
        Me.lblPin37.Name = "lblPin37"
        Me.lblPin37.Size = New System.Drawing.Size(44, 16)
        Me.lblPin37.TabIndex = 5
        Me.lblPin37.Text = "Pin 37"
        '
        'cboPin37
        '
        Me.cboPin37.FormattingEnabled = True
        Me.cboPin37.Location = New System.Drawing.Point(66, 12)
        Me.cboPin37.Name = "cboPin37"
        Me.cboPin37.Size = New System.Drawing.Size(121, 21)
        Me.cboPin37.TabIndex = 9
        '
        'cboPin33
        '
        Me.cboPin33.FormattingEnabled = True
        Me.cboPin33.Location = New System.Drawing.Point(66, 39)
        Me.cboPin33.Name = "cboPin33"
        Me.cboPin33.Size = New System.Drawing.Size(121, 21)
        Me.cboPin33.TabIndex = 12
        '
        'cboPin20
        '
        Me.cboPin20.FormattingEnabled = True
        Me.cboPin20.Location = New System.Drawing.Point(66, 66)
        Me.cboPin20.Name = "cboPin20"
        Me.cboPin20.Size = New System.Drawing.Size(121, 21)
        Me.cboPin20.TabIndex = 13
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSaveSettings.Location = New System.Drawing.Point(2, 93)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(96, 23)
        Me.btnSaveSettings.TabIndex = 15
        Me.btnSaveSettings.Text = "Save Settings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(104, 93)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 23)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 30)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Note: Please write to register " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "after saved settings in this win" & _
            "dow."
        '
        'AcadieR0PackageConfigSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 162)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.cboPin20)
        Me.Controls.Add(Me.cboPin33)
        Me.Controls.Add(Me.cboPin37)
        Me.Controls.Add(Me.lblPin37)
        Me.Controls.Add(Me.lblPin33)
        Me.Controls.Add(Me.lblPin20)
        Me.Name = "AcadieR0PackageConfigSettings"
        Me.Text = "Package Config"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPin20 As System.Windows.Forms.Label
    Friend WithEvents lblPin33 As System.Windows.Forms.Label
    Friend WithEvents lblPin37 As System.Windows.Forms.Label
    Friend WithEvents cboPin37 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPin33 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPin20 As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
