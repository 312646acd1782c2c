<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FloatingStatusForm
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
        Me.components = New System.ComponentModel.Container()
        Me.lvwStatus = New System.Windows.Forms.ListView()
        Me.colLoop = New System.Windows.Forms.ColumnHeader()
        Me.colVin = New System.Windows.Forms.ColumnHeader()
        Me.colIin = New System.Windows.Forms.ColumnHeader()
        Me.colVout = New System.Windows.Forms.ColumnHeader()
        Me.colIout = New System.Windows.Forms.ColumnHeader()
        Me.colTemp = New System.Windows.Forms.ColumnHeader()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lvwStatus
        '
        Me.lvwStatus.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colLoop, Me.colVin, Me.colIin, Me.colVout, Me.colIout, Me.colTemp})
        Me.lvwStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwStatus.FullRowSelect = True
        Me.lvwStatus.Location = New System.Drawing.Point(0, 0)
        Me.lvwStatus.Name = "lvwStatus"
        Me.lvwStatus.Size = New System.Drawing.Size(374, 112)
        Me.lvwStatus.TabIndex = 0
        Me.lvwStatus.UseCompatibleStateImageBehavior = False
        Me.lvwStatus.View = System.Windows.Forms.View.Details
        '
        'colLoop
        '
        Me.colLoop.Text = "Loop"
        Me.colLoop.Width = 84
        '
        'colVin
        '
        Me.colVin.Text = "Vin"
        Me.colVin.Width = 55
        '
        'colIin
        '
        Me.colIin.Text = "Iin"
        Me.colIin.Width = 55
        '
        'colVout
        '
        Me.colVout.Text = "Vout"
        Me.colVout.Width = 60
        '
        'colIout
        '
        Me.colIout.Text = "Iout"
        Me.colIout.Width = 60
        '
        'colTemp
        '
        Me.colTemp.Text = "Temp"
        Me.colTemp.Width = 50
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'FloatingStatusForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 112)
        Me.Controls.Add(Me.lvwStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "FloatingStatusForm"
        Me.ShowInTaskbar = False
        Me.Text = "Status"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwStatus As System.Windows.Forms.ListView
    Friend WithEvents colLoop As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVin As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIin As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVout As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIout As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTemp As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
