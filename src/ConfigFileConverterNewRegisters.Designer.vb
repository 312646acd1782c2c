<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigFileConverterNewRegisters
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSaveRegister = New System.Windows.Forms.Button()
        Me.txtRegisterDecoder = New System.Windows.Forms.TextBox()
        Me.lblRegName = New System.Windows.Forms.Label()
        Me.lblValueHex = New System.Windows.Forms.Label()
        Me.lblTreeAddress = New System.Windows.Forms.Label()
        Me.nudTreeValue = New System.Windows.Forms.NumericUpDown()
        Me.lblRegisterCounter = New System.Windows.Forms.Label()
        Me.btnSkipRegister = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnSaveRegister)
        Me.Panel1.Controls.Add(Me.txtRegisterDecoder)
        Me.Panel1.Controls.Add(Me.lblRegName)
        Me.Panel1.Controls.Add(Me.lblValueHex)
        Me.Panel1.Controls.Add(Me.lblTreeAddress)
        Me.Panel1.Controls.Add(Me.nudTreeValue)
        Me.Panel1.Location = New System.Drawing.Point(12, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 135)
        Me.Panel1.TabIndex = 896
        '
        'btnSaveRegister
        '
        Me.btnSaveRegister.Location = New System.Drawing.Point(3, 96)
        Me.btnSaveRegister.Name = "btnSaveRegister"
        Me.btnSaveRegister.Size = New System.Drawing.Size(208, 34)
        Me.btnSaveRegister.TabIndex = 898
        Me.btnSaveRegister.Text = "Save Register Value"
        Me.btnSaveRegister.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnSaveRegister, "Save the current register value.")
        Me.btnSaveRegister.UseVisualStyleBackColor = True
        '
        'txtRegisterDecoder
        '
        Me.txtRegisterDecoder.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.txtRegisterDecoder.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisterDecoder.Location = New System.Drawing.Point(-1, 45)
        Me.txtRegisterDecoder.Multiline = True
        Me.txtRegisterDecoder.Name = "txtRegisterDecoder"
        Me.txtRegisterDecoder.ReadOnly = True
        Me.txtRegisterDecoder.Size = New System.Drawing.Size(216, 45)
        Me.txtRegisterDecoder.TabIndex = 365
        Me.txtRegisterDecoder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRegName
        '
        Me.lblRegName.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegName.ForeColor = System.Drawing.Color.Blue
        Me.lblRegName.Location = New System.Drawing.Point(0, 2)
        Me.lblRegName.Name = "lblRegName"
        Me.lblRegName.Size = New System.Drawing.Size(215, 15)
        Me.lblRegName.TabIndex = 364
        Me.lblRegName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValueHex
        '
        Me.lblValueHex.AutoSize = True
        Me.lblValueHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValueHex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValueHex.Location = New System.Drawing.Point(170, 22)
        Me.lblValueHex.Name = "lblValueHex"
        Me.lblValueHex.Size = New System.Drawing.Size(41, 15)
        Me.lblValueHex.TabIndex = 363
        Me.lblValueHex.Text = "x0000"
        Me.lblValueHex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTreeAddress
        '
        Me.lblTreeAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTreeAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTreeAddress.Location = New System.Drawing.Point(0, 22)
        Me.lblTreeAddress.Name = "lblTreeAddress"
        Me.lblTreeAddress.Size = New System.Drawing.Size(111, 15)
        Me.lblTreeAddress.TabIndex = 278
        Me.lblTreeAddress.Text = "0x70-71[8:0]"
        Me.lblTreeAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTreeValue
        '
        Me.nudTreeValue.Location = New System.Drawing.Point(114, 21)
        Me.nudTreeValue.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudTreeValue.Name = "nudTreeValue"
        Me.nudTreeValue.Size = New System.Drawing.Size(52, 20)
        Me.nudTreeValue.TabIndex = 279
        Me.nudTreeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRegisterCounter
        '
        Me.lblRegisterCounter.AutoSize = True
        Me.lblRegisterCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisterCounter.Location = New System.Drawing.Point(30, 9)
        Me.lblRegisterCounter.Name = "lblRegisterCounter"
        Me.lblRegisterCounter.Size = New System.Drawing.Size(176, 25)
        Me.lblRegisterCounter.TabIndex = 897
        Me.lblRegisterCounter.Text = "New Register 0/0"
        '
        'btnSkipRegister
        '
        Me.btnSkipRegister.Location = New System.Drawing.Point(140, 218)
        Me.btnSkipRegister.Name = "btnSkipRegister"
        Me.btnSkipRegister.Size = New System.Drawing.Size(84, 32)
        Me.btnSkipRegister.TabIndex = 898
        Me.btnSkipRegister.Text = "Skip Register"
        Me.ToolTip1.SetToolTip(Me.btnSkipRegister, "Skipping a register will use the default value.")
        Me.btnSkipRegister.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'ConfigFileConverterNewRegisters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(241, 262)
        Me.Controls.Add(Me.btnSkipRegister)
        Me.Controls.Add(Me.lblRegisterCounter)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ConfigFileConverterNewRegisters"
        Me.Text = "ConfigFileConverterNewRegisters"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSaveRegister As System.Windows.Forms.Button
    Friend WithEvents txtRegisterDecoder As System.Windows.Forms.TextBox
    Friend WithEvents lblRegName As System.Windows.Forms.Label
    Friend WithEvents lblValueHex As System.Windows.Forms.Label
    Friend WithEvents lblTreeAddress As System.Windows.Forms.Label
    Friend WithEvents nudTreeValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRegisterCounter As System.Windows.Forms.Label
    Friend WithEvents btnSkipRegister As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
