<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TerminatorR0DeviceUC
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbcTerminatorR0DeviceUC = New System.Windows.Forms.TabControl()
        Me.tabRegisterMap = New System.Windows.Forms.TabPage()
        Me.tbcTerminatorR0DeviceUC.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcTerminatorR0DeviceUC
        '
        Me.tbcTerminatorR0DeviceUC.Controls.Add(Me.tabRegisterMap)
        Me.tbcTerminatorR0DeviceUC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcTerminatorR0DeviceUC.Location = New System.Drawing.Point(0, 0)
        Me.tbcTerminatorR0DeviceUC.Name = "tbcTerminatorR0DeviceUC"
        Me.tbcTerminatorR0DeviceUC.SelectedIndex = 0
        Me.tbcTerminatorR0DeviceUC.Size = New System.Drawing.Size(717, 560)
        Me.tbcTerminatorR0DeviceUC.TabIndex = 0
        '
        'tabRegisterMap
        '
        Me.tabRegisterMap.Location = New System.Drawing.Point(4, 22)
        Me.tabRegisterMap.Name = "tabRegisterMap"
        Me.tabRegisterMap.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRegisterMap.Size = New System.Drawing.Size(709, 534)
        Me.tabRegisterMap.TabIndex = 0
        Me.tabRegisterMap.Text = "Register Map"
        Me.tabRegisterMap.UseVisualStyleBackColor = True
        '
        'TerminatorR0DeviceUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbcTerminatorR0DeviceUC)
        Me.Name = "TerminatorR0DeviceUC"
        Me.Size = New System.Drawing.Size(717, 560)
        Me.tbcTerminatorR0DeviceUC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcTerminatorR0DeviceUC As System.Windows.Forms.TabControl
    Friend WithEvents tabRegisterMap As System.Windows.Forms.TabPage

End Class
