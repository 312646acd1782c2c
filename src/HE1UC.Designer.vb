<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HE1UC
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
        Me.lblLast3rdDatax = New System.Windows.Forms.Label()
        Me.lblLast3rdCommandx = New System.Windows.Forms.Label()
        Me.txtLast3rdSVIDData = New System.Windows.Forms.TextBox()
        Me.txtLast3rdSVIDCommand = New System.Windows.Forms.TextBox()
        Me.lblLast3rdSVIDData = New System.Windows.Forms.Label()
        Me.lblLast3rdSVIDCommand = New System.Windows.Forms.Label()
        Me.lblLast4thDatax = New System.Windows.Forms.Label()
        Me.lblLast4thCommandx = New System.Windows.Forms.Label()
        Me.txtLast4thSVIDData = New System.Windows.Forms.TextBox()
        Me.txtLast4thSVIDCommand = New System.Windows.Forms.TextBox()
        Me.lblLast4thSVIDData = New System.Windows.Forms.Label()
        Me.lblLast4thSVIDCommand = New System.Windows.Forms.Label()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.picRead = New System.Windows.Forms.PictureBox()
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.grpAcadiaR1BE1 = New System.Windows.Forms.GroupBox()
        Me.grpAcadiaR0AE1 = New System.Windows.Forms.GroupBox()
        Me.lblLastSVIDDatax = New System.Windows.Forms.Label()
        Me.lblLastSVIDCommandx = New System.Windows.Forms.Label()
        Me.txtLastSVIDData = New System.Windows.Forms.TextBox()
        Me.txtLastSVIDCommand = New System.Windows.Forms.TextBox()
        Me.lblLastSVIDData = New System.Windows.Forms.Label()
        Me.lblLastSVIDCommand = New System.Windows.Forms.Label()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAcadiaR1BE1.SuspendLayout()
        Me.grpAcadiaR0AE1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLast3rdDatax
        '
        Me.lblLast3rdDatax.AutoSize = True
        Me.lblLast3rdDatax.Location = New System.Drawing.Point(168, 47)
        Me.lblLast3rdDatax.Name = "lblLast3rdDatax"
        Me.lblLast3rdDatax.Size = New System.Drawing.Size(12, 13)
        Me.lblLast3rdDatax.TabIndex = 974
        Me.lblLast3rdDatax.Text = "x"
        '
        'lblLast3rdCommandx
        '
        Me.lblLast3rdCommandx.AutoSize = True
        Me.lblLast3rdCommandx.Location = New System.Drawing.Point(168, 22)
        Me.lblLast3rdCommandx.Name = "lblLast3rdCommandx"
        Me.lblLast3rdCommandx.Size = New System.Drawing.Size(12, 13)
        Me.lblLast3rdCommandx.TabIndex = 973
        Me.lblLast3rdCommandx.Text = "x"
        '
        'txtLast3rdSVIDData
        '
        Me.txtLast3rdSVIDData.Location = New System.Drawing.Point(183, 44)
        Me.txtLast3rdSVIDData.Name = "txtLast3rdSVIDData"
        Me.txtLast3rdSVIDData.Size = New System.Drawing.Size(54, 20)
        Me.txtLast3rdSVIDData.TabIndex = 972
        Me.txtLast3rdSVIDData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLast3rdSVIDCommand
        '
        Me.txtLast3rdSVIDCommand.Location = New System.Drawing.Point(183, 19)
        Me.txtLast3rdSVIDCommand.Name = "txtLast3rdSVIDCommand"
        Me.txtLast3rdSVIDCommand.Size = New System.Drawing.Size(54, 20)
        Me.txtLast3rdSVIDCommand.TabIndex = 971
        Me.txtLast3rdSVIDCommand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLast3rdSVIDData
        '
        Me.lblLast3rdSVIDData.AutoSize = True
        Me.lblLast3rdSVIDData.Location = New System.Drawing.Point(15, 47)
        Me.lblLast3rdSVIDData.Name = "lblLast3rdSVIDData"
        Me.lblLast3rdSVIDData.Size = New System.Drawing.Size(111, 13)
        Me.lblLast3rdSVIDData.TabIndex = 970
        Me.lblLast3rdSVIDData.Text = "3rd to Last SVID Data"
        '
        'lblLast3rdSVIDCommand
        '
        Me.lblLast3rdSVIDCommand.AutoSize = True
        Me.lblLast3rdSVIDCommand.Location = New System.Drawing.Point(15, 22)
        Me.lblLast3rdSVIDCommand.Name = "lblLast3rdSVIDCommand"
        Me.lblLast3rdSVIDCommand.Size = New System.Drawing.Size(135, 13)
        Me.lblLast3rdSVIDCommand.TabIndex = 969
        Me.lblLast3rdSVIDCommand.Text = "3rd to Last SVID Command"
        '
        'lblLast4thDatax
        '
        Me.lblLast4thDatax.AutoSize = True
        Me.lblLast4thDatax.Location = New System.Drawing.Point(168, 111)
        Me.lblLast4thDatax.Name = "lblLast4thDatax"
        Me.lblLast4thDatax.Size = New System.Drawing.Size(12, 13)
        Me.lblLast4thDatax.TabIndex = 968
        Me.lblLast4thDatax.Text = "x"
        '
        'lblLast4thCommandx
        '
        Me.lblLast4thCommandx.AutoSize = True
        Me.lblLast4thCommandx.Location = New System.Drawing.Point(168, 86)
        Me.lblLast4thCommandx.Name = "lblLast4thCommandx"
        Me.lblLast4thCommandx.Size = New System.Drawing.Size(12, 13)
        Me.lblLast4thCommandx.TabIndex = 967
        Me.lblLast4thCommandx.Text = "x"
        '
        'txtLast4thSVIDData
        '
        Me.txtLast4thSVIDData.Location = New System.Drawing.Point(183, 108)
        Me.txtLast4thSVIDData.Name = "txtLast4thSVIDData"
        Me.txtLast4thSVIDData.Size = New System.Drawing.Size(54, 20)
        Me.txtLast4thSVIDData.TabIndex = 966
        Me.txtLast4thSVIDData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLast4thSVIDCommand
        '
        Me.txtLast4thSVIDCommand.Location = New System.Drawing.Point(183, 83)
        Me.txtLast4thSVIDCommand.Name = "txtLast4thSVIDCommand"
        Me.txtLast4thSVIDCommand.Size = New System.Drawing.Size(54, 20)
        Me.txtLast4thSVIDCommand.TabIndex = 965
        Me.txtLast4thSVIDCommand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLast4thSVIDData
        '
        Me.lblLast4thSVIDData.AutoSize = True
        Me.lblLast4thSVIDData.Location = New System.Drawing.Point(15, 111)
        Me.lblLast4thSVIDData.Name = "lblLast4thSVIDData"
        Me.lblLast4thSVIDData.Size = New System.Drawing.Size(111, 13)
        Me.lblLast4thSVIDData.TabIndex = 964
        Me.lblLast4thSVIDData.Text = "4th to Last SVID Data"
        '
        'lblLast4thSVIDCommand
        '
        Me.lblLast4thSVIDCommand.AutoSize = True
        Me.lblLast4thSVIDCommand.Location = New System.Drawing.Point(15, 86)
        Me.lblLast4thSVIDCommand.Name = "lblLast4thSVIDCommand"
        Me.lblLast4thSVIDCommand.Size = New System.Drawing.Size(135, 13)
        Me.lblLast4thSVIDCommand.TabIndex = 963
        Me.lblLast4thSVIDCommand.Text = "4th to Last SVID Command"
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(206, 410)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 962
        Me.picWrite.TabStop = False
        Me.picWrite.Visible = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(96, 410)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 961
        Me.picRead.TabStop = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 152)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 237)
        Me.txtHelp.TabIndex = 960
        Me.txtHelp.Text = ""
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(32, 407)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 959
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(142, 407)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnWrite.TabIndex = 958
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        Me.btnWrite.Visible = False
        '
        'grpAcadiaR1BE1
        '
        Me.grpAcadiaR1BE1.Controls.Add(Me.lblLast4thSVIDCommand)
        Me.grpAcadiaR1BE1.Controls.Add(Me.lblLast3rdDatax)
        Me.grpAcadiaR1BE1.Controls.Add(Me.lblLast4thSVIDData)
        Me.grpAcadiaR1BE1.Controls.Add(Me.lblLast3rdCommandx)
        Me.grpAcadiaR1BE1.Controls.Add(Me.txtLast4thSVIDCommand)
        Me.grpAcadiaR1BE1.Controls.Add(Me.txtLast3rdSVIDData)
        Me.grpAcadiaR1BE1.Controls.Add(Me.txtLast4thSVIDData)
        Me.grpAcadiaR1BE1.Controls.Add(Me.txtLast3rdSVIDCommand)
        Me.grpAcadiaR1BE1.Controls.Add(Me.lblLast4thCommandx)
        Me.grpAcadiaR1BE1.Controls.Add(Me.lblLast3rdSVIDData)
        Me.grpAcadiaR1BE1.Controls.Add(Me.lblLast4thDatax)
        Me.grpAcadiaR1BE1.Controls.Add(Me.lblLast3rdSVIDCommand)
        Me.grpAcadiaR1BE1.Location = New System.Drawing.Point(3, 3)
        Me.grpAcadiaR1BE1.Name = "grpAcadiaR1BE1"
        Me.grpAcadiaR1BE1.Size = New System.Drawing.Size(254, 143)
        Me.grpAcadiaR1BE1.TabIndex = 975
        Me.grpAcadiaR1BE1.TabStop = False
        '
        'grpAcadiaR0AE1
        '
        Me.grpAcadiaR0AE1.Controls.Add(Me.lblLastSVIDDatax)
        Me.grpAcadiaR0AE1.Controls.Add(Me.lblLastSVIDCommandx)
        Me.grpAcadiaR0AE1.Controls.Add(Me.txtLastSVIDData)
        Me.grpAcadiaR0AE1.Controls.Add(Me.txtLastSVIDCommand)
        Me.grpAcadiaR0AE1.Controls.Add(Me.lblLastSVIDData)
        Me.grpAcadiaR0AE1.Controls.Add(Me.lblLastSVIDCommand)
        Me.grpAcadiaR0AE1.Location = New System.Drawing.Point(3, 152)
        Me.grpAcadiaR0AE1.Name = "grpAcadiaR0AE1"
        Me.grpAcadiaR0AE1.Size = New System.Drawing.Size(254, 74)
        Me.grpAcadiaR0AE1.TabIndex = 976
        Me.grpAcadiaR0AE1.TabStop = False
        '
        'lblLastSVIDDatax
        '
        Me.lblLastSVIDDatax.AutoSize = True
        Me.lblLastSVIDDatax.Location = New System.Drawing.Point(168, 47)
        Me.lblLastSVIDDatax.Name = "lblLastSVIDDatax"
        Me.lblLastSVIDDatax.Size = New System.Drawing.Size(12, 13)
        Me.lblLastSVIDDatax.TabIndex = 974
        Me.lblLastSVIDDatax.Text = "x"
        '
        'lblLastSVIDCommandx
        '
        Me.lblLastSVIDCommandx.AutoSize = True
        Me.lblLastSVIDCommandx.Location = New System.Drawing.Point(168, 22)
        Me.lblLastSVIDCommandx.Name = "lblLastSVIDCommandx"
        Me.lblLastSVIDCommandx.Size = New System.Drawing.Size(12, 13)
        Me.lblLastSVIDCommandx.TabIndex = 973
        Me.lblLastSVIDCommandx.Text = "x"
        '
        'txtLastSVIDData
        '
        Me.txtLastSVIDData.Location = New System.Drawing.Point(183, 44)
        Me.txtLastSVIDData.Name = "txtLastSVIDData"
        Me.txtLastSVIDData.Size = New System.Drawing.Size(54, 20)
        Me.txtLastSVIDData.TabIndex = 972
        Me.txtLastSVIDData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLastSVIDCommand
        '
        Me.txtLastSVIDCommand.Location = New System.Drawing.Point(183, 19)
        Me.txtLastSVIDCommand.Name = "txtLastSVIDCommand"
        Me.txtLastSVIDCommand.Size = New System.Drawing.Size(54, 20)
        Me.txtLastSVIDCommand.TabIndex = 971
        Me.txtLastSVIDCommand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLastSVIDData
        '
        Me.lblLastSVIDData.AutoSize = True
        Me.lblLastSVIDData.Location = New System.Drawing.Point(15, 47)
        Me.lblLastSVIDData.Name = "lblLastSVIDData"
        Me.lblLastSVIDData.Size = New System.Drawing.Size(81, 13)
        Me.lblLastSVIDData.TabIndex = 970
        Me.lblLastSVIDData.Text = "Last SVID Data"
        '
        'lblLastSVIDCommand
        '
        Me.lblLastSVIDCommand.AutoSize = True
        Me.lblLastSVIDCommand.Location = New System.Drawing.Point(15, 22)
        Me.lblLastSVIDCommand.Name = "lblLastSVIDCommand"
        Me.lblLastSVIDCommand.Size = New System.Drawing.Size(105, 13)
        Me.lblLastSVIDCommand.TabIndex = 969
        Me.lblLastSVIDCommand.Text = "Last SVID Command"
        '
        'HE1UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.grpAcadiaR0AE1)
        Me.Controls.Add(Me.grpAcadiaR1BE1)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.btnWrite)
        Me.Name = "HE1UC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAcadiaR1BE1.ResumeLayout(False)
        Me.grpAcadiaR1BE1.PerformLayout()
        Me.grpAcadiaR0AE1.ResumeLayout(False)
        Me.grpAcadiaR0AE1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblLast3rdDatax As System.Windows.Forms.Label
    Friend WithEvents lblLast3rdCommandx As System.Windows.Forms.Label
    Friend WithEvents txtLast3rdSVIDData As System.Windows.Forms.TextBox
    Friend WithEvents txtLast3rdSVIDCommand As System.Windows.Forms.TextBox
    Friend WithEvents lblLast3rdSVIDData As System.Windows.Forms.Label
    Friend WithEvents lblLast3rdSVIDCommand As System.Windows.Forms.Label
    Friend WithEvents lblLast4thDatax As System.Windows.Forms.Label
    Friend WithEvents lblLast4thCommandx As System.Windows.Forms.Label
    Friend WithEvents txtLast4thSVIDData As System.Windows.Forms.TextBox
    Friend WithEvents txtLast4thSVIDCommand As System.Windows.Forms.TextBox
    Friend WithEvents lblLast4thSVIDData As System.Windows.Forms.Label
    Friend WithEvents lblLast4thSVIDCommand As System.Windows.Forms.Label
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents grpAcadiaR1BE1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpAcadiaR0AE1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLastSVIDDatax As System.Windows.Forms.Label
    Friend WithEvents lblLastSVIDCommandx As System.Windows.Forms.Label
    Friend WithEvents txtLastSVIDData As System.Windows.Forms.TextBox
    Friend WithEvents txtLastSVIDCommand As System.Windows.Forms.TextBox
    Friend WithEvents lblLastSVIDData As System.Windows.Forms.Label
    Friend WithEvents lblLastSVIDCommand As System.Windows.Forms.Label

End Class
