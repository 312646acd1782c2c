<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeldaraRegMapDecoder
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
        Me.lvwRegDecode = New System.Windows.Forms.ListView()
        Me.Register = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RegisterValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RegisterDecoded = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnExportToXLS = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwRegDecode
        '
        Me.lvwRegDecode.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Register, Me.RegisterValue, Me.RegisterDecoded})
        Me.lvwRegDecode.FullRowSelect = True
        Me.lvwRegDecode.GridLines = True
        Me.lvwRegDecode.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRegDecode.Location = New System.Drawing.Point(12, 12)
        Me.lvwRegDecode.Name = "lvwRegDecode"
        Me.lvwRegDecode.Size = New System.Drawing.Size(591, 521)
        Me.lvwRegDecode.TabIndex = 738
        Me.lvwRegDecode.UseCompatibleStateImageBehavior = False
        Me.lvwRegDecode.View = System.Windows.Forms.View.Details
        '
        'Register
        '
        Me.Register.Text = "Register"
        Me.Register.Width = 194
        '
        'RegisterValue
        '
        Me.RegisterValue.Text = "Register Value"
        Me.RegisterValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RegisterValue.Width = 94
        '
        'RegisterDecoded
        '
        Me.RegisterDecoded.Text = "Register Decoded"
        Me.RegisterDecoded.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RegisterDecoded.Width = 308
        '
        'btnExportToXLS
        '
        Me.btnExportToXLS.BackColor = System.Drawing.Color.White
        Me.btnExportToXLS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToXLS.Location = New System.Drawing.Point(253, 539)
        Me.btnExportToXLS.Name = "btnExportToXLS"
        Me.btnExportToXLS.Size = New System.Drawing.Size(106, 30)
        Me.btnExportToXLS.TabIndex = 855
        Me.btnExportToXLS.Text = "Export to Excel File"
        Me.btnExportToXLS.UseVisualStyleBackColor = False
        '
        'MeldaraRegMapDecoder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 577)
        Me.Controls.Add(Me.btnExportToXLS)
        Me.Controls.Add(Me.lvwRegDecode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MeldaraRegMapDecoder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meldara Register Map Decoder"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwRegDecode As System.Windows.Forms.ListView
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents RegisterValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents RegisterDecoded As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnExportToXLS As System.Windows.Forms.Button
End Class
