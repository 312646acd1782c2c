<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MeldaraChecker
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
    ''' <summary>
    ''' Phase count of loop 0 of the selected device, copied once by the Load handler from the
    ''' GlobalVariables device entry.
    ''' </summary>
    Private l1NoPhases As Integer
    ''' <summary>
    ''' Phase count of loop 1, filled by the Load handler only under its two-loop test.
    ''' </summary>
    Private l2NoPhases As Integer
#End Region

#Region "Controls Events Handler"
    ''' <summary>
    ''' Holds one width ratio per list column, indexed in the same order as lvwChecker.Columns; the
    ''' bound of 6 gives seven slots, matching the seven headers added in InitializeComponent.
    ''' </summary>
    Private columnWidthCoefficient(6) As Single
    ''' <summary>
    ''' Flag that tells other code whether columnWidthCoefficient already holds the ratios taken at
    ''' load.
    ''' </summary>
    Private formLoaded As Boolean = False

#End Region

    ''' <summary>
    ''' InitializeComponent creates every control and column before Load fires, so the Load handler
    ''' can rely on lvwChecker's designer widths.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Form cleanup even if disposing the designer components
        ' throws.
        Try
            ' Components are freed only on an explicit Dispose, not from a finalizer, and only if
            ' a container exists.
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
        Me.MarkX = New System.Windows.Forms.ColumnHeader()
        Me.NewValue = New System.Windows.Forms.ColumnHeader()
        Me.CurrentValue = New System.Windows.Forms.ColumnHeader()
        Me.Address = New System.Windows.Forms.ColumnHeader()
        Me.Register = New System.Windows.Forms.ColumnHeader()
        Me.No = New System.Windows.Forms.ColumnHeader()
        Me.Explained = New System.Windows.Forms.ColumnHeader()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.btnFixX = New System.Windows.Forms.Button()
        Me.btnFixAll = New System.Windows.Forms.Button()
        Me.lvwChecker = New System.Windows.Forms.ListView()
        Me.radIR3590VOUT = New System.Windows.Forms.RadioButton()
        Me.radIR3595VOUT1 = New System.Windows.Forms.RadioButton()
        Me.radIR3595MEMPVID = New System.Windows.Forms.RadioButton()
        Me.radIR3590CPU = New System.Windows.Forms.RadioButton()
        Me.radIR3595GPUPVID = New System.Windows.Forms.RadioButton()
        Me.radIR3595GPUPWM = New System.Windows.Forms.RadioButton()
        Me.radIR3595CPUPVID = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MarkX
        '
        Me.MarkX.Text = "X"
        Me.MarkX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MarkX.Width = 20
        '
        'NewValue
        '
        Me.NewValue.Text = "New"
        Me.NewValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NewValue.Width = 35
        '
        'CurrentValue
        '
        Me.CurrentValue.Text = "Val"
        Me.CurrentValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CurrentValue.Width = 32
        '
        'Address
        '
        Me.Address.Text = "Address"
        Me.Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Address.Width = 71
        '
        'Register
        '
        Me.Register.Text = "Register"
        Me.Register.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Register.Width = 190
        '
        'No
        '
        Me.No.Text = "No."
        Me.No.Width = 29
        '
        'Explained
        '
        Me.Explained.Text = "Explained"
        Me.Explained.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Explained.Width = 293
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.BackColor = System.Drawing.Color.White
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(900, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCheck
        '
        Me.btnCheck.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCheck.Location = New System.Drawing.Point(765, 260)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(75, 23)
        Me.btnCheck.TabIndex = 920
        Me.btnCheck.Text = "Check"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 362)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(902, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 919
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'btnFixX
        '
        Me.btnFixX.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixX.Location = New System.Drawing.Point(765, 288)
        Me.btnFixX.Name = "btnFixX"
        Me.btnFixX.Size = New System.Drawing.Size(75, 23)
        Me.btnFixX.TabIndex = 918
        Me.btnFixX.Text = "Fix X"
        Me.btnFixX.UseVisualStyleBackColor = True
        '
        'btnFixAll
        '
        Me.btnFixAll.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnFixAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFixAll.Location = New System.Drawing.Point(765, 315)
        Me.btnFixAll.Name = "btnFixAll"
        Me.btnFixAll.Size = New System.Drawing.Size(75, 24)
        Me.btnFixAll.TabIndex = 917
        Me.btnFixAll.Text = "Fix All"
        Me.btnFixAll.UseVisualStyleBackColor = False
        '
        'lvwChecker
        '
        Me.lvwChecker.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwChecker.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.No, Me.Register, Me.Address, Me.CurrentValue, Me.NewValue, Me.Explained, Me.MarkX})
        Me.lvwChecker.FullRowSelect = True
        Me.lvwChecker.GridLines = True
        Me.lvwChecker.Location = New System.Drawing.Point(1, 1)
        Me.lvwChecker.Name = "lvwChecker"
        Me.lvwChecker.Size = New System.Drawing.Size(699, 358)
        Me.lvwChecker.TabIndex = 916
        Me.lvwChecker.UseCompatibleStateImageBehavior = False
        Me.lvwChecker.View = System.Windows.Forms.View.Details
        '
        'radIR3590VOUT
        '
        Me.radIR3590VOUT.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3590VOUT.AutoSize = True
        Me.radIR3590VOUT.Location = New System.Drawing.Point(732, 210)
        Me.radIR3590VOUT.Name = "radIR3590VOUT"
        Me.radIR3590VOUT.Size = New System.Drawing.Size(154, 17)
        Me.radIR3590VOUT.TabIndex = 927
        Me.radIR3590VOUT.Text = "IR3590 VOUT = 2.5V/3.3V"
        Me.radIR3590VOUT.UseVisualStyleBackColor = True
        '
        'radIR3595VOUT1
        '
        Me.radIR3595VOUT1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3595VOUT1.AutoSize = True
        Me.radIR3595VOUT1.Location = New System.Drawing.Point(732, 144)
        Me.radIR3595VOUT1.Name = "radIR3595VOUT1"
        Me.radIR3595VOUT1.Size = New System.Drawing.Size(160, 17)
        Me.radIR3595VOUT1.TabIndex = 926
        Me.radIR3595VOUT1.Text = "IR3595 VOUT1 = 2.5V/3.3V"
        Me.radIR3595VOUT1.UseVisualStyleBackColor = True
        '
        'radIR3595MEMPVID
        '
        Me.radIR3595MEMPVID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3595MEMPVID.AutoSize = True
        Me.radIR3595MEMPVID.Location = New System.Drawing.Point(732, 111)
        Me.radIR3595MEMPVID.Name = "radIR3595MEMPVID"
        Me.radIR3595MEMPVID.Size = New System.Drawing.Size(145, 17)
        Me.radIR3595MEMPVID.TabIndex = 925
        Me.radIR3595MEMPVID.Text = "IR3595 MEM (2-bit PVID)"
        Me.radIR3595MEMPVID.UseVisualStyleBackColor = True
        '
        'radIR3590CPU
        '
        Me.radIR3590CPU.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3590CPU.AutoSize = True
        Me.radIR3590CPU.Location = New System.Drawing.Point(732, 177)
        Me.radIR3590CPU.Name = "radIR3590CPU"
        Me.radIR3590CPU.Size = New System.Drawing.Size(146, 17)
        Me.radIR3590CPU.TabIndex = 924
        Me.radIR3590CPU.Text = "IR3590 CPU (Vboot Only)"
        Me.radIR3590CPU.UseVisualStyleBackColor = True
        '
        'radIR3595GPUPVID
        '
        Me.radIR3595GPUPVID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3595GPUPVID.AutoSize = True
        Me.radIR3595GPUPVID.Location = New System.Drawing.Point(732, 78)
        Me.radIR3595GPUPVID.Name = "radIR3595GPUPVID"
        Me.radIR3595GPUPVID.Size = New System.Drawing.Size(143, 17)
        Me.radIR3595GPUPVID.TabIndex = 923
        Me.radIR3595GPUPVID.Text = "IR3595 GPU (2-bit PVID)"
        Me.radIR3595GPUPVID.UseVisualStyleBackColor = True
        '
        'radIR3595GPUPWM
        '
        Me.radIR3595GPUPWM.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3595GPUPWM.AutoSize = True
        Me.radIR3595GPUPWM.Location = New System.Drawing.Point(732, 45)
        Me.radIR3595GPUPWM.Name = "radIR3595GPUPWM"
        Me.radIR3595GPUPWM.Size = New System.Drawing.Size(167, 17)
        Me.radIR3595GPUPWM.TabIndex = 922
        Me.radIR3595GPUPWM.Text = "IR3595 GPU (PWM Interface)"
        Me.radIR3595GPUPWM.UseVisualStyleBackColor = True
        '
        'radIR3595CPUPVID
        '
        Me.radIR3595CPUPVID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3595CPUPVID.AutoSize = True
        Me.radIR3595CPUPVID.Checked = True
        Me.radIR3595CPUPVID.Location = New System.Drawing.Point(732, 12)
        Me.radIR3595CPUPVID.Name = "radIR3595CPUPVID"
        Me.radIR3595CPUPVID.Size = New System.Drawing.Size(142, 17)
        Me.radIR3595CPUPVID.TabIndex = 921
        Me.radIR3595CPUPVID.TabStop = True
        Me.radIR3595CPUPVID.Text = "IR3595 CPU (8-bit PVID)"
        Me.radIR3595CPUPVID.UseVisualStyleBackColor = True
        '
        'MeldaraChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 384)
        Me.Controls.Add(Me.radIR3590VOUT)
        Me.Controls.Add(Me.radIR3595VOUT1)
        Me.Controls.Add(Me.radIR3595MEMPVID)
        Me.Controls.Add(Me.radIR3590CPU)
        Me.Controls.Add(Me.radIR3595GPUPVID)
        Me.Controls.Add(Me.radIR3595GPUPWM)
        Me.Controls.Add(Me.radIR3595CPUPVID)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnFixX)
        Me.Controls.Add(Me.btnFixAll)
        Me.Controls.Add(Me.lvwChecker)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MeldaraChecker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meldara Configuration Checker"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' These headers are added to lvwChecker in the order No, Register, Address, Val, New,
    ''' Explained, X. That order, not this declaration order, fixes the column index used by
    ''' columnWidthCoefficient.
    ''' </summary>
    Friend WithEvents MarkX As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents CurrentValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents No As System.Windows.Forms.ColumnHeader
    Friend WithEvents Explained As System.Windows.Forms.ColumnHeader
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents btnFixX As System.Windows.Forms.Button
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
    Friend WithEvents lvwChecker As System.Windows.Forms.ListView
    Friend WithEvents radIR3590VOUT As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3595VOUT1 As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3595MEMPVID As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3590CPU As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3595GPUPVID As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3595GPUPWM As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3595CPUPVID As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Adapts the chip choices to the selected device, records its phase counts, then captures each
    ''' column's width ratio. All device data come from the GlobalVariables entry at
    ''' SelectedDeviceIndex.
    ''' </summary>
    Private Sub MeldaraChecker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Family only decides the labels below, while PartNumber, tested next, decides which
        ' buttons are enabled, so the two checks work independently.
        Dim family As String = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

        Select Case family
            ' Only "MeldaraB" relabels the choices. Other families keep the designer text.
            Case "MeldaraB"
                ' Only the visible text changes; control names, enabled state and the checked
                ' choice are set elsewhere.
                radIR3595CPUPVID.Text = "IR3595B CPU (8-bit PVID)"
                radIR3595GPUPWM.Text = "IR3595B GPU (PWM Interface)"
                radIR3595GPUPVID.Text = "IR3595B GPU (2-bit PVID)"
                radIR3595MEMPVID.Text = "IR3595B MEM (2-bit PVID)"
                radIR3595VOUT1.Text = "IR3595B VOUT1 = 2.5V/3.3V"
                radIR3590CPU.Text = "IR3590B CPU (Vboot Only)"
                radIR3590VOUT.Text = "IR3590B VOUT = 2.5V/3.3V"
            Case Else
        End Select

        ' A part number containing "3590" enables only the IR3590 choices. Any other part enables
        ' only the IR3595 choices.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber.Contains("3590") Then
            'IR3595
            radIR3595CPUPVID.Enabled = False
            radIR3595GPUPVID.Enabled = False
            radIR3595GPUPWM.Enabled = False
            radIR3595MEMPVID.Enabled = False
            radIR3595VOUT1.Enabled = False

            'IR3590
            radIR3590CPU.Enabled = True
            radIR3590VOUT.Enabled = True
            ' The designer checks the IR3595 CPU button, which is disabled here, so the checked
            ' choice moves to an enabled IR3590 button.
            radIR3590CPU.Checked = True

        Else
            'IR3595
            radIR3595CPUPVID.Enabled = True
            radIR3595GPUPVID.Enabled = True
            radIR3595GPUPWM.Enabled = True
            radIR3595MEMPVID.Enabled = True
            radIR3595VOUT1.Enabled = True

            'IR3590
            radIR3590CPU.Enabled = False
            ' The designer leaves both IR3590 buttons unchecked, so on this branch the designer's
            ' checked IR3595 CPU button stays the default.
            radIR3590VOUT.Enabled = False
        End If

        ' LoopNumber(0) is read for every device, so each device entry must hold at least one
        ' loop.
        l1NoPhases = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
        ' A second loop is read only when exactly two loops exist. Otherwise l2NoPhases keeps its
        ' earlier value, which is 0 on a new form.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops = 2 Then
            l2NoPhases = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
        End If

        ' The Visual Basic / operator gives a fractional result even for two Integers, so each
        ' ratio keeps its fraction. For example, Register gives 190 / 699 ≈ 0.272, taken from the
        ' widths at load time.
        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            ' Each entry is that column's share of the list width, e.g. the "No." column gives 29
            ' / 699 ≈ 0.041. The array has slots 0 to 6, so a list with more than seven columns
            ' overflows it here.
            columnWidthCoefficient(i) = lvwChecker.Columns(i).Width / lvwChecker.Size.Width
        Next
        ' This turns True only after every width share is stored.
        formLoaded = True
    End Sub

End Class
