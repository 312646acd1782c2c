<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManhattanSVIDR1IoutTemeletryCorrectionFactor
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
        Me.txtProjectName = New System.Windows.Forms.TextBox()
        Me.lblPasswordString = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudCorrectionFactor = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.nudCorrectionFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtProjectName
        '
        Me.txtProjectName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtProjectName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProjectName.Location = New System.Drawing.Point(164, 12)
        Me.txtProjectName.MaxLength = 100
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Size = New System.Drawing.Size(164, 27)
        Me.txtProjectName.TabIndex = 0
        Me.txtProjectName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPasswordString
        '
        Me.lblPasswordString.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPasswordString.AutoSize = True
        Me.lblPasswordString.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordString.Location = New System.Drawing.Point(48, 14)
        Me.lblPasswordString.Name = "lblPasswordString"
        Me.lblPasswordString.Size = New System.Drawing.Size(108, 20)
        Me.lblPasswordString.TabIndex = 1
        Me.lblPasswordString.Text = "Project Name:"
        Me.lblPasswordString.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(145, 135)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 32)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Correction Factor:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'nudCorrectionFactor
        '
        Me.nudCorrectionFactor.DecimalPlaces = 3
        Me.nudCorrectionFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCorrectionFactor.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudCorrectionFactor.Location = New System.Drawing.Point(164, 49)
        Me.nudCorrectionFactor.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudCorrectionFactor.Name = "nudCorrectionFactor"
        Me.nudCorrectionFactor.Size = New System.Drawing.Size(73, 26)
        Me.nudCorrectionFactor.TabIndex = 6
        Me.nudCorrectionFactor.Value = New Decimal(New Integer() {1000, 0, 0, 196608})
        Me.nudCorrectionFactor.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(390, 26)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "NOTE: Correction Factor can improve Iout Telemetry accuracy for some designs. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            If no correc" & _
    "tion is needed, use 1.000. "
        Me.Label2.Visible = False
        '
        'ManhattanSVIDR1IoutTemeletryCorrectionFactor
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 183)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudCorrectionFactor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtProjectName)
        Me.Controls.Add(Me.lblPasswordString)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ManhattanSVIDR1IoutTemeletryCorrectionFactor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Project Name"
        Me.TopMost = True
        CType(Me.nudCorrectionFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtProjectName As System.Windows.Forms.TextBox
    Friend WithEvents lblPasswordString As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudCorrectionFactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
