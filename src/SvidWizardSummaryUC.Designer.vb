<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SvidWizardSummaryUC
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
        Me.lvwSummary1 = New System.Windows.Forms.ListView()
        Me.Item = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Settings = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwSummary2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'lvwSummary1
        '
        Me.lvwSummary1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Item, Me.Settings})
        Me.lvwSummary1.FullRowSelect = true
        Me.lvwSummary1.GridLines = true
        Me.lvwSummary1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSummary1.Location = New System.Drawing.Point(3, 1)
        Me.lvwSummary1.Name = "lvwSummary1"
        Me.lvwSummary1.Size = New System.Drawing.Size(389, 456)
        Me.lvwSummary1.TabIndex = 739
        Me.lvwSummary1.UseCompatibleStateImageBehavior = false
        Me.lvwSummary1.View = System.Windows.Forms.View.Details
        '
        'Item
        '
        Me.Item.Text = "Register"
        Me.Item.Width = 165
        '
        'Settings
        '
        Me.Settings.Text = "Register Decoded"
        Me.Settings.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Settings.Width = 220
        '
        'lvwSummary2
        '
        Me.lvwSummary2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwSummary2.FullRowSelect = true
        Me.lvwSummary2.GridLines = true
        Me.lvwSummary2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSummary2.Location = New System.Drawing.Point(396, 1)
        Me.lvwSummary2.Name = "lvwSummary2"
        Me.lvwSummary2.Size = New System.Drawing.Size(389, 456)
        Me.lvwSummary2.TabIndex = 740
        Me.lvwSummary2.UseCompatibleStateImageBehavior = false
        Me.lvwSummary2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Register"
        Me.ColumnHeader1.Width = 165
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Register Decoded"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 220
        '
        'SvidWizardSummaryUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Controls.Add(Me.lvwSummary2)
        Me.Controls.Add(Me.lvwSummary1)
        Me.DoubleBuffered = true
        Me.Name = "SvidWizardSummaryUC"
        Me.Size = New System.Drawing.Size(787, 459)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents lvwSummary1 As System.Windows.Forms.ListView
    Friend WithEvents Item As System.Windows.Forms.ColumnHeader
    Friend WithEvents Settings As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwSummary2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader

End Class
