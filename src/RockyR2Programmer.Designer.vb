<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2Programmer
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
        Me.lblTrimLeft = New System.Windows.Forms.Label()
        Me.chkUser = New System.Windows.Forms.CheckBox()
        Me.lblCnfgLeft = New System.Windows.Forms.Label()
        Me.lblUserLeft = New System.Windows.Forms.Label()
        Me.btnProgram = New System.Windows.Forms.Button()
        Me.btnCheckMtpLeft = New System.Windows.Forms.Button()
        Me.chkTrim = New System.Windows.Forms.CheckBox()
        Me.chkCnfg = New System.Windows.Forms.CheckBox()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblTrimLeft
        '
        Me.lblTrimLeft.BackColor = System.Drawing.Color.White
        Me.lblTrimLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrimLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrimLeft.Location = New System.Drawing.Point(66, 31)
        Me.lblTrimLeft.Name = "lblTrimLeft"
        Me.lblTrimLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblTrimLeft.TabIndex = 600
        Me.lblTrimLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUser
        '
        Me.chkUser.AutoSize = True
        Me.chkUser.BackColor = System.Drawing.Color.White
        Me.chkUser.Location = New System.Drawing.Point(14, 53)
        Me.chkUser.Name = "chkUser"
        Me.chkUser.Size = New System.Drawing.Size(48, 17)
        Me.chkUser.TabIndex = 606
        Me.chkUser.Text = "User"
        Me.chkUser.UseVisualStyleBackColor = False
        '
        'lblCnfgLeft
        '
        Me.lblCnfgLeft.BackColor = System.Drawing.Color.White
        Me.lblCnfgLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCnfgLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnfgLeft.Location = New System.Drawing.Point(66, 10)
        Me.lblCnfgLeft.Name = "lblCnfgLeft"
        Me.lblCnfgLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblCnfgLeft.TabIndex = 598
        Me.lblCnfgLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUserLeft
        '
        Me.lblUserLeft.BackColor = System.Drawing.Color.White
        Me.lblUserLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserLeft.Location = New System.Drawing.Point(66, 52)
        Me.lblUserLeft.Name = "lblUserLeft"
        Me.lblUserLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblUserLeft.TabIndex = 601
        Me.lblUserLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnProgram
        '
        Me.btnProgram.BackColor = System.Drawing.Color.White
        Me.btnProgram.Enabled = False
        Me.btnProgram.Location = New System.Drawing.Point(151, 101)
        Me.btnProgram.Name = "btnProgram"
        Me.btnProgram.Size = New System.Drawing.Size(110, 27)
        Me.btnProgram.TabIndex = 605
        Me.btnProgram.Text = "Program"
        Me.btnProgram.UseVisualStyleBackColor = False
        '
        'btnCheckMtpLeft
        '
        Me.btnCheckMtpLeft.BackColor = System.Drawing.Color.White
        Me.btnCheckMtpLeft.Location = New System.Drawing.Point(302, 101)
        Me.btnCheckMtpLeft.Name = "btnCheckMtpLeft"
        Me.btnCheckMtpLeft.Size = New System.Drawing.Size(110, 27)
        Me.btnCheckMtpLeft.TabIndex = 604
        Me.btnCheckMtpLeft.Text = "Check MTP Left"
        Me.btnCheckMtpLeft.UseVisualStyleBackColor = False
        '
        'chkTrim
        '
        Me.chkTrim.AutoSize = True
        Me.chkTrim.Enabled = False
        Me.chkTrim.Location = New System.Drawing.Point(14, 32)
        Me.chkTrim.Name = "chkTrim"
        Me.chkTrim.Size = New System.Drawing.Size(46, 17)
        Me.chkTrim.TabIndex = 603
        Me.chkTrim.Text = "Trim"
        Me.chkTrim.UseVisualStyleBackColor = True
        '
        'chkCnfg
        '
        Me.chkCnfg.AutoSize = True
        Me.chkCnfg.Location = New System.Drawing.Point(14, 11)
        Me.chkCnfg.Name = "chkCnfg"
        Me.chkCnfg.Size = New System.Drawing.Size(55, 17)
        Me.chkCnfg.TabIndex = 602
        Me.chkCnfg.Text = "CNFG"
        Me.chkCnfg.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(4, 134)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(464, 115)
        Me.txtLog.TabIndex = 607
        '
        'RockyR2Programmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 261)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblTrimLeft)
        Me.Controls.Add(Me.chkUser)
        Me.Controls.Add(Me.lblCnfgLeft)
        Me.Controls.Add(Me.lblUserLeft)
        Me.Controls.Add(Me.btnProgram)
        Me.Controls.Add(Me.btnCheckMtpLeft)
        Me.Controls.Add(Me.chkTrim)
        Me.Controls.Add(Me.chkCnfg)
        Me.Name = "RockyR2Programmer"
        Me.Text = "RockyR2Programmer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTrimLeft As System.Windows.Forms.Label
    Friend WithEvents chkUser As System.Windows.Forms.CheckBox
    Friend WithEvents lblCnfgLeft As System.Windows.Forms.Label
    Friend WithEvents lblUserLeft As System.Windows.Forms.Label
    Friend WithEvents btnProgram As System.Windows.Forms.Button
    Friend WithEvents btnCheckMtpLeft As System.Windows.Forms.Button
    Friend WithEvents chkTrim As System.Windows.Forms.CheckBox
    Friend WithEvents chkCnfg As System.Windows.Forms.CheckBox
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
End Class
