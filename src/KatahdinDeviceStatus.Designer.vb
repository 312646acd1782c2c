<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinDeviceStatus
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
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Vcc", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Vin", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gainsboro, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Iin", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Vout", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gainsboro, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Iout", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Ø1", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gainsboro, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Ø2", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Ø3", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gainsboro, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Power State", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Ext R Ratio", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gainsboro, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Silicon Ver", ""}, -1, System.Drawing.Color.Empty, System.Drawing.SystemColors.Window, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Temp", ""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Me.grpLoop1FailCode = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label326 = New System.Windows.Forms.Label()
        Me.Label327 = New System.Windows.Forms.Label()
        Me.Label325 = New System.Windows.Forms.Label()
        Me.Label319 = New System.Windows.Forms.Label()
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Label323 = New System.Windows.Forms.Label()
        Me.Label322 = New System.Windows.Forms.Label()
        Me.lvwGeneral = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.btnClearFaults = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grpLoop1FailCode.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLoop1FailCode
        '
        Me.grpLoop1FailCode.BackColor = System.Drawing.Color.White
        Me.grpLoop1FailCode.Controls.Add(Me.Label2)
        Me.grpLoop1FailCode.Controls.Add(Me.Label1)
        Me.grpLoop1FailCode.Controls.Add(Me.Label13)
        Me.grpLoop1FailCode.Controls.Add(Me.Label326)
        Me.grpLoop1FailCode.Controls.Add(Me.Label327)
        Me.grpLoop1FailCode.Controls.Add(Me.Label325)
        Me.grpLoop1FailCode.Controls.Add(Me.Label319)
        Me.grpLoop1FailCode.Controls.Add(Me.Label324)
        Me.grpLoop1FailCode.Controls.Add(Me.Label323)
        Me.grpLoop1FailCode.Controls.Add(Me.Label322)
        Me.grpLoop1FailCode.Location = New System.Drawing.Point(167, 12)
        Me.grpLoop1FailCode.Name = "grpLoop1FailCode"
        Me.grpLoop1FailCode.Size = New System.Drawing.Size(139, 220)
        Me.grpLoop1FailCode.TabIndex = 760
        Me.grpLoop1FailCode.TabStop = False
        Me.grpLoop1FailCode.Text = "Loop 1 Fail Code"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(40, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 332
        Me.Label2.Text = "Driver 2 Fault"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(40, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 331
        Me.Label1.Text = "Driver 1 Fault"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(40, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 330
        Me.Label13.Text = "Over Temp"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label326
        '
        Me.Label326.AutoSize = True
        Me.Label326.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label326.Location = New System.Drawing.Point(40, 60)
        Me.Label326.Name = "Label326"
        Me.Label326.Size = New System.Drawing.Size(54, 13)
        Me.Label326.TabIndex = 321
        Me.Label326.Text = "Vout High"
        Me.Label326.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label327
        '
        Me.Label327.AutoSize = True
        Me.Label327.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label327.Location = New System.Drawing.Point(40, 42)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(67, 13)
        Me.Label327.TabIndex = 320
        Me.Label327.Text = "Over Current"
        Me.Label327.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label325
        '
        Me.Label325.AutoSize = True
        Me.Label325.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label325.Location = New System.Drawing.Point(40, 78)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(52, 13)
        Me.Label325.TabIndex = 322
        Me.Label325.Text = "Vout Low"
        Me.Label325.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label319.Location = New System.Drawing.Point(40, 114)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(52, 13)
        Me.Label319.TabIndex = 328
        Me.Label319.Text = "3.3V Low"
        Me.Label319.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label324
        '
        Me.Label324.AutoSize = True
        Me.Label324.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label324.Location = New System.Drawing.Point(40, 96)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(49, 13)
        Me.Label324.TabIndex = 323
        Me.Label324.Text = "12V Low"
        Me.Label324.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label323
        '
        Me.Label323.AutoSize = True
        Me.Label323.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label323.Location = New System.Drawing.Point(40, 132)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(63, 13)
        Me.Label323.TabIndex = 324
        Me.Label323.Text = "Phase Fault"
        Me.Label323.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label322
        '
        Me.Label322.AutoSize = True
        Me.Label322.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label322.Location = New System.Drawing.Point(40, 150)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(89, 13)
        Me.Label322.TabIndex = 325
        Me.Label322.Text = "Slow Overcurrent"
        Me.Label322.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvwGeneral
        '
        Me.lvwGeneral.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwGeneral.FullRowSelect = True
        Me.lvwGeneral.GridLines = True
        Me.lvwGeneral.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwGeneral.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16, ListViewItem17, ListViewItem18, ListViewItem19, ListViewItem20, ListViewItem21, ListViewItem22})
        Me.lvwGeneral.Location = New System.Drawing.Point(12, 12)
        Me.lvwGeneral.Name = "lvwGeneral"
        Me.lvwGeneral.Size = New System.Drawing.Size(139, 235)
        Me.lvwGeneral.TabIndex = 789
        Me.lvwGeneral.UseCompatibleStateImageBehavior = False
        Me.lvwGeneral.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Register"
        Me.ColumnHeader1.Width = 73
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 61
        '
        'btnClearFaults
        '
        Me.btnClearFaults.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearFaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearFaults.Location = New System.Drawing.Point(112, 253)
        Me.btnClearFaults.Name = "btnClearFaults"
        Me.btnClearFaults.Size = New System.Drawing.Size(92, 25)
        Me.btnClearFaults.TabIndex = 790
        Me.btnClearFaults.Text = "Clear Faults"
        Me.btnClearFaults.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.GripMargin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 294)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(316, 20)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 791
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.BackColor = System.Drawing.Color.White
        Me.tssMessage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssMessage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssMessage.Margin = New System.Windows.Forms.Padding(0)
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(301, 20)
        Me.tssMessage.Spring = True
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KatahdinDeviceStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 314)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnClearFaults)
        Me.Controls.Add(Me.lvwGeneral)
        Me.Controls.Add(Me.grpLoop1FailCode)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KatahdinDeviceStatus"
        Me.Text = "Katahdin Device Status"
        Me.grpLoop1FailCode.ResumeLayout(False)
        Me.grpLoop1FailCode.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpLoop1FailCode As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label326 As System.Windows.Forms.Label
    Friend WithEvents Label327 As System.Windows.Forms.Label
    Friend WithEvents Label325 As System.Windows.Forms.Label
    Friend WithEvents Label319 As System.Windows.Forms.Label
    Friend WithEvents Label324 As System.Windows.Forms.Label
    Friend WithEvents Label323 As System.Windows.Forms.Label
    Friend WithEvents Label322 As System.Windows.Forms.Label
    Friend WithEvents lvwGeneral As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnClearFaults As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
End Class
