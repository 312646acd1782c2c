<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoopSeqUC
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
        Me.chkShow = New System.Windows.Forms.CheckBox()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.lblLoop = New System.Windows.Forms.Label()
        Me.nudTonDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudTonRise = New System.Windows.Forms.NumericUpDown()
        Me.nudToffFall = New System.Windows.Forms.NumericUpDown()
        Me.nudToffDelay = New System.Windows.Forms.NumericUpDown()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        CType(Me.nudTonDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTonRise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudToffFall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudToffDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkShow
        '
        Me.chkShow.AutoSize = True
        Me.chkShow.Location = New System.Drawing.Point(6, 3)
        Me.chkShow.Name = "chkShow"
        Me.chkShow.Size = New System.Drawing.Size(15, 14)
        Me.chkShow.TabIndex = 0
        Me.chkShow.UseVisualStyleBackColor = True
        '
        'btnColor
        '
        Me.btnColor.BackColor = System.Drawing.Color.LightGray
        Me.btnColor.Location = New System.Drawing.Point(26, 0)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(25, 20)
        Me.btnColor.TabIndex = 1
        Me.btnColor.UseVisualStyleBackColor = False
        '
        'lblDevice
        '
        Me.lblDevice.BackColor = System.Drawing.Color.White
        Me.lblDevice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDevice.Location = New System.Drawing.Point(58, 1)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(120, 18)
        Me.lblDevice.TabIndex = 2
        Me.lblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoop
        '
        Me.lblLoop.BackColor = System.Drawing.Color.White
        Me.lblLoop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoop.Location = New System.Drawing.Point(179, 1)
        Me.lblLoop.Name = "lblLoop"
        Me.lblLoop.Size = New System.Drawing.Size(120, 18)
        Me.lblLoop.TabIndex = 3
        Me.lblLoop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudTonDelay
        '
        Me.nudTonDelay.Location = New System.Drawing.Point(300, 0)
        Me.nudTonDelay.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudTonDelay.Name = "nudTonDelay"
        Me.nudTonDelay.Size = New System.Drawing.Size(100, 20)
        Me.nudTonDelay.TabIndex = 4
        Me.nudTonDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudTonRise
        '
        Me.nudTonRise.Location = New System.Drawing.Point(401, 0)
        Me.nudTonRise.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudTonRise.Name = "nudTonRise"
        Me.nudTonRise.Size = New System.Drawing.Size(100, 20)
        Me.nudTonRise.TabIndex = 5
        Me.nudTonRise.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudToffFall
        '
        Me.nudToffFall.Location = New System.Drawing.Point(603, 0)
        Me.nudToffFall.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudToffFall.Name = "nudToffFall"
        Me.nudToffFall.Size = New System.Drawing.Size(100, 20)
        Me.nudToffFall.TabIndex = 7
        Me.nudToffFall.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudToffDelay
        '
        Me.nudToffDelay.Location = New System.Drawing.Point(502, 0)
        Me.nudToffDelay.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudToffDelay.Name = "nudToffDelay"
        Me.nudToffDelay.Size = New System.Drawing.Size(100, 20)
        Me.nudToffDelay.TabIndex = 6
        Me.nudToffDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LoopSeqUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.nudToffFall)
        Me.Controls.Add(Me.nudToffDelay)
        Me.Controls.Add(Me.nudTonRise)
        Me.Controls.Add(Me.nudTonDelay)
        Me.Controls.Add(Me.lblLoop)
        Me.Controls.Add(Me.lblDevice)
        Me.Controls.Add(Me.btnColor)
        Me.Controls.Add(Me.chkShow)
        Me.Name = "LoopSeqUC"
        Me.Size = New System.Drawing.Size(702, 20)
        CType(Me.nudTonDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTonRise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudToffFall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudToffDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkShow As System.Windows.Forms.CheckBox
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents lblLoop As System.Windows.Forms.Label
    Friend WithEvents nudTonDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTonRise As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudToffFall As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudToffDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

End Class
