' Lays out a PMBus view: a summary list of commands and values, a panel of per-bit status labels,
' and an embedded command control on the command tab. Every position and size is given in a 712 x
' 555 design grid and multiplied by xUnit and yUnit, which Load sets once from the control's real
' size. AddlvwSummary, AdjustButtonAndSummary and AddStatusLabel read those factors, so they need
' Load to have run first; otherwise they multiply by zero. AdjustButtonAndSummary and
' AddStatusLabel take the device at GlobalVariables.SelectedDeviceIndex to choose the layout and
' label text. A click on a summary row passes that row's command name to ucPMBusCommand.
Partial Public Class PMBusLoopUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared WithEvents so that the assignment in AddlvwSummary hooks lvwSummary_click to the
    ''' list it builds; it is Nothing until Load runs.
    ''' </summary>
    Private WithEvents lvwSummary As FlickerFreeListView

    'This is add pmbus label status to show 
    Private lblStatusInput(7) As Label
    ''' <summary>
    ''' Each array holds one label per status bit, with the index equal to the bit number;
    ''' AddStatusLabel refills them on every rebuild.
    ''' </summary>
    Private lblStatusIout(7) As Label
    Private lblStatusVout(7) As Label
    ''' <summary>
    ''' AddStatusLabel fills indexes 15 to 8 in one column block and 7 to 0 in a second block below
    ''' it.
    ''' </summary>
    Private lblStatusWord(16) As Label

    'This is control members for temp,Cml,Mfr
    Private lblStatusTemp(7) As Label
    Private lblStatusCML(7) As Label
    Private lblStatusMFR(7) As Label

    ''' <summary>
    ''' Created with this control; Load places it on tabCommand, and list clicks call its
    ''' SetPMBusCommand.
    ''' </summary>
    Public ucPMBusCommand As New PMBusCommandUC

    'This is reescale unit
    Dim xUnit As Single
    ''' <summary>
    ''' Scale factors from design units to pixels, set once in Load.
    ''' </summary>
    Dim yUnit As Single

    Dim noGroupCommand = 0
    Private smbAlertMask() As Byte = {&H7A, &H7B, &H7C, &H7D, &H7E, &H80} 'Root SMBalert masks;
    Private NoSMBAlertMask As Integer = 0

    Friend WithEvents tabCommand As System.Windows.Forms.TabPage
    Friend WithEvents btnContinuous As System.Windows.Forms.Button
    Friend WithEvents btnReadOnce As System.Windows.Forms.Button
    Friend WithEvents radAllCommands As System.Windows.Forms.RadioButton
    Friend WithEvents radBasicCommands As System.Windows.Forms.RadioButton
    Friend WithEvents pnlPMBusStatus As System.Windows.Forms.Panel
    Friend WithEvents pnlPMBusList As System.Windows.Forms.Panel
    Friend WithEvents btnSaveConfig As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig As System.Windows.Forms.Button
    Friend WithEvents btnCompareConfig As System.Windows.Forms.Button
    Friend WithEvents btnWirteAllPMBus As System.Windows.Forms.Button
    Friend WithEvents btnPVIDPMBusMode As System.Windows.Forms.Button
    Friend WithEvents lblPVIDPMBusMode As System.Windows.Forms.Label

    ''' <summary>
    ''' Only builds the designer controls; the scaling, the list view and the handlers are set up in
    ''' Load.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub PMBusLoop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ratio of the real size to the 712 x 555 design size; a width of 1068 gives xUnit 1.5, so
        ' a design x of 312 lands at 468 pixels.
        xUnit = Me.Size.Width / 712
        yUnit = Me.Size.Height / 555

        ' Status panel is 575 x 503 design units, placed at design point (65, 13).
        pnlPMBusStatus.Size = New Size(575 * xUnit, 503 * yUnit)
        pnlPMBusStatus.Location = New Point(65 * xUnit, 13 * yUnit)

        ucPMBusCommand.Location = New Point(5 * xUnit, 3 * yUnit)
        ' Adding the command control to the tab's Controls makes the tab its parent, so the
        ' location is relative to the tab.
        tabCommand.Controls.Add(ucPMBusCommand)

        ' Must follow the scale calculation because the list's size is scaled by xUnit and yUnit.
        AddlvwSummary()

        ' One handler serves both radio buttons, so it is raised for each button whose Checked
        ' state changes.
        AddHandler radBasicCommands.CheckedChanged, AddressOf radBasicCommands_CheckedChanged
        AddHandler radAllCommands.CheckedChanged, AddressOf radBasicCommands_CheckedChanged
    End Sub

    Private Sub AddlvwSummary()
        ' A local list is configured fully and only then assigned to the WithEvents field.
        Dim lvwSummary As New FlickerFreeListView
        ' Column widths are fixed pixels (37 + 179 + 156 = 372) and are not scaled, unlike the
        ' list's size. Column 1 is Command, which lvwSummary_click reads.
        lvwSummary.Columns.Add("Code", 37, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Command", 179, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Value", 156, HorizontalAlignment.Center)
        lvwSummary.Location = New Point(0, 0)
        lvwSummary.Name = "lvwSummary"
        lvwSummary.Size = New System.Drawing.Size(397 * xUnit, 433 * yUnit)
        lvwSummary.View = View.Details
        lvwSummary.FullRowSelect = True
        lvwSummary.GridLines = True
        lvwSummary.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' This assignment attaches the Click handler to the new list.
        Me.lvwSummary = lvwSummary

        pnlPMBusList.Controls.Add(lvwSummary)
    End Sub

    Public Sub AdjustButtonAndSummary()
        ' Power users get the full layout whatever the device, but btnCompareConfig and the PVID
        ' controls are not touched here, so they keep their current visibility.
        If GlobalVariables.Board.UserLevel = "POWERUSER" Then
            lvwSummary.Size = New Size(397 * xUnit, 433 * yUnit)
            pnlPMBusList.Size = New Size(397 * xUnit, 433 * yUnit)
            radBasicCommands.Location = New Point(312 * xUnit, 506 * yUnit)
            radAllCommands.Location = New Point(443 * xUnit, 506 * yUnit)
            btnContinuous.Location = New Point(312 * xUnit, 442 * yUnit)
            btnReadOnce.Location = New Point(312 * xUnit, 474 * yUnit)
            btnSaveConfig.Visible = True
            btnLoadConfig.Visible = True
            btnWirteAllPMBus.Visible = True
        Else
            ' With no devices, the layout is left unchanged and the Device index below is never
            ' evaluated.
            If GlobalVariables.Device.Count = 0 Then
                Exit Sub
            End If

            ' These families get the same layout as power users, and Compare Config is also shown.
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", _
                  "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", _
                   "Rocky", "RockyR2", "TerminatorR0"
                    lvwSummary.Size = New Size(397 * xUnit, 433 * yUnit)
                    pnlPMBusList.Size = New Size(397 * xUnit, 433 * yUnit)
                    radBasicCommands.Location = New Point(312 * xUnit, 506 * yUnit)
                    radAllCommands.Location = New Point(443 * xUnit, 506 * yUnit)
                    btnContinuous.Location = New Point(312 * xUnit, 442 * yUnit)
                    btnReadOnce.Location = New Point(312 * xUnit, 474 * yUnit)
                    btnSaveConfig.Visible = True
                    btnLoadConfig.Visible = True
                    btnCompareConfig.Visible = True
                    btnWirteAllPMBus.Visible = True
                    ' The PVID/PMBus mode button and label appear only for these two part numbers.
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                        Case "IR38263", "IR38263R1"
                            btnPVIDPMBusMode.Visible = True
                            lblPVIDPMBusMode.Visible = True
                        Case Else
                            btnPVIDPMBusMode.Visible = False
                            lblPVIDPMBusMode.Visible = False
                    End Select
                Case Else
                    ' Other families get a taller list (484 rather than 433 design units), stacked
                    ' radio buttons at x 301, Read Once and Continuous side by side on row 491,
                    ' and all config, write and PVID controls hidden.
                    lvwSummary.Size = New Size(396 * xUnit, 484 * yUnit)
                    pnlPMBusList.Size = New Size(397 * xUnit, 484 * yUnit)
                    radBasicCommands.Location = New Point(301 * xUnit, 491 * yUnit)
                    radAllCommands.Location = New Point(301 * xUnit, 506 * yUnit)
                    btnContinuous.Location = New Point(579 * xUnit, 491 * yUnit)
                    btnReadOnce.Location = New Point(442 * xUnit, 491 * yUnit)
                    btnSaveConfig.Visible = False
                    btnLoadConfig.Visible = False
                    btnCompareConfig.Visible = False
                    btnWirteAllPMBus.Visible = False
                    btnPVIDPMBusMode.Visible = False
                    lblPVIDPMBusMode.Visible = False
            End Select
        End If
    End Sub

    Private Sub UpdatePVIDPMBusMode()
        ' Guards the Device index; the register address and the register-list entry differ between
        ' the two part numbers.
        If GlobalVariables.TotalDevice > 0 Then
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                Case "IR38263"
                    ' The register is read over I2C before its value is taken for the selected
                    ' device; a value of 0 shows "PMBus", and any other value shows "PVID".
                    I2cReadRegister(ManhattanSVIDRegisterList.ManhattanSVID.SVID_PVID_MODE.Address)
                    If GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.SVID_PVID_MODE) = 0 Then
                        btnPVIDPMBusMode.Text = "PMBus"
                    Else
                        btnPVIDPMBusMode.Text = "PVID"
                    End If
                Case "IR38263R1"
                    I2cReadRegister(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE.Address)
                    If GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE) = 0 Then
                        btnPVIDPMBusMode.Text = "PMBus"
                    Else
                        btnPVIDPMBusMode.Text = "PVID"
                    End If
                ' Other part numbers leave the button text as it was.
                Case Else
            End Select
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------
    'This is function will add pmbus status to group
    '----------------------------------------------------------------------------------------------------
    Public Sub AddStatusLabel()
        ' Disposing a child control removes it from the panel's Controls, so index 0 moves to the
        ' next control until the panel is empty. Each label's own Font is disposed too, except one
        ' shared with the panel.
        Do While pnlPMBusStatus.Controls.Count > 0
            Dim ctlOld As Control = pnlPMBusStatus.Controls(0)
            Dim fntOld As Font = ctlOld.Font
            ctlOld.Dispose()
            If fntOld IsNot pnlPMBusStatus.Font Then fntOld.Dispose()
        Loop
        pnlPMBusStatus.Controls.Clear()

        Dim lblTmp As Label
        Dim i As Integer
        ' Replaced with the arrays returned by PMBusStatusModule for each status group.
        Dim PMBusStatusLabel(7) As String
        Dim PMBusStatusEnable(7) As Boolean

        'This is add vount status
        PMBusStatusLabel = PMBusStatusModule.DetermineStatusLabel(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, "VOUT")
        PMBusStatusEnable = PMBusStatusModule.GenerateStatusEnable(PMBusStatusLabel)
        ' Counting down puts bit 7 at the top: y = 33 + (7 - i) * 16.5, so bit 7 sits at 33 and
        ' bit 0 at 148.5 design units. Blocks start at y 33, 202 and 372, in columns at x 20, 233
        ' and 413.
        For i = 7 To 0 Step -1
            lblTmp = New Label
            lblTmp.AutoSize = True
            ' Each label gets its own Font object, and the clearing loop above disposes it on the
            ' next rebuild.
            lblTmp.Font = New Font("Calibri", 7, FontStyle.Regular)
            lblTmp.BorderStyle = BorderStyle.None
            lblTmp.BackColor = Color.Transparent
            lblTmp.Location = New Point(20 * xUnit, (33 + (7 - i) * 16.5) * yUnit)
            lblTmp.Text = PMBusStatusLabel(i)
            ' The enable array from GenerateStatusEnable decides which bits are drawn enabled or
            ' greyed.
            lblTmp.Enabled = PMBusStatusEnable(i)
            lblStatusVout(i) = lblTmp
            pnlPMBusStatus.Controls.Add(lblTmp)
        Next i

        'This is add Iout status
        PMBusStatusLabel = PMBusStatusModule.DetermineStatusLabel(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, "IOUT")
        PMBusStatusEnable = PMBusStatusModule.GenerateStatusEnable(PMBusStatusLabel)
        For i = 7 To 0 Step -1
            lblTmp = New Label
            lblTmp.AutoSize = True
            lblTmp.Font = New Font("Calibri", 7, FontStyle.Regular)
            lblTmp.BorderStyle = BorderStyle.None
            lblTmp.BackColor = Color.Transparent
            lblTmp.Location = New Point(20 * xUnit, (202 + (7 - i) * 16.5) * yUnit)
            lblTmp.Text = PMBusStatusLabel(i)
            lblTmp.Enabled = PMBusStatusEnable(i)
            lblStatusIout(i) = lblTmp
            pnlPMBusStatus.Controls.Add(lblTmp)
        Next i

        'This is add Temperature status
        PMBusStatusLabel = PMBusStatusModule.DetermineStatusLabel(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, "TEMPERATURE")
        PMBusStatusEnable = PMBusStatusModule.GenerateStatusEnable(PMBusStatusLabel)
        For i = 7 To 0 Step -1
            lblTmp = New Label
            lblTmp.AutoSize = True
            lblTmp.Font = New Font("Calibri", 7, FontStyle.Regular)
            lblTmp.BorderStyle = BorderStyle.None
            lblTmp.BackColor = Color.Transparent
            lblTmp.Location = New Point(20 * xUnit, (372 + (7 - i) * 16.5) * yUnit)
            lblTmp.Text = PMBusStatusLabel(i)
            lblTmp.Enabled = PMBusStatusEnable(i)

            lblStatusTemp(i) = lblTmp
            pnlPMBusStatus.Controls.Add(lblTmp)
        Next i

        'This is add Word status
        PMBusStatusLabel = PMBusStatusModule.DetermineStatusLabel(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, "WORD")
        PMBusStatusEnable = PMBusStatusModule.GenerateStatusEnable(PMBusStatusLabel)
        ' Status word high byte: bit 15 at y 33 and bit 8 at 33 + 7 * 16.5 = 148.5, in the middle
        ' column.
        For i = 15 To 8 Step -1
            lblTmp = New Label
            lblTmp.AutoSize = True
            lblTmp.Font = New Font("Calibri", 7, FontStyle.Regular)
            lblTmp.BorderStyle = BorderStyle.None
            lblTmp.BackColor = Color.Transparent
            lblTmp.Location = New Point(233 * xUnit, (33 + (15 - i) * 16.5) * yUnit)
            lblTmp.Text = PMBusStatusLabel(i)
            lblTmp.Enabled = PMBusStatusEnable(i)

            lblStatusWord(i) = lblTmp
            pnlPMBusStatus.Controls.Add(lblTmp)
        Next i

        ' Low byte of the status word reuses the WORD label and enable arrays loaded above, so no
        ' other DetermineStatusLabel call may come between these two loops. It starts lower, at y
        ' 228.
        For i = 7 To 0 Step -1
            lblTmp = New Label
            lblTmp.AutoSize = True
            lblTmp.Font = New Font("Calibri", 7, FontStyle.Regular)
            lblTmp.BorderStyle = BorderStyle.None
            lblTmp.BackColor = Color.Transparent
            lblTmp.Location = New Point(233 * xUnit, (228 + (7 - i) * 16.5) * yUnit)
            lblTmp.Text = PMBusStatusLabel(i)
            lblTmp.Enabled = PMBusStatusEnable(i)

            lblStatusWord(i) = lblTmp
            pnlPMBusStatus.Controls.Add(lblTmp)
        Next i

        'This is Input status
        PMBusStatusLabel = PMBusStatusModule.DetermineStatusLabel(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, "INPUT")
        PMBusStatusEnable = PMBusStatusModule.GenerateStatusEnable(PMBusStatusLabel)
        For i = 7 To 0 Step -1
            lblTmp = New Label
            lblTmp.AutoSize = True
            lblTmp.Font = New Font("Calibri", 7, FontStyle.Regular)
            lblTmp.BorderStyle = BorderStyle.None
            lblTmp.BackColor = Color.Transparent
            lblTmp.Location = New Point(413 * xUnit, (33 + (7 - i) * 16.5) * yUnit)
            lblTmp.Text = PMBusStatusLabel(i)
            lblTmp.Enabled = PMBusStatusEnable(i)
            lblStatusInput(i) = lblTmp
            pnlPMBusStatus.Controls.Add(lblTmp)
        Next i

        'This is MFR status
        PMBusStatusLabel = PMBusStatusModule.DetermineStatusLabel(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, "MFR_SPECIFIC")
        PMBusStatusEnable = PMBusStatusModule.GenerateStatusEnable(PMBusStatusLabel)
        For i = 7 To 0 Step -1
            lblTmp = New Label
            lblTmp.AutoSize = True
            lblTmp.Font = New Font("Calibri", 7, FontStyle.Regular)
            lblTmp.BorderStyle = BorderStyle.None
            lblTmp.BackColor = Color.Transparent
            lblTmp.Location = New Point(413 * xUnit, (202 + (7 - i) * 16.5) * yUnit)
            lblTmp.Text = PMBusStatusLabel(i)
            lblTmp.Enabled = PMBusStatusEnable(i)
            lblStatusMFR(i) = lblTmp
            pnlPMBusStatus.Controls.Add(lblTmp)
        Next i

        'This is CML Status
        PMBusStatusLabel = PMBusStatusModule.DetermineStatusLabel(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family, "CML")
        PMBusStatusEnable = PMBusStatusModule.GenerateStatusEnable(PMBusStatusLabel)
        For i = 7 To 0 Step -1
            lblTmp = New Label
            lblTmp.AutoSize = True
            lblTmp.Font = New Font("Calibri", 7, FontStyle.Regular)
            lblTmp.BorderStyle = BorderStyle.None
            lblTmp.BackColor = Color.Transparent
            lblTmp.Location = New Point(413 * xUnit, (372 + (7 - i) * 16.5) * yUnit)
            lblTmp.Text = PMBusStatusLabel(i)
            lblTmp.Enabled = PMBusStatusEnable(i)
            lblStatusCML(i) = lblTmp
            pnlPMBusStatus.Controls.Add(lblTmp)
        Next i

        ' The button's 170 x 40 size is not scaled. Its x centres it on the panel, then moves it
        ' 15 pixels left: with a panel width of 575, 287.5 - 85 - 15 = 187.5, which converts to
        ' 188.
        Dim btnOfflineStatusDecode As New Button
        btnOfflineStatusDecode.Size = New Size(170, 40)
        btnOfflineStatusDecode.Location = New Point(pnlPMBusStatus.Width / 2 - btnOfflineStatusDecode.Size.Width / 2 - 15, 448 * yUnit)
        btnOfflineStatusDecode.Text = "Offline Status Decode"
        pnlPMBusStatus.Controls.Add(btnOfflineStatusDecode)
        ' A new button and handler are made on each rebuild, and the clearing loop disposes the
        ' old button.
        AddHandler btnOfflineStatusDecode.Click, AddressOf btnOfflineStatusDecode_Click
    End Sub

    Private Sub lvwSummary_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSummary.Click
        ' The main form message is reset on every click, even when no row is selected.
        ResetMainformMessage()

        ' Click can occur with no row selected, so nothing is sent then.
        If lvwSummary.SelectedItems.Count > 0 Then
            Dim selectedItem As ListViewItem = lvwSummary.SelectedItems(0)
            ' A row with an empty Code cell is sent as SMBALERT_MASK; any other row sends the text
            ' of its Command column, SubItems(1).
            If selectedItem.Text = "" Then
                ucPMBusCommand.SetPMBusCommand("SMBALERT_MASK")
            Else
                ucPMBusCommand.SetPMBusCommand(selectedItem.SubItems(1).Text)
            End If
        End If
    End Sub
End Class
