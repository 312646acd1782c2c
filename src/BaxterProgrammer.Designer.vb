<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaxterProgrammer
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
        Me.chkMfr = New System.Windows.Forms.CheckBox()
        Me.lblMfrLeft = New System.Windows.Forms.Label()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.lblTrimLeft = New System.Windows.Forms.Label()
        Me.chkUser = New System.Windows.Forms.CheckBox()
        Me.lblUserLeft = New System.Windows.Forms.Label()
        Me.btnProgram = New System.Windows.Forms.Button()
        Me.btnCheckMtpLeft = New System.Windows.Forms.Button()
        Me.chkTrim = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'chkMfr
        '
        Me.chkMfr.AutoSize = True
        Me.chkMfr.BackColor = System.Drawing.SystemColors.Control
        Me.chkMfr.Location = New System.Drawing.Point(47, 75)
        Me.chkMfr.Name = "chkMfr"
        Me.chkMfr.Size = New System.Drawing.Size(49, 17)
        Me.chkMfr.TabIndex = 627
        Me.chkMfr.Text = "MFR"
        Me.chkMfr.UseVisualStyleBackColor = False
        '
        'lblMfrLeft
        '
        Me.lblMfrLeft.BackColor = System.Drawing.Color.White
        Me.lblMfrLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMfrLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMfrLeft.Location = New System.Drawing.Point(99, 74)
        Me.lblMfrLeft.Name = "lblMfrLeft"
        Me.lblMfrLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblMfrLeft.TabIndex = 626
        Me.lblMfrLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(2, 149)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(281, 85)
        Me.txtLog.TabIndex = 625
        '
        'lblTrimLeft
        '
        Me.lblTrimLeft.BackColor = System.Drawing.Color.White
        Me.lblTrimLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrimLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrimLeft.Location = New System.Drawing.Point(99, 28)
        Me.lblTrimLeft.Name = "lblTrimLeft"
        Me.lblTrimLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblTrimLeft.TabIndex = 619
        Me.lblTrimLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUser
        '
        Me.chkUser.AutoSize = True
        Me.chkUser.BackColor = System.Drawing.SystemColors.Control
        Me.chkUser.Location = New System.Drawing.Point(47, 52)
        Me.chkUser.Name = "chkUser"
        Me.chkUser.Size = New System.Drawing.Size(48, 17)
        Me.chkUser.TabIndex = 624
        Me.chkUser.Text = "User"
        Me.chkUser.UseVisualStyleBackColor = False
        '
        'lblUserLeft
        '
        Me.lblUserLeft.BackColor = System.Drawing.Color.White
        Me.lblUserLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserLeft.Location = New System.Drawing.Point(99, 51)
        Me.lblUserLeft.Name = "lblUserLeft"
        Me.lblUserLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblUserLeft.TabIndex = 620
        Me.lblUserLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnProgram
        '
        Me.btnProgram.BackColor = System.Drawing.Color.White
        Me.btnProgram.Enabled = False
        Me.btnProgram.Location = New System.Drawing.Point(162, 107)
        Me.btnProgram.Name = "btnProgram"
        Me.btnProgram.Size = New System.Drawing.Size(95, 27)
        Me.btnProgram.TabIndex = 623
        Me.btnProgram.Text = "Program"
        Me.btnProgram.UseVisualStyleBackColor = False
        '
        'btnCheckMtpLeft
        '
        Me.btnCheckMtpLeft.BackColor = System.Drawing.Color.White
        Me.btnCheckMtpLeft.Location = New System.Drawing.Point(28, 107)
        Me.btnCheckMtpLeft.Name = "btnCheckMtpLeft"
        Me.btnCheckMtpLeft.Size = New System.Drawing.Size(95, 27)
        Me.btnCheckMtpLeft.TabIndex = 622
        Me.btnCheckMtpLeft.Text = "Check MTP Left"
        Me.btnCheckMtpLeft.UseVisualStyleBackColor = False
        '
        'chkTrim
        '
        Me.chkTrim.AutoSize = True
        Me.chkTrim.Enabled = False
        Me.chkTrim.Location = New System.Drawing.Point(47, 29)
        Me.chkTrim.Name = "chkTrim"
        Me.chkTrim.Size = New System.Drawing.Size(46, 17)
        Me.chkTrim.TabIndex = 621
        Me.chkTrim.Text = "Trim"
        Me.chkTrim.UseVisualStyleBackColor = True
        '
        'BaxterProgrammer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 232)
        Me.Controls.Add(Me.chkMfr)
        Me.Controls.Add(Me.lblMfrLeft)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblTrimLeft)
        Me.Controls.Add(Me.chkUser)
        Me.Controls.Add(Me.lblUserLeft)
        Me.Controls.Add(Me.btnProgram)
        Me.Controls.Add(Me.btnCheckMtpLeft)
        Me.Controls.Add(Me.chkTrim)
        Me.Name = "BaxterProgrammer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Baxter Programmer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkMfr As System.Windows.Forms.CheckBox
    Friend WithEvents lblMfrLeft As System.Windows.Forms.Label
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents lblTrimLeft As System.Windows.Forms.Label
    Friend WithEvents chkUser As System.Windows.Forms.CheckBox
    Friend WithEvents lblUserLeft As System.Windows.Forms.Label
    Friend WithEvents btnProgram As System.Windows.Forms.Button
    Friend WithEvents btnCheckMtpLeft As System.Windows.Forms.Button
    Friend WithEvents chkTrim As System.Windows.Forms.CheckBox

End Class
