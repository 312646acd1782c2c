<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EvsanorATAUC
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
        Me.lblVLift = New System.Windows.Forms.Label()
        Me.nudVLift = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkTuningOn = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudDbDuration = New System.Windows.Forms.NumericUpDown()
        Me.lblDbDuration = New System.Windows.Forms.Label()
        Me.lblFcSlopeTh = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkEnableDiodeBrake = New System.Windows.Forms.CheckBox()
        Me.nudFcSlopeTh = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudFcP = New System.Windows.Forms.NumericUpDown()
        Me.lblFcP = New System.Windows.Forms.Label()
        Me.nudFcD = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudFcShape = New System.Windows.Forms.NumericUpDown()
        Me.lblFcShape = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudFcHth = New System.Windows.Forms.NumericUpDown()
        Me.lblFcHth = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudErrLth = New System.Windows.Forms.NumericUpDown()
        Me.lblErrLth = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picOvershootThreshold = New System.Windows.Forms.PictureBox()
        Me.picDroop = New System.Windows.Forms.PictureBox()
        Me.picUndershootSlope = New System.Windows.Forms.PictureBox()
        Me.picUndershootThreshold = New System.Windows.Forms.PictureBox()
        CType(Me.nudVLift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDbDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFcSlopeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFcP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFcD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFcShape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFcHth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudErrLth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOvershootThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDroop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUndershootSlope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUndershootThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVLift
        '
        Me.lblVLift.AutoSize = True
        Me.lblVLift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVLift.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVLift.Location = New System.Drawing.Point(349, 294)
        Me.lblVLift.Name = "lblVLift"
        Me.lblVLift.Size = New System.Drawing.Size(58, 15)
        Me.lblVLift.TabIndex = 909
        Me.lblVLift.Text = "16 mV/us"
        Me.lblVLift.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudVLift
        '
        Me.nudVLift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVLift.Location = New System.Drawing.Point(328, 290)
        Me.nudVLift.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudVLift.Name = "nudVLift"
        Me.nudVLift.Size = New System.Drawing.Size(18, 22)
        Me.nudVLift.TabIndex = 908
        Me.nudVLift.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVLift.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(287, 294)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 15)
        Me.Label10.TabIndex = 907
        Me.Label10.Text = "Offset"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTuningOn
        '
        Me.chkTuningOn.AutoSize = True
        Me.chkTuningOn.Location = New System.Drawing.Point(420, 321)
        Me.chkTuningOn.Name = "chkTuningOn"
        Me.chkTuningOn.Size = New System.Drawing.Size(110, 17)
        Me.chkTuningOn.TabIndex = 906
        Me.chkTuningOn.Text = "Real Time Tuning"
        Me.chkTuningOn.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(356, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 905
        Me.Label6.Text = "Duration"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(349, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 15)
        Me.Label8.TabIndex = 904
        Me.Label8.Text = "Diode Break"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudDbDuration
        '
        Me.nudDbDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDbDuration.Location = New System.Drawing.Point(424, 26)
        Me.nudDbDuration.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudDbDuration.Name = "nudDbDuration"
        Me.nudDbDuration.Size = New System.Drawing.Size(18, 22)
        Me.nudDbDuration.TabIndex = 903
        Me.nudDbDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDbDuration
        '
        Me.lblDbDuration.AutoSize = True
        Me.lblDbDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDbDuration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDbDuration.Location = New System.Drawing.Point(445, 30)
        Me.lblDbDuration.Name = "lblDbDuration"
        Me.lblDbDuration.Size = New System.Drawing.Size(44, 15)
        Me.lblDbDuration.TabIndex = 902
        Me.lblDbDuration.Text = "666 ns"
        Me.lblDbDuration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFcSlopeTh
        '
        Me.lblFcSlopeTh.AutoSize = True
        Me.lblFcSlopeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFcSlopeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFcSlopeTh.Location = New System.Drawing.Point(163, 181)
        Me.lblFcSlopeTh.Name = "lblFcSlopeTh"
        Me.lblFcSlopeTh.Size = New System.Drawing.Size(58, 15)
        Me.lblFcSlopeTh.TabIndex = 901
        Me.lblFcSlopeTh.Text = "24 mV/us"
        Me.lblFcSlopeTh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(78, 187)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 15)
        Me.Label3.TabIndex = 897
        Me.Label3.Text = "Threshold"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(78, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 896
        Me.Label2.Text = "Threshold"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkEnableDiodeBrake
        '
        Me.chkEnableDiodeBrake.AutoSize = True
        Me.chkEnableDiodeBrake.Location = New System.Drawing.Point(341, 7)
        Me.chkEnableDiodeBrake.Name = "chkEnableDiodeBrake"
        Me.chkEnableDiodeBrake.Size = New System.Drawing.Size(121, 17)
        Me.chkEnableDiodeBrake.TabIndex = 894
        Me.chkEnableDiodeBrake.Text = "Enable Diode Brake"
        Me.chkEnableDiodeBrake.UseVisualStyleBackColor = True
        '
        'nudFcSlopeTh
        '
        Me.nudFcSlopeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFcSlopeTh.Location = New System.Drawing.Point(142, 177)
        Me.nudFcSlopeTh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudFcSlopeTh.Name = "nudFcSlopeTh"
        Me.nudFcSlopeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudFcSlopeTh.TabIndex = 893
        Me.nudFcSlopeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFcSlopeTh.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(71, 172)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 15)
        Me.Label15.TabIndex = 892
        Me.Label15.Text = "Error Slope"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFcP
        '
        Me.nudFcP.Location = New System.Drawing.Point(129, 292)
        Me.nudFcP.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudFcP.Name = "nudFcP"
        Me.nudFcP.Size = New System.Drawing.Size(43, 20)
        Me.nudFcP.TabIndex = 891
        Me.nudFcP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFcP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblFcP
        '
        Me.lblFcP.AutoSize = True
        Me.lblFcP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFcP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFcP.Location = New System.Drawing.Point(174, 294)
        Me.lblFcP.Name = "lblFcP"
        Me.lblFcP.Size = New System.Drawing.Size(97, 15)
        Me.lblFcP.TabIndex = 890
        Me.lblFcP.Text = "Increase P Term"
        Me.lblFcP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFcD
        '
        Me.nudFcD.Location = New System.Drawing.Point(129, 314)
        Me.nudFcD.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudFcD.Name = "nudFcD"
        Me.nudFcD.Size = New System.Drawing.Size(43, 20)
        Me.nudFcD.TabIndex = 889
        Me.nudFcD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(173, 316)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 15)
        Me.Label11.TabIndex = 888
        Me.Label11.Text = "Increase D Term"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFcShape
        '
        Me.nudFcShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFcShape.Location = New System.Drawing.Point(141, 245)
        Me.nudFcShape.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudFcShape.Name = "nudFcShape"
        Me.nudFcShape.Size = New System.Drawing.Size(18, 22)
        Me.nudFcShape.TabIndex = 884
        Me.nudFcShape.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFcShape.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblFcShape
        '
        Me.lblFcShape.AutoSize = True
        Me.lblFcShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFcShape.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFcShape.Location = New System.Drawing.Point(162, 249)
        Me.lblFcShape.Name = "lblFcShape"
        Me.lblFcShape.Size = New System.Drawing.Size(28, 15)
        Me.lblFcShape.TabIndex = 882
        Me.lblFcShape.Text = "9 %"
        Me.lblFcShape.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(129, 227)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 15)
        Me.Label5.TabIndex = 883
        Me.Label5.Text = "Shaping"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFcHth
        '
        Me.nudFcHth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFcHth.Location = New System.Drawing.Point(141, 101)
        Me.nudFcHth.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudFcHth.Name = "nudFcHth"
        Me.nudFcHth.Size = New System.Drawing.Size(18, 22)
        Me.nudFcHth.TabIndex = 887
        Me.nudFcHth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFcHth
        '
        Me.lblFcHth.AutoSize = True
        Me.lblFcHth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFcHth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFcHth.Location = New System.Drawing.Point(162, 105)
        Me.lblFcHth.Name = "lblFcHth"
        Me.lblFcHth.Size = New System.Drawing.Size(35, 15)
        Me.lblFcHth.TabIndex = 885
        Me.lblFcHth.Text = "0 mV"
        Me.lblFcHth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(69, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 15)
        Me.Label7.TabIndex = 886
        Me.Label7.Text = "Undershoot"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudErrLth
        '
        Me.nudErrLth.Location = New System.Drawing.Point(341, 228)
        Me.nudErrLth.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudErrLth.Name = "nudErrLth"
        Me.nudErrLth.Size = New System.Drawing.Size(18, 20)
        Me.nudErrLth.TabIndex = 881
        Me.nudErrLth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblErrLth
        '
        Me.lblErrLth.AutoSize = True
        Me.lblErrLth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrLth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblErrLth.Location = New System.Drawing.Point(362, 230)
        Me.lblErrLth.Name = "lblErrLth"
        Me.lblErrLth.Size = New System.Drawing.Size(49, 15)
        Me.lblErrLth.TabIndex = 879
        Me.lblErrLth.Text = "Disable"
        Me.lblErrLth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(338, 209)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 880
        Me.Label1.Text = "Overshoot Threshold"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picOvershootThreshold
        '
        Me.picOvershootThreshold.BackColor = System.Drawing.Color.Transparent
        Me.picOvershootThreshold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOvershootThreshold.Location = New System.Drawing.Point(290, 186)
        Me.picOvershootThreshold.Name = "picOvershootThreshold"
        Me.picOvershootThreshold.Size = New System.Drawing.Size(45, 77)
        Me.picOvershootThreshold.TabIndex = 900
        Me.picOvershootThreshold.TabStop = False
        '
        'picDroop
        '
        Me.picDroop.BackColor = System.Drawing.Color.Transparent
        Me.picDroop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDroop.Location = New System.Drawing.Point(19, 230)
        Me.picDroop.Name = "picDroop"
        Me.picDroop.Size = New System.Drawing.Size(105, 108)
        Me.picDroop.TabIndex = 899
        Me.picDroop.TabStop = False
        '
        'picUndershootSlope
        '
        Me.picUndershootSlope.BackColor = System.Drawing.Color.Transparent
        Me.picUndershootSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUndershootSlope.Location = New System.Drawing.Point(19, 147)
        Me.picUndershootSlope.Name = "picUndershootSlope"
        Me.picUndershootSlope.Size = New System.Drawing.Size(45, 77)
        Me.picUndershootSlope.TabIndex = 898
        Me.picUndershootSlope.TabStop = False
        '
        'picUndershootThreshold
        '
        Me.picUndershootThreshold.BackColor = System.Drawing.Color.Transparent
        Me.picUndershootThreshold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUndershootThreshold.Location = New System.Drawing.Point(19, 66)
        Me.picUndershootThreshold.Name = "picUndershootThreshold"
        Me.picUndershootThreshold.Size = New System.Drawing.Size(45, 77)
        Me.picUndershootThreshold.TabIndex = 895
        Me.picUndershootThreshold.TabStop = False
        '
        'AcadiaATAUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.ATAUC
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Controls.Add(Me.lblVLift)
        Me.Controls.Add(Me.nudVLift)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.chkTuningOn)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudDbDuration)
        Me.Controls.Add(Me.lblDbDuration)
        Me.Controls.Add(Me.lblFcSlopeTh)
        Me.Controls.Add(Me.picOvershootThreshold)
        Me.Controls.Add(Me.picDroop)
        Me.Controls.Add(Me.picUndershootSlope)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picUndershootThreshold)
        Me.Controls.Add(Me.chkEnableDiodeBrake)
        Me.Controls.Add(Me.nudFcSlopeTh)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.nudFcP)
        Me.Controls.Add(Me.lblFcP)
        Me.Controls.Add(Me.nudFcD)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.nudFcShape)
        Me.Controls.Add(Me.lblFcShape)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudFcHth)
        Me.Controls.Add(Me.lblFcHth)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nudErrLth)
        Me.Controls.Add(Me.lblErrLth)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.Name = "AcadiaATAUC"
        Me.Size = New System.Drawing.Size(548, 344)
        CType(Me.nudVLift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDbDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFcSlopeTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFcP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFcD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFcShape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFcHth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudErrLth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOvershootThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDroop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUndershootSlope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUndershootThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVLift As System.Windows.Forms.Label
    Friend WithEvents nudVLift As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkTuningOn As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudDbDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDbDuration As System.Windows.Forms.Label
    Friend WithEvents lblFcSlopeTh As System.Windows.Forms.Label
    Friend WithEvents picOvershootThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents picDroop As System.Windows.Forms.PictureBox
    Friend WithEvents picUndershootSlope As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picUndershootThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents chkEnableDiodeBrake As System.Windows.Forms.CheckBox
    Friend WithEvents nudFcSlopeTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudFcP As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFcP As System.Windows.Forms.Label
    Friend WithEvents nudFcD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudFcShape As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFcShape As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudFcHth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFcHth As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudErrLth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblErrLth As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
