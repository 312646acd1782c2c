<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinRegisterMapUC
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.chkExpandAll = New System.Windows.Forms.CheckBox()
        Me.trvRegister = New System.Windows.Forms.TreeView()
        Me.txtTreeDescription = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtRegisterDecoder = New System.Windows.Forms.TextBox()
        Me.lblRegName = New System.Windows.Forms.Label()
        Me.lblValueHex = New System.Windows.Forms.Label()
        Me.btnTreeRead = New System.Windows.Forms.Button()
        Me.lblTreeAddress = New System.Windows.Forms.Label()
        Me.btnTreeWrite = New System.Windows.Forms.Button()
        Me.nudTreeValue = New System.Windows.Forms.NumericUpDown()
        Me.txtRegisterData = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnWriteRegister = New System.Windows.Forms.Button()
        Me.btnReadRegister = New System.Windows.Forms.Button()
        Me.txtRegisterAddress = New System.Windows.Forms.TextBox()
        Me.btnSaveConfigFile = New System.Windows.Forms.Button()
        Me.btnReadAllRegister = New System.Windows.Forms.Button()
        Me.btnWriteAllRegister = New System.Windows.Forms.Button()
        Me.btnLoadConfigFile = New System.Windows.Forms.Button()
        Me.tssMessage = New System.Windows.Forms.Label()
        Me.tssSync = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkExpandAll
        '
        Me.chkExpandAll.AutoSize = True
        Me.chkExpandAll.Location = New System.Drawing.Point(83, 9)
        Me.chkExpandAll.Name = "chkExpandAll"
        Me.chkExpandAll.Size = New System.Drawing.Size(76, 17)
        Me.chkExpandAll.Text = "Expand All"
        '
        'trvRegister
        '
        Me.trvRegister.HideSelection = False
        Me.trvRegister.Location = New System.Drawing.Point(3, 34)
        Me.trvRegister.Name = "trvRegister"
        Me.trvRegister.Size = New System.Drawing.Size(195, 403)
        '
        'txtTreeDescription
        '
        Me.txtTreeDescription.BackColor = System.Drawing.Color.White
        Me.txtTreeDescription.Location = New System.Drawing.Point(3, 443)
        Me.txtTreeDescription.Multiline = True
        Me.txtTreeDescription.Name = "txtTreeDescription"
        Me.txtTreeDescription.ReadOnly = True
        Me.txtTreeDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTreeDescription.Size = New System.Drawing.Size(195, 86)
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtRegisterDecoder)
        Me.Panel1.Controls.Add(Me.lblRegName)
        Me.Panel1.Controls.Add(Me.lblValueHex)
        Me.Panel1.Controls.Add(Me.btnTreeRead)
        Me.Panel1.Controls.Add(Me.lblTreeAddress)
        Me.Panel1.Controls.Add(Me.btnTreeWrite)
        Me.Panel1.Controls.Add(Me.nudTreeValue)
        Me.Panel1.Location = New System.Drawing.Point(204, 394)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 135)
        '
        'txtRegisterDecoder
        '
        Me.txtRegisterDecoder.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRegisterDecoder.Location = New System.Drawing.Point(-1, 45)
        Me.txtRegisterDecoder.Multiline = True
        Me.txtRegisterDecoder.Name = "txtRegisterDecoder"
        Me.txtRegisterDecoder.ReadOnly = True
        Me.txtRegisterDecoder.Size = New System.Drawing.Size(216, 45)
        '
        'lblRegName
        '
        Me.lblRegName.Location = New System.Drawing.Point(0, 2)
        Me.lblRegName.Name = "lblRegName"
        Me.lblRegName.Size = New System.Drawing.Size(215, 15)
        Me.lblRegName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValueHex
        '
        Me.lblValueHex.Location = New System.Drawing.Point(170, 23)
        Me.lblValueHex.Name = "lblValueHex"
        Me.lblValueHex.Size = New System.Drawing.Size(41, 15)
        Me.lblValueHex.Text = "x0000"
        '
        'btnTreeRead
        '
        Me.btnTreeRead.Enabled = False
        Me.btnTreeRead.Location = New System.Drawing.Point(39, 98)
        Me.btnTreeRead.Name = "btnTreeRead"
        Me.btnTreeRead.Size = New System.Drawing.Size(59, 27)
        Me.btnTreeRead.Text = "Read"
        '
        'lblTreeAddress
        '
        Me.lblTreeAddress.Location = New System.Drawing.Point(3, 22)
        Me.lblTreeAddress.Name = "lblTreeAddress"
        Me.lblTreeAddress.Size = New System.Drawing.Size(107, 16)
        '
        'btnTreeWrite
        '
        Me.btnTreeWrite.Enabled = False
        Me.btnTreeWrite.Location = New System.Drawing.Point(116, 98)
        Me.btnTreeWrite.Name = "btnTreeWrite"
        Me.btnTreeWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnTreeWrite.Text = "Write"
        '
        'nudTreeValue
        '
        Me.nudTreeValue.Location = New System.Drawing.Point(116, 22)
        Me.nudTreeValue.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTreeValue.Name = "nudTreeValue"
        Me.nudTreeValue.Size = New System.Drawing.Size(52, 20)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(446, 392)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.Text = "Addr"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(496, 392)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 16)
        Me.Label34.Text = "Data"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(434, 413)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 16)
        Me.Label22.Text = "x"
        '
        'txtRegisterAddress
        '
        Me.txtRegisterAddress.Location = New System.Drawing.Point(450, 410)
        Me.txtRegisterAddress.MaxLength = 2
        Me.txtRegisterAddress.Name = "txtRegisterAddress"
        Me.txtRegisterAddress.Size = New System.Drawing.Size(29, 22)
        Me.txtRegisterAddress.Text = "10"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(484, 413)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 16)
        Me.Label23.Text = "x"
        '
        'txtRegisterData
        '
        Me.txtRegisterData.Location = New System.Drawing.Point(500, 410)
        Me.txtRegisterData.MaxLength = 2
        Me.txtRegisterData.Name = "txtRegisterData"
        Me.txtRegisterData.Size = New System.Drawing.Size(29, 22)
        Me.txtRegisterData.Text = "10"
        '
        'btnWriteRegister
        '
        Me.btnWriteRegister.Location = New System.Drawing.Point(536, 408)
        Me.btnWriteRegister.Name = "btnWriteRegister"
        Me.btnWriteRegister.Size = New System.Drawing.Size(25, 25)
        Me.btnWriteRegister.Text = "W"
        '
        'btnReadRegister
        '
        Me.btnReadRegister.Location = New System.Drawing.Point(567, 408)
        Me.btnReadRegister.Name = "btnReadRegister"
        Me.btnReadRegister.Size = New System.Drawing.Size(25, 25)
        Me.btnReadRegister.Text = "R"
        '
        'btnReadAllRegister
        '
        Me.btnReadAllRegister.Location = New System.Drawing.Point(610, 394)
        Me.btnReadAllRegister.Name = "btnReadAllRegister"
        Me.btnReadAllRegister.Size = New System.Drawing.Size(92, 25)
        Me.btnReadAllRegister.Text = "Read All Reg"
        '
        'btnWriteAllRegister
        '
        Me.btnWriteAllRegister.Location = New System.Drawing.Point(610, 421)
        Me.btnWriteAllRegister.Name = "btnWriteAllRegister"
        Me.btnWriteAllRegister.Size = New System.Drawing.Size(92, 25)
        Me.btnWriteAllRegister.Text = "Write All Reg"
        '
        'btnLoadConfigFile
        '
        Me.btnLoadConfigFile.Location = New System.Drawing.Point(610, 448)
        Me.btnLoadConfigFile.Name = "btnLoadConfigFile"
        Me.btnLoadConfigFile.Size = New System.Drawing.Size(92, 25)
        Me.btnLoadConfigFile.Text = "Load Config File"
        '
        'btnSaveConfigFile
        '
        Me.btnSaveConfigFile.Location = New System.Drawing.Point(610, 475)
        Me.btnSaveConfigFile.Name = "btnSaveConfigFile"
        Me.btnSaveConfigFile.Size = New System.Drawing.Size(92, 25)
        Me.btnSaveConfigFile.Text = "Save Config File"
        '
        'tssSync
        '
        Me.tssSync.BackColor = System.Drawing.Color.Yellow
        Me.tssSync.Location = New System.Drawing.Point(514, 484)
        Me.tssSync.Name = "tssSync"
        Me.tssSync.Size = New System.Drawing.Size(83, 20)
        Me.tssSync.Text = "Off Sync"
        Me.tssSync.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tssMessage
        '
        Me.tssMessage.BackColor = System.Drawing.Color.White
        Me.tssMessage.Location = New System.Drawing.Point(426, 509)
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(171, 20)
        Me.tssMessage.Text = "Ready"
        '
        'KatahdinRegisterMapUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tssSync)
        Me.Controls.Add(Me.txtRegisterData)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnWriteRegister)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tssMessage)
        Me.Controls.Add(Me.btnReadRegister)
        Me.Controls.Add(Me.txtRegisterAddress)
        Me.Controls.Add(Me.btnLoadConfigFile)
        Me.Controls.Add(Me.btnWriteAllRegister)
        Me.Controls.Add(Me.btnSaveConfigFile)
        Me.Controls.Add(Me.btnReadAllRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkExpandAll)
        Me.Controls.Add(Me.trvRegister)
        Me.Controls.Add(Me.txtTreeDescription)
        Me.Name = "KatahdinRegisterMapUC"
        Me.Size = New System.Drawing.Size(707, 532)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkExpandAll As System.Windows.Forms.CheckBox
    Friend WithEvents trvRegister As System.Windows.Forms.TreeView
    Friend WithEvents txtTreeDescription As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtRegisterDecoder As System.Windows.Forms.TextBox
    Friend WithEvents lblRegName As System.Windows.Forms.Label
    Friend WithEvents lblValueHex As System.Windows.Forms.Label
    Friend WithEvents btnTreeRead As System.Windows.Forms.Button
    Friend WithEvents lblTreeAddress As System.Windows.Forms.Label
    Friend WithEvents btnTreeWrite As System.Windows.Forms.Button
    Friend WithEvents nudTreeValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRegisterData As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnWriteRegister As System.Windows.Forms.Button
    Friend WithEvents btnReadRegister As System.Windows.Forms.Button
    Friend WithEvents txtRegisterAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveConfigFile As System.Windows.Forms.Button
    Friend WithEvents btnReadAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnWriteAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfigFile As System.Windows.Forms.Button
    Friend WithEvents tssMessage As System.Windows.Forms.Label
    Friend WithEvents tssSync As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
