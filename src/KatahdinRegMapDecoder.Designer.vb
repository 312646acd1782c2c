<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinRegMapDecoder
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwRegDecode = New System.Windows.Forms.ListView()
        Me.Register = New System.Windows.Forms.ColumnHeader()
        Me.RegisterValue = New System.Windows.Forms.ColumnHeader()
        Me.RegisterDecoded = New System.Windows.Forms.ColumnHeader()
        Me.btnExportToXLS = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwRegDecode
        '
        Me.lvwRegDecode.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Register, Me.RegisterValue, Me.RegisterDecoded})
        Me.lvwRegDecode.FullRowSelect = True
        Me.lvwRegDecode.GridLines = True
        Me.lvwRegDecode.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRegDecode.Location = New System.Drawing.Point(11, 12)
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
        Me.RegisterValue.Width = 85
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
        Me.btnExportToXLS.Location = New System.Drawing.Point(251, 539)
        Me.btnExportToXLS.Name = "btnExportToXLS"
        Me.btnExportToXLS.Size = New System.Drawing.Size(106, 30)
        Me.btnExportToXLS.TabIndex = 855
        Me.btnExportToXLS.Text = "Export to Excel File"
        Me.btnExportToXLS.UseVisualStyleBackColor = False
        '
        'KatahdinRegMapDecoder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 575)
        Me.Controls.Add(Me.btnExportToXLS)
        Me.Controls.Add(Me.lvwRegDecode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KatahdinRegMapDecoder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Katahdin Register Map Decoder"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwRegDecode As System.Windows.Forms.ListView
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents RegisterValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents RegisterDecoded As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnExportToXLS As System.Windows.Forms.Button
End Class
