<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C1BUC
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
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.txtMfrMask = New System.Windows.Forms.TextBox()
        Me.txtCmlMask = New System.Windows.Forms.TextBox()
        Me.txtTemperatureMask = New System.Windows.Forms.TextBox()
        Me.txtInputMask = New System.Windows.Forms.TextBox()
        Me.txtIoutMask = New System.Windows.Forms.TextBox()
        Me.lblAlertResponseProtocol = New System.Windows.Forms.Label()
        Me.txtVoutMask = New System.Windows.Forms.TextBox()
        Me.lblMfrMask = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.picRead = New System.Windows.Forms.PictureBox()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 228)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 172)
        Me.txtHelp.TabIndex = 833
        Me.txtHelp.Text = ""
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(46, 416)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 832
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'txtMfrMask
        '
        Me.txtMfrMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMfrMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMfrMask.Location = New System.Drawing.Point(198, 189)
        Me.txtMfrMask.MaxLength = 2
        Me.txtMfrMask.Name = "txtMfrMask"
        Me.txtMfrMask.Size = New System.Drawing.Size(35, 22)
        Me.txtMfrMask.TabIndex = 861
        Me.txtMfrMask.Text = "00"
        Me.txtMfrMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCmlMask
        '
        Me.txtCmlMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCmlMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCmlMask.Location = New System.Drawing.Point(199, 158)
        Me.txtCmlMask.MaxLength = 2
        Me.txtCmlMask.Name = "txtCmlMask"
        Me.txtCmlMask.Size = New System.Drawing.Size(35, 22)
        Me.txtCmlMask.TabIndex = 860
        Me.txtCmlMask.Text = "00"
        Me.txtCmlMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTemperatureMask
        '
        Me.txtTemperatureMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTemperatureMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemperatureMask.Location = New System.Drawing.Point(198, 127)
        Me.txtTemperatureMask.MaxLength = 2
        Me.txtTemperatureMask.Name = "txtTemperatureMask"
        Me.txtTemperatureMask.Size = New System.Drawing.Size(35, 22)
        Me.txtTemperatureMask.TabIndex = 859
        Me.txtTemperatureMask.Text = "00"
        Me.txtTemperatureMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInputMask
        '
        Me.txtInputMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInputMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInputMask.Location = New System.Drawing.Point(199, 96)
        Me.txtInputMask.MaxLength = 2
        Me.txtInputMask.Name = "txtInputMask"
        Me.txtInputMask.Size = New System.Drawing.Size(35, 22)
        Me.txtInputMask.TabIndex = 858
        Me.txtInputMask.Text = "00"
        Me.txtInputMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIoutMask
        '
        Me.txtIoutMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIoutMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIoutMask.Location = New System.Drawing.Point(200, 65)
        Me.txtIoutMask.MaxLength = 2
        Me.txtIoutMask.Name = "txtIoutMask"
        Me.txtIoutMask.Size = New System.Drawing.Size(35, 22)
        Me.txtIoutMask.TabIndex = 857
        Me.txtIoutMask.Text = "00"
        Me.txtIoutMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAlertResponseProtocol
        '
        Me.lblAlertResponseProtocol.AutoSize = True
        Me.lblAlertResponseProtocol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlertResponseProtocol.Location = New System.Drawing.Point(198, 16)
        Me.lblAlertResponseProtocol.Name = "lblAlertResponseProtocol"
        Me.lblAlertResponseProtocol.Size = New System.Drawing.Size(37, 15)
        Me.lblAlertResponseProtocol.TabIndex = 856
        Me.lblAlertResponseProtocol.Text = "Mask"
        '
        'txtVoutMask
        '
        Me.txtVoutMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVoutMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoutMask.Location = New System.Drawing.Point(199, 34)
        Me.txtVoutMask.MaxLength = 2
        Me.txtVoutMask.Name = "txtVoutMask"
        Me.txtVoutMask.Size = New System.Drawing.Size(35, 22)
        Me.txtVoutMask.TabIndex = 855
        Me.txtVoutMask.Text = "00"
        Me.txtVoutMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMfrMask
        '
        Me.lblMfrMask.AutoSize = True
        Me.lblMfrMask.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMfrMask.Location = New System.Drawing.Point(30, 192)
        Me.lblMfrMask.Name = "lblMfrMask"
        Me.lblMfrMask.Size = New System.Drawing.Size(166, 15)
        Me.lblMfrMask.TabIndex = 854
        Me.lblMfrMask.Text = "STATUS_MFR_SPECIFIC"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(100, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 15)
        Me.Label3.TabIndex = 853
        Me.Label3.Text = "STATUS_CML"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(27, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(169, 15)
        Me.Label8.TabIndex = 852
        Me.Label8.Text = "STATUS_TEMPERATURE"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(88, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 15)
        Me.Label6.TabIndex = 851
        Me.Label6.Text = "STATUS_INPUT"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(97, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 15)
        Me.Label4.TabIndex = 850
        Me.Label4.Text = "STATUS_IOUT"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(93, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 15)
        Me.Label1.TabIndex = 849
        Me.Label1.Text = "STATUS_VOUT"
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(156, 416)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnWrite.TabIndex = 862
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(220, 419)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 864
        Me.picWrite.TabStop = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(110, 419)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 863
        Me.picRead.TabStop = False
        '
        'C1BUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.txtMfrMask)
        Me.Controls.Add(Me.txtCmlMask)
        Me.Controls.Add(Me.txtTemperatureMask)
        Me.Controls.Add(Me.txtInputMask)
        Me.Controls.Add(Me.txtIoutMask)
        Me.Controls.Add(Me.lblAlertResponseProtocol)
        Me.Controls.Add(Me.txtVoutMask)
        Me.Controls.Add(Me.lblMfrMask)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnRead)
        Me.Name = "C1BUC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents txtMfrMask As System.Windows.Forms.TextBox
    Friend WithEvents txtCmlMask As System.Windows.Forms.TextBox
    Friend WithEvents txtTemperatureMask As System.Windows.Forms.TextBox
    Friend WithEvents txtInputMask As System.Windows.Forms.TextBox
    Friend WithEvents txtIoutMask As System.Windows.Forms.TextBox
    Friend WithEvents lblAlertResponseProtocol As System.Windows.Forms.Label
    Friend WithEvents txtVoutMask As System.Windows.Forms.TextBox
    Friend WithEvents lblMfrMask As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox

End Class
