<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C33UC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C33UC))
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.nudFsw = New System.Windows.Forms.NumericUpDown()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.picRead = New System.Windows.Forms.PictureBox()
        Me.radExp1 = New System.Windows.Forms.RadioButton()
        Me.radExp0 = New System.Windows.Forms.RadioButton()
        Me.lblLinearFormatExponent = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.cboFsw = New System.Windows.Forms.ComboBox()
        Me.picFswWarning = New System.Windows.Forms.PictureBox()
        CType(Me.nudFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFswWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrequency.ForeColor = System.Drawing.Color.Black
        Me.lblFrequency.Location = New System.Drawing.Point(152, 18)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(48, 24)
        Me.lblFrequency.TabIndex = 910
        Me.lblFrequency.Text = "KHz"
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(156, 416)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnWrite.TabIndex = 909
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 150)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 250)
        Me.txtHelp.TabIndex = 908
        Me.txtHelp.Text = ""
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(46, 416)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 907
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'nudFsw
        '
        Me.nudFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFsw.Location = New System.Drawing.Point(69, 16)
        Me.nudFsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudFsw.Name = "nudFsw"
        Me.nudFsw.Size = New System.Drawing.Size(80, 29)
        Me.nudFsw.TabIndex = 913
        Me.nudFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFsw.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(220, 419)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 915
        Me.picWrite.TabStop = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(110, 419)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 914
        Me.picRead.TabStop = False
        '
        'radExp1
        '
        Me.radExp1.AutoSize = True
        Me.radExp1.Location = New System.Drawing.Point(139, 84)
        Me.radExp1.Name = "radExp1"
        Me.radExp1.Size = New System.Drawing.Size(31, 17)
        Me.radExp1.TabIndex = 917
        Me.radExp1.Text = "1"
        Me.radExp1.UseVisualStyleBackColor = True
        '
        'radExp0
        '
        Me.radExp0.AutoSize = True
        Me.radExp0.Checked = True
        Me.radExp0.Location = New System.Drawing.Point(70, 84)
        Me.radExp0.Name = "radExp0"
        Me.radExp0.Size = New System.Drawing.Size(31, 17)
        Me.radExp0.TabIndex = 916
        Me.radExp0.TabStop = True
        Me.radExp0.Text = "0"
        Me.radExp0.UseVisualStyleBackColor = True
        '
        'lblLinearFormatExponent
        '
        Me.lblLinearFormatExponent.AutoSize = True
        Me.lblLinearFormatExponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinearFormatExponent.Location = New System.Drawing.Point(42, 60)
        Me.lblLinearFormatExponent.Name = "lblLinearFormatExponent"
        Me.lblLinearFormatExponent.Size = New System.Drawing.Size(161, 15)
        Me.lblLinearFormatExponent.TabIndex = 918
        Me.lblLinearFormatExponent.Text = "Linear Format Exponent"
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(20, 117)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(222, 30)
        Me.lblWarning.TabIndex = 919
        Me.lblWarning.Text = "The range of switching frequency " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is from 200KHz to 2MHz."
        Me.lblWarning.Visible = False
        '
        'cboFsw
        '
        Me.cboFsw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.cboFsw.FormattingEnabled = True
        Me.cboFsw.Items.AddRange(New Object() {"166", "180", "196", "215", "239", "251", "268", "302", "306", "356", "387", "403", "414", "429", "444", "462", "480", "505", "522", "545", "571", "607", "632", "667", "706", "750", "762", "800", "813", "857", "923", "978", "1021", "1091", "1171", "1333", "1454"})
        Me.cboFsw.Location = New System.Drawing.Point(70, 16)
        Me.cboFsw.Name = "cboFsw"
        Me.cboFsw.Size = New System.Drawing.Size(80, 32)
        Me.cboFsw.TabIndex = 920
        Me.cboFsw.Visible = False
        '
        'picFswWarning
        '
        Me.picFswWarning.Image = CType(resources.GetObject("picFswWarning.Image"), System.Drawing.Image)
        Me.picFswWarning.Location = New System.Drawing.Point(45, 22)
        Me.picFswWarning.Name = "picFswWarning"
        Me.picFswWarning.Size = New System.Drawing.Size(17, 15)
        Me.picFswWarning.TabIndex = 1106
        Me.picFswWarning.TabStop = False
        Me.picFswWarning.Visible = False
        '
        'C33UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.picFswWarning)
        Me.Controls.Add(Me.cboFsw)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.lblLinearFormatExponent)
        Me.Controls.Add(Me.radExp1)
        Me.Controls.Add(Me.radExp0)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.nudFsw)
        Me.Controls.Add(Me.lblFrequency)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnRead)
        Me.Name = "C33UC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.nudFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFswWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents nudFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents radExp1 As System.Windows.Forms.RadioButton
    Friend WithEvents radExp0 As System.Windows.Forms.RadioButton
    Friend WithEvents lblLinearFormatExponent As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents cboFsw As System.Windows.Forms.ComboBox
    Friend WithEvents picFswWarning As System.Windows.Forms.PictureBox

End Class
