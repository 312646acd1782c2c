<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyATBTests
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
        Me.lvwATBSignals = New System.Windows.Forms.ListView
        Me.Block = New System.Windows.Forms.ColumnHeader
        Me.Register = New System.Windows.Forms.ColumnHeader
        Me.pgB = New System.Windows.Forms.ColumnHeader
        Me.pbC = New System.Windows.Forms.ColumnHeader
        Me.pgD = New System.Windows.Forms.ColumnHeader
        Me.pgL = New System.Windows.Forms.ColumnHeader
        Me.btnUpdateTest = New System.Windows.Forms.Button
        Me.picWrite = New System.Windows.Forms.PictureBox
        Me.tbcATB = New System.Windows.Forms.TabControl
        Me.tabATBSignals = New System.Windows.Forms.TabPage
        Me.tabControlBuses = New System.Windows.Forms.TabPage
        Me.lvwControlBuses = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcATB.SuspendLayout()
        Me.tabATBSignals.SuspendLayout()
        Me.tabControlBuses.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwATBSignals
        '
        Me.lvwATBSignals.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Block, Me.Register, Me.pgB, Me.pbC, Me.pgD, Me.pgL})
        Me.lvwATBSignals.FullRowSelect = True
        Me.lvwATBSignals.GridLines = True
        Me.lvwATBSignals.Location = New System.Drawing.Point(0, 1)
        Me.lvwATBSignals.Name = "lvwATBSignals"
        Me.lvwATBSignals.Size = New System.Drawing.Size(633, 394)
        Me.lvwATBSignals.TabIndex = 846
        Me.lvwATBSignals.UseCompatibleStateImageBehavior = False
        Me.lvwATBSignals.View = System.Windows.Forms.View.Details
        '
        'Block
        '
        Me.Block.Text = "Blcok"
        Me.Block.Width = 160
        '
        'Register
        '
        Me.Register.Text = "Reg"
        Me.Register.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Register.Width = 40
        '
        'pgB
        '
        Me.pgB.Text = "ABT1 1p8"
        Me.pgB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pgB.Width = 100
        '
        'pbC
        '
        Me.pbC.Text = "ATB2 1p8"
        Me.pbC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pbC.Width = 100
        '
        'pgD
        '
        Me.pgD.Text = "ATB1 5p0"
        Me.pgD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pgD.Width = 100
        '
        'pgL
        '
        Me.pgL.Text = "ATB2 5p0"
        Me.pgL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pgL.Width = 100
        '
        'btnUpdateTest
        '
        Me.btnUpdateTest.BackColor = System.Drawing.Color.White
        Me.btnUpdateTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateTest.Location = New System.Drawing.Point(246, 441)
        Me.btnUpdateTest.Name = "btnUpdateTest"
        Me.btnUpdateTest.Size = New System.Drawing.Size(121, 30)
        Me.btnUpdateTest.TabIndex = 847
        Me.btnUpdateTest.Text = "Update Test Register"
        Me.btnUpdateTest.UseVisualStyleBackColor = False
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(372, 446)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 865
        Me.picWrite.TabStop = False
        '
        'tbcATB
        '
        Me.tbcATB.Controls.Add(Me.tabATBSignals)
        Me.tbcATB.Controls.Add(Me.tabControlBuses)
        Me.tbcATB.Location = New System.Drawing.Point(0, 0)
        Me.tbcATB.Name = "tbcATB"
        Me.tbcATB.SelectedIndex = 0
        Me.tbcATB.Size = New System.Drawing.Size(640, 423)
        Me.tbcATB.TabIndex = 866
        '
        'tabATBSignals
        '
        Me.tabATBSignals.Controls.Add(Me.lvwATBSignals)
        Me.tabATBSignals.Location = New System.Drawing.Point(4, 22)
        Me.tabATBSignals.Name = "tabATBSignals"
        Me.tabATBSignals.Padding = New System.Windows.Forms.Padding(3)
        Me.tabATBSignals.Size = New System.Drawing.Size(632, 397)
        Me.tabATBSignals.TabIndex = 0
        Me.tabATBSignals.Text = "ATB Signals"
        Me.tabATBSignals.UseVisualStyleBackColor = True
        '
        'tabControlBuses
        '
        Me.tabControlBuses.Controls.Add(Me.lvwControlBuses)
        Me.tabControlBuses.Location = New System.Drawing.Point(4, 22)
        Me.tabControlBuses.Name = "tabControlBuses"
        Me.tabControlBuses.Padding = New System.Windows.Forms.Padding(3)
        Me.tabControlBuses.Size = New System.Drawing.Size(632, 397)
        Me.tabControlBuses.TabIndex = 1
        Me.tabControlBuses.Text = "Control Buses"
        Me.tabControlBuses.UseVisualStyleBackColor = True
        '
        'lvwControlBuses
        '
        Me.lvwControlBuses.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvwControlBuses.FullRowSelect = True
        Me.lvwControlBuses.GridLines = True
        Me.lvwControlBuses.Location = New System.Drawing.Point(139, 1)
        Me.lvwControlBuses.Name = "lvwControlBuses"
        Me.lvwControlBuses.Size = New System.Drawing.Size(355, 394)
        Me.lvwControlBuses.TabIndex = 847
        Me.lvwControlBuses.UseCompatibleStateImageBehavior = False
        Me.lvwControlBuses.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Register Name"
        Me.ColumnHeader1.Width = 160
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Reset"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 40
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Analog Core Name"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 120
        '
        'RockyATBTests
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 485)
        Me.Controls.Add(Me.tbcATB)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.btnUpdateTest)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RockyATBTests"
        Me.Text = "ATBTests"
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcATB.ResumeLayout(False)
        Me.tabATBSignals.ResumeLayout(False)
        Me.tabControlBuses.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwATBSignals As System.Windows.Forms.ListView
    Friend WithEvents Block As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents pgB As System.Windows.Forms.ColumnHeader
    Friend WithEvents pbC As System.Windows.Forms.ColumnHeader
    Friend WithEvents pgD As System.Windows.Forms.ColumnHeader
    Friend WithEvents pgL As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUpdateTest As System.Windows.Forms.Button
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents tbcATB As System.Windows.Forms.TabControl
    Friend WithEvents tabATBSignals As System.Windows.Forms.TabPage
    Friend WithEvents tabControlBuses As System.Windows.Forms.TabPage
    Friend WithEvents lvwControlBuses As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
