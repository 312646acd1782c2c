<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C79UC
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
        Me.lblNONE = New System.Windows.Forms.Label()
        Me.lblCML = New System.Windows.Forms.Label()
        Me.lblTEMP = New System.Windows.Forms.Label()
        Me.lblVIN = New System.Windows.Forms.Label()
        Me.lblIoutOC = New System.Windows.Forms.Label()
        Me.lblVOutOV = New System.Windows.Forms.Label()
        Me.lblOFF = New System.Windows.Forms.Label()
        Me.lblBUSY = New System.Windows.Forms.Label()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.lblUNKNOWN = New System.Windows.Forms.Label()
        Me.lblOTHER = New System.Windows.Forms.Label()
        Me.lblFANS = New System.Windows.Forms.Label()
        Me.lblPOWER = New System.Windows.Forms.Label()
        Me.lblMFR = New System.Windows.Forms.Label()
        Me.lblINPUT = New System.Windows.Forms.Label()
        Me.lblIOUT = New System.Windows.Forms.Label()
        Me.lblVOUT = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.picRead = New System.Windows.Forms.PictureBox()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNONE
        '
        Me.lblNONE.AutoSize = True
        Me.lblNONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNONE.Location = New System.Drawing.Point(61, 294)
        Me.lblNONE.Name = "lblNONE"
        Me.lblNONE.Size = New System.Drawing.Size(163, 15)
        Me.lblNONE.TabIndex = 877
        Me.lblNONE.Text = "Bit 0 : NONE OF THE ABOVE"
        '
        'lblCML
        '
        Me.lblCML.AutoSize = True
        Me.lblCML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCML.Location = New System.Drawing.Point(61, 276)
        Me.lblCML.Name = "lblCML"
        Me.lblCML.Size = New System.Drawing.Size(66, 15)
        Me.lblCML.TabIndex = 876
        Me.lblCML.Text = "Bit 1 : CML"
        '
        'lblTEMP
        '
        Me.lblTEMP.AutoSize = True
        Me.lblTEMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEMP.Location = New System.Drawing.Point(61, 258)
        Me.lblTEMP.Name = "lblTEMP"
        Me.lblTEMP.Size = New System.Drawing.Size(131, 15)
        Me.lblTEMP.TabIndex = 875
        Me.lblTEMP.Text = "Bit 2 : TEMPERATURE"
        '
        'lblVIN
        '
        Me.lblVIN.AutoSize = True
        Me.lblVIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVIN.Location = New System.Drawing.Point(61, 240)
        Me.lblVIN.Name = "lblVIN"
        Me.lblVIN.Size = New System.Drawing.Size(126, 15)
        Me.lblVIN.TabIndex = 874
        Me.lblVIN.Text = "Bit 3 : VIN_UV_FAULT"
        '
        'lblIoutOC
        '
        Me.lblIoutOC.AutoSize = True
        Me.lblIoutOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIoutOC.Location = New System.Drawing.Point(61, 222)
        Me.lblIoutOC.Name = "lblIoutOC"
        Me.lblIoutOC.Size = New System.Drawing.Size(136, 15)
        Me.lblIoutOC.TabIndex = 873
        Me.lblIoutOC.Text = "Bit 4 : IOUT_OC_FAULT"
        '
        'lblVOutOV
        '
        Me.lblVOutOV.AutoSize = True
        Me.lblVOutOV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVOutOV.Location = New System.Drawing.Point(61, 204)
        Me.lblVOutOV.Name = "lblVOutOV"
        Me.lblVOutOV.Size = New System.Drawing.Size(139, 15)
        Me.lblVOutOV.TabIndex = 872
        Me.lblVOutOV.Text = "Bit 5 : VOUT_OV_FAULT"
        '
        'lblOFF
        '
        Me.lblOFF.AutoSize = True
        Me.lblOFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOFF.Location = New System.Drawing.Point(61, 186)
        Me.lblOFF.Name = "lblOFF"
        Me.lblOFF.Size = New System.Drawing.Size(63, 15)
        Me.lblOFF.TabIndex = 871
        Me.lblOFF.Text = "Bit 6 : OFF"
        '
        'lblBUSY
        '
        Me.lblBUSY.AutoSize = True
        Me.lblBUSY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBUSY.Location = New System.Drawing.Point(61, 168)
        Me.lblBUSY.Name = "lblBUSY"
        Me.lblBUSY.Size = New System.Drawing.Size(72, 15)
        Me.lblBUSY.TabIndex = 870
        Me.lblBUSY.Text = "Bit 7 : BUSY"
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(101, 408)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 869
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 320)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 70)
        Me.txtHelp.TabIndex = 868
        Me.txtHelp.Text = ""
        '
        'lblUNKNOWN
        '
        Me.lblUNKNOWN.AutoSize = True
        Me.lblUNKNOWN.Enabled = False
        Me.lblUNKNOWN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUNKNOWN.Location = New System.Drawing.Point(61, 137)
        Me.lblUNKNOWN.Name = "lblUNKNOWN"
        Me.lblUNKNOWN.Size = New System.Drawing.Size(104, 15)
        Me.lblUNKNOWN.TabIndex = 885
        Me.lblUNKNOWN.Text = "Bit 0 : UNKNOWN"
        '
        'lblOTHER
        '
        Me.lblOTHER.AutoSize = True
        Me.lblOTHER.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOTHER.Location = New System.Drawing.Point(61, 119)
        Me.lblOTHER.Name = "lblOTHER"
        Me.lblOTHER.Size = New System.Drawing.Size(82, 15)
        Me.lblOTHER.TabIndex = 884
        Me.lblOTHER.Text = "Bit 1 : OTHER"
        '
        'lblFANS
        '
        Me.lblFANS.AutoSize = True
        Me.lblFANS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFANS.Location = New System.Drawing.Point(61, 101)
        Me.lblFANS.Name = "lblFANS"
        Me.lblFANS.Size = New System.Drawing.Size(71, 15)
        Me.lblFANS.TabIndex = 883
        Me.lblFANS.Text = "Bit 2 : FANS"
        '
        'lblPOWER
        '
        Me.lblPOWER.AutoSize = True
        Me.lblPOWER.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPOWER.Location = New System.Drawing.Point(61, 83)
        Me.lblPOWER.Name = "lblPOWER"
        Me.lblPOWER.Size = New System.Drawing.Size(135, 15)
        Me.lblPOWER.TabIndex = 882
        Me.lblPOWER.Text = "Bit 3 : POWER_GOOD#"
        '
        'lblMFR
        '
        Me.lblMFR.AutoSize = True
        Me.lblMFR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMFR.Location = New System.Drawing.Point(61, 65)
        Me.lblMFR.Name = "lblMFR"
        Me.lblMFR.Size = New System.Drawing.Size(127, 15)
        Me.lblMFR.TabIndex = 881
        Me.lblMFR.Text = "Bit 4 : MFR_SPECIFIC"
        '
        'lblINPUT
        '
        Me.lblINPUT.AutoSize = True
        Me.lblINPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblINPUT.Location = New System.Drawing.Point(61, 47)
        Me.lblINPUT.Name = "lblINPUT"
        Me.lblINPUT.Size = New System.Drawing.Size(76, 15)
        Me.lblINPUT.TabIndex = 880
        Me.lblINPUT.Text = "Bit 5 : INPUT"
        '
        'lblIOUT
        '
        Me.lblIOUT.AutoSize = True
        Me.lblIOUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIOUT.Location = New System.Drawing.Point(61, 29)
        Me.lblIOUT.Name = "lblIOUT"
        Me.lblIOUT.Size = New System.Drawing.Size(104, 15)
        Me.lblIOUT.TabIndex = 879
        Me.lblIOUT.Text = "Bit 6 : IOUT/POUT"
        '
        'lblVOUT
        '
        Me.lblVOUT.AutoSize = True
        Me.lblVOUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVOUT.Location = New System.Drawing.Point(61, 11)
        Me.lblVOUT.Name = "lblVOUT"
        Me.lblVOUT.Size = New System.Drawing.Size(72, 15)
        Me.lblVOUT.TabIndex = 878
        Me.lblVOUT.Text = "Bit 7 : VOUT"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 222)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 16)
        Me.Label9.TabIndex = 886
        Me.Label9.Text = "Low"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 16)
        Me.Label10.TabIndex = 887
        Me.Label10.Text = "Byte"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 16)
        Me.Label11.TabIndex = 889
        Me.Label11.Text = "Byte"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 888
        Me.Label12.Text = "High"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(25, 153)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(210, 15)
        Me.Label13.TabIndex = 890
        Me.Label13.Text = "============================="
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
        'C79UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblUNKNOWN)
        Me.Controls.Add(Me.lblOTHER)
        Me.Controls.Add(Me.lblFANS)
        Me.Controls.Add(Me.lblPOWER)
        Me.Controls.Add(Me.lblMFR)
        Me.Controls.Add(Me.lblINPUT)
        Me.Controls.Add(Me.lblIOUT)
        Me.Controls.Add(Me.lblVOUT)
        Me.Controls.Add(Me.lblNONE)
        Me.Controls.Add(Me.lblCML)
        Me.Controls.Add(Me.lblTEMP)
        Me.Controls.Add(Me.lblVIN)
        Me.Controls.Add(Me.lblIoutOC)
        Me.Controls.Add(Me.lblVOutOV)
        Me.Controls.Add(Me.lblOFF)
        Me.Controls.Add(Me.lblBUSY)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.txtHelp)
        Me.Name = "C79UC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNONE As System.Windows.Forms.Label
    Friend WithEvents lblCML As System.Windows.Forms.Label
    Friend WithEvents lblTEMP As System.Windows.Forms.Label
    Friend WithEvents lblVIN As System.Windows.Forms.Label
    Friend WithEvents lblIoutOC As System.Windows.Forms.Label
    Friend WithEvents lblVOutOV As System.Windows.Forms.Label
    Friend WithEvents lblOFF As System.Windows.Forms.Label
    Friend WithEvents lblBUSY As System.Windows.Forms.Label
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents lblUNKNOWN As System.Windows.Forms.Label
    Friend WithEvents lblOTHER As System.Windows.Forms.Label
    Friend WithEvents lblFANS As System.Windows.Forms.Label
    Friend WithEvents lblPOWER As System.Windows.Forms.Label
    Friend WithEvents lblMFR As System.Windows.Forms.Label
    Friend WithEvents lblINPUT As System.Windows.Forms.Label
    Friend WithEvents lblIOUT As System.Windows.Forms.Label
    Friend WithEvents lblVOUT As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents picRead As System.Windows.Forms.PictureBox

End Class
