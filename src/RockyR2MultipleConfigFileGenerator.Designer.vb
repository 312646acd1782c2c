<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2MultipleConfigFileGenerator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RockyR2MultipleConfigFileGenerator))
        Me.nudProgMax = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnSaveFileWithOutCRC8 = New System.Windows.Forms.Button()
        Me.btnLoadProduction = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.epMicFile = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.timerMICFile = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSaveFileWithCRC8 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.nudProgMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epMicFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudProgMax
        '
        Me.nudProgMax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nudProgMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudProgMax.Location = New System.Drawing.Point(45, 479)
        Me.nudProgMax.Margin = New System.Windows.Forms.Padding(4)
        Me.nudProgMax.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudProgMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudProgMax.Name = "nudProgMax"
        Me.nudProgMax.Size = New System.Drawing.Size(59, 24)
        Me.nudProgMax.TabIndex = 609
        Me.nudProgMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudProgMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(24, 457)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 18)
        Me.Label21.TabIndex = 610
        Me.Label21.Text = "Images to Save"
        '
        'btnSaveFileWithOutCRC8
        '
        Me.btnSaveFileWithOutCRC8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveFileWithOutCRC8.BackColor = System.Drawing.Color.White
        Me.btnSaveFileWithOutCRC8.Location = New System.Drawing.Point(321, 449)
        Me.btnSaveFileWithOutCRC8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveFileWithOutCRC8.Name = "btnSaveFileWithOutCRC8"
        Me.btnSaveFileWithOutCRC8.Size = New System.Drawing.Size(171, 61)
        Me.btnSaveFileWithOutCRC8.TabIndex = 608
        Me.btnSaveFileWithOutCRC8.Text = "Save Multi Image File without CRC8 Value"
        Me.btnSaveFileWithOutCRC8.UseVisualStyleBackColor = False
        '
        'btnLoadProduction
        '
        Me.btnLoadProduction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLoadProduction.BackColor = System.Drawing.Color.White
        Me.btnLoadProduction.Location = New System.Drawing.Point(142, 449)
        Me.btnLoadProduction.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLoadProduction.Name = "btnLoadProduction"
        Me.btnLoadProduction.Size = New System.Drawing.Size(171, 61)
        Me.btnLoadProduction.TabIndex = 607
        Me.btnLoadProduction.Text = "Load Multi Image File from Disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnLoadProduction.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(15, 34)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(679, 394)
        Me.Panel1.TabIndex = 606
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Lavender
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(144, 11)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(550, 22)
        Me.Label4.TabIndex = 604
        Me.Label4.Text = "Configuration File List"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Lavender
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(15, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 22)
        Me.Label5.TabIndex = 605
        Me.Label5.Text = "Image"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'epMicFile
        '
        Me.epMicFile.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epMicFile.ContainerControl = Me
        Me.epMicFile.Icon = CType(resources.GetObject("epMicFile.Icon"), System.Drawing.Icon)
        '
        'timerMICFile
        '
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Lavender
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(67, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 22)
        Me.Label1.TabIndex = 611
        Me.Label1.Text = "Prog"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSaveFileWithCRC8
        '
        Me.btnSaveFileWithCRC8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveFileWithCRC8.BackColor = System.Drawing.Color.White
        Me.btnSaveFileWithCRC8.Location = New System.Drawing.Point(500, 449)
        Me.btnSaveFileWithCRC8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveFileWithCRC8.Name = "btnSaveFileWithCRC8"
        Me.btnSaveFileWithCRC8.Size = New System.Drawing.Size(171, 61)
        Me.btnSaveFileWithCRC8.TabIndex = 613
        Me.btnSaveFileWithCRC8.Text = "Save Multi Image File with CRC8 Value"
        Me.btnSaveFileWithCRC8.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(704, 288)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(283, 53)
        Me.Label12.TabIndex = 618
        Me.Label12.Text = "Step 4: Click buttons ""Click to select a config file"" one by one to load in all c" & _
    "onfig files you would like to use in the MIC file."
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(704, 182)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(283, 102)
        Me.Label10.TabIndex = 616
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(704, 127)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(283, 51)
        Me.Label9.TabIndex = 615
        Me.Label9.Text = "Step 2: Select number of images you would like to save in the MIC file by using t" & _
    "he input box at the lower left corner."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(702, 11)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 25)
        Me.Label8.TabIndex = 614
        Me.Label8.Text = "Instructions:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(704, 345)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(283, 100)
        Me.Label2.TabIndex = 621
        Me.Label2.Text = "Step 5: If the MIC file is for parts programmed from a distributor such as Obmerio," & _
    " click button ""Save Multi Image File without CRC8 Value"". " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If not, please see" & _
    " Step 6." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(704, 436)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(283, 93)
        Me.Label3.TabIndex = 622
        Me.Label3.Text = "Step 6: If the MIC file is for programming parts using Pelrebex Gang Programmer o" & _
    "r parts programmed by Pelrebex Production, or is for ATE/FT2, click button ""Save" & _
    " Multi Image File with CRC8 Value""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(704, 36)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(283, 87)
        Me.Label6.TabIndex = 623
        Me.Label6.Text = "Step 1: If you already have a MIC file you would like to adjust and reuse. Please" & _
    " click button ""Load Multi Image File from Disk"", and proceed to Step 3." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If not," & _
    " please see Step 2."
        '
        'RockyR2MultipleConfigFileGenerator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(995, 531)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnLoadProduction)
        Me.Controls.Add(Me.btnSaveFileWithCRC8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudProgMax)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.btnSaveFileWithOutCRC8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "RockyR2MultipleConfigFileGenerator"
        Me.Text = "Rocky MIC File Generator"
        CType(Me.nudProgMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epMicFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudProgMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnSaveFileWithOutCRC8 As System.Windows.Forms.Button
    Friend WithEvents btnLoadProduction As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents epMicFile As System.Windows.Forms.ErrorProvider
    Friend WithEvents timerMICFile As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSaveFileWithCRC8 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
