<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigFileConverter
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
        Me.cboSourceFamily = New System.Windows.Forms.ComboBox()
        Me.cboTargetFamily = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cboSourceFamily
        '
        Me.cboSourceFamily.FormattingEnabled = True
        Me.cboSourceFamily.Items.AddRange(New Object() {"Acadia", "AcadiaR1", "AcadiaR2", "ManhattanSVID", "ManhattanSVIDR1", "Rocky", "RockyR2"})
        Me.cboSourceFamily.Location = New System.Drawing.Point(12, 39)
        Me.cboSourceFamily.Name = "cboSourceFamily"
        Me.cboSourceFamily.Size = New System.Drawing.Size(186, 21)
        Me.cboSourceFamily.TabIndex = 0
        Me.cboSourceFamily.Text = "Acadia"
        '
        'cboTargetFamily
        '
        Me.cboTargetFamily.FormattingEnabled = True
        Me.cboTargetFamily.Items.AddRange(New Object() {"Acadia", "AcadiaR1", "AcadiaR2", "ManhattanSVID", "ManhattanSVIDR1", "Rocky", "RockyR2"})
        Me.cboTargetFamily.Location = New System.Drawing.Point(12, 96)
        Me.cboTargetFamily.Name = "cboTargetFamily"
        Me.cboTargetFamily.Size = New System.Drawing.Size(186, 21)
        Me.cboTargetFamily.TabIndex = 1
        Me.cboTargetFamily.Text = "AcadiaR2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Source Device Family"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Target Device Family"
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(12, 142)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(186, 49)
        Me.btnConvert.TabIndex = 4
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'ConfigFileConverter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(214, 203)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboTargetFamily)
        Me.Controls.Add(Me.cboSourceFamily)
        Me.Name = "ConfigFileConverter"
        Me.Text = "ConfigFileConverter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboSourceFamily As System.Windows.Forms.ComboBox
    Friend WithEvents cboTargetFamily As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnConvert As System.Windows.Forms.Button
End Class
