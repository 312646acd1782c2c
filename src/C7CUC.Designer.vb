<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C7CUC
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
        Me.lblBit0 = New System.Windows.Forms.Label
        Me.lblBit1 = New System.Windows.Forms.Label
        Me.lblBit2 = New System.Windows.Forms.Label
        Me.lblBit3 = New System.Windows.Forms.Label
        Me.lblBit4 = New System.Windows.Forms.Label
        Me.lblBit5 = New System.Windows.Forms.Label
        Me.lblBit6 = New System.Windows.Forms.Label
        Me.lblBit7 = New System.Windows.Forms.Label
        Me.btnRead = New System.Windows.Forms.Button
        Me.txtHelp = New System.Windows.Forms.RichTextBox
        Me.picRead = New System.Windows.Forms.PictureBox
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblBit0
        '
        Me.lblBit0.AutoSize = True
        Me.lblBit0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBit0.Location = New System.Drawing.Point(48, 145)
        Me.lblBit0.Name = "lblBit0"
        Me.lblBit0.Size = New System.Drawing.Size(148, 15)
        Me.lblBit0.TabIndex = 897
        Me.lblBit0.Text = "Bit 0 : PIN_OP_WARNING"
        '
        'lblBit1
        '
        Me.lblBit1.AutoSize = True
        Me.lblBit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBit1.Location = New System.Drawing.Point(48, 127)
        Me.lblBit1.Name = "lblBit1"
        Me.lblBit1.Size = New System.Drawing.Size(143, 15)
        Me.lblBit1.TabIndex = 896
        Me.lblBit1.Text = "Bit 1 : IIN_OC_WARNING"
        '
        'lblBit2
        '
        Me.lblBit2.AutoSize = True
        Me.lblBit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBit2.Location = New System.Drawing.Point(48, 109)
        Me.lblBit2.Name = "lblBit2"
        Me.lblBit2.Size = New System.Drawing.Size(123, 15)
        Me.lblBit2.TabIndex = 895
        Me.lblBit2.Text = "Bit 2 : IIN_OC_FAULT"
        '
        'lblBit3
        '
        Me.lblBit3.AutoSize = True
        Me.lblBit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBit3.Location = New System.Drawing.Point(48, 91)
        Me.lblBit3.Name = "lblBit3"
        Me.lblBit3.Size = New System.Drawing.Size(143, 15)
        Me.lblBit3.TabIndex = 894
        Me.lblBit3.Text = "Bit 3 : Unit Off for Vin Low"
        '
        'lblBit4
        '
        Me.lblBit4.AutoSize = True
        Me.lblBit4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBit4.Location = New System.Drawing.Point(48, 73)
        Me.lblBit4.Name = "lblBit4"
        Me.lblBit4.Size = New System.Drawing.Size(126, 15)
        Me.lblBit4.TabIndex = 893
        Me.lblBit4.Text = "Bit 4 : VIN_UV_FAULT"
        '
        'lblBit5
        '
        Me.lblBit5.AutoSize = True
        Me.lblBit5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBit5.Location = New System.Drawing.Point(48, 55)
        Me.lblBit5.Name = "lblBit5"
        Me.lblBit5.Size = New System.Drawing.Size(146, 15)
        Me.lblBit5.TabIndex = 892
        Me.lblBit5.Text = "Bit 5 : VIN_UV_WARNING"
        '
        'lblBit6
        '
        Me.lblBit6.AutoSize = True
        Me.lblBit6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBit6.Location = New System.Drawing.Point(48, 37)
        Me.lblBit6.Name = "lblBit6"
        Me.lblBit6.Size = New System.Drawing.Size(146, 15)
        Me.lblBit6.TabIndex = 891
        Me.lblBit6.Text = "Bit 6 : VIN_OV_WARNING"
        '
        'lblBit7
        '
        Me.lblBit7.AutoSize = True
        Me.lblBit7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBit7.Location = New System.Drawing.Point(48, 19)
        Me.lblBit7.Name = "lblBit7"
        Me.lblBit7.Size = New System.Drawing.Size(126, 15)
        Me.lblBit7.TabIndex = 890
        Me.lblBit7.Text = "Bit 7 : VIN_OV_FAULT"
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(101, 408)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 889
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 185)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 205)
        Me.txtHelp.TabIndex = 888
        Me.txtHelp.Text = ""
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(165, 411)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 917
        Me.picRead.TabStop = False
        '
        'C7CUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.lblBit0)
        Me.Controls.Add(Me.lblBit1)
        Me.Controls.Add(Me.lblBit2)
        Me.Controls.Add(Me.lblBit3)
        Me.Controls.Add(Me.lblBit4)
        Me.Controls.Add(Me.lblBit5)
        Me.Controls.Add(Me.lblBit6)
        Me.Controls.Add(Me.lblBit7)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.txtHelp)
        Me.Name = "C7CUC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBit0 As System.Windows.Forms.Label
    Friend WithEvents lblBit1 As System.Windows.Forms.Label
    Friend WithEvents lblBit2 As System.Windows.Forms.Label
    Friend WithEvents lblBit3 As System.Windows.Forms.Label
    Friend WithEvents lblBit4 As System.Windows.Forms.Label
    Friend WithEvents lblBit5 As System.Windows.Forms.Label
    Friend WithEvents lblBit6 As System.Windows.Forms.Label
    Friend WithEvents lblBit7 As System.Windows.Forms.Label
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox

End Class
