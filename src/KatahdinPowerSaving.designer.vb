<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinPowerSaving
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KatahdinPowerSaving))
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkLowPowerOnDisable = New System.Windows.Forms.CheckBox()
        Me.nudNiThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNiThresh = New System.Windows.Forms.Label()
        Me.nudLeTh = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblLeTh = New System.Windows.Forms.Label()
        Me.chkAutoPsMode = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDeOffAdj = New System.Windows.Forms.Label()
        Me.nudOffTimeAdj = New System.Windows.Forms.NumericUpDown()
        Me.Label545 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDeThresh = New System.Windows.Forms.Label()
        Me.nudDePw = New System.Windows.Forms.NumericUpDown()
        Me.nudDeThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblDePw = New System.Windows.Forms.Label()
        Me.grpPhaseShedding = New System.Windows.Forms.GroupBox()
        Me.tkbPhase2Delta = New System.Windows.Forms.TrackBar()
        Me.tkbPhase1Thresh = New System.Windows.Forms.TrackBar()
        Me.lblPhase1Thresh = New System.Windows.Forms.Label()
        Me.lblPhase2Delta = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudNiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudOffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPhaseShedding.SuspendLayout()
        CType(Me.tkbPhase2Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbPhase1Thresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(506, 369)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 817
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(247, 369)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 816
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(152, 369)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 815
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.BackgroundImage = My.Resources.Resources.Power_State
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.chkLowPowerOnDisable)
        Me.GroupBox2.Controls.Add(Me.nudNiThresh)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblNiThresh)
        Me.GroupBox2.Controls.Add(Me.nudLeTh)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.lblLeTh)
        Me.GroupBox2.Controls.Add(Me.chkAutoPsMode)
        Me.GroupBox2.Location = New System.Drawing.Point(344, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(385, 153)
        Me.GroupBox2.TabIndex = 913
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Power State"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(194, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 15)
        Me.Label7.TabIndex = 914
        Me.Label7.Text = "at PS2"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(35, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 913
        Me.Label3.Text = "All Phases"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLowPowerOnDisable
        '
        Me.chkLowPowerOnDisable.AutoSize = True
        Me.chkLowPowerOnDisable.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.chkLowPowerOnDisable.Location = New System.Drawing.Point(176, 23)
        Me.chkLowPowerOnDisable.Name = "chkLowPowerOnDisable"
        Me.chkLowPowerOnDisable.Size = New System.Drawing.Size(205, 17)
        Me.chkLowPowerOnDisable.TabIndex = 912
        Me.chkLowPowerOnDisable.Text = "Power down digital core when EN low"
        Me.chkLowPowerOnDisable.UseVisualStyleBackColor = False
        '
        'nudNiThresh
        '
        Me.nudNiThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudNiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudNiThresh.Location = New System.Drawing.Point(241, 119)
        Me.nudNiThresh.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudNiThresh.Name = "nudNiThresh"
        Me.nudNiThresh.Size = New System.Drawing.Size(18, 22)
        Me.nudNiThresh.TabIndex = 911
        Me.nudNiThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(189, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 15)
        Me.Label6.TabIndex = 910
        Me.Label6.Text = "Negative Current Threshold"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNiThresh
        '
        Me.lblNiThresh.AutoSize = True
        Me.lblNiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNiThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNiThresh.Location = New System.Drawing.Point(261, 122)
        Me.lblNiThresh.Name = "lblNiThresh"
        Me.lblNiThresh.Size = New System.Drawing.Size(41, 15)
        Me.lblNiThresh.TabIndex = 906
        Me.lblNiThresh.Text = "0.00 A"
        Me.lblNiThresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLeTh
        '
        Me.nudLeTh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLeTh.Location = New System.Drawing.Point(105, 119)
        Me.nudLeTh.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLeTh.Name = "nudLeTh"
        Me.nudLeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudLeTh.TabIndex = 875
        Me.nudLeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 15)
        Me.Label2.TabIndex = 874
        Me.Label2.Text = "Error Threshold"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeTh
        '
        Me.lblLeTh.AutoSize = True
        Me.lblLeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLeTh.Location = New System.Drawing.Point(126, 124)
        Me.lblLeTh.Name = "lblLeTh"
        Me.lblLeTh.Size = New System.Drawing.Size(31, 13)
        Me.lblLeTh.TabIndex = 876
        Me.lblLeTh.Text = "4 mV"
        Me.lblLeTh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAutoPsMode
        '
        Me.chkAutoPsMode.AutoSize = True
        Me.chkAutoPsMode.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.chkAutoPsMode.Location = New System.Drawing.Point(20, 23)
        Me.chkAutoPsMode.Name = "chkAutoPsMode"
        Me.chkAutoPsMode.Size = New System.Drawing.Size(141, 17)
        Me.chkAutoPsMode.TabIndex = 881
        Me.chkAutoPsMode.Text = "Enable auto power state"
        Me.chkAutoPsMode.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.Diode_Emulation
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblDeOffAdj)
        Me.GroupBox1.Controls.Add(Me.nudOffTimeAdj)
        Me.GroupBox1.Controls.Add(Me.Label545)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblDeThresh)
        Me.GroupBox1.Controls.Add(Me.nudDePw)
        Me.GroupBox1.Controls.Add(Me.nudDeThresh)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblDePw)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(326, 306)
        Me.GroupBox1.TabIndex = 912
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Diode Emulation"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(226, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 910
        Me.Label4.Text = "Turn On"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(227, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 15)
        Me.Label5.TabIndex = 909
        Me.Label5.Text = "Off Time"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeOffAdj
        '
        Me.lblDeOffAdj.AutoSize = True
        Me.lblDeOffAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeOffAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDeOffAdj.Location = New System.Drawing.Point(174, 151)
        Me.lblDeOffAdj.Name = "lblDeOffAdj"
        Me.lblDeOffAdj.Size = New System.Drawing.Size(30, 15)
        Me.lblDeOffAdj.TabIndex = 871
        Me.lblDeOffAdj.Text = "0 ns"
        Me.lblDeOffAdj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudOffTimeAdj
        '
        Me.nudOffTimeAdj.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOffTimeAdj.Location = New System.Drawing.Point(178, 130)
        Me.nudOffTimeAdj.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudOffTimeAdj.Name = "nudOffTimeAdj"
        Me.nudOffTimeAdj.Size = New System.Drawing.Size(18, 21)
        Me.nudOffTimeAdj.TabIndex = 873
        Me.nudOffTimeAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label545
        '
        Me.Label545.AutoSize = True
        Me.Label545.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label545.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label545.Location = New System.Drawing.Point(227, 119)
        Me.Label545.Name = "Label545"
        Me.Label545.Size = New System.Drawing.Size(50, 15)
        Me.Label545.TabIndex = 872
        Me.Label545.Text = "Reduce"
        Me.Label545.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(141, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 15)
        Me.Label1.TabIndex = 889
        Me.Label1.Text = "Pulse On Time"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeThresh
        '
        Me.lblDeThresh.AutoSize = True
        Me.lblDeThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDeThresh.Location = New System.Drawing.Point(278, 251)
        Me.lblDeThresh.Name = "lblDeThresh"
        Me.lblDeThresh.Size = New System.Drawing.Size(31, 13)
        Me.lblDeThresh.TabIndex = 903
        Me.lblDeThresh.Text = "3 mV"
        Me.lblDeThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudDePw
        '
        Me.nudDePw.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudDePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDePw.Location = New System.Drawing.Point(144, 58)
        Me.nudDePw.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudDePw.Name = "nudDePw"
        Me.nudDePw.Size = New System.Drawing.Size(18, 21)
        Me.nudDePw.TabIndex = 890
        Me.nudDePw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudDeThresh
        '
        Me.nudDeThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudDeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDeThresh.Location = New System.Drawing.Point(282, 228)
        Me.nudDeThresh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudDeThresh.Name = "nudDeThresh"
        Me.nudDeThresh.Size = New System.Drawing.Size(18, 21)
        Me.nudDeThresh.TabIndex = 902
        Me.nudDeThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(188, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 15)
        Me.Label12.TabIndex = 901
        Me.Label12.Text = "Error Threshold"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDePw
        '
        Me.lblDePw.AutoSize = True
        Me.lblDePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDePw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDePw.Location = New System.Drawing.Point(165, 61)
        Me.lblDePw.Name = "lblDePw"
        Me.lblDePw.Size = New System.Drawing.Size(37, 15)
        Me.lblDePw.TabIndex = 888
        Me.lblDePw.Text = "40 ns"
        Me.lblDePw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpPhaseShedding
        '
        Me.grpPhaseShedding.BackColor = System.Drawing.Color.White
        Me.grpPhaseShedding.BackgroundImage = CType(resources.GetObject("grpPhaseShedding.BackgroundImage"), System.Drawing.Image)
        Me.grpPhaseShedding.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grpPhaseShedding.Controls.Add(Me.tkbPhase2Delta)
        Me.grpPhaseShedding.Controls.Add(Me.tkbPhase1Thresh)
        Me.grpPhaseShedding.Controls.Add(Me.lblPhase1Thresh)
        Me.grpPhaseShedding.Controls.Add(Me.lblPhase2Delta)
        Me.grpPhaseShedding.Location = New System.Drawing.Point(346, 162)
        Me.grpPhaseShedding.Name = "grpPhaseShedding"
        Me.grpPhaseShedding.Size = New System.Drawing.Size(383, 147)
        Me.grpPhaseShedding.TabIndex = 914
        Me.grpPhaseShedding.TabStop = False
        Me.grpPhaseShedding.Text = "Dynamic Phase Control (Phase Shedding)"
        '
        'tkbPhase2Delta
        '
        Me.tkbPhase2Delta.AutoSize = False
        Me.tkbPhase2Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbPhase2Delta.Location = New System.Drawing.Point(230, 37)
        Me.tkbPhase2Delta.Maximum = 15
        Me.tkbPhase2Delta.Name = "tkbPhase2Delta"
        Me.tkbPhase2Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbPhase2Delta.Size = New System.Drawing.Size(23, 74)
        Me.tkbPhase2Delta.TabIndex = 911
        Me.tkbPhase2Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tkbPhase1Thresh
        '
        Me.tkbPhase1Thresh.AutoSize = False
        Me.tkbPhase1Thresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbPhase1Thresh.Location = New System.Drawing.Point(126, 38)
        Me.tkbPhase1Thresh.Maximum = 15
        Me.tkbPhase1Thresh.Name = "tkbPhase1Thresh"
        Me.tkbPhase1Thresh.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbPhase1Thresh.Size = New System.Drawing.Size(23, 74)
        Me.tkbPhase1Thresh.TabIndex = 910
        Me.tkbPhase1Thresh.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblPhase1Thresh
        '
        Me.lblPhase1Thresh.AutoSize = True
        Me.lblPhase1Thresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase1Thresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhase1Thresh.Location = New System.Drawing.Point(123, 13)
        Me.lblPhase1Thresh.Name = "lblPhase1Thresh"
        Me.lblPhase1Thresh.Size = New System.Drawing.Size(24, 15)
        Me.lblPhase1Thresh.TabIndex = 897
        Me.lblPhase1Thresh.Text = "2 A"
        Me.lblPhase1Thresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhase2Delta
        '
        Me.lblPhase2Delta.AutoSize = True
        Me.lblPhase2Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase2Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhase2Delta.Location = New System.Drawing.Point(227, 13)
        Me.lblPhase2Delta.Name = "lblPhase2Delta"
        Me.lblPhase2Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblPhase2Delta.TabIndex = 900
        Me.lblPhase2Delta.Text = "2 A"
        Me.lblPhase2Delta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KatahdinPowerSaving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 404)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpPhaseShedding)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "KatahdinPowerSaving"
        Me.Text = "Katahdin Power Saving"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudNiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLeTh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudOffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPhaseShedding.ResumeLayout(False)
        Me.grpPhaseShedding.PerformLayout()
        CType(Me.tkbPhase2Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbPhase1Thresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkLowPowerOnDisable As System.Windows.Forms.CheckBox
    Friend WithEvents nudNiThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblNiThresh As System.Windows.Forms.Label
    Friend WithEvents nudLeTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblLeTh As System.Windows.Forms.Label
    Friend WithEvents chkAutoPsMode As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDeOffAdj As System.Windows.Forms.Label
    Friend WithEvents nudOffTimeAdj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label545 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDeThresh As System.Windows.Forms.Label
    Friend WithEvents nudDePw As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDeThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDePw As System.Windows.Forms.Label
    Friend WithEvents grpPhaseShedding As System.Windows.Forms.GroupBox
    Friend WithEvents tkbPhase2Delta As System.Windows.Forms.TrackBar
    Friend WithEvents tkbPhase1Thresh As System.Windows.Forms.TrackBar
    Friend WithEvents lblPhase1Thresh As System.Windows.Forms.Label
    Friend WithEvents lblPhase2Delta As System.Windows.Forms.Label
End Class
