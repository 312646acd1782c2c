<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadieR0DeviceStatus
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
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblHsMosfet = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'lblHsMosfet
        '
        Me.lblHsMosfet.AutoSize = True
        Me.lblHsMosfet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHsMosfet.ForeColor = System.Drawing.Color.Black
        Me.lblHsMosfet.Location = New System.Drawing.Point(-2, 215)
        Me.lblHsMosfet.Name = "lblHsMosfet"
        Me.lblHsMosfet.Size = New System.Drawing.Size(403, 15)
        Me.lblHsMosfet.TabIndex = 752
        Me.lblHsMosfet.Text = "NOTE: Phase current with red backcolor indicates phase fault."
        Me.lblHsMosfet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AcadieR0DeviceStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 232)
        Me.Controls.Add(Me.lblHsMosfet)
        Me.Name = "AcadieR0DeviceStatus"
        Me.Text = "AcadieR0 Device Status"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblHsMosfet As System.Windows.Forms.Label
End Class
