<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaR1Checker
    Inherits System.Windows.Forms.Form

    Private Mode As String
    Private l1IccMax As Integer
    Private l2IccMax As Integer

    ''' <summary>
    ''' One width ratio per list column, filled in on Load and used on every resize of the list
    ''' afterwards.
    ''' </summary>
    Private columnWidthCoefficient As Single()
    ''' <summary>
    ''' Stays False until Load has filled columnWidthCoefficient, so resize events raised before
    ''' that do not read an empty array.
    ''' </summary>
    Private formLoaded As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Putting MyBase.Dispose in Finally means the base form is disposed even if disposing the
        ' component container throws.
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
        Me.btnCheck = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnFixX = New System.Windows.Forms.Button
        Me.btnFixAll = New System.Windows.Forms.Button
        Me.lvwChecker = New System.Windows.Forms.ListView
        Me.No = New System.Windows.Forms.ColumnHeader
        Me.Register = New System.Windows.Forms.ColumnHeader
        Me.Address = New System.Windows.Forms.ColumnHeader
        Me.CurrentValue = New System.Windows.Forms.ColumnHeader
        Me.NewValue = New System.Windows.Forms.ColumnHeader
        Me.Explained = New System.Windows.Forms.ColumnHeader
        Me.MarkX = New System.Windows.Forms.ColumnHeader
        Me.radIR3521561VR13 = New System.Windows.Forms.RadioButton
        Me.radIR3521251VR13 = New System.Windows.Forms.RadioButton
        Me.radIR3520731VDDVPPVR13 = New System.Windows.Forms.RadioButton
        Me.radIR3521541PMBUSPOL = New System.Windows.Forms.RadioButton
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCheck
        '
        Me.btnCheck.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCheck.Location = New System.Drawing.Point(811, 178)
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
        Me.StatusStrip1.Size = New System.Drawing.Size(972, 22)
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
        Me.btnFixX.Location = New System.Drawing.Point(811, 218)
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
        Me.btnFixAll.Location = New System.Drawing.Point(811, 258)
        Me.btnFixAll.Name = "btnFixAll"
        Me.btnFixAll.Size = New System.Drawing.Size(75, 24)
        Me.btnFixAll.TabIndex = 906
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
        'radIR3521561VR13
        '
        Me.radIR3521561VR13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3521561VR13.AutoSize = True
        Me.radIR3521561VR13.Checked = True
        Me.radIR3521561VR13.Location = New System.Drawing.Point(772, 109)
        Me.radIR3521561VR13.Name = "radIR3521561VR13"
        Me.radIR3521561VR13.Size = New System.Drawing.Size(151, 17)
        Me.radIR3521561VR13.TabIndex = 913
        Me.radIR3521561VR13.TabStop = True
        Me.radIR3521561VR13.Text = "IR35215 6+1 VR13 Server"
        Me.radIR3521561VR13.UseVisualStyleBackColor = True
        '
        'radIR3521251VR13
        '
        Me.radIR3521251VR13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3521251VR13.AutoSize = True
        Me.radIR3521251VR13.Location = New System.Drawing.Point(772, 86)
        Me.radIR3521251VR13.Name = "radIR3521251VR13"
        Me.radIR3521251VR13.Size = New System.Drawing.Size(151, 17)
        Me.radIR3521251VR13.TabIndex = 914
        Me.radIR3521251VR13.Text = "IR35212 5+1 VR13 Server"
        Me.radIR3521251VR13.UseVisualStyleBackColor = True
        '
        'radIR3520731VDDVPPVR13
        '
        Me.radIR3520731VDDVPPVR13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3520731VDDVPPVR13.AutoSize = True
        Me.radIR3520731VDDVPPVR13.Location = New System.Drawing.Point(772, 63)
        Me.radIR3520731VDDVPPVR13.Name = "radIR3520731VDDVPPVR13"
        Me.radIR3520731VDDVPPVR13.Size = New System.Drawing.Size(167, 17)
        Me.radIR3520731VDDVPPVR13.TabIndex = 915
        Me.radIR3520731VDDVPPVR13.Text = "IR35207 3+1 VDD VPP VR13"
        Me.radIR3520731VDDVPPVR13.UseVisualStyleBackColor = True
        '
        'radIR3521541PMBUSPOL
        '
        Me.radIR3521541PMBUSPOL.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIR3521541PMBUSPOL.AutoSize = True
        Me.radIR3521541PMBUSPOL.Location = New System.Drawing.Point(772, 132)
        Me.radIR3521541PMBUSPOL.Name = "radIR3521541PMBUSPOL"
        Me.radIR3521541PMBUSPOL.Size = New System.Drawing.Size(152, 17)
        Me.radIR3521541PMBUSPOL.TabIndex = 916
        Me.radIR3521541PMBUSPOL.Text = "IR35215 4+1 PMBUS POL"
        Me.radIR3521541PMBUSPOL.UseVisualStyleBackColor = True
        '
        'AcadiaR1Checker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 439)
        Me.Controls.Add(Me.radIR3521541PMBUSPOL)
        Me.Controls.Add(Me.radIR3520731VDDVPPVR13)
        Me.Controls.Add(Me.radIR3521251VR13)
        Me.Controls.Add(Me.radIR3521561VR13)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnFixX)
        Me.Controls.Add(Me.btnFixAll)
        Me.Controls.Add(Me.lvwChecker)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcadiaR1Checker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AcadiaR1 Configuration Checker"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnFixX As System.Windows.Forms.Button
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
    Friend WithEvents lvwChecker As System.Windows.Forms.ListView
    Friend WithEvents No As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address As System.Windows.Forms.ColumnHeader
    Friend WithEvents CurrentValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents Explained As System.Windows.Forms.ColumnHeader
    Friend WithEvents MarkX As System.Windows.Forms.ColumnHeader
    Friend WithEvents radIR3521561VR13 As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3521251VR13 As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3520731VDDVPPVR13 As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3521541PMBUSPOL As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Runs the common checks and then the check for the chosen layout. It collects register rule
    ''' violations into one warning string and rebuilds the list from GlobalVariables.CheckerList,
    ''' entries 0 through TotalCheckerList - 1.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim index As Integer
        Dim lviCI As ListViewItem

        Dim Address As String
        Dim HighBit As String
        Dim LowBit As String

        ' Two colors indexed by row number Mod 2, so row 0 is white, row 1 is light gray, row 2 is
        ' white again.
        Dim bkColor() As Color = {Color.White, Color.LightGray}

        Dim warning As String


        ' The count is reset so the list shows only this run's results.
        GlobalVariables.TotalCheckerList = 0

        ' The common checks run for every layout, before the layout-specific check.
        CheckCommonforAllModeR1()   ''3521 project

        ' The warning string starts empty so that the test after the list is filled shows a
        ' message box only when at least one rule fired.
        warning = ""


        ' Warnings build up as lines in one string. Only the first warning has no leading line
        ' break.
        If UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.AUTO_LOW_POWER_EN) = 1 Then _
            warning = "Warning: auto_low_power_en 0x0040[10:10] must be set to 0 always."

        ' Unlike the other rules, this one fires when the bit reads 0, because the required value
        ' is 1.
        If UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE) = 0 Then _
            warning = warning & vbCrLf & "Warning: ps3_isense_shutdown_disable 0x0030[5:5] must be set to 1 always."

        If UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PWM_EN_ATS_LOOP_1) = 1 Then _
            warning = warning & vbCrLf & "Warning: pwm_en_ats_loop_1 0x003E[9:9] must be set to 0 always."

        If UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PWM_EN_ATS_LOOP_2) = 1 Then _
           warning = warning & vbCrLf & "Warning: pwm_en_ats_loop_2 0x003E[8:8] must be set to 0 always."

        ' por_sleep_mode_en is checked for every layout except the IR35212 5+1.
        If radIR3521561VR13.Checked = True Then
            If UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.POR_SLEEP_MODE_EN) = 1 Then _
                warning = warning & vbCrLf & "Warning: por_sleep_mode_en 0x0022[3:3] must be set to 0 always."
            ' The layout check runs after the sleep-mode test. Whatever the common and layout
            ' checks leave in CheckerList is what the loop below displays.
            CheckIR35215Voyager61165WVR13Server()
        ElseIf radIR3521251VR13.Checked = True Then
            CheckIR3521251165WVR13Server()
        ElseIf radIR3520731VDDVPPVR13.Checked Then
            If UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.POR_SLEEP_MODE_EN) = 1 Then _
                warning = warning & vbCrLf & "Warning: por_sleep_mode_en 0x0022[3:3] must be set to 0 always."
            CheckIR3520731VDDVPPVR13()
        ElseIf radIR3521541PMBUSPOL.Checked Then
            If UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.POR_SLEEP_MODE_EN) = 1 Then _
                warning = warning & vbCrLf & "Warning: por_sleep_mode_en 0x0022[3:3] must be set to 0 always."
            CheckIR3521541PMBUSPOL()
        End If

        ' The old rows are cleared only after all the checks have run, just before the new rows
        ' are added.
        lvwChecker.Items.Clear()

        ' If no check added an entry, TotalCheckerList stays 0, the loop body never runs and the
        ' list is left empty.
        For index = 0 To GlobalVariables.TotalCheckerList - 1
            ' The "No." text is the 1-based index into CheckerList. Both fix handlers turn it back
            ' into an index by subtracting 1, so the text must stay in step with the list.
            lviCI = lvwChecker.Items.Add((index + 1).ToString)
            lviCI.SubItems.Add(GlobalVariables.CheckerList(index).Register.Name)
            ' Hex gives uppercase digits with no leading zeros, for example "x40".
            Address = Hex(GlobalVariables.CheckerList(index).Register.Address)
            ' The bit offset counts from the most significant bit of the 16-bit word. For example,
            ' Offset 5 with Length 1 gives [10:10], and Offset 4 with Length 3 gives [11:9].
            HighBit = (15 - GlobalVariables.CheckerList(index).Register.Offset).ToString
            LowBit = (16 - GlobalVariables.CheckerList(index).Register.Offset - GlobalVariables.CheckerList(index).Register.Length).ToString

            ' For example, address &H3E with Offset 6 and Length 1 shows as "x3E[9:9]", since 15 -
            ' 6 = 9 and 16 - 6 - 1 = 9.
            lviCI.SubItems.Add("x" & Address & "[" & HighBit & ":" & LowBit & "]")
            ' The current and new values are shown as decimal numbers, while the address is shown
            ' in hex.
            lviCI.SubItems.Add(GlobalVariables.CheckerList(index).Value.ToString)
            lviCI.SubItems.Add(GlobalVariables.CheckerList(index).NewValue.ToString)
            lviCI.SubItems.Add(GlobalVariables.CheckerList(index).Explained)
            ' The Warning text fills the "X" column. The fix handlers and the click toggle read
            ' this column, looking for "X", "W" or an empty cell.
            lviCI.SubItems.Add(GlobalVariables.CheckerList(index).Warning)

            ' Rows alternate white and light gray, and the shading applies to the number cell
            ' only.
            lviCI.SubItems(0).BackColor = bkColor(index Mod 2)
        Next
        ' Warnings are shown only after the list has been filled.
        If Not warning = "" Then MsgBox(warning, MsgBoxStyle.Critical)

    End Sub
    ''' <summary>
    ''' Stages the new value of each row marked "X" and then, if the device reports i2cOK = 2,
    ''' writes the staged values and reports the result in the status label.
    ''' </summary>
    Private Sub btnFixX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFixX.Click

        Dim index As Integer
        Dim ok As Integer

        ' An orange status label serves as the busy flag, so a second click during a write is
        ' ignored. The label is set back to white when the handler ends.
        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        For Each item As ListViewItem In lvwChecker.Items
            If item.SubItems(6).Text = "X" Then
                ' The "No." text is converted to a number implicitly, so a row labelled "3" refers
                ' to CheckerList(2).
                index = item.Text - 1
                ' CheckerList is the same list the Check handler displayed, so Check must have run
                ' at least once before a row can be fixed.
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, CheckerList(index).Register, CheckerList(index).NewValue)

            End If
        Next

        ' Staged values are sent to the device in one call, and only when i2cOK is 2. Otherwise
        ' only the status text is reset. A result of 0 means success and -1 means a USB failure.
        ' Any other result is reported as a power or I2C problem.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ' The status text and color are chosen from this return code. The label's background
            ' goes back to white in every branch.
            ok = UsbCommandModule.i2cWriteAcadiaDevice()
            If ok = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf ok = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            tssMessage.Text = "Ready"
        End If

        tssMessage.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Follows the same staging, write and status steps as Fix X. The difference is which rows are
    ''' chosen, so rows the user cleared of "X" are still written here.
    ''' </summary>
    Private Sub btnFixAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixAll.Click

        Dim index As Integer
        Dim ok As Integer


        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        For Each item As ListViewItem In lvwChecker.Items
            ' Every row not marked "W" is written, whether it is marked "X" or left empty.
            If item.SubItems(6).Text <> "W" Then
                ' The row number maps back to a CheckerList index in the same way as in Fix X, so
                ' both depend on the "No." column text.
                index = item.Text - 1
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, CheckerList(index).Register, CheckerList(index).NewValue)
            End If
        Next

        ' Both fix handlers use the same i2cOK = 2 test. With any other value, the staged updates
        ' are not sent and only "Ready" is shown.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ok = UsbCommandModule.i2cWriteAcadiaDevice()
            If ok = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf ok = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            tssMessage.Text = "Ready"
        End If

        tssMessage.BackColor = Color.White


    End Sub

    ''' <summary>
    ''' Disposes the form and then closes it. No Handles clause ties this procedure to a control
    ''' event.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Records each column's share of the list's designed width, so resizing keeps the columns in
    ''' the same proportions.
    ''' </summary>
    Private Sub AcadiaR1Checker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReDim columnWidthCoefficient(lvwChecker.Columns.Count - 1)
        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            ' For example, the Explained column is 345 wide in a 750-wide list, which gives a
            ' stored ratio of 0.46.
            columnWidthCoefficient(i) = lvwChecker.Columns(i).Width / lvwChecker.Size.Width
        Next
        ' The flag is set only after every ratio is stored.
        formLoaded = True
    End Sub

    Private Sub lvwChecker_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.SizeChanged
        If formLoaded Then
            For i As Integer = 0 To lvwChecker.Columns.Count - 1
                ' For example, if the list widens to 900, the Explained column becomes CInt(0.46 *
                ' 900) = 414. CInt rounds to the nearest integer.
                lvwChecker.Columns(i).Width = CInt(columnWidthCoefficient(i) * lvwChecker.Size.Width)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Toggles the mark in column 6 of the first selected row, which decides whether Fix X will
    ''' write that row.
    ''' </summary>
    Private Sub lvwChecker_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.Click
        Dim item As ListViewItem

        ' A click that leaves no row selected changes nothing.
        If lvwChecker.SelectedItems.Count > 0 Then
            item = lvwChecker.SelectedItems(0)
            ' Clicking a row toggles only between "X" and empty, so rows marked "W" cannot be
            ' chosen for Fix X.
            If item.SubItems(6).Text = "X" Then
                item.SubItems(6).Text = ""
            ElseIf item.SubItems(6).Text = "" Then
                item.SubItems(6).Text = "X"
            End If
        End If

    End Sub


End Class
