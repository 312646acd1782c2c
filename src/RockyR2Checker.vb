<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RockyR2Checker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Output command voltages, one per loop L0 to L3 plus one for the LDO; as Single fields each
    ''' starts at 0 until assigned.
    ''' </summary>
    Dim L0_voutCommand As Single
    Dim L1_voutCommand As Single
    Dim L2_voutCommand As Single
    Dim L3_voutCommand As Single
    Dim LDO_voutCommand As Single

    ''' <summary>
    ''' Turn-off input voltages for the same five rails, L0 to L3 and LDO.
    ''' </summary>
    Dim L0_vinOff As Single
    Dim L1_vinOff As Single
    Dim L2_vinOff As Single
    Dim L3_vinOff As Single
    Dim LDO_vinOff As Single

    ''' <summary>
    ''' Turn-on input voltages for the same five rails.
    ''' </summary>
    Dim L0_vinOn As Single
    Dim L1_vinOn As Single
    Dim L2_vinOn As Single
    Dim L3_vinOn As Single
    Dim LDO_vinOn As Single

    ''' <summary>
    ''' There are only four trim values, for L0 to L3; the LDO has none, unlike the sets above.
    ''' </summary>
    Dim l0_voutTrim As Single
    Dim l1_voutTrim As Single
    Dim l2_voutTrim As Single
    Dim l3_voutTrim As Single

    ''' <summary>
    ''' An Integer field, so it starts at 0.
    ''' </summary>
    Dim numberOfSwitchers As Integer
    ''' <summary>
    ''' Starts False; the radio button checked at design time, rad12Vin3LoopsLDOExternal, is one of
    ''' the 12Vin modes.
    ''' </summary>
    Dim vin5V As Boolean = False
    Dim checkSWAInternalDriver As Boolean = False
    Dim checkCDCombined As Boolean = False
    ''' <summary>
    ''' Upper bound 6 gives seven elements, one for each of the seven list-view columns added in
    ''' InitializeComponent.
    ''' </summary>
    Dim columnWidthCoefficient(6) As Single
    ''' <summary>
    ''' Starts False, so any code that reads it before it is set sees the form as not yet loaded.
    ''' </summary>
    Dim formLoaded As Boolean = False

    '#####################################################################################################################
    'Rocky Checker

    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose even if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose; on the finalizer path, where
            ' disposing is False, it is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form gets the same flag, so it takes the same explicit-or-finalizer path as
            ' the container above.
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
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnFixX = New System.Windows.Forms.Button()
        Me.btnFixAll = New System.Windows.Forms.Button()
        Me.lvwChecker = New System.Windows.Forms.ListView()
        Me.No = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Register = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Address = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CurrentValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NewValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Explained = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MarkX = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.rad12Vin3LoopsLDOExternal = New System.Windows.Forms.RadioButton()
        Me.rad12Vin4LoopsLDOInternal = New System.Windows.Forms.RadioButton()
        Me.rad12VIn4LoopsLDOExternal = New System.Windows.Forms.RadioButton()
        Me.rad12Vin3LoopsLDOInternal = New System.Windows.Forms.RadioButton()
        Me.rad5Vin4LoopsInternal = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCheck
        '
        Me.btnCheck.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCheck.Location = New System.Drawing.Point(825, 274)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(75, 23)
        Me.btnCheck.TabIndex = 909
        Me.btnCheck.Text = "Check"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 417)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(969, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 908
        Me.StatusStrip1.Text = "StatusStrip1"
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
        'btnFixX
        '
        Me.btnFixX.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixX.Location = New System.Drawing.Point(825, 320)
        Me.btnFixX.Name = "btnFixX"
        Me.btnFixX.Size = New System.Drawing.Size(75, 23)
        Me.btnFixX.TabIndex = 907
        Me.btnFixX.Text = "Fix X"
        Me.btnFixX.UseVisualStyleBackColor = True
        '
        'btnFixAll
        '
        Me.btnFixAll.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnFixAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFixAll.Location = New System.Drawing.Point(825, 364)
        Me.btnFixAll.Name = "btnFixAll"
        Me.btnFixAll.Size = New System.Drawing.Size(75, 24)
        Me.btnFixAll.TabIndex = 906
        Me.btnFixAll.Text = "Fix All"
        Me.btnFixAll.UseVisualStyleBackColor = False
        '
        'lvwChecker
        '
        Me.lvwChecker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwChecker.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.No, Me.Register, Me.Address, Me.CurrentValue, Me.NewValue, Me.Explained, Me.MarkX})
        Me.lvwChecker.FullRowSelect = True
        Me.lvwChecker.GridLines = True
        Me.lvwChecker.Location = New System.Drawing.Point(1, 2)
        Me.lvwChecker.Name = "lvwChecker"
        Me.lvwChecker.Size = New System.Drawing.Size(750, 412)
        Me.lvwChecker.TabIndex = 905
        Me.lvwChecker.UseCompatibleStateImageBehavior = False
        Me.lvwChecker.View = System.Windows.Forms.View.Details
        '
        'No
        '
        Me.No.Text = "No."
        Me.No.Width = 29
        '
        'Register
        '
        Me.Register.Text = "Register"
        Me.Register.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Register.Width = 190
        '
        'Address
        '
        Me.Address.Text = "Address"
        Me.Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Address.Width = 71
        '
        'CurrentValue
        '
        Me.CurrentValue.Text = "Val"
        Me.CurrentValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CurrentValue.Width = 45
        '
        'NewValue
        '
        Me.NewValue.Text = "New"
        Me.NewValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NewValue.Width = 45
        '
        'Explained
        '
        Me.Explained.Text = "Explained"
        Me.Explained.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Explained.Width = 345
        '
        'MarkX
        '
        Me.MarkX.Text = "X"
        Me.MarkX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MarkX.Width = 20
        '
        'rad12Vin3LoopsLDOExternal
        '
        Me.rad12Vin3LoopsLDOExternal.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.rad12Vin3LoopsLDOExternal.AutoSize = True
        Me.rad12Vin3LoopsLDOExternal.Checked = True
        Me.rad12Vin3LoopsLDOExternal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad12Vin3LoopsLDOExternal.Location = New System.Drawing.Point(34, 91)
        Me.rad12Vin3LoopsLDOExternal.Name = "rad12Vin3LoopsLDOExternal"
        Me.rad12Vin3LoopsLDOExternal.Size = New System.Drawing.Size(121, 43)
        Me.rad12Vin3LoopsLDOExternal.TabIndex = 913
        Me.rad12Vin3LoopsLDOExternal.TabStop = True
        Me.rad12Vin3LoopsLDOExternal.Text = "12Vin 3 Loops LDO " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "External Drive on A " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C+D Active"
        Me.rad12Vin3LoopsLDOExternal.UseVisualStyleBackColor = True
        '
        'rad12Vin4LoopsLDOInternal
        '
        Me.rad12Vin4LoopsLDOInternal.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.rad12Vin4LoopsLDOInternal.AutoSize = True
        Me.rad12Vin4LoopsLDOInternal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad12Vin4LoopsLDOInternal.Location = New System.Drawing.Point(34, 55)
        Me.rad12Vin4LoopsLDOInternal.Name = "rad12Vin4LoopsLDOInternal"
        Me.rad12Vin4LoopsLDOInternal.Size = New System.Drawing.Size(146, 30)
        Me.rad12Vin4LoopsLDOInternal.TabIndex = 914
        Me.rad12Vin4LoopsLDOInternal.Text = "12Vin 4 Loops LDO " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Internal PowerStage on A"
        Me.rad12Vin4LoopsLDOInternal.UseVisualStyleBackColor = True
        '
        'rad12VIn4LoopsLDOExternal
        '
        Me.rad12VIn4LoopsLDOExternal.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.rad12VIn4LoopsLDOExternal.AutoSize = True
        Me.rad12VIn4LoopsLDOExternal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad12VIn4LoopsLDOExternal.Location = New System.Drawing.Point(34, 19)
        Me.rad12VIn4LoopsLDOExternal.Name = "rad12VIn4LoopsLDOExternal"
        Me.rad12VIn4LoopsLDOExternal.Size = New System.Drawing.Size(121, 30)
        Me.rad12VIn4LoopsLDOExternal.TabIndex = 915
        Me.rad12VIn4LoopsLDOExternal.Text = "12Vin 4 Loops LDO " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "External Drive on A"
        Me.rad12VIn4LoopsLDOExternal.UseVisualStyleBackColor = True
        '
        'rad12Vin3LoopsLDOInternal
        '
        Me.rad12Vin3LoopsLDOInternal.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.rad12Vin3LoopsLDOInternal.AutoSize = True
        Me.rad12Vin3LoopsLDOInternal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad12Vin3LoopsLDOInternal.Location = New System.Drawing.Point(34, 136)
        Me.rad12Vin3LoopsLDOInternal.Name = "rad12Vin3LoopsLDOInternal"
        Me.rad12Vin3LoopsLDOInternal.Size = New System.Drawing.Size(146, 43)
        Me.rad12Vin3LoopsLDOInternal.TabIndex = 916
        Me.rad12Vin3LoopsLDOInternal.Text = "12Vin 3 Loops LDO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Internal PowerStage on A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C+D Active" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rad12Vin3LoopsLDOInternal.UseVisualStyleBackColor = True
        '
        'rad5Vin4LoopsInternal
        '
        Me.rad5Vin4LoopsInternal.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.rad5Vin4LoopsInternal.AutoSize = True
        Me.rad5Vin4LoopsInternal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad5Vin4LoopsInternal.Location = New System.Drawing.Point(34, 185)
        Me.rad5Vin4LoopsInternal.Name = "rad5Vin4LoopsInternal"
        Me.rad5Vin4LoopsInternal.Size = New System.Drawing.Size(146, 43)
        Me.rad5Vin4LoopsInternal.TabIndex = 917
        Me.rad5Vin4LoopsInternal.Text = "5Vin 4 Loops LDO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Internal PowerStage on A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "External 5 Vc" & _
            "c"
        Me.rad5Vin4LoopsInternal.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.rad12Vin3LoopsLDOExternal)
        Me.GroupBox2.Controls.Add(Me.rad12Vin4LoopsLDOInternal)
        Me.GroupBox2.Controls.Add(Me.rad5Vin4LoopsInternal)
        Me.GroupBox2.Controls.Add(Me.rad12VIn4LoopsLDOExternal)
        Me.GroupBox2.Controls.Add(Me.rad12Vin3LoopsLDOInternal)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(757, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(203, 234)
        Me.GroupBox2.TabIndex = 920
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Check Mode"
        '
        'RockyR2Checker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(969, 439)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnFixX)
        Me.Controls.Add(Me.btnFixAll)
        Me.Controls.Add(Me.lvwChecker)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RockyR2Checker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses hook these controls, and assigning a new control to a field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' With AutoSize off, the label stays 900 pixels wide whatever its text; it shows "Ready" until
    ''' changed.
    ''' </summary>
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnFixX As System.Windows.Forms.Button
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
    ''' <summary>
    ''' The columns are in the order No., Register, Address, Val, New, Explained, X, so X is index
    ''' 6. Their widths are 29+190+71+45+45+345+20 = 745, which fits inside the list's 750-pixel
    ''' width.
    ''' </summary>
    Friend WithEvents lvwChecker As System.Windows.Forms.ListView
    Friend WithEvents No As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address As System.Windows.Forms.ColumnHeader
    Friend WithEvents CurrentValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents Explained As System.Windows.Forms.ColumnHeader
    Friend WithEvents MarkX As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' All five radio buttons sit in GroupBox2, so Windows Forms lets only one of them be checked
    ''' at a time. At start that one is rad12Vin3LoopsLDOExternal.
    ''' </summary>
    Friend WithEvents rad12Vin3LoopsLDOExternal As System.Windows.Forms.RadioButton
    Friend WithEvents rad12Vin4LoopsLDOInternal As System.Windows.Forms.RadioButton
    Friend WithEvents rad12VIn4LoopsLDOExternal As System.Windows.Forms.RadioButton
    Friend WithEvents rad12Vin3LoopsLDOInternal As System.Windows.Forms.RadioButton
    Friend WithEvents rad5Vin4LoopsInternal As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
