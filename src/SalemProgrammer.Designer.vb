<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalemProgrammer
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
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.lblTrimLeft = New System.Windows.Forms.Label()
        Me.chkUser = New System.Windows.Forms.CheckBox()
        Me.lblUserLeft = New System.Windows.Forms.Label()
        Me.btnProgram = New System.Windows.Forms.Button()
        Me.btnCheckMtpLeft = New System.Windows.Forms.Button()
        Me.chkTrim = New System.Windows.Forms.CheckBox()
        Me.chkMfr = New System.Windows.Forms.CheckBox()
        Me.lblMfrLeft = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(2, 143)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(281, 85)
        Me.txtLog.TabIndex = 616
        '
        'lblTrimLeft
        '
        Me.lblTrimLeft.BackColor = System.Drawing.Color.White
        Me.lblTrimLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrimLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrimLeft.Location = New System.Drawing.Point(99, 22)
        Me.lblTrimLeft.Name = "lblTrimLeft"
        Me.lblTrimLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblTrimLeft.TabIndex = 610
        Me.lblTrimLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUser
        '
        Me.chkUser.AutoSize = True
        Me.chkUser.BackColor = System.Drawing.SystemColors.Control
        Me.chkUser.Location = New System.Drawing.Point(47, 46)
        Me.chkUser.Name = "chkUser"
        Me.chkUser.Size = New System.Drawing.Size(48, 17)
        Me.chkUser.TabIndex = 615
        Me.chkUser.Text = "User"
        Me.chkUser.UseVisualStyleBackColor = False
        '
        'lblUserLeft
        '
        Me.lblUserLeft.BackColor = System.Drawing.Color.White
        Me.lblUserLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserLeft.Location = New System.Drawing.Point(99, 45)
        Me.lblUserLeft.Name = "lblUserLeft"
        Me.lblUserLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblUserLeft.TabIndex = 611
        Me.lblUserLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnProgram
        '
        Me.btnProgram.BackColor = System.Drawing.Color.White
        Me.btnProgram.Enabled = False
        Me.btnProgram.Location = New System.Drawing.Point(162, 101)
        Me.btnProgram.Name = "btnProgram"
        Me.btnProgram.Size = New System.Drawing.Size(95, 27)
        Me.btnProgram.TabIndex = 614
        Me.btnProgram.Text = "Program"
        Me.btnProgram.UseVisualStyleBackColor = False
        '
        'btnCheckMtpLeft
        '
        Me.btnCheckMtpLeft.BackColor = System.Drawing.Color.White
        Me.btnCheckMtpLeft.Location = New System.Drawing.Point(28, 101)
        Me.btnCheckMtpLeft.Name = "btnCheckMtpLeft"
        Me.btnCheckMtpLeft.Size = New System.Drawing.Size(95, 27)
        Me.btnCheckMtpLeft.TabIndex = 613
        Me.btnCheckMtpLeft.Text = "Check MTP Left"
        Me.btnCheckMtpLeft.UseVisualStyleBackColor = False
        '
        'chkTrim
        '
        Me.chkTrim.AutoSize = True
        Me.chkTrim.Enabled = False
        Me.chkTrim.Location = New System.Drawing.Point(47, 23)
        Me.chkTrim.Name = "chkTrim"
        Me.chkTrim.Size = New System.Drawing.Size(46, 17)
        Me.chkTrim.TabIndex = 612
        Me.chkTrim.Text = "Trim"
        Me.chkTrim.UseVisualStyleBackColor = True
        '
        'chkMfr
        '
        Me.chkMfr.AutoSize = True
        Me.chkMfr.BackColor = System.Drawing.SystemColors.Control
        Me.chkMfr.Location = New System.Drawing.Point(47, 69)
        Me.chkMfr.Name = "chkMfr"
        Me.chkMfr.Size = New System.Drawing.Size(49, 17)
        Me.chkMfr.TabIndex = 618
        Me.chkMfr.Text = "MFR"
        Me.chkMfr.UseVisualStyleBackColor = False
        '
        'lblMfrLeft
        '
        Me.lblMfrLeft.BackColor = System.Drawing.Color.White
        Me.lblMfrLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMfrLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMfrLeft.Location = New System.Drawing.Point(99, 68)
        Me.lblMfrLeft.Name = "lblMfrLeft"
        Me.lblMfrLeft.Size = New System.Drawing.Size(25, 18)
        Me.lblMfrLeft.TabIndex = 617
        Me.lblMfrLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalemProgrammer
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
        Me.Name = "SalemProgrammer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Salem Programmer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLog As TextBox
    Friend WithEvents lblTrimLeft As Label
    Friend WithEvents chkUser As CheckBox
    Friend WithEvents lblUserLeft As Label
    Friend WithEvents btnProgram As Button
    Friend WithEvents btnCheckMtpLeft As Button
    Friend WithEvents chkTrim As CheckBox
    Friend WithEvents chkMfr As CheckBox
    Friend WithEvents lblMfrLeft As Label
End Class
