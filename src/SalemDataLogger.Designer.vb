<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalemDataLogger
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label651 = New System.Windows.Forms.Label()
        Me.Label650 = New System.Windows.Forms.Label()
        Me.nudLogInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label553 = New System.Windows.Forms.Label()
        Me.Label556 = New System.Windows.Forms.Label()
        Me.Label645 = New System.Windows.Forms.Label()
        Me.Label647 = New System.Windows.Forms.Label()
        Me.nudDataLogS = New System.Windows.Forms.NumericUpDown()
        Me.Label649 = New System.Windows.Forms.Label()
        Me.nudDataLogM = New System.Windows.Forms.NumericUpDown()
        Me.nudDataLogH = New System.Windows.Forms.NumericUpDown()
        Me.btnDataLog = New System.Windows.Forms.Button()
        Me.TimerLogger = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        CType(Me.nudLogInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDataLogS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDataLogM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDataLogH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(79, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(303, 15)
        Me.Label2.TabIndex = 851
        Me.Label2.Text = "Fail Code, Vout, Iout , Phase Current, and Temperature"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(277, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 19)
        Me.Label1.TabIndex = 850
        Me.Label1.Text = "Sampling"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(65, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(205, 15)
        Me.Label5.TabIndex = 849
        Me.Label5.Text = "2. Set HMS for data logging duration"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(64, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 15)
        Me.Label11.TabIndex = 848
        Me.Label11.Text = "How to use data logger:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(64, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(295, 15)
        Me.Label10.TabIndex = 847
        Me.Label10.Text = "4. The following data will be saved in CSV file format :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(64, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 15)
        Me.Label9.TabIndex = 846
        Me.Label9.Text = "3. Click Start button"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(64, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 15)
        Me.Label8.TabIndex = 845
        Me.Label8.Text = "1. Set sampling interval"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 270)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(447, 22)
        Me.StatusStrip1.TabIndex = 844
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(430, 17)
        '
        'Label651
        '
        Me.Label651.AutoSize = True
        Me.Label651.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label651.ForeColor = System.Drawing.Color.Black
        Me.Label651.Location = New System.Drawing.Point(350, 168)
        Me.Label651.Name = "Label651"
        Me.Label651.Size = New System.Drawing.Size(62, 18)
        Me.Label651.TabIndex = 843
        Me.Label651.Text = "Second"
        Me.Label651.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label650
        '
        Me.Label650.AutoSize = True
        Me.Label650.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label650.ForeColor = System.Drawing.Color.Black
        Me.Label650.Location = New System.Drawing.Point(287, 139)
        Me.Label650.Name = "Label650"
        Me.Label650.Size = New System.Drawing.Size(65, 19)
        Me.Label650.TabIndex = 842
        Me.Label650.Text = "Interval"
        Me.Label650.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'nudLogInterval
        '
        Me.nudLogInterval.AllowDrop = True
        Me.nudLogInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLogInterval.ForeColor = System.Drawing.Color.Blue
        Me.nudLogInterval.Location = New System.Drawing.Point(291, 161)
        Me.nudLogInterval.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudLogInterval.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLogInterval.Name = "nudLogInterval"
        Me.nudLogInterval.Size = New System.Drawing.Size(56, 31)
        Me.nudLogInterval.TabIndex = 841
        Me.nudLogInterval.Tag = ""
        Me.nudLogInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLogInterval.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label553
        '
        Me.Label553.Font = New System.Drawing.Font("Arial Black", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label553.ForeColor = System.Drawing.Color.Black
        Me.Label553.Location = New System.Drawing.Point(234, 120)
        Me.Label553.Name = "Label553"
        Me.Label553.Size = New System.Drawing.Size(31, 40)
        Me.Label553.TabIndex = 840
        Me.Label553.Text = "S"
        Me.Label553.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label556
        '
        Me.Label556.Font = New System.Drawing.Font("Arial Black", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label556.ForeColor = System.Drawing.Color.Black
        Me.Label556.Location = New System.Drawing.Point(154, 120)
        Me.Label556.Name = "Label556"
        Me.Label556.Size = New System.Drawing.Size(31, 40)
        Me.Label556.TabIndex = 839
        Me.Label556.Text = "M"
        Me.Label556.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label645
        '
        Me.Label645.Font = New System.Drawing.Font("Arial Black", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label645.ForeColor = System.Drawing.Color.Black
        Me.Label645.Location = New System.Drawing.Point(201, 149)
        Me.Label645.Name = "Label645"
        Me.Label645.Size = New System.Drawing.Size(21, 45)
        Me.Label645.TabIndex = 837
        Me.Label645.Text = ":"
        Me.Label645.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label647
        '
        Me.Label647.Font = New System.Drawing.Font("Arial Black", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label647.ForeColor = System.Drawing.Color.Black
        Me.Label647.Location = New System.Drawing.Point(75, 120)
        Me.Label647.Name = "Label647"
        Me.Label647.Size = New System.Drawing.Size(31, 40)
        Me.Label647.TabIndex = 838
        Me.Label647.Text = "H"
        Me.Label647.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'nudDataLogS
        '
        Me.nudDataLogS.AllowDrop = True
        Me.nudDataLogS.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDataLogS.ForeColor = System.Drawing.Color.Blue
        Me.nudDataLogS.Location = New System.Drawing.Point(222, 161)
        Me.nudDataLogS.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudDataLogS.Name = "nudDataLogS"
        Me.nudDataLogS.Size = New System.Drawing.Size(55, 31)
        Me.nudDataLogS.TabIndex = 836
        Me.nudDataLogS.Tag = ""
        Me.nudDataLogS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDataLogS.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label649
        '
        Me.Label649.Font = New System.Drawing.Font("Arial Black", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label649.ForeColor = System.Drawing.Color.Black
        Me.Label649.Location = New System.Drawing.Point(124, 150)
        Me.Label649.Name = "Label649"
        Me.Label649.Size = New System.Drawing.Size(21, 45)
        Me.Label649.TabIndex = 835
        Me.Label649.Text = ":"
        Me.Label649.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudDataLogM
        '
        Me.nudDataLogM.AllowDrop = True
        Me.nudDataLogM.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDataLogM.ForeColor = System.Drawing.Color.Blue
        Me.nudDataLogM.Location = New System.Drawing.Point(145, 161)
        Me.nudDataLogM.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudDataLogM.Name = "nudDataLogM"
        Me.nudDataLogM.Size = New System.Drawing.Size(55, 31)
        Me.nudDataLogM.TabIndex = 834
        Me.nudDataLogM.Tag = ""
        Me.nudDataLogM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudDataLogH
        '
        Me.nudDataLogH.AllowDrop = True
        Me.nudDataLogH.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDataLogH.ForeColor = System.Drawing.Color.Blue
        Me.nudDataLogH.Location = New System.Drawing.Point(68, 161)
        Me.nudDataLogH.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudDataLogH.Name = "nudDataLogH"
        Me.nudDataLogH.Size = New System.Drawing.Size(55, 31)
        Me.nudDataLogH.TabIndex = 833
        Me.nudDataLogH.Tag = ""
        Me.nudDataLogH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDataLog
        '
        Me.btnDataLog.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDataLog.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDataLog.Location = New System.Drawing.Point(183, 211)
        Me.btnDataLog.Name = "btnDataLog"
        Me.btnDataLog.Size = New System.Drawing.Size(82, 30)
        Me.btnDataLog.TabIndex = 832
        Me.btnDataLog.Text = "Start"
        Me.btnDataLog.UseVisualStyleBackColor = False
        '
        'TimerLogger
        '
        Me.TimerLogger.Interval = 1000
        '
        'SalemDataLogger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 292)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label651)
        Me.Controls.Add(Me.Label650)
        Me.Controls.Add(Me.nudLogInterval)
        Me.Controls.Add(Me.Label553)
        Me.Controls.Add(Me.Label556)
        Me.Controls.Add(Me.Label645)
        Me.Controls.Add(Me.Label647)
        Me.Controls.Add(Me.nudDataLogS)
        Me.Controls.Add(Me.Label649)
        Me.Controls.Add(Me.nudDataLogM)
        Me.Controls.Add(Me.nudDataLogH)
        Me.Controls.Add(Me.btnDataLog)
        Me.Name = "SalemDataLogger"
        Me.Text = "Salem Data Logger"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.nudLogInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDataLogS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDataLogM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDataLogH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label651 As System.Windows.Forms.Label
    Friend WithEvents Label650 As System.Windows.Forms.Label
    Friend WithEvents nudLogInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label553 As System.Windows.Forms.Label
    Friend WithEvents Label556 As System.Windows.Forms.Label
    Friend WithEvents Label645 As System.Windows.Forms.Label
    Friend WithEvents Label647 As System.Windows.Forms.Label
    Friend WithEvents nudDataLogS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label649 As System.Windows.Forms.Label
    Friend WithEvents nudDataLogM As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDataLogH As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnDataLog As System.Windows.Forms.Button
    Friend WithEvents TimerLogger As System.Windows.Forms.Timer
End Class
