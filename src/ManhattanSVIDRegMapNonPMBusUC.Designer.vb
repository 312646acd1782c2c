<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManhattanSVIDRegMapNonPMBusUC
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
        Me.lblPassFail = New System.Windows.Forms.Label()
        Me.picSave = New System.Windows.Forms.PictureBox()
        Me.picLoad = New System.Windows.Forms.PictureBox()
        Me.btnLoadConfig = New System.Windows.Forms.Button()
        Me.btnCompareConfig = New System.Windows.Forms.Button()
        Me.btnSaveConfig = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnWriteAllRegister = New System.Windows.Forms.Button()
        Me.btnReadAllRegister = New System.Windows.Forms.Button()
        CType(Me.picSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPassFail
        '
        Me.lblPassFail.AutoSize = True
        Me.lblPassFail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassFail.ForeColor = System.Drawing.Color.Green
        Me.lblPassFail.Location = New System.Drawing.Point(632, 490)
        Me.lblPassFail.Name = "lblPassFail"
        Me.lblPassFail.Size = New System.Drawing.Size(0, 18)
        Me.lblPassFail.TabIndex = 894
        '
        'picSave
        '
        Me.picSave.Location = New System.Drawing.Point(637, 457)
        Me.picSave.Name = "picSave"
        Me.picSave.Size = New System.Drawing.Size(22, 22)
        Me.picSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSave.TabIndex = 893
        Me.picSave.TabStop = False
        '
        'picLoad
        '
        Me.picLoad.Location = New System.Drawing.Point(637, 426)
        Me.picLoad.Name = "picLoad"
        Me.picLoad.Size = New System.Drawing.Size(22, 22)
        Me.picLoad.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLoad.TabIndex = 892
        Me.picLoad.TabStop = False
        '
        'btnLoadConfig
        '
        Me.btnLoadConfig.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig.Location = New System.Drawing.Point(513, 424)
        Me.btnLoadConfig.Name = "btnLoadConfig"
        Me.btnLoadConfig.Size = New System.Drawing.Size(118, 25)
        Me.btnLoadConfig.TabIndex = 891
        Me.btnLoadConfig.Text = "Load Config File"
        Me.btnLoadConfig.UseVisualStyleBackColor = False
        '
        'btnCompareConfig
        '
        Me.btnCompareConfig.BackColor = System.Drawing.SystemColors.Control
        Me.btnCompareConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompareConfig.Location = New System.Drawing.Point(513, 486)
        Me.btnCompareConfig.Name = "btnCompareConfig"
        Me.btnCompareConfig.Size = New System.Drawing.Size(118, 25)
        Me.btnCompareConfig.TabIndex = 890
        Me.btnCompareConfig.Text = "Compare Config Files"
        Me.btnCompareConfig.UseVisualStyleBackColor = False
        '
        'btnSaveConfig
        '
        Me.btnSaveConfig.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveConfig.Location = New System.Drawing.Point(513, 454)
        Me.btnSaveConfig.Name = "btnSaveConfig"
        Me.btnSaveConfig.Size = New System.Drawing.Size(118, 25)
        Me.btnSaveConfig.TabIndex = 889
        Me.btnSaveConfig.Text = "Save Config File"
        Me.btnSaveConfig.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Black", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(203, 266)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(310, 50)
        Me.Label4.TabIndex = 888
        Me.Label4.Text = "to Start Design"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Black", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(58, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(565, 50)
        Me.Label3.TabIndex = 887
        Me.Label3.Text = "not applicable to this device"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Black", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(105, 218)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(506, 50)
        Me.Label2.TabIndex = 886
        Me.Label2.Text = "Use Design Wizard Below"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Black", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(157, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(381, 50)
        Me.Label1.TabIndex = 885
        Me.Label1.Text = "Register Map View"
        '
        'btnWriteAllRegister
        '
        Me.btnWriteAllRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnWriteAllRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteAllRegister.Location = New System.Drawing.Point(512, 393)
        Me.btnWriteAllRegister.Name = "btnWriteAllRegister"
        Me.btnWriteAllRegister.Size = New System.Drawing.Size(119, 25)
        Me.btnWriteAllRegister.TabIndex = 900
        Me.btnWriteAllRegister.Text = "Write All Registers"
        Me.btnWriteAllRegister.UseVisualStyleBackColor = False
        '
        'btnReadAllRegister
        '
        Me.btnReadAllRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnReadAllRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadAllRegister.Location = New System.Drawing.Point(512, 366)
        Me.btnReadAllRegister.Name = "btnReadAllRegister"
        Me.btnReadAllRegister.Size = New System.Drawing.Size(119, 25)
        Me.btnReadAllRegister.TabIndex = 899
        Me.btnReadAllRegister.Text = "Read All Registers"
        Me.btnReadAllRegister.UseVisualStyleBackColor = False
        '
        'ManhattanSVIDRegMapNonPMBusUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnWriteAllRegister)
        Me.Controls.Add(Me.btnReadAllRegister)
        Me.Controls.Add(Me.lblPassFail)
        Me.Controls.Add(Me.picSave)
        Me.Controls.Add(Me.picLoad)
        Me.Controls.Add(Me.btnLoadConfig)
        Me.Controls.Add(Me.btnCompareConfig)
        Me.Controls.Add(Me.btnSaveConfig)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ManhattanSVIDRegMapNonPMBusUC"
        Me.Size = New System.Drawing.Size(717, 560)
        CType(Me.picSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPassFail As System.Windows.Forms.Label
    Friend WithEvents picSave As System.Windows.Forms.PictureBox
    Friend WithEvents picLoad As System.Windows.Forms.PictureBox
    Friend WithEvents btnLoadConfig As System.Windows.Forms.Button
    Friend WithEvents btnCompareConfig As System.Windows.Forms.Button
    Friend WithEvents btnSaveConfig As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnWriteAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnReadAllRegister As System.Windows.Forms.Button

End Class
