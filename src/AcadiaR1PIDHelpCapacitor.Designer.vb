<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadiaR1PIDHelpCapacitor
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents Capacitor As System.Windows.Forms.ColumnHeader
    Friend WithEvents ESR As System.Windows.Forms.ColumnHeader
    Friend WithEvents ESL As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnBank4 As System.Windows.Forms.Button
    Friend WithEvents btnBank3 As System.Windows.Forms.Button
    Friend WithEvents btnBank2 As System.Windows.Forms.Button
    Friend WithEvents btnBank1 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"MLCC 0805", "10", "2", "40"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, Nothing)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"MLCC 0805", "22", "2", "40"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"MLCC 1206", "47", "2", "60"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, Nothing)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Bulk 2.5V", "330", "7", "1000"}, -1)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Bulk 2.5V", "470", "7", "1000"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, Nothing)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Bulk 2.5V", "680", "12", "1000"}, -1)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Capacitor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ESR = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ESL = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnBank4 = New System.Windows.Forms.Button()
        Me.btnBank3 = New System.Windows.Forms.Button()
        Me.btnBank2 = New System.Windows.Forms.Button()
        Me.btnBank1 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(202, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 25)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "47 uF"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(205, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 25)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "22 uF"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 523)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(313, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 15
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
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Type, Me.Capacitor, Me.ESR, Me.ESL})
        Me.ListView1.GridLines = True
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6})
        Me.ListView1.Location = New System.Drawing.Point(1, 338)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(314, 139)
        Me.ListView1.TabIndex = 14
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
        'btnBank4
        '
        Me.btnBank4.Location = New System.Drawing.Point(240, 497)
        Me.btnBank4.Name = "btnBank4"
        Me.btnBank4.Size = New System.Drawing.Size(51, 23)
        Me.btnBank4.TabIndex = 13
        Me.btnBank4.Text = "Bank 4"
        Me.btnBank4.UseVisualStyleBackColor = True
        '
        'btnBank3
        '
        Me.btnBank3.Location = New System.Drawing.Point(169, 497)
        Me.btnBank3.Name = "btnBank3"
        Me.btnBank3.Size = New System.Drawing.Size(51, 23)
        Me.btnBank3.TabIndex = 12
        Me.btnBank3.Text = "Bank 3"
        Me.btnBank3.UseVisualStyleBackColor = True
        '
        'btnBank2
        '
        Me.btnBank2.Location = New System.Drawing.Point(98, 497)
        Me.btnBank2.Name = "btnBank2"
        Me.btnBank2.Size = New System.Drawing.Size(51, 23)
        Me.btnBank2.TabIndex = 11
        Me.btnBank2.Text = "Bank 2"
        Me.btnBank2.UseVisualStyleBackColor = True
        '
        'btnBank1
        '
        Me.btnBank1.Location = New System.Drawing.Point(27, 497)
        Me.btnBank1.Name = "btnBank1"
        Me.btnBank1.Size = New System.Drawing.Size(51, 23)
        Me.btnBank1.TabIndex = 10
        Me.btnBank1.Text = "Bank 1"
        Me.btnBank1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = My.Resources.Resources.Cap47uF
        Me.PictureBox2.Location = New System.Drawing.Point(20, 176)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(276, 150)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.Cap22uF
        Me.PictureBox1.Location = New System.Drawing.Point(20, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(276, 170)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'AcadiaPIDHelpCapacitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(313, 545)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btnBank4)
        Me.Controls.Add(Me.btnBank3)
        Me.Controls.Add(Me.btnBank2)
        Me.Controls.Add(Me.btnBank1)
        Me.Name = "AcadiaPIDHelpCapacitor"
        Me.Text = "AcadiaPIDCapacitorHelp"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
