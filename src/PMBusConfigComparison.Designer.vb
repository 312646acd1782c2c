<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PMBusConfigComparison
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
        Me.btnLoadConfig1 = New System.Windows.Forms.Button()
        Me.btnLoadConfig2 = New System.Windows.Forms.Button()
        Me.btnReadDevice1 = New System.Windows.Forms.Button()
        Me.btnReadDevice2 = New System.Windows.Forms.Button()
        Me.lblPMBusConfigFile2 = New System.Windows.Forms.Label()
        Me.txtConfigPath1 = New System.Windows.Forms.TextBox()
        Me.txtConfigPath2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDisplayName1 = New System.Windows.Forms.TextBox()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.txtDisplayName2 = New System.Windows.Forms.TextBox()
        Me.lblDeviceInfo = New System.Windows.Forms.Label()
        Me.radShowAll = New System.Windows.Forms.RadioButton()
        Me.radShowDiff = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'btnLoadConfig1
        '
        Me.btnLoadConfig1.BackColor = System.Drawing.Color.White
        Me.btnLoadConfig1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig1.Location = New System.Drawing.Point(14, 20)
        Me.btnLoadConfig1.Name = "btnLoadConfig1"
        Me.btnLoadConfig1.Size = New System.Drawing.Size(128, 36)
        Me.btnLoadConfig1.TabIndex = 856
        Me.btnLoadConfig1.Text = "Load Config"
        Me.btnLoadConfig1.UseVisualStyleBackColor = False
        '
        'btnLoadConfig2
        '
        Me.btnLoadConfig2.BackColor = System.Drawing.Color.White
        Me.btnLoadConfig2.Enabled = False
        Me.btnLoadConfig2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig2.Location = New System.Drawing.Point(14, 64)
        Me.btnLoadConfig2.Name = "btnLoadConfig2"
        Me.btnLoadConfig2.Size = New System.Drawing.Size(128, 36)
        Me.btnLoadConfig2.TabIndex = 858
        Me.btnLoadConfig2.Text = "Load Config"
        Me.btnLoadConfig2.UseVisualStyleBackColor = False
        '
        'btnReadDevice1
        '
        Me.btnReadDevice1.BackColor = System.Drawing.Color.White
        Me.btnReadDevice1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadDevice1.Location = New System.Drawing.Point(148, 20)
        Me.btnReadDevice1.Name = "btnReadDevice1"
        Me.btnReadDevice1.Size = New System.Drawing.Size(128, 36)
        Me.btnReadDevice1.TabIndex = 859
        Me.btnReadDevice1.Text = "Read from Device"
        Me.btnReadDevice1.UseVisualStyleBackColor = False
        '
        'btnReadDevice2
        '
        Me.btnReadDevice2.BackColor = System.Drawing.Color.White
        Me.btnReadDevice2.Enabled = False
        Me.btnReadDevice2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadDevice2.Location = New System.Drawing.Point(148, 64)
        Me.btnReadDevice2.Name = "btnReadDevice2"
        Me.btnReadDevice2.Size = New System.Drawing.Size(128, 36)
        Me.btnReadDevice2.TabIndex = 860
        Me.btnReadDevice2.Text = "Read from Device"
        Me.btnReadDevice2.UseVisualStyleBackColor = False
        '
        'lblPMBusConfigFile2
        '
        Me.lblPMBusConfigFile2.AutoSize = True
        Me.lblPMBusConfigFile2.Location = New System.Drawing.Point(556, 4)
        Me.lblPMBusConfigFile2.Name = "lblPMBusConfigFile2"
        Me.lblPMBusConfigFile2.Size = New System.Drawing.Size(0, 15)
        Me.lblPMBusConfigFile2.TabIndex = 862
        '
        'txtConfigPath1
        '
        Me.txtConfigPath1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConfigPath1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtConfigPath1.Enabled = False
        Me.txtConfigPath1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfigPath1.Location = New System.Drawing.Point(282, 27)
        Me.txtConfigPath1.Name = "txtConfigPath1"
        Me.txtConfigPath1.Size = New System.Drawing.Size(533, 23)
        Me.txtConfigPath1.TabIndex = 864
        '
        'txtConfigPath2
        '
        Me.txtConfigPath2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConfigPath2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtConfigPath2.Enabled = False
        Me.txtConfigPath2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfigPath2.Location = New System.Drawing.Point(282, 71)
        Me.txtConfigPath2.Name = "txtConfigPath2"
        Me.txtConfigPath2.Size = New System.Drawing.Size(533, 23)
        Me.txtConfigPath2.TabIndex = 865
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(877, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 866
        Me.Label1.Text = "Displaying Name"
        '
        'txtDisplayName1
        '
        Me.txtDisplayName1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayName1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayName1.Location = New System.Drawing.Point(841, 27)
        Me.txtDisplayName1.Name = "txtDisplayName1"
        Me.txtDisplayName1.Size = New System.Drawing.Size(181, 23)
        Me.txtDisplayName1.TabIndex = 867
        '
        'lblPath
        '
        Me.lblPath.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPath.AutoSize = True
        Me.lblPath.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPath.Location = New System.Drawing.Point(452, 3)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(104, 15)
        Me.lblPath.TabIndex = 868
        Me.lblPath.Text = "Config File Path"
        '
        'txtDisplayName2
        '
        Me.txtDisplayName2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayName2.Enabled = False
        Me.txtDisplayName2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayName2.Location = New System.Drawing.Point(841, 71)
        Me.txtDisplayName2.Name = "txtDisplayName2"
        Me.txtDisplayName2.Size = New System.Drawing.Size(181, 23)
        Me.txtDisplayName2.TabIndex = 869
        '
        'lblDeviceInfo
        '
        Me.lblDeviceInfo.AutoSize = True
        Me.lblDeviceInfo.Location = New System.Drawing.Point(11, 2)
        Me.lblDeviceInfo.Name = "lblDeviceInfo"
        Me.lblDeviceInfo.Size = New System.Drawing.Size(54, 15)
        Me.lblDeviceInfo.TabIndex = 870
        Me.lblDeviceInfo.Text = "Device:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'radShowAll
        '
        Me.radShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.radShowAll.AutoSize = True
        Me.radShowAll.Checked = True
        Me.radShowAll.Location = New System.Drawing.Point(14, 598)
        Me.radShowAll.Name = "radShowAll"
        Me.radShowAll.Size = New System.Drawing.Size(154, 19)
        Me.radShowAll.TabIndex = 872
        Me.radShowAll.TabStop = True
        Me.radShowAll.Text = "Show All Commands"
        Me.radShowAll.UseVisualStyleBackColor = True
        '
        'radShowDiff
        '
        Me.radShowDiff.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.radShowDiff.AutoSize = True
        Me.radShowDiff.Location = New System.Drawing.Point(174, 598)
        Me.radShowDiff.Name = "radShowDiff"
        Me.radShowDiff.Size = New System.Drawing.Size(169, 19)
        Me.radShowDiff.TabIndex = 873
        Me.radShowDiff.Text = "Only Show Differences"
        Me.radShowDiff.UseVisualStyleBackColor = True
        Me.radShowDiff.Visible = False
        '
        'PMBusConfigComparison
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1037, 624)
        Me.Controls.Add(Me.radShowDiff)
        Me.Controls.Add(Me.radShowAll)
        Me.Controls.Add(Me.lblDeviceInfo)
        Me.Controls.Add(Me.txtDisplayName2)
        Me.Controls.Add(Me.lblPath)
        Me.Controls.Add(Me.txtDisplayName1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtConfigPath2)
        Me.Controls.Add(Me.txtConfigPath1)
        Me.Controls.Add(Me.lblPMBusConfigFile2)
        Me.Controls.Add(Me.btnReadDevice2)
        Me.Controls.Add(Me.btnReadDevice1)
        Me.Controls.Add(Me.btnLoadConfig2)
        Me.Controls.Add(Me.btnLoadConfig1)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(1053, 662)
        Me.Name = "PMBusConfigComparison"
        Me.Text = "PMBus Config Comparison"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLoadConfig1 As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig2 As System.Windows.Forms.Button
    Friend WithEvents btnReadDevice1 As System.Windows.Forms.Button
    Friend WithEvents btnReadDevice2 As System.Windows.Forms.Button
    Friend WithEvents lblPMBusConfigFile2 As System.Windows.Forms.Label
    Friend WithEvents txtConfigPath1 As System.Windows.Forms.TextBox
    Friend WithEvents txtConfigPath2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDisplayName1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents txtDisplayName2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDeviceInfo As Label
    Friend WithEvents radShowAll As RadioButton
    Friend WithEvents radShowDiff As RadioButton
End Class
