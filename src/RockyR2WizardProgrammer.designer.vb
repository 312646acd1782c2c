<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2WizardProgrammer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RockyR2WizardProgrammer))
        Me.lblTrimLeft = New System.Windows.Forms.Label()
        Me.chkUser = New System.Windows.Forms.CheckBox()
        Me.lblCnfgLeft = New System.Windows.Forms.Label()
        Me.lblUserLeft = New System.Windows.Forms.Label()
        Me.btnProgram = New System.Windows.Forms.Button()
        Me.btnCheckMtpLeft = New System.Windows.Forms.Button()
        Me.chkTrim = New System.Windows.Forms.CheckBox()
        Me.chkCnfg = New System.Windows.Forms.CheckBox()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTrim = New System.Windows.Forms.Label()
        Me.tmrWizardProgrammer = New System.Windows.Forms.Timer(Me.components)
        Me.lblProgramming = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCheckMTPLeft = New System.Windows.Forms.Label()
        Me.picMTPCheck = New System.Windows.Forms.PictureBox()
        Me.lblCheckMTPLeftFail = New System.Windows.Forms.Label()
        Me.lblSelectSection = New System.Windows.Forms.Label()
        Me.lblProgramStart = New System.Windows.Forms.Label()
        Me.picSelectSection = New System.Windows.Forms.PictureBox()
        Me.picProgramUser = New System.Windows.Forms.PictureBox()
        Me.lblProgramFail = New System.Windows.Forms.Label()
        Me.lblCnfgProgram = New System.Windows.Forms.Label()
        Me.lblTrimProgram = New System.Windows.Forms.Label()
        Me.lblUserProgram = New System.Windows.Forms.Label()
        CType(Me.picMTPCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectSection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgramUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTrimLeft
        '
        Me.lblTrimLeft.BackColor = System.Drawing.Color.Khaki
        Me.lblTrimLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrimLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrimLeft.Location = New System.Drawing.Point(71, 71)
        Me.lblTrimLeft.Name = "lblTrimLeft"
        Me.lblTrimLeft.Size = New System.Drawing.Size(66, 25)
        Me.lblTrimLeft.TabIndex = 600
        Me.lblTrimLeft.Text = "5"
        Me.lblTrimLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUser
        '
        Me.chkUser.AutoSize = True
        Me.chkUser.BackColor = System.Drawing.Color.PeachPuff
        Me.chkUser.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUser.Location = New System.Drawing.Point(14, 113)
        Me.chkUser.Name = "chkUser"
        Me.chkUser.Size = New System.Drawing.Size(63, 19)
        Me.chkUser.TabIndex = 606
        Me.chkUser.Text = "User  "
        Me.chkUser.UseVisualStyleBackColor = False
        '
        'lblCnfgLeft
        '
        Me.lblCnfgLeft.BackColor = System.Drawing.Color.Aquamarine
        Me.lblCnfgLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCnfgLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnfgLeft.Location = New System.Drawing.Point(71, 35)
        Me.lblCnfgLeft.Name = "lblCnfgLeft"
        Me.lblCnfgLeft.Size = New System.Drawing.Size(66, 25)
        Me.lblCnfgLeft.TabIndex = 598
        Me.lblCnfgLeft.Text = "3"
        Me.lblCnfgLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUserLeft
        '
        Me.lblUserLeft.BackColor = System.Drawing.Color.PeachPuff
        Me.lblUserLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserLeft.Location = New System.Drawing.Point(71, 109)
        Me.lblUserLeft.Name = "lblUserLeft"
        Me.lblUserLeft.Size = New System.Drawing.Size(66, 25)
        Me.lblUserLeft.TabIndex = 601
        Me.lblUserLeft.Text = "26"
        Me.lblUserLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnProgram
        '
        Me.btnProgram.BackColor = System.Drawing.Color.White
        Me.btnProgram.Enabled = False
        Me.btnProgram.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProgram.Location = New System.Drawing.Point(430, 267)
        Me.btnProgram.Name = "btnProgram"
        Me.btnProgram.Size = New System.Drawing.Size(110, 27)
        Me.btnProgram.TabIndex = 605
        Me.btnProgram.Text = "Program"
        Me.btnProgram.UseVisualStyleBackColor = False
        Me.btnProgram.Visible = False
        '
        'btnCheckMtpLeft
        '
        Me.btnCheckMtpLeft.BackColor = System.Drawing.Color.White
        Me.btnCheckMtpLeft.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheckMtpLeft.Location = New System.Drawing.Point(695, 169)
        Me.btnCheckMtpLeft.Name = "btnCheckMtpLeft"
        Me.btnCheckMtpLeft.Size = New System.Drawing.Size(110, 27)
        Me.btnCheckMtpLeft.TabIndex = 604
        Me.btnCheckMtpLeft.Text = "Check MTP Left"
        Me.btnCheckMtpLeft.UseVisualStyleBackColor = False
        Me.btnCheckMtpLeft.Visible = False
        '
        'chkTrim
        '
        Me.chkTrim.AutoSize = True
        Me.chkTrim.BackColor = System.Drawing.Color.Khaki
        Me.chkTrim.Enabled = False
        Me.chkTrim.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTrim.Location = New System.Drawing.Point(14, 75)
        Me.chkTrim.Name = "chkTrim"
        Me.chkTrim.Size = New System.Drawing.Size(64, 19)
        Me.chkTrim.TabIndex = 603
        Me.chkTrim.Text = "Trim   "
        Me.chkTrim.UseVisualStyleBackColor = False
        '
        'chkCnfg
        '
        Me.chkCnfg.AutoSize = True
        Me.chkCnfg.BackColor = System.Drawing.Color.Aquamarine
        Me.chkCnfg.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCnfg.Location = New System.Drawing.Point(14, 38)
        Me.chkCnfg.Name = "chkCnfg"
        Me.chkCnfg.Size = New System.Drawing.Size(64, 19)
        Me.chkCnfg.TabIndex = 602
        Me.chkCnfg.Text = "CNFG "
        Me.chkCnfg.UseVisualStyleBackColor = False
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(759, 71)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(82, 47)
        Me.txtLog.TabIndex = 607
        Me.txtLog.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(792, 318)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 27)
        Me.Button1.TabIndex = 608
        Me.Button1.Text = "Exit"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lblTrim
        '
        Me.lblTrim.BackColor = System.Drawing.Color.Khaki
        Me.lblTrim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrim.Location = New System.Drawing.Point(14, 71)
        Me.lblTrim.Name = "lblTrim"
        Me.lblTrim.Size = New System.Drawing.Size(63, 25)
        Me.lblTrim.TabIndex = 609
        Me.lblTrim.Text = "Trim"
        Me.lblTrim.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrWizardProgrammer
        '
        Me.tmrWizardProgrammer.Enabled = True
        '
        'lblProgramming
        '
        Me.lblProgramming.AutoSize = True
        Me.lblProgramming.BackColor = System.Drawing.Color.Transparent
        Me.lblProgramming.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramming.ForeColor = System.Drawing.Color.Black
        Me.lblProgramming.Location = New System.Drawing.Point(12, 144)
        Me.lblProgramming.Name = "lblProgramming"
        Me.lblProgramming.Size = New System.Drawing.Size(125, 18)
        Me.lblProgramming.TabIndex = 610
        Me.lblProgramming.Text = "Programming..."
        Me.lblProgramming.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Honeydew
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(135, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(706, 25)
        Me.Label4.TabIndex = 614
        Me.Label4.Text = "Image Mapping"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Honeydew
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(71, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 25)
        Me.Label1.TabIndex = 615
        Me.Label1.Text = "Image Left"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Honeydew
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 25)
        Me.Label2.TabIndex = 616
        Me.Label2.Text = "Section"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCheckMTPLeft
        '
        Me.lblCheckMTPLeft.AutoSize = True
        Me.lblCheckMTPLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblCheckMTPLeft.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckMTPLeft.ForeColor = System.Drawing.Color.Black
        Me.lblCheckMTPLeft.Location = New System.Drawing.Point(12, 172)
        Me.lblCheckMTPLeft.Name = "lblCheckMTPLeft"
        Me.lblCheckMTPLeft.Size = New System.Drawing.Size(165, 18)
        Me.lblCheckMTPLeft.TabIndex = 617
        Me.lblCheckMTPLeft.Text = "1. Cheking MTP left"
        Me.lblCheckMTPLeft.Visible = False
        '
        'picMTPCheck
        '
        Me.picMTPCheck.BackColor = System.Drawing.Color.Transparent
        Me.picMTPCheck.Location = New System.Drawing.Point(187, 163)
        Me.picMTPCheck.Name = "picMTPCheck"
        Me.picMTPCheck.Size = New System.Drawing.Size(40, 33)
        Me.picMTPCheck.TabIndex = 618
        Me.picMTPCheck.TabStop = False
        '
        'lblCheckMTPLeftFail
        '
        Me.lblCheckMTPLeftFail.AutoSize = True
        Me.lblCheckMTPLeftFail.BackColor = System.Drawing.Color.Transparent
        Me.lblCheckMTPLeftFail.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckMTPLeftFail.ForeColor = System.Drawing.Color.Black
        Me.lblCheckMTPLeftFail.Location = New System.Drawing.Point(235, 165)
        Me.lblCheckMTPLeftFail.Name = "lblCheckMTPLeftFail"
        Me.lblCheckMTPLeftFail.Size = New System.Drawing.Size(455, 30)
        Me.lblCheckMTPLeftFail.TabIndex = 619
        Me.lblCheckMTPLeftFail.Text = "Auto-checking failed. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please ch" & _
            "eck the connection and click on the button to check it agian."
        Me.lblCheckMTPLeftFail.Visible = False
        '
        'lblSelectSection
        '
        Me.lblSelectSection.AutoSize = True
        Me.lblSelectSection.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectSection.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectSection.ForeColor = System.Drawing.Color.Black
        Me.lblSelectSection.Location = New System.Drawing.Point(11, 225)
        Me.lblSelectSection.Name = "lblSelectSection"
        Me.lblSelectSection.Size = New System.Drawing.Size(289, 18)
        Me.lblSelectSection.TabIndex = 620
        Me.lblSelectSection.Text = "2. Select sections for programming"
        Me.lblSelectSection.Visible = False
        '
        'lblProgramStart
        '
        Me.lblProgramStart.AutoSize = True
        Me.lblProgramStart.BackColor = System.Drawing.Color.Transparent
        Me.lblProgramStart.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramStart.ForeColor = System.Drawing.Color.Black
        Me.lblProgramStart.Location = New System.Drawing.Point(12, 270)
        Me.lblProgramStart.Name = "lblProgramStart"
        Me.lblProgramStart.Size = New System.Drawing.Size(412, 18)
        Me.lblProgramStart.TabIndex = 621
        Me.lblProgramStart.Text = "2. Click on the button to start program the device" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblProgramStart.Visible = False
        '
        'picSelectSection
        '
        Me.picSelectSection.BackColor = System.Drawing.Color.Transparent
        Me.picSelectSection.Location = New System.Drawing.Point(306, 216)
        Me.picSelectSection.Name = "picSelectSection"
        Me.picSelectSection.Size = New System.Drawing.Size(40, 37)
        Me.picSelectSection.TabIndex = 622
        Me.picSelectSection.TabStop = False
        '
        'picProgramUser
        '
        Me.picProgramUser.BackColor = System.Drawing.Color.Transparent
        Me.picProgramUser.Location = New System.Drawing.Point(553, 265)
        Me.picProgramUser.Name = "picProgramUser"
        Me.picProgramUser.Size = New System.Drawing.Size(40, 37)
        Me.picProgramUser.TabIndex = 623
        Me.picProgramUser.TabStop = False
        '
        'lblProgramFail
        '
        Me.lblProgramFail.AutoSize = True
        Me.lblProgramFail.BackColor = System.Drawing.Color.Transparent
        Me.lblProgramFail.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramFail.ForeColor = System.Drawing.Color.Black
        Me.lblProgramFail.Location = New System.Drawing.Point(30, 297)
        Me.lblProgramFail.Name = "lblProgramFail"
        Me.lblProgramFail.Size = New System.Drawing.Size(409, 30)
        Me.lblProgramFail.TabIndex = 624
        Me.lblProgramFail.Text = "The User section has no more write locations available. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You will ne" & _
            "ed a new device to program a new configuration file."
        Me.lblProgramFail.Visible = False
        '
        'lblCnfgProgram
        '
        Me.lblCnfgProgram.BackColor = System.Drawing.Color.Aquamarine
        Me.lblCnfgProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnfgProgram.Image = CType(resources.GetObject("lblCnfgProgram.Image"), System.Drawing.Image)
        Me.lblCnfgProgram.Location = New System.Drawing.Point(1, 41)
        Me.lblCnfgProgram.Name = "lblCnfgProgram"
        Me.lblCnfgProgram.Size = New System.Drawing.Size(10, 10)
        Me.lblCnfgProgram.TabIndex = 625
        Me.lblCnfgProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTrimProgram
        '
        Me.lblTrimProgram.BackColor = System.Drawing.Color.Aquamarine
        Me.lblTrimProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrimProgram.Image = CType(resources.GetObject("lblTrimProgram.Image"), System.Drawing.Image)
        Me.lblTrimProgram.Location = New System.Drawing.Point(1, 78)
        Me.lblTrimProgram.Name = "lblTrimProgram"
        Me.lblTrimProgram.Size = New System.Drawing.Size(10, 10)
        Me.lblTrimProgram.TabIndex = 626
        Me.lblTrimProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUserProgram
        '
        Me.lblUserProgram.BackColor = System.Drawing.Color.Aquamarine
        Me.lblUserProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserProgram.Image = CType(resources.GetObject("lblUserProgram.Image"), System.Drawing.Image)
        Me.lblUserProgram.Location = New System.Drawing.Point(1, 117)
        Me.lblUserProgram.Name = "lblUserProgram"
        Me.lblUserProgram.Size = New System.Drawing.Size(10, 10)
        Me.lblUserProgram.TabIndex = 627
        Me.lblUserProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RockyR2WizardProgrammer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Indigo
        Me.BackgroundImage = My.Resources.Resources.RockyDesignWizardDefaultPCDFileBackground
        Me.ClientSize = New System.Drawing.Size(853, 347)
        Me.Controls.Add(Me.lblUserProgram)
        Me.Controls.Add(Me.lblTrimProgram)
        Me.Controls.Add(Me.lblCnfgProgram)
        Me.Controls.Add(Me.lblProgramFail)
        Me.Controls.Add(Me.picProgramUser)
        Me.Controls.Add(Me.picSelectSection)
        Me.Controls.Add(Me.lblProgramStart)
        Me.Controls.Add(Me.lblSelectSection)
        Me.Controls.Add(Me.lblCheckMTPLeftFail)
        Me.Controls.Add(Me.picMTPCheck)
        Me.Controls.Add(Me.lblCheckMTPLeft)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblProgramming)
        Me.Controls.Add(Me.lblUserLeft)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblTrimLeft)
        Me.Controls.Add(Me.chkUser)
        Me.Controls.Add(Me.lblCnfgLeft)
        Me.Controls.Add(Me.btnProgram)
        Me.Controls.Add(Me.btnCheckMtpLeft)
        Me.Controls.Add(Me.chkTrim)
        Me.Controls.Add(Me.chkCnfg)
        Me.Controls.Add(Me.lblTrim)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RockyR2WizardProgrammer"
        Me.Text = "Rocky Design Wizard Programmer"
        CType(Me.picMTPCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectSection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgramUser, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtLog As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents lblTrim As System.Windows.Forms.Label
    Friend WithEvents tmrWizardProgrammer As System.Windows.Forms.Timer
    Friend WithEvents lblProgramming As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCheckMTPLeft As System.Windows.Forms.Label
    Friend WithEvents picMTPCheck As PictureBox
    Friend WithEvents lblCheckMTPLeftFail As Label
    Friend WithEvents lblSelectSection As Label
    Friend WithEvents lblProgramStart As Label
    Friend WithEvents picSelectSection As PictureBox
    Friend WithEvents picProgramUser As PictureBox
    Friend WithEvents lblProgramFail As Label
    Friend WithEvents lblCnfgProgram As System.Windows.Forms.Label
    Friend WithEvents lblTrimProgram As System.Windows.Forms.Label
    Friend WithEvents lblUserProgram As System.Windows.Forms.Label
End Class
