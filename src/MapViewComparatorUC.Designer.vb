<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MapViewComparatorUC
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.dgvRegisterMap = New System.Windows.Forms.DataGridView()
        Me.grp1.SuspendLayout()
        CType(Me.dgvRegisterMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp1
        '
        Me.grp1.BackColor = System.Drawing.Color.White
        Me.grp1.Controls.Add(Me.dgvRegisterMap)
        Me.grp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp1.ForeColor = System.Drawing.Color.Black
        Me.grp1.Location = New System.Drawing.Point(3, 3)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(509, 400)
        Me.grp1.TabIndex = 743
        Me.grp1.TabStop = False
        '
        'dgvRegisterMap
        '
        Me.dgvRegisterMap.AllowUserToResizeColumns = False
        Me.dgvRegisterMap.AllowUserToResizeRows = False
        Me.dgvRegisterMap.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegisterMap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvRegisterMap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRegisterMap.Location = New System.Drawing.Point(8, 21)
        Me.dgvRegisterMap.Name = "dgvRegisterMap"
        Me.dgvRegisterMap.ReadOnly = True
        Me.dgvRegisterMap.RowHeadersVisible = False
        Me.dgvRegisterMap.Size = New System.Drawing.Size(495, 360)
        Me.dgvRegisterMap.TabIndex = 915
        '
        'MapViewComparatorUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grp1)
        Me.Name = "MapViewComparatorUC"
        Me.Size = New System.Drawing.Size(515, 415)
        Me.grp1.ResumeLayout(False)
        CType(Me.dgvRegisterMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRegisterMap As System.Windows.Forms.DataGridView


End Class
