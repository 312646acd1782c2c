<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaR2Checker
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnFixX As System.Windows.Forms.Button
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
    ''' <summary>
    ''' The column order set in InitializeComponent fixes the sub-item indexes used in this file:
    ''' SubItems(0) is the row number and SubItems(6) is the X column. The Fix buttons and the click
    ''' toggle read and write index 6, so adding, removing or reordering columns would change which
    ''' text they test.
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
    ''' All four radio buttons are added straight to the form, so they form one group and only one
    ''' can be checked at a time. radIR3521561VR13 starts checked, so Check takes its branch until
    ''' the user picks another.
    ''' </summary>
    Friend WithEvents radIR3521561VR13 As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3521251VR13 As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3520731VDDVPPVR13 As System.Windows.Forms.RadioButton
    Friend WithEvents radIR3521541PMBUSPOL As System.Windows.Forms.RadioButton

    Private Mode As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the designer components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnFixX = New System.Windows.Forms.Button()
        Me.btnFixAll = New System.Windows.Forms.Button()
        Me.lvwChecker = New System.Windows.Forms.ListView()
        Me.No = New System.Windows.Forms.ColumnHeader()
        Me.Register = New System.Windows.Forms.ColumnHeader()
        Me.Address = New System.Windows.Forms.ColumnHeader()
        Me.CurrentValue = New System.Windows.Forms.ColumnHeader()
        Me.NewValue = New System.Windows.Forms.ColumnHeader()
        Me.Explained = New System.Windows.Forms.ColumnHeader()
        Me.MarkX = New System.Windows.Forms.ColumnHeader()
        Me.radIR3521561VR13 = New System.Windows.Forms.RadioButton()
        Me.radIR3521251VR13 = New System.Windows.Forms.RadioButton()
        Me.radIR3520731VDDVPPVR13 = New System.Windows.Forms.RadioButton()
        Me.radIR3521541PMBUSPOL = New System.Windows.Forms.RadioButton()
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
        'AcadiaR2Checker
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
        Me.Name = "AcadiaR2Checker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Acadia Configuration Checker"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Builds the report in three stages. First it runs the check routines against the device at
    ''' SelectedDeviceIndex, then it lists the entries they leave in CheckerList, then it shows any
    ''' warnings collected in msg. Fix X and Fix All later map rows back to CheckerList by row
    ''' number, so they rely on this listing.
    ''' </summary>
    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        ' The listing below reads only the first TotalCheckerList entries, so the count is
        ' cleared before the checks run.
        TotalCheckerList = 0
        ' The common checks run before the selection-specific routine, so their entries take the
        ' first row numbers.
        CheckCommonforAllModeR1()

        Dim i As Integer
        Dim msg As String = ""

        ' These four warnings apply to every configuration. msg is built up and shown once,
        ' after the list is filled.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.AUTO_LOW_POWER_EN) = 1 Then msg = "Warning: auto_low_power_en 0x0040[10:10] must be set to 0 always."
        ' Each later warning is prefixed with vbCrLf. If the auto_low_power_en warning did not
        ' fire, the message therefore starts with an empty line.
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.PS3_ISENSE_SHUTDOWN_DISABLE) = 0 Then msg &= vbCrLf & "Warning: ps3_isense_shutdown_disable 0x0030[5:5] must be set to 1 always."
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.PWM_EN_ATS_LOOP_1) = 1 Then msg &= vbCrLf & "Warning: pwm_en_ats_loop_1 0x003E[9:9] must be set to 0 always."
        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.PWM_EN_ATS_LOOP_2) = 1 Then msg &= vbCrLf & "Warning: pwm_en_ats_loop_2 0x003E[8:8] must be set to 0 always."

        ' The 5+1 VR13 selection does not raise the por_sleep_mode_en warning. The other three
        ' selections do.
        If radIR3521561VR13.Checked = True Then
            ' This warning is tested before the check routine runs, so its result does not depend
            ' on anything that routine changes.
            If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.POR_SLEEP_MODE_EN) = 1 Then msg &= vbCrLf & "Warning: por_sleep_mode_en 0x0022[3:3] must be set to 0 always."
            CheckIR35215Voyager61165WVR13Server()
        ElseIf radIR3521251VR13.Checked = True Then
            CheckIR3521251165WVR13Server()
        ElseIf radIR3520731VDDVPPVR13.Checked = True Then
            If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.POR_SLEEP_MODE_EN) = 1 Then msg &= vbCrLf & "Warning: por_sleep_mode_en 0x0022[3:3] must be set to 0 always."
            CheckIR3520731VDDVPPVR13()
        ElseIf radIR3521541PMBUSPOL.Checked = True Then
            If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.POR_SLEEP_MODE_EN) = 1 Then msg &= vbCrLf & "Warning: por_sleep_mode_en 0x0022[3:3] must be set to 0 always."
            CheckIR3521541PMBUSPOL()
        End If

        Dim LVitem As ListViewItem
        Dim TmpValue As String
        Dim StartBit As String
        Dim EndtBit As String

        ' i Mod 2 picks the colour, so the first row (i = 0) is white, the second grey, and so on.
        Dim listColors() As Color = {Color.White, Color.LightGray}

        ' Clearing first removes the rows and X marks from any earlier Check, and numbering starts
        ' again at 1.
        lvwChecker.Items.Clear()
        For i = 0 To TotalCheckerList - 1
            LVitem = lvwChecker.Items.Add((i + 1).ToString)
            LVitem.SubItems.Add(CheckerList(i).Register.Name)
            ' Hex gives upper-case digits with no leading zeros. An address of 64 becomes "40", so
            ' the cell reads "x40[...]".
            TmpValue = Hex(CheckerList(i).Register.Address)
            ' Bit numbers count down from 15, with Offset measured from the top bit. For
            ' example, Offset 5 and Length 1 give [10:10], and Offset 0 and Length 16 give
            ' [15:0].
            StartBit = (15 - CheckerList(i).Register.Offset).ToString
            EndtBit = (16 - CheckerList(i).Register.Offset - CheckerList(i).Register.Length).ToString
            LVitem.SubItems.Add("x" + TmpValue + "[" + StartBit + ":" + EndtBit + "]")
            LVitem.SubItems.Add(CheckerList(i).Value.ToString)
            LVitem.SubItems.Add(CheckerList(i).NewValue.ToString)
            LVitem.SubItems.Add(CheckerList(i).Explained)
            ' The text placed in the X column sets how the row is treated later. A cell that
            ' starts as "W" is skipped by Fix All. Only a cell that is "X" or empty can be toggled
            ' by a click.
            LVitem.SubItems.Add(CheckerList(i).Warning)
            ' Setting the first subitem's colour colours the whole row, which gives
            ' alternating white and grey rows.
            LVitem.SubItems(0).BackColor = listColors(i Mod 2)
        Next

        ' The message box appears only when at least one warning was found.
        If msg <> "" Then
            ' The box is modal and appears after the list is filled, so the findings are visible
            ' behind it.
            MsgBox(msg, MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Each row marked "X" passes its CheckerList NewValue to UpdateWordRegisterValue. Only after
    ''' the loop does a single i2cWriteAcadiaDevice call reach the hardware, so nothing is sent to
    ''' the device row by row.
    ''' </summary>
    Private Sub btnFixX_Click(sender As Object, e As EventArgs) Handles btnFixX.Click
        Dim result As Integer

        Dim index As Integer

        ' The orange status colour doubles as a busy flag, so a second click during a write is
        ' ignored.
        If tssMessage.BackColor = Color.Orange Then Exit Sub

        ' The busy marker is set before any register is touched and is cleared at the end of the
        ' handler.
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        For Each ListViewitem As ListViewItem In lvwChecker.Items
            ' Only rows the user toggled to "X" are written. Rows whose X column starts as a
            ' warning value cannot be toggled, so they are never written here.
            If ListViewitem.SubItems(6).Text = "X" Then
                ' The row number is CheckerList index + 1. This holds only while the rows keep
                ' the order and count from the last Check and CheckerList has not been
                ' refilled since.
                index = CInt(CDbl(ListViewitem.Text) - 1)
                UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(index).Register, CheckerList(index).NewValue)
            End If
        Next

        ' The device is written over I2C only when it answered as Acadia. Otherwise only
        ' UpdateWordRegisterValue runs, and the status still says Ready.
        If Device(SelectedDeviceIndex).i2cOK = EnumI2COK.Acadia Then
            result = i2cWriteAcadiaDevice()
            ' 0 means success, -1 means the USB link failed, and any other value means the I2C
            ' transfer failed.
            If result = 0 Then
                tssMessage.Text = "Ready"
                ' Success resets the colour to black, so red from an earlier failure does not
                ' linger.
                tssMessage.ForeColor = Color.Black
            ElseIf result = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            tssMessage.Text = "Ready"
        End If
        ' Restoring white clears the busy marker, so the next Fix click is accepted.
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Follows the same busy, update and write sequence as Fix X. The only difference is the row
    ''' filter, which keeps every row except those marked "W".
    ''' </summary>
    Private Sub btnFixAll_Click(sender As Object, e As EventArgs) Handles btnFixAll.Click
        Dim result As Integer
        Dim index As Integer

        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        For Each ListViewitem As ListViewItem In lvwChecker.Items
            ' Fix All writes every row except those whose X column holds "W". Unmarked rows
            ' are written too.
            If ListViewitem.SubItems(6).Text <> "W" Then
                ' Uses the same mapping as Fix X, so row "1" gives CheckerList(0).
                index = CInt(CDbl(ListViewitem.Text) - 1)
                UpdateWordRegisterValue(SelectedDeviceIndex, CheckerList(index).Register, CheckerList(index).NewValue)
            End If
        Next

        If Device(SelectedDeviceIndex).i2cOK = EnumI2COK.Acadia Then
            result = i2cWriteAcadiaDevice()
            If result = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf result = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            tssMessage.Text = "Ready"
        End If

        ' Restores the status colour, which also releases the busy marker for both Fix buttons.
        tssMessage.BackColor = Color.White

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' FullRowSelect lets a click on any cell select the row. Only the first selected item is
    ''' toggled.
    ''' </summary>
    Private Sub lvwChecker_click(sender As Object, e As EventArgs) Handles lvwChecker.Click
        If lvwChecker.SelectedItems.Count > 0 Then
            Dim LVitem As ListViewItem
            LVitem = lvwChecker.SelectedItems(0)
            ' The click toggles only between "X" and empty. Any other text, such as "W", is
            ' left alone, which keeps those rows out of Fix X.
            If LVitem.SubItems(6).Text = "X" Then
                LVitem.SubItems(6).Text = ""
            ElseIf LVitem.SubItems(6).Text = "" Then
                LVitem.SubItems(6).Text = "X"
            End If
        End If
    End Sub
End Class
