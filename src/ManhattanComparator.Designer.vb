<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManhattanComparator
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCompare = New System.Windows.Forms.Button()
        Me.grp2 = New System.Windows.Forms.GroupBox()
        Me.btnLoadCRC322 = New System.Windows.Forms.Button()
        Me.btnLoadConfig2 = New System.Windows.Forms.Button()
        Me.btnReadReg2 = New System.Windows.Forms.Button()
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.btnLoadCRC321 = New System.Windows.Forms.Button()
        Me.btnLoadConfig1 = New System.Windows.Forms.Button()
        Me.btnReadReg1 = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.grp2.SuspendLayout()
        Me.grp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 438)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(855, 22)
        Me.StatusStrip1.TabIndex = 742
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(840, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCompare
        '
        Me.btnCompare.BackColor = System.Drawing.Color.YellowGreen
        Me.btnCompare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompare.Location = New System.Drawing.Point(374, 395)
        Me.btnCompare.Name = "btnCompare"
        Me.btnCompare.Size = New System.Drawing.Size(107, 27)
        Me.btnCompare.TabIndex = 741
        Me.btnCompare.Text = "Compare"
        Me.btnCompare.UseVisualStyleBackColor = False
        '
        'grp2
        '
        Me.grp2.BackColor = System.Drawing.Color.White
        Me.grp2.Controls.Add(Me.btnLoadCRC322)
        Me.grp2.Controls.Add(Me.btnLoadConfig2)
        Me.grp2.Controls.Add(Me.btnReadReg2)
        Me.grp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp2.ForeColor = System.Drawing.Color.Black
        Me.grp2.Location = New System.Drawing.Point(426, 6)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(417, 373)
        Me.grp2.TabIndex = 740
        Me.grp2.TabStop = False
        '
        'btnLoadCRC322
        '
        Me.btnLoadCRC322.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadCRC322.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadCRC322.Location = New System.Drawing.Point(274, 333)
        Me.btnLoadCRC322.Name = "btnLoadCRC322"
        Me.btnLoadCRC322.Size = New System.Drawing.Size(100, 27)
        Me.btnLoadCRC322.TabIndex = 840
        Me.btnLoadCRC322.Text = "Load CRC32 File"
        Me.btnLoadCRC322.UseVisualStyleBackColor = False
        '
        'btnLoadConfig2
        '
        Me.btnLoadConfig2.BackColor = System.Drawing.Color.Gainsboro
        Me.btnLoadConfig2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig2.Location = New System.Drawing.Point(153, 333)
        Me.btnLoadConfig2.Name = "btnLoadConfig2"
        Me.btnLoadConfig2.Size = New System.Drawing.Size(100, 27)
        Me.btnLoadConfig2.TabIndex = 839
        Me.btnLoadConfig2.Text = "Load Config. File"
        Me.btnLoadConfig2.UseVisualStyleBackColor = False
        '
        'btnReadReg2
        '
        Me.btnReadReg2.BackColor = System.Drawing.Color.Khaki
        Me.btnReadReg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadReg2.Location = New System.Drawing.Point(42, 333)
        Me.btnReadReg2.Name = "btnReadReg2"
        Me.btnReadReg2.Size = New System.Drawing.Size(90, 27)
        Me.btnReadReg2.TabIndex = 838
        Me.btnReadReg2.Text = "Read Registers"
        Me.btnReadReg2.UseVisualStyleBackColor = False
        '
        'grp1
        '
        Me.grp1.BackColor = System.Drawing.Color.White
        Me.grp1.Controls.Add(Me.btnLoadCRC321)
        Me.grp1.Controls.Add(Me.btnLoadConfig1)
        Me.grp1.Controls.Add(Me.btnReadReg1)
        Me.grp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp1.ForeColor = System.Drawing.Color.Black
        Me.grp1.Location = New System.Drawing.Point(12, 6)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(408, 373)
        Me.grp1.TabIndex = 739
        Me.grp1.TabStop = False
        '
        'btnLoadCRC321
        '
        Me.btnLoadCRC321.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadCRC321.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadCRC321.Location = New System.Drawing.Point(272, 333)
        Me.btnLoadCRC321.Name = "btnLoadCRC321"
        Me.btnLoadCRC321.Size = New System.Drawing.Size(100, 27)
        Me.btnLoadCRC321.TabIndex = 762
        Me.btnLoadCRC321.Text = "Load CRC32 File"
        Me.btnLoadCRC321.UseVisualStyleBackColor = False
        '
        'btnLoadConfig1
        '
        Me.btnLoadConfig1.BackColor = System.Drawing.Color.Gainsboro
        Me.btnLoadConfig1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig1.Location = New System.Drawing.Point(149, 333)
        Me.btnLoadConfig1.Name = "btnLoadConfig1"
        Me.btnLoadConfig1.Size = New System.Drawing.Size(100, 27)
        Me.btnLoadConfig1.TabIndex = 761
        Me.btnLoadConfig1.Text = "Load Config. File"
        Me.btnLoadConfig1.UseVisualStyleBackColor = False
        '
        'btnReadReg1
        '
        Me.btnReadReg1.BackColor = System.Drawing.Color.Khaki
        Me.btnReadReg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadReg1.Location = New System.Drawing.Point(36, 333)
        Me.btnReadReg1.Name = "btnReadReg1"
        Me.btnReadReg1.Size = New System.Drawing.Size(90, 27)
        Me.btnReadReg1.TabIndex = 760
        Me.btnReadReg1.Text = "Read Registers"
        Me.btnReadReg1.UseVisualStyleBackColor = False
        '
        'ManhattanComparator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 460)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCompare)
        Me.Controls.Add(Me.grp2)
        Me.Controls.Add(Me.grp1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ManhattanComparator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manhattan Configuration Comparator"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.grp1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCompare As System.Windows.Forms.Button
    Friend WithEvents grp2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoadCRC322 As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig2 As System.Windows.Forms.Button
    Friend WithEvents btnReadReg2 As System.Windows.Forms.Button
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoadCRC321 As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig1 As System.Windows.Forms.Button
    Friend WithEvents btnReadReg1 As System.Windows.Forms.Button

End Class
