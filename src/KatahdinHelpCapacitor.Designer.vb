<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinHelpCapacitor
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"MLCC 0805", "10", "2", "40"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, Nothing)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"MLCC 0805", "22", "2", "40"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"MLCC 1206", "47", "2", "60"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, Nothing)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Bulk 2.5V", "330", "7", "1000"}, -1)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Bulk 2.5V", "470", "7", "1000"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, Nothing)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Bulk 2.5V", "680", "12", "1000"}, -1)
        Me.btnBank1 = New System.Windows.Forms.Button()
        Me.btnBank2 = New System.Windows.Forms.Button()
        Me.btnBank3 = New System.Windows.Forms.Button()
        Me.btnBank4 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Type = New System.Windows.Forms.ColumnHeader()
        Me.Capacitor = New System.Windows.Forms.ColumnHeader()
        Me.ESR = New System.Windows.Forms.ColumnHeader()
        Me.ESL = New System.Windows.Forms.ColumnHeader()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBank1
        '
        Me.btnBank1.Location = New System.Drawing.Point(35, 170)
        Me.btnBank1.Name = "btnBank1"
        Me.btnBank1.Size = New System.Drawing.Size(51, 23)
        Me.btnBank1.TabIndex = 0
        Me.btnBank1.Text = "Bank 1"
        Me.ToolTip1.SetToolTip(Me.btnBank1, "Click to transfer the selected capacitor to GUI")
        Me.btnBank1.UseVisualStyleBackColor = True
        '
        'btnBank2
        '
        Me.btnBank2.Location = New System.Drawing.Point(106, 170)
        Me.btnBank2.Name = "btnBank2"
        Me.btnBank2.Size = New System.Drawing.Size(51, 23)
        Me.btnBank2.TabIndex = 1
        Me.btnBank2.Text = "Bank 2"
        Me.ToolTip1.SetToolTip(Me.btnBank2, "Click to transfer the selected capacitor to GUI")
        Me.btnBank2.UseVisualStyleBackColor = True
        '
        'btnBank3
        '
        Me.btnBank3.Location = New System.Drawing.Point(177, 170)
        Me.btnBank3.Name = "btnBank3"
        Me.btnBank3.Size = New System.Drawing.Size(51, 23)
        Me.btnBank3.TabIndex = 2
        Me.btnBank3.Text = "Bank 3"
        Me.ToolTip1.SetToolTip(Me.btnBank3, "Click to transfer the selected capacitor to GUI")
        Me.btnBank3.UseVisualStyleBackColor = True
        '
        'btnBank4
        '
        Me.btnBank4.Location = New System.Drawing.Point(248, 170)
        Me.btnBank4.Name = "btnBank4"
        Me.btnBank4.Size = New System.Drawing.Size(51, 23)
        Me.btnBank4.TabIndex = 3
        Me.btnBank4.Text = "Bank 4"
        Me.ToolTip1.SetToolTip(Me.btnBank4, "Click to transfer the selected capacitor to GUI")
        Me.btnBank4.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Type, Me.Capacitor, Me.ESR, Me.ESL})
        Me.ListView1.GridLines = True
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6})
        Me.ListView1.Location = New System.Drawing.Point(9, 11)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(314, 139)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Type
        '
        Me.Type.Tag = "0"
        Me.Type.Text = "Type"
        Me.Type.Width = 80
        '
        'Capacitor
        '
        Me.Capacitor.Tag = "1"
        Me.Capacitor.Text = "Capacitance - uF"
        Me.Capacitor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Capacitor.Width = 95
        '
        'ESR
        '
        Me.ESR.Tag = "2"
        Me.ESR.Text = "ESR - mΩ"
        Me.ESR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ESR.Width = 63
        '
        'ESL
        '
        Me.ESL.Tag = "3"
        Me.ESL.Text = "ESL - pH"
        Me.ESL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ESL.Width = 61
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(35, 170)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Bank 1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 210)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(334, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.BackColor = System.Drawing.Color.Yellow
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(315, 17)
        Me.tssMessage.Text = "Select a capacitor type from the list above"
        '
        'KatahdinHelpCapacitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 232)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btnBank4)
        Me.Controls.Add(Me.btnBank3)
        Me.Controls.Add(Me.btnBank2)
        Me.Controls.Add(Me.btnBank1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "KatahdinHelpCapacitor"
        Me.Text = "Help Capacitor"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBank1 As System.Windows.Forms.Button
    Friend WithEvents btnBank2 As System.Windows.Forms.Button
    Friend WithEvents btnBank3 As System.Windows.Forms.Button
    Friend WithEvents btnBank4 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents Capacitor As System.Windows.Forms.ColumnHeader
    Friend WithEvents ESR As System.Windows.Forms.ColumnHeader
    Friend WithEvents ESL As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
End Class
