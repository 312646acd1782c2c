<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinDVID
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
        Me.cboSrSlow = New System.Windows.Forms.ComboBox()
        Me.lblSrSlow = New System.Windows.Forms.Label()
        Me.lblSrFast = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudSrFast = New System.Windows.Forms.NumericUpDown()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.nudSrFast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboSrSlow
        '
        Me.cboSrSlow.FormattingEnabled = True
        Me.cboSrSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        Me.cboSrSlow.Location = New System.Drawing.Point(133, 210)
        Me.cboSrSlow.Name = "cboSrSlow"
        Me.cboSrSlow.Size = New System.Drawing.Size(63, 21)
        Me.cboSrSlow.TabIndex = 875
        '
        'lblSrSlow
        '
        Me.lblSrSlow.AutoSize = True
        Me.lblSrSlow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSrSlow.Location = New System.Drawing.Point(198, 214)
        Me.lblSrSlow.Name = "lblSrSlow"
        Me.lblSrSlow.Size = New System.Drawing.Size(47, 13)
        Me.lblSrSlow.TabIndex = 874
        Me.lblSrSlow.Text = "5 mV/us"
        Me.lblSrSlow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSrFast
        '
        Me.lblSrFast.AutoSize = True
        Me.lblSrFast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSrFast.Location = New System.Drawing.Point(198, 187)
        Me.lblSrFast.Name = "lblSrFast"
        Me.lblSrFast.Size = New System.Drawing.Size(53, 13)
        Me.lblSrFast.TabIndex = 873
        Me.lblSrFast.Text = "10 mV/us"
        Me.lblSrFast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(38, 212)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 15)
        Me.Label2.TabIndex = 872
        Me.Label2.Text = "Slew Rate Slow"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(42, 185)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 15)
        Me.Label1.TabIndex = 870
        Me.Label1.Text = "Slew Rate Fast"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSrFast
        '
        Me.nudSrFast.Location = New System.Drawing.Point(133, 183)
        Me.nudSrFast.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSrFast.Name = "nudSrFast"
        Me.nudSrFast.Size = New System.Drawing.Size(63, 20)
        Me.nudSrFast.TabIndex = 871
        Me.nudSrFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(162, 255)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 877
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(52, 255)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 876
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.SlewRate
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(287, 165)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 879
        Me.PictureBox1.TabStop = False
        '
        'KatahdinDVID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(288, 290)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cboSrSlow)
        Me.Controls.Add(Me.lblSrSlow)
        Me.Controls.Add(Me.lblSrFast)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudSrFast)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KatahdinDVID"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Katahdin DVID"
        CType(Me.nudSrFast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboSrSlow As System.Windows.Forms.ComboBox
    Friend WithEvents lblSrSlow As System.Windows.Forms.Label
    Friend WithEvents lblSrFast As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudSrFast As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
