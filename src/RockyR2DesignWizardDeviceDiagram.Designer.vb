<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2DesignWizardDeviceDiagram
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
        Me.picDeviceMode = New System.Windows.Forms.PictureBox()
        CType(Me.picDeviceMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picDeviceMode
        '
        Me.picDeviceMode.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDeviceMode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picDeviceMode.Location = New System.Drawing.Point(12, 12)
        Me.picDeviceMode.Name = "picDeviceMode"
        Me.picDeviceMode.Size = New System.Drawing.Size(533, 564)
        Me.picDeviceMode.TabIndex = 0
        Me.picDeviceMode.TabStop = False
        '
        'RockyR2DesignWizardDeviceDiagram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(557, 588)
        Me.Controls.Add(Me.picDeviceMode)
        Me.Name = "RockyR2DesignWizardDeviceDiagram"
        Me.Text = "RockyR2DesignWizardDeviceDiagram"
        CType(Me.picDeviceMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picDeviceMode As System.Windows.Forms.PictureBox
End Class
