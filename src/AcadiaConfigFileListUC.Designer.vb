<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadiaConfigFileListUC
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
        Me.lbConfigNo = New System.Windows.Forms.Label()
        Me.lblConfigFile = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.lblProg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbConfigNo
        '
        Me.lbConfigNo.BackColor = System.Drawing.Color.White
        Me.lbConfigNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbConfigNo.Location = New System.Drawing.Point(0, 0)
        Me.lbConfigNo.Name = "lbConfigNo"
        Me.lbConfigNo.Size = New System.Drawing.Size(25, 18)
        Me.lbConfigNo.TabIndex = 13
        Me.lbConfigNo.Text = "1"
        Me.lbConfigNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblConfigFile
        '
        Me.lblConfigFile.AutoEllipsis = True
        Me.lblConfigFile.BackColor = System.Drawing.Color.White
        Me.lblConfigFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblConfigFile.ForeColor = System.Drawing.Color.Blue
        Me.lblConfigFile.Location = New System.Drawing.Point(99, 0)
        Me.lblConfigFile.Name = "lblConfigFile"
        Me.lblConfigFile.Size = New System.Drawing.Size(330, 18)
        Me.lblConfigFile.TabIndex = 12
        Me.lblConfigFile.Text = "Click to select a config file"
        Me.lblConfigFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblID
        '
        Me.lblID.BackColor = System.Drawing.Color.White
        Me.lblID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblID.Location = New System.Drawing.Point(27, 0)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(31, 18)
        Me.lblID.TabIndex = 14
        Me.lblID.Text = "3.3V"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProg
        '
        Me.lblProg.BackColor = System.Drawing.Color.White
        Me.lblProg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProg.Location = New System.Drawing.Point(60, 0)
        Me.lblProg.Name = "lblProg"
        Me.lblProg.Size = New System.Drawing.Size(38, 18)
        Me.lblProg.TabIndex = 15
        Me.lblProg.Text = "1.47K"
        Me.lblProg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AcadiaConfigFileListUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblProg)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.lbConfigNo)
        Me.Controls.Add(Me.lblConfigFile)
        Me.Name = "AcadiaConfigFileListUC"
        Me.Size = New System.Drawing.Size(430, 18)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbConfigNo As System.Windows.Forms.Label
    Friend WithEvents lblConfigFile As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblProg As System.Windows.Forms.Label

End Class
