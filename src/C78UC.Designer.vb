<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C78UC
    Inherits System.Windows.Forms.UserControl

    'C78UC overrides dispose to clean up the component list.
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblBUSY = New System.Windows.Forms.Label()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.lblOFF = New System.Windows.Forms.Label()
        Me.lblVOUt = New System.Windows.Forms.Label()
        Me.lblIOUT = New System.Windows.Forms.Label()
        Me.lblVIN = New System.Windows.Forms.Label()
        Me.lblTEMP = New System.Windows.Forms.Label()
        Me.lblCML = New System.Windows.Forms.Label()
        Me.lblNONE = New System.Windows.Forms.Label()
        Me.picRead = New System.Windows.Forms.PictureBox()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblBUSY
        '
        Me.lblBUSY.AutoSize = True
        Me.lblBUSY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBUSY.Location = New System.Drawing.Point(48, 21)
        Me.lblBUSY.Name = "lblBUSY"
        Me.lblBUSY.Size = New System.Drawing.Size(72, 15)
        Me.lblBUSY.TabIndex = 860
        Me.lblBUSY.Text = "Bit 7 : BUSY"
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(101, 410)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 858
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 187)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 205)
        Me.txtHelp.TabIndex = 857
        Me.txtHelp.Text = ""
        '
        'lblOFF
        '
        Me.lblOFF.AutoSize = True
        Me.lblOFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOFF.Location = New System.Drawing.Point(48, 39)
        Me.lblOFF.Name = "lblOFF"
        Me.lblOFF.Size = New System.Drawing.Size(63, 15)
        Me.lblOFF.TabIndex = 861
        Me.lblOFF.Text = "Bit 6 : OFF"
        '
        'lblVOUt
        '
        Me.lblVOUt.AutoSize = True
        Me.lblVOUt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVOUt.Location = New System.Drawing.Point(48, 57)
        Me.lblVOUt.Name = "lblVOUt"
        Me.lblVOUt.Size = New System.Drawing.Size(139, 15)
        Me.lblVOUt.TabIndex = 862
        Me.lblVOUt.Text = "Bit 5 : VOUT_OV_FAULT"
        '
        'lblIOUT
        '
        Me.lblIOUT.AutoSize = True
        Me.lblIOUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIOUT.Location = New System.Drawing.Point(48, 75)
        Me.lblIOUT.Name = "lblIOUT"
        Me.lblIOUT.Size = New System.Drawing.Size(136, 15)
        Me.lblIOUT.TabIndex = 863
        Me.lblIOUT.Text = "Bit 4 : IOUT_OC_FAULT"
        '
        'lblVIN
        '
        Me.lblVIN.AutoSize = True
        Me.lblVIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVIN.Location = New System.Drawing.Point(48, 93)
        Me.lblVIN.Name = "lblVIN"
        Me.lblVIN.Size = New System.Drawing.Size(126, 15)
        Me.lblVIN.TabIndex = 864
        Me.lblVIN.Text = "Bit 3 : VIN_UV_FAULT"
        '
        'lblTEMP
        '
        Me.lblTEMP.AutoSize = True
        Me.lblTEMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEMP.Location = New System.Drawing.Point(48, 111)
        Me.lblTEMP.Name = "lblTEMP"
        Me.lblTEMP.Size = New System.Drawing.Size(131, 15)
        Me.lblTEMP.TabIndex = 865
        Me.lblTEMP.Text = "Bit 2 : TEMPERATURE"
        '
        'lblCML
        '
        Me.lblCML.AutoSize = True
        Me.lblCML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCML.Location = New System.Drawing.Point(48, 129)
        Me.lblCML.Name = "lblCML"
        Me.lblCML.Size = New System.Drawing.Size(66, 15)
        Me.lblCML.TabIndex = 866
        Me.lblCML.Text = "Bit 1 : CML"
        '
        'lblNONE
        '
        Me.lblNONE.AutoSize = True
        Me.lblNONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNONE.Location = New System.Drawing.Point(48, 147)
        Me.lblNONE.Name = "lblNONE"
        Me.lblNONE.Size = New System.Drawing.Size(163, 15)
        Me.lblNONE.TabIndex = 867
        Me.lblNONE.Text = "Bit 0 : NONE OF THE ABOVE"
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(164, 413)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 917
        Me.picRead.TabStop = False
        '
        'C78UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.lblNONE)
        Me.Controls.Add(Me.lblCML)
        Me.Controls.Add(Me.lblTEMP)
        Me.Controls.Add(Me.lblVIN)
        Me.Controls.Add(Me.lblIOUT)
        Me.Controls.Add(Me.lblVOUt)
        Me.Controls.Add(Me.lblOFF)
        Me.Controls.Add(Me.lblBUSY)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.txtHelp)
        Me.Name = "C78UC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBUSY As System.Windows.Forms.Label
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents lblOFF As System.Windows.Forms.Label
    Friend WithEvents lblVOUt As System.Windows.Forms.Label
    Friend WithEvents lblIOUT As System.Windows.Forms.Label
    Friend WithEvents lblVIN As System.Windows.Forms.Label
    Friend WithEvents lblTEMP As System.Windows.Forms.Label
    Friend WithEvents lblCML As System.Windows.Forms.Label
    Friend WithEvents lblNONE As System.Windows.Forms.Label
    Friend WithEvents picRead As System.Windows.Forms.PictureBox

End Class
