<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C01MUC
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
        Me.radImmediateOff = New System.Windows.Forms.RadioButton()
        Me.radMarginHighIgnoreFault = New System.Windows.Forms.RadioButton()
        Me.radMarginLowIgnoreFault = New System.Windows.Forms.RadioButton()
        Me.radOn = New System.Windows.Forms.RadioButton()
        Me.radMarginLowActOnFault = New System.Windows.Forms.RadioButton()
        Me.radMarginHighActOnFault = New System.Windows.Forms.RadioButton()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.picRead = New System.Windows.Forms.PictureBox()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'radImmediateOff
        '
        Me.radImmediateOff.AutoSize = True
        Me.radImmediateOff.Checked = True
        Me.radImmediateOff.Location = New System.Drawing.Point(55, 18)
        Me.radImmediateOff.Name = "radImmediateOff"
        Me.radImmediateOff.Size = New System.Drawing.Size(90, 17)
        Me.radImmediateOff.TabIndex = 531
        Me.radImmediateOff.TabStop = True
        Me.radImmediateOff.Text = "Immediate Off"
        Me.radImmediateOff.UseVisualStyleBackColor = True
        '
        'radMarginHighIgnoreFault
        '
        Me.radMarginHighIgnoreFault.AutoSize = True
        Me.radMarginHighIgnoreFault.Location = New System.Drawing.Point(55, 111)
        Me.radMarginHighIgnoreFault.Name = "radMarginHighIgnoreFault"
        Me.radMarginHighIgnoreFault.Size = New System.Drawing.Size(147, 17)
        Me.radMarginHighIgnoreFault.TabIndex = 533
        Me.radMarginHighIgnoreFault.Text = "Margin High - Ignore Fault"
        Me.radMarginHighIgnoreFault.UseVisualStyleBackColor = True
        '
        'radMarginLowIgnoreFault
        '
        Me.radMarginLowIgnoreFault.AutoSize = True
        Me.radMarginLowIgnoreFault.Location = New System.Drawing.Point(55, 64)
        Me.radMarginLowIgnoreFault.Name = "radMarginLowIgnoreFault"
        Me.radMarginLowIgnoreFault.Size = New System.Drawing.Size(145, 17)
        Me.radMarginLowIgnoreFault.TabIndex = 534
        Me.radMarginLowIgnoreFault.Text = "Margin Low - Ignore Fault"
        Me.radMarginLowIgnoreFault.UseVisualStyleBackColor = True
        '
        'radOn
        '
        Me.radOn.AutoSize = True
        Me.radOn.Location = New System.Drawing.Point(55, 41)
        Me.radOn.Name = "radOn"
        Me.radOn.Size = New System.Drawing.Size(39, 17)
        Me.radOn.TabIndex = 535
        Me.radOn.Text = "On"
        Me.radOn.UseVisualStyleBackColor = True
        '
        'radMarginLowActOnFault
        '
        Me.radMarginLowActOnFault.AutoSize = True
        Me.radMarginLowActOnFault.Location = New System.Drawing.Point(55, 87)
        Me.radMarginLowActOnFault.Name = "radMarginLowActOnFault"
        Me.radMarginLowActOnFault.Size = New System.Drawing.Size(148, 17)
        Me.radMarginLowActOnFault.TabIndex = 538
        Me.radMarginLowActOnFault.Text = "Margin Low - Act On Fault"
        Me.radMarginLowActOnFault.UseVisualStyleBackColor = True
        '
        'radMarginHighActOnFault
        '
        Me.radMarginHighActOnFault.AutoSize = True
        Me.radMarginHighActOnFault.Location = New System.Drawing.Point(55, 134)
        Me.radMarginHighActOnFault.Name = "radMarginHighActOnFault"
        Me.radMarginHighActOnFault.Size = New System.Drawing.Size(150, 17)
        Me.radMarginHighActOnFault.TabIndex = 539
        Me.radMarginHighActOnFault.Text = "Margin High - Act On Fault"
        Me.radMarginHighActOnFault.UseVisualStyleBackColor = True
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(46, 416)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 541
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(156, 416)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnWrite.TabIndex = 540
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 186)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 214)
        Me.txtHelp.TabIndex = 571
        Me.txtHelp.Text = ""
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(220, 419)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 573
        Me.picWrite.TabStop = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(110, 419)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 572
        Me.picRead.TabStop = False
        '
        'C01MUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.radMarginHighActOnFault)
        Me.Controls.Add(Me.radMarginLowActOnFault)
        Me.Controls.Add(Me.radOn)
        Me.Controls.Add(Me.radMarginLowIgnoreFault)
        Me.Controls.Add(Me.radMarginHighIgnoreFault)
        Me.Controls.Add(Me.radImmediateOff)
        Me.Name = "C01MUC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents radImmediateOff As System.Windows.Forms.RadioButton
    Friend WithEvents radMarginHighIgnoreFault As System.Windows.Forms.RadioButton
    Friend WithEvents radMarginLowIgnoreFault As System.Windows.Forms.RadioButton
    Friend WithEvents radOn As System.Windows.Forms.RadioButton
    Friend WithEvents radMarginLowActOnFault As System.Windows.Forms.RadioButton
    Friend WithEvents radMarginHighActOnFault As System.Windows.Forms.RadioButton
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
End Class
