<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinDeviceUC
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabRegisterMap = New System.Windows.Forms.TabPage()
        Me.tabDesignTools = New System.Windows.Forms.TabPage()
        Me.tabUtilities = New System.Windows.Forms.TabPage()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabRegisterMap)
        Me.TabControl1.Controls.Add(Me.tabDesignTools)
        Me.TabControl1.Controls.Add(Me.tabUtilities)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(717, 560)
        Me.TabControl1.TabIndex = 0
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
        'tabDesignTools
        '
        Me.tabDesignTools.Location = New System.Drawing.Point(4, 22)
        Me.tabDesignTools.Name = "tabDesignTools"
        Me.tabDesignTools.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDesignTools.Size = New System.Drawing.Size(709, 534)
        Me.tabDesignTools.TabIndex = 1
        Me.tabDesignTools.Text = "Design Tools"
        Me.tabDesignTools.UseVisualStyleBackColor = True
        '
        'tabUtilities
        '
        Me.tabUtilities.Location = New System.Drawing.Point(4, 22)
        Me.tabUtilities.Name = "tabUtilities"
        Me.tabUtilities.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUtilities.Size = New System.Drawing.Size(709, 534)
        Me.tabUtilities.TabIndex = 2
        Me.tabUtilities.Text = "Utilites"
        Me.tabUtilities.UseVisualStyleBackColor = True
        '
        'KatahdinDeviceUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "KatahdinDeviceUC"
        Me.Size = New System.Drawing.Size(717, 560)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabRegisterMap As System.Windows.Forms.TabPage
    Friend WithEvents tabDesignTools As System.Windows.Forms.TabPage
    Friend WithEvents tabUtilities As System.Windows.Forms.TabPage

End Class
