<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComancheGamer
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
        Me.lblGamer2LLScale = New System.Windows.Forms.Label
        Me.lblGamer2Type = New System.Windows.Forms.Label
        Me.lblGamer2Mode = New System.Windows.Forms.Label
        Me.lblGamer1LLScale = New System.Windows.Forms.Label
        Me.lblGamer1Type = New System.Windows.Forms.Label
        Me.lblGamer1Mode = New System.Windows.Forms.Label
        Me.nudGamer1Voltage = New System.Windows.Forms.NumericUpDown
        Me.Label409 = New System.Windows.Forms.Label
        Me.nudGamer1Type = New System.Windows.Forms.NumericUpDown
        Me.nudGamer1LLscale = New System.Windows.Forms.NumericUpDown
        Me.Label412 = New System.Windows.Forms.Label
        Me.nudGamer2Type = New System.Windows.Forms.NumericUpDown
        Me.btnGamer1 = New System.Windows.Forms.Button
        Me.Label486 = New System.Windows.Forms.Label
        Me.nudGamer1Mode = New System.Windows.Forms.NumericUpDown
        Me.btnGamer2 = New System.Windows.Forms.Button
        Me.nudGamer2LLscale = New System.Windows.Forms.NumericUpDown
        Me.Label538 = New System.Windows.Forms.Label
        Me.Label549 = New System.Windows.Forms.Label
        Me.Label550 = New System.Windows.Forms.Label
        Me.nudGamer2Voltage = New System.Windows.Forms.NumericUpDown
        Me.lblGamer1Voltage = New System.Windows.Forms.Label
        Me.Label621 = New System.Windows.Forms.Label
        Me.nudGamer2Mode = New System.Windows.Forms.NumericUpDown
        Me.lblGamer2Voltage = New System.Windows.Forms.Label
        Me.Label622 = New System.Windows.Forms.Label
        Me.btnVoutMax = New System.Windows.Forms.Button
        Me.lblLoop1Vmax = New System.Windows.Forms.Label
        Me.nudLoop1Vmax = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblLoop2Vmax = New System.Windows.Forms.Label
        Me.nudLoop2Vmax = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.nudGamer1Voltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGamer1Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGamer1LLscale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGamer2Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGamer1Mode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGamer2LLscale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGamer2Voltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGamer2Mode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1Vmax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2Vmax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblGamer2LLScale
        '
        Me.lblGamer2LLScale.AutoSize = True
        Me.lblGamer2LLScale.Location = New System.Drawing.Point(309, 71)
        Me.lblGamer2LLScale.Name = "lblGamer2LLScale"
        Me.lblGamer2LLScale.Size = New System.Drawing.Size(51, 13)
        Me.lblGamer2LLScale.TabIndex = 792
        Me.lblGamer2LLScale.Text = "0% Scale"
        '
        'lblGamer2Type
        '
        Me.lblGamer2Type.AutoSize = True
        Me.lblGamer2Type.Location = New System.Drawing.Point(309, 46)
        Me.lblGamer2Type.Name = "lblGamer2Type"
        Me.lblGamer2Type.Size = New System.Drawing.Size(68, 13)
        Me.lblGamer2Type.TabIndex = 791
        Me.lblGamer2Type.Text = "VID Override"
        '
        'lblGamer2Mode
        '
        Me.lblGamer2Mode.AutoSize = True
        Me.lblGamer2Mode.Location = New System.Drawing.Point(309, 18)
        Me.lblGamer2Mode.Name = "lblGamer2Mode"
        Me.lblGamer2Mode.Size = New System.Drawing.Size(21, 13)
        Me.lblGamer2Mode.TabIndex = 790
        Me.lblGamer2Mode.Text = "On"
        '
        'lblGamer1LLScale
        '
        Me.lblGamer1LLScale.AutoSize = True
        Me.lblGamer1LLScale.Location = New System.Drawing.Point(133, 70)
        Me.lblGamer1LLScale.Name = "lblGamer1LLScale"
        Me.lblGamer1LLScale.Size = New System.Drawing.Size(51, 13)
        Me.lblGamer1LLScale.TabIndex = 789
        Me.lblGamer1LLScale.Text = "0% Scale"
        '
        'lblGamer1Type
        '
        Me.lblGamer1Type.AutoSize = True
        Me.lblGamer1Type.Location = New System.Drawing.Point(133, 46)
        Me.lblGamer1Type.Name = "lblGamer1Type"
        Me.lblGamer1Type.Size = New System.Drawing.Size(68, 13)
        Me.lblGamer1Type.TabIndex = 788
        Me.lblGamer1Type.Text = "VID Override"
        '
        'lblGamer1Mode
        '
        Me.lblGamer1Mode.AutoSize = True
        Me.lblGamer1Mode.Location = New System.Drawing.Point(133, 18)
        Me.lblGamer1Mode.Name = "lblGamer1Mode"
        Me.lblGamer1Mode.Size = New System.Drawing.Size(21, 13)
        Me.lblGamer1Mode.TabIndex = 787
        Me.lblGamer1Mode.Text = "On"
        '
        'nudGamer1Voltage
        '
        Me.nudGamer1Voltage.Location = New System.Drawing.Point(83, 94)
        Me.nudGamer1Voltage.Maximum = New Decimal(New Integer() {459, 0, 0, 0})
        Me.nudGamer1Voltage.Name = "nudGamer1Voltage"
        Me.nudGamer1Voltage.Size = New System.Drawing.Size(48, 20)
        Me.nudGamer1Voltage.TabIndex = 356
        Me.nudGamer1Voltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudGamer1Voltage.Value = New Decimal(New Integer() {459, 0, 0, 0})
        '
        'Label409
        '
        Me.Label409.AutoSize = True
        Me.Label409.Location = New System.Drawing.Point(47, 46)
        Me.Label409.Name = "Label409"
        Me.Label409.Size = New System.Drawing.Size(31, 13)
        Me.Label409.TabIndex = 363
        Me.Label409.Text = "Type"
        '
        'nudGamer1Type
        '
        Me.nudGamer1Type.Location = New System.Drawing.Point(83, 42)
        Me.nudGamer1Type.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudGamer1Type.Name = "nudGamer1Type"
        Me.nudGamer1Type.Size = New System.Drawing.Size(48, 20)
        Me.nudGamer1Type.TabIndex = 362
        Me.nudGamer1Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudGamer1LLscale
        '
        Me.nudGamer1LLscale.Location = New System.Drawing.Point(83, 68)
        Me.nudGamer1LLscale.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudGamer1LLscale.Name = "nudGamer1LLscale"
        Me.nudGamer1LLscale.Size = New System.Drawing.Size(48, 20)
        Me.nudGamer1LLscale.TabIndex = 360
        Me.nudGamer1LLscale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudGamer1LLscale.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label412
        '
        Me.Label412.AutoSize = True
        Me.Label412.Location = New System.Drawing.Point(34, 72)
        Me.Label412.Name = "Label412"
        Me.Label412.Size = New System.Drawing.Size(47, 13)
        Me.Label412.TabIndex = 361
        Me.Label412.Text = "LL scale"
        '
        'nudGamer2Type
        '
        Me.nudGamer2Type.Location = New System.Drawing.Point(259, 42)
        Me.nudGamer2Type.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudGamer2Type.Name = "nudGamer2Type"
        Me.nudGamer2Type.Size = New System.Drawing.Size(48, 20)
        Me.nudGamer2Type.TabIndex = 373
        Me.nudGamer2Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGamer1
        '
        Me.btnGamer1.Location = New System.Drawing.Point(63, 120)
        Me.btnGamer1.Name = "btnGamer1"
        Me.btnGamer1.Size = New System.Drawing.Size(80, 26)
        Me.btnGamer1.TabIndex = 354
        Me.btnGamer1.Text = "Loop1 Gamer"
        Me.btnGamer1.UseVisualStyleBackColor = True
        '
        'Label486
        '
        Me.Label486.AutoSize = True
        Me.Label486.Location = New System.Drawing.Point(223, 46)
        Me.Label486.Name = "Label486"
        Me.Label486.Size = New System.Drawing.Size(31, 13)
        Me.Label486.TabIndex = 374
        Me.Label486.Text = "Type"
        '
        'nudGamer1Mode
        '
        Me.nudGamer1Mode.Location = New System.Drawing.Point(83, 16)
        Me.nudGamer1Mode.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudGamer1Mode.Name = "nudGamer1Mode"
        Me.nudGamer1Mode.Size = New System.Drawing.Size(48, 20)
        Me.nudGamer1Mode.TabIndex = 358
        Me.nudGamer1Mode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudGamer1Mode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnGamer2
        '
        Me.btnGamer2.Location = New System.Drawing.Point(239, 120)
        Me.btnGamer2.Name = "btnGamer2"
        Me.btnGamer2.Size = New System.Drawing.Size(80, 26)
        Me.btnGamer2.TabIndex = 365
        Me.btnGamer2.Text = "Loop2 Gamer"
        Me.btnGamer2.UseVisualStyleBackColor = True
        '
        'nudGamer2LLscale
        '
        Me.nudGamer2LLscale.Location = New System.Drawing.Point(259, 68)
        Me.nudGamer2LLscale.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudGamer2LLscale.Name = "nudGamer2LLscale"
        Me.nudGamer2LLscale.Size = New System.Drawing.Size(48, 20)
        Me.nudGamer2LLscale.TabIndex = 371
        Me.nudGamer2LLscale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudGamer2LLscale.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label538
        '
        Me.Label538.AutoSize = True
        Me.Label538.Location = New System.Drawing.Point(38, 97)
        Me.Label538.Name = "Label538"
        Me.Label538.Size = New System.Drawing.Size(43, 13)
        Me.Label538.TabIndex = 357
        Me.Label538.Text = "Voltage"
        '
        'Label549
        '
        Me.Label549.AutoSize = True
        Me.Label549.Location = New System.Drawing.Point(214, 97)
        Me.Label549.Name = "Label549"
        Me.Label549.Size = New System.Drawing.Size(43, 13)
        Me.Label549.TabIndex = 368
        Me.Label549.Text = "Voltage"
        '
        'Label550
        '
        Me.Label550.AutoSize = True
        Me.Label550.Location = New System.Drawing.Point(47, 20)
        Me.Label550.Name = "Label550"
        Me.Label550.Size = New System.Drawing.Size(34, 13)
        Me.Label550.TabIndex = 359
        Me.Label550.Text = "Mode"
        '
        'nudGamer2Voltage
        '
        Me.nudGamer2Voltage.Location = New System.Drawing.Point(259, 94)
        Me.nudGamer2Voltage.Maximum = New Decimal(New Integer() {459, 0, 0, 0})
        Me.nudGamer2Voltage.Name = "nudGamer2Voltage"
        Me.nudGamer2Voltage.Size = New System.Drawing.Size(48, 20)
        Me.nudGamer2Voltage.TabIndex = 367
        Me.nudGamer2Voltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudGamer2Voltage.Value = New Decimal(New Integer() {459, 0, 0, 0})
        '
        'lblGamer1Voltage
        '
        Me.lblGamer1Voltage.AutoSize = True
        Me.lblGamer1Voltage.Location = New System.Drawing.Point(133, 97)
        Me.lblGamer1Voltage.Name = "lblGamer1Voltage"
        Me.lblGamer1Voltage.Size = New System.Drawing.Size(41, 13)
        Me.lblGamer1Voltage.TabIndex = 355
        Me.lblGamer1Voltage.Text = "2.300V"
        '
        'Label621
        '
        Me.Label621.AutoSize = True
        Me.Label621.Location = New System.Drawing.Point(210, 72)
        Me.Label621.Name = "Label621"
        Me.Label621.Size = New System.Drawing.Size(47, 13)
        Me.Label621.TabIndex = 372
        Me.Label621.Text = "LL scale"
        '
        'nudGamer2Mode
        '
        Me.nudGamer2Mode.Location = New System.Drawing.Point(259, 16)
        Me.nudGamer2Mode.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudGamer2Mode.Name = "nudGamer2Mode"
        Me.nudGamer2Mode.Size = New System.Drawing.Size(48, 20)
        Me.nudGamer2Mode.TabIndex = 369
        Me.nudGamer2Mode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudGamer2Mode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblGamer2Voltage
        '
        Me.lblGamer2Voltage.AutoSize = True
        Me.lblGamer2Voltage.Location = New System.Drawing.Point(309, 98)
        Me.lblGamer2Voltage.Name = "lblGamer2Voltage"
        Me.lblGamer2Voltage.Size = New System.Drawing.Size(41, 13)
        Me.lblGamer2Voltage.TabIndex = 366
        Me.lblGamer2Voltage.Text = "2.300V"
        '
        'Label622
        '
        Me.Label622.AutoSize = True
        Me.Label622.Location = New System.Drawing.Point(223, 20)
        Me.Label622.Name = "Label622"
        Me.Label622.Size = New System.Drawing.Size(34, 13)
        Me.Label622.TabIndex = 370
        Me.Label622.Text = "Mode"
        '
        'btnVoutMax
        '
        Me.btnVoutMax.Location = New System.Drawing.Point(93, 202)
        Me.btnVoutMax.Name = "btnVoutMax"
        Me.btnVoutMax.Size = New System.Drawing.Size(187, 26)
        Me.btnVoutMax.TabIndex = 793
        Me.btnVoutMax.Text = "Set Vmax in Gamer Mode"
        Me.btnVoutMax.UseVisualStyleBackColor = True
        '
        'lblLoop1Vmax
        '
        Me.lblLoop1Vmax.AutoSize = True
        Me.lblLoop1Vmax.Location = New System.Drawing.Point(125, 180)
        Me.lblLoop1Vmax.Name = "lblLoop1Vmax"
        Me.lblLoop1Vmax.Size = New System.Drawing.Size(41, 13)
        Me.lblLoop1Vmax.TabIndex = 794
        Me.lblLoop1Vmax.Text = "2.300V"
        '
        'nudLoop1Vmax
        '
        Me.nudLoop1Vmax.Location = New System.Drawing.Point(74, 176)
        Me.nudLoop1Vmax.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1Vmax.Name = "nudLoop1Vmax"
        Me.nudLoop1Vmax.Size = New System.Drawing.Size(48, 20)
        Me.nudLoop1Vmax.TabIndex = 795
        Me.nudLoop1Vmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1Vmax.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(39, 180)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 796
        Me.Label2.Text = "Vmax"
        '
        'lblLoop2Vmax
        '
        Me.lblLoop2Vmax.AutoSize = True
        Me.lblLoop2Vmax.Location = New System.Drawing.Point(301, 180)
        Me.lblLoop2Vmax.Name = "lblLoop2Vmax"
        Me.lblLoop2Vmax.Size = New System.Drawing.Size(41, 13)
        Me.lblLoop2Vmax.TabIndex = 797
        Me.lblLoop2Vmax.Text = "2.300V"
        '
        'nudLoop2Vmax
        '
        Me.nudLoop2Vmax.Location = New System.Drawing.Point(250, 176)
        Me.nudLoop2Vmax.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2Vmax.Name = "nudLoop2Vmax"
        Me.nudLoop2Vmax.Size = New System.Drawing.Size(48, 20)
        Me.nudLoop2Vmax.TabIndex = 798
        Me.nudLoop2Vmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2Vmax.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(215, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 799
        Me.Label3.Text = "Vmax"
        '
        'GamerFrom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 240)
        Me.Controls.Add(Me.lblLoop2Vmax)
        Me.Controls.Add(Me.nudLoop2Vmax)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLoop1Vmax)
        Me.Controls.Add(Me.nudLoop1Vmax)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnVoutMax)
        Me.Controls.Add(Me.lblGamer2LLScale)
        Me.Controls.Add(Me.lblGamer2Type)
        Me.Controls.Add(Me.nudGamer2Type)
        Me.Controls.Add(Me.lblGamer2Mode)
        Me.Controls.Add(Me.Label622)
        Me.Controls.Add(Me.lblGamer1LLScale)
        Me.Controls.Add(Me.lblGamer2Voltage)
        Me.Controls.Add(Me.lblGamer1Type)
        Me.Controls.Add(Me.nudGamer2Mode)
        Me.Controls.Add(Me.lblGamer1Mode)
        Me.Controls.Add(Me.Label621)
        Me.Controls.Add(Me.lblGamer1Voltage)
        Me.Controls.Add(Me.nudGamer1Voltage)
        Me.Controls.Add(Me.nudGamer2Voltage)
        Me.Controls.Add(Me.Label409)
        Me.Controls.Add(Me.Label550)
        Me.Controls.Add(Me.nudGamer1Type)
        Me.Controls.Add(Me.Label549)
        Me.Controls.Add(Me.nudGamer1LLscale)
        Me.Controls.Add(Me.Label538)
        Me.Controls.Add(Me.Label412)
        Me.Controls.Add(Me.nudGamer2LLscale)
        Me.Controls.Add(Me.btnGamer2)
        Me.Controls.Add(Me.btnGamer1)
        Me.Controls.Add(Me.nudGamer1Mode)
        Me.Controls.Add(Me.Label486)
        Me.Name = "GamerFrom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GamerCommand"
        CType(Me.nudGamer1Voltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGamer1Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGamer1LLscale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGamer2Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGamer1Mode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGamer2LLscale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGamer2Voltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGamer2Mode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1Vmax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2Vmax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblGamer2LLScale As System.Windows.Forms.Label
    Friend WithEvents lblGamer2Type As System.Windows.Forms.Label
    Friend WithEvents lblGamer2Mode As System.Windows.Forms.Label
    Friend WithEvents lblGamer1LLScale As System.Windows.Forms.Label
    Friend WithEvents lblGamer1Type As System.Windows.Forms.Label
    Friend WithEvents lblGamer1Mode As System.Windows.Forms.Label
    Friend WithEvents nudGamer1Voltage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label409 As System.Windows.Forms.Label
    Friend WithEvents nudGamer1Type As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudGamer1LLscale As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label412 As System.Windows.Forms.Label
    Friend WithEvents nudGamer2Type As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnGamer1 As System.Windows.Forms.Button
    Friend WithEvents Label486 As System.Windows.Forms.Label
    Friend WithEvents nudGamer1Mode As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnGamer2 As System.Windows.Forms.Button
    Friend WithEvents nudGamer2LLscale As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label538 As System.Windows.Forms.Label
    Friend WithEvents Label549 As System.Windows.Forms.Label
    Friend WithEvents Label550 As System.Windows.Forms.Label
    Friend WithEvents nudGamer2Voltage As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblGamer1Voltage As System.Windows.Forms.Label
    Friend WithEvents Label621 As System.Windows.Forms.Label
    Friend WithEvents nudGamer2Mode As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblGamer2Voltage As System.Windows.Forms.Label
    Friend WithEvents Label622 As System.Windows.Forms.Label
    Friend WithEvents btnVoutMax As System.Windows.Forms.Button
    Friend WithEvents lblLoop1Vmax As System.Windows.Forms.Label
    Friend WithEvents nudLoop1Vmax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Vmax As System.Windows.Forms.Label
    Friend WithEvents nudLoop2Vmax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
