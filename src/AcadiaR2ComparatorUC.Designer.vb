<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadiaR2ComparatorUC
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grp1 = New System.Windows.Forms.GroupBox
        Me.dgvRegisterMap = New System.Windows.Forms.DataGridView
        Me.btnLoadMicFile = New System.Windows.Forms.Button
        Me.btnLoadConfigFile = New System.Windows.Forms.Button
        Me.btnReadRegisters = New System.Windows.Forms.Button
        Me.grp1.SuspendLayout()
        CType(Me.dgvRegisterMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp1
        '
        Me.grp1.BackColor = System.Drawing.Color.White
        Me.grp1.Controls.Add(Me.dgvRegisterMap)
        Me.grp1.Controls.Add(Me.btnLoadMicFile)
        Me.grp1.Controls.Add(Me.btnLoadConfigFile)
        Me.grp1.Controls.Add(Me.btnReadRegisters)
        Me.grp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp1.ForeColor = System.Drawing.Color.Black
        Me.grp1.Location = New System.Drawing.Point(3, 3)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(439, 457)
        Me.grp1.TabIndex = 743
        Me.grp1.TabStop = False
        '
        'dgvRegisterMap
        '
        Me.dgvRegisterMap.AllowUserToResizeColumns = False
        Me.dgvRegisterMap.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegisterMap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRegisterMap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRegisterMap.Location = New System.Drawing.Point(4, 21)
        Me.dgvRegisterMap.Name = "dgvRegisterMap"
        Me.dgvRegisterMap.ReadOnly = True
        Me.dgvRegisterMap.RowHeadersVisible = False
        Me.dgvRegisterMap.Size = New System.Drawing.Size(431, 374)
        Me.dgvRegisterMap.TabIndex = 915
        '
        'btnLoadMicFile
        '
        Me.btnLoadMicFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadMicFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadMicFile.Location = New System.Drawing.Point(287, 411)
        Me.btnLoadMicFile.Name = "btnLoadMicFile"
        Me.btnLoadMicFile.Size = New System.Drawing.Size(100, 27)
        Me.btnLoadMicFile.TabIndex = 762
        Me.btnLoadMicFile.Text = "Load MIC File"
        Me.btnLoadMicFile.UseVisualStyleBackColor = False
        '
        'btnLoadConfigFile
        '
        Me.btnLoadConfigFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadConfigFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfigFile.Location = New System.Drawing.Point(169, 411)
        Me.btnLoadConfigFile.Name = "btnLoadConfigFile"
        Me.btnLoadConfigFile.Size = New System.Drawing.Size(100, 27)
        Me.btnLoadConfigFile.TabIndex = 761
        Me.btnLoadConfigFile.Text = "Load Config. File"
        Me.btnLoadConfigFile.UseVisualStyleBackColor = False
        '
        'btnReadRegisters
        '
        Me.btnReadRegisters.BackColor = System.Drawing.SystemColors.Control
        Me.btnReadRegisters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadRegisters.Location = New System.Drawing.Point(51, 411)
        Me.btnReadRegisters.Name = "btnReadRegisters"
        Me.btnReadRegisters.Size = New System.Drawing.Size(100, 27)
        Me.btnReadRegisters.TabIndex = 760
        Me.btnReadRegisters.Text = "Read Registers"
        Me.btnReadRegisters.UseVisualStyleBackColor = False
        '
        'AcadiaComparatorUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grp1)
        Me.Name = "AcadiaComparatorUC"
        Me.Size = New System.Drawing.Size(445, 463)
        Me.grp1.ResumeLayout(False)
        CType(Me.dgvRegisterMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRegisterMap As System.Windows.Forms.DataGridView
    Friend WithEvents btnLoadMicFile As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfigFile As System.Windows.Forms.Button
    Friend WithEvents btnReadRegisters As System.Windows.Forms.Button

End Class
