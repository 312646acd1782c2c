' Moves a 256-entry register image between the on-screen label grid (lblRegisterMap), the selected
' device's Buffer and the hardware, through read and write buttons and standard-configuration
' menus. Every hardware action first checks tssMessage's back color: orange means busy, so the
' action runs only when it is not orange, sets it to orange, and sets it back to white at the end.
' The i2c helpers return 0 for success and -1 for a USB problem, and any other value is shown as
' an i2c problem. InSync is set from the result and OnlineMode and is shown in tssSync. A standard
' configuration comes either from a built-in table held in standardFile or from a text file under
' "Standard Config", and it is written to the device only when AutoWrite and OnlineMode are both
' on.
Partial Public Class MeldaraRegisterMapUC
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Reads the whole device into Buffer, then walks the grid. A label whose text already matches
    ''' Buffer gets its region color, and a label that differs takes the new text and turns
    ''' YellowGreen, so green marks registers whose value changed on this read.
    ''' </summary>
    Private Sub btnReadAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click

        ' Values used below: 0 for success, -1 when USB is down, -2 when i2c is not ready. Only -1
        ' gets its own message, and any other non-zero value gets the i2c message.
        Dim pmBusResult As Integer = 0

        ' An orange back color means another action is still running, so a second click at that
        ' time does nothing at all.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."

            If UsbOk Then
                ' An i2cOK value of 2 marks the bus as ready. ForceI2cPMBusOk lets the call go
                ' ahead anyway.
                If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                    pmBusResult = i2cReadAllRegister()
                Else
                    '5v is on but i2c fail
                    pmBusResult = -2
                End If
            Else
                ' USB fail to communicate
                pmBusResult = -1
            End If

            If pmBusResult = 0 Then

                For i As Integer = 0 To 255
                    lblRegisterMap(i).BackColor = Color.WhiteSmoke
                    ' Compares label text with Buffer as strings, so the same value written with a
                    ' different case or padding counts as a change.
                    If lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i) Then

                        ' The first range that matches sets the color. Addresses outside every
                        ' listed range keep the WhiteSmoke set just above.
                        Select Case i
                            Case 0 To Meldara.MtpTrimEnd
                                lblRegisterMap(i).BackColor = Color.Khaki
                            Case Meldara.MtpUserStart To Meldara.MtpUserEnd
                                lblRegisterMap(i).BackColor = Color.PeachPuff
                            Case Meldara.MtpMfrStart To Meldara.MtpMfrEnd
                                lblRegisterMap(i).BackColor = Color.LightBlue
                            Case Meldara.MtpReadOnlyStart To Meldara.MtpReadOnlyEnd
                                lblRegisterMap(i).BackColor = Color.BurlyWood
                            Case Meldara.MtpReadWriteStart To Meldara.MtpReadWriteEnd
                                lblRegisterMap(i).BackColor = Color.LightSteelBlue
                            Case Meldara.MtpUserReadOnlyStart To Meldara.MtpUserReadOnlyEnd
                                lblRegisterMap(i).BackColor = Color.BurlyWood
                        End Select
                    Else
                        lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i)
                        lblRegisterMap(i).BackColor = Color.YellowGreen
                    End If

                Next
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black

                ' check online mode and sync to change InSync 
                If OnlineMode Then
                    ' Even after a good read, InSync follows OnlineMode, so in offline mode the
                    ' status bar still shows Off Sync.
                    Device(SelectedDeviceIndex).InSync = True
                Else
                    Device(SelectedDeviceIndex).InSync = False
                End If
            ElseIf pmBusResult = -1 Then
                ' No 5V
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
                Device(SelectedDeviceIndex).InSync = False
            Else
                ' i2c Fail
                tssMessage.Text = "Check device 3.3V and i2c address"
                tssMessage.ForeColor = Color.Red
                Device(SelectedDeviceIndex).InSync = False
            End If

            ' Runs on success and on failure alike, before the busy flag is cleared.
            AddRegTreeNode()

            tssMessage.BackColor = Color.White

            ' tssSync always shows the InSync value that one of the branches above just set.
            If Device(SelectedDeviceIndex).InSync Then
                tssSync.BackColor = Color.YellowGreen
                tssSync.Text = "In Sync"

            Else
                tssSync.BackColor = Color.Yellow
                tssSync.Text = "Off Sync"
            End If

        End If

    End Sub
    ''' <summary>
    ''' Writes the whole grid to the device. The copy from labels into Buffer runs before the busy
    ''' check, so a click made while busy still replaces Buffer with the grid text, but sends
    ''' nothing.
    ''' </summary>
    Private Sub btnWriteAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        Dim pmBusResult As Integer = 0
        For i As Integer = 0 To 255
            Device(SelectedDeviceIndex).Buffer(i) = lblRegisterMap(i).Text
        Next


        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."


            If UsbOk Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                    ' The helper gets 0 and 256, the same span that the copy loop above filled
                    ' from the grid.
                    pmBusResult = i2cWriteBlockRegister(0, 256)
                Else
                    pmBusResult = -2
                End If
            Else
                pmBusResult = -1
            End If


            If pmBusResult = 0 Then

                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black

                ' As with the read, success gives In Sync only when OnlineMode is on.
                If OnlineMode Then
                    Device(SelectedDeviceIndex).InSync = True
                Else
                    Device(SelectedDeviceIndex).InSync = False
                End If
            ElseIf pmBusResult = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
                Device(SelectedDeviceIndex).InSync = False
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
                Device(SelectedDeviceIndex).InSync = False
            End If

            AddRegTreeNode()


            tssMessage.BackColor = Color.White

            If Device(SelectedDeviceIndex).InSync Then
                tssSync.BackColor = Color.YellowGreen
                tssSync.Text = "In Sync"

            Else
                tssSync.BackColor = Color.Yellow
                tssSync.Text = "Off Sync"
            End If


        End If
    End Sub
    ''' <summary>
    ''' Writes one register. The hex address box picks the entry, and the data box text goes into
    ''' both the label and Buffer before the busy check, so the grid and Buffer change even when no
    ''' write is sent.
    ''' </summary>
    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click

        Dim pmBusResult As Integer
        Dim address As Integer
        ' The address box is hex, so "1A" gives 26. Text that is not hex does nothing.
        If Not Integer.TryParse(txtRegisterAddress.Text, Globalization.NumberStyles.HexNumber, Nothing, address) Then Exit Sub

        lblRegisterMap(address).Text = txtRegisterData.Text
        Device(SelectedDeviceIndex).Buffer(address) = txtRegisterData.Text

        'write data
        If tssMessage.BackColor <> Color.Orange Then


            ' Unlike the whole-map actions, no "Wait..." text is shown, and InSync is left as it
            ' was.
            tssMessage.BackColor = Color.Orange

            If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                pmBusResult = i2cWriteRegister(address)
            ElseIf Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 Or ForceI2cPMBusOk Then ' for pmBus interface  
            End If

            ' These three calls refresh the state derived from Buffer after every attempt, whether
            ' the write succeeded or not.
            UpdatePhaseCount(SelectedDeviceIndex)
            UpdateDeviceMode(SelectedDeviceIndex)
            UpdateVRMode(SelectedDeviceIndex)

            If pmBusResult = 0 Then


                ' If Buffer no longer matches the label after the write, the label is changed to
                ' show Buffer's value.
                If lblRegisterMap(address).Text <> Device(SelectedDeviceIndex).Buffer(address) Then
                    lblRegisterMap(address).Text = Device(SelectedDeviceIndex).Buffer(address)
                End If
                lblRegisterMap(address).BackColor = Color.YellowGreen
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black

            ElseIf pmBusResult = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If


            ' Only a write to LOOPS_CONFIGURATION triggers a tree rebuild, and only when the value
            ' and loop2On disagree. A value of 9 with loop2On False rebuilds, 5 with loop2On True
            ' rebuilds, and 9 with loop2On True does not.
            If address = Meldara.LOOPS_CONFIGURATION.Address Then


                If (GetRegisterValue(SelectedDeviceIndex, Meldara.LOOPS_CONFIGURATION) > 7 And loop2On = False) Or _
                  (GetRegisterValue(SelectedDeviceIndex, Meldara.LOOPS_CONFIGURATION) <= 7 And loop2On = True) Then

                    AddRegTreeNode()
                End If


            End If

            tssMessage.BackColor = Color.White

        End If


    End Sub

    ''' <summary>
    ''' Reads one register, picked by the hex address box, into Buffer. It then shows the value in
    ''' both the grid label and the data box, so a following write starts from the device's value.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        Dim pmBusResult As Integer
        Dim address As Integer
        If Not Integer.TryParse(txtRegisterAddress.Text, Globalization.NumberStyles.HexNumber, Nothing, address) Then Exit Sub


        If tssMessage.BackColor <> Color.Orange Then

            tssMessage.BackColor = Color.Orange
            If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                pmBusResult = I2cReadRegister(address)
            ElseIf Device(SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2 Or ForceI2cPMBusOk Then ' for pmBus interface  

            End If


            ' When i2c is ready the register is read a second time, followed by a 5 ms pause.
            ' pmBusResult keeps the result of this later read.
            If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
                pmBusResult = I2cReadRegister(address)
                Threading.Thread.Sleep(5)
            End If
            UpdatePhaseCount(SelectedDeviceIndex)
            UpdateDeviceMode(SelectedDeviceIndex)
            UpdateVRMode(SelectedDeviceIndex)

            If pmBusResult = 0 Then
                ' The label turns green only when the value read differs from what it showed.
                ' Otherwise it keeps its current color.
                If lblRegisterMap(address).Text <> Device(SelectedDeviceIndex).Buffer(address) Then
                    lblRegisterMap(address).BackColor = Color.YellowGreen
                End If

                lblRegisterMap(address).Text = Device(SelectedDeviceIndex).Buffer(address)
                txtRegisterData.Text = Device(SelectedDeviceIndex).Buffer(address)
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black

            ElseIf pmBusResult = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If

            ' Unlike the whole-map actions, the tree is not rebuilt and the tssSync display is not
            ' touched here.
            tssMessage.BackColor = Color.White
        End If


    End Sub

    ''' <summary>
    ''' Builds the standard-design menu for the selected part number, then opens it at the button's
    ''' top-left corner.
    ''' </summary>
    Private Sub btnLoadStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadStandard.Click

        ' Every item is hidden first, so items for a part chosen earlier do not stay visible. A
        ' part number with no case below opens the menu with no items showing.
        tsmIR3595B6phase200A0p5mLLTOUTTsenseVboottoPVID.Visible = False
        tsmIR3595B6phase200A0p5mLLTOUTTsenseVRRDYonPVID.Visible = False
        tsmIR3595B8phase280A0p5mLLTOUTTsenseVRRDYonPVID.Visible = False
        tsmIR3590A1phase3p3V30ANoLLTOUTTsense.Visible = False
        tsmIR3590A3phase1p35V100ANoLLTOUTTsense.Visible = False
        tsmIR3590A6phase200A0p5mLLTOUTTsense.Visible = False
        tsmIR3595A6Plus21V200A0p5mLL1p35V60ANoLL.Visible = False
        tsmIR3595AGPU2bitPVID6Plus21V200A0p5mLL1p35V60ANoLL.Visible = False
        tsmIR3595AGPUPWMInterface6Plus21V200A0p5mLL1p35V60ANoLL.Visible = False
        tsmIR3595AMEM2bitPVID4Plus0132ANoLL.Visible = False

        Select Case Device(SelectedDeviceIndex).PartNumber
            Case "IR3590", "IR3590B"
                tsmIR3590A1phase3p3V30ANoLLTOUTTsense.Visible = True
                tsmIR3590A3phase1p35V100ANoLLTOUTTsense.Visible = True
                tsmIR3590A6phase200A0p5mLLTOUTTsense.Visible = True
            Case "IR3595"
                tsmIR3595A6Plus21V200A0p5mLL1p35V60ANoLL.Visible = True
                tsmIR3595AGPU2bitPVID6Plus21V200A0p5mLL1p35V60ANoLL.Visible = True
                tsmIR3595AGPUPWMInterface6Plus21V200A0p5mLL1p35V60ANoLL.Visible = True
                tsmIR3595AMEM2bitPVID4Plus0132ANoLL.Visible = True
            Case "IR3595B"
                tsmIR3595B6phase200A0p5mLLTOUTTsenseVboottoPVID.Visible = True
                tsmIR3595B6phase200A0p5mLLTOUTTsenseVRRDYonPVID.Visible = True
                tsmIR3595B8phase280A0p5mLLTOUTTsenseVRRDYonPVID.Visible = True
        End Select

        cmsStandardDesign.Show(btnLoadStandard, 0, 0)


    End Sub
    ''' <summary>
    ''' Each of these menu handlers stores one table in standardFile and then calls
    ''' LoadStandardConfigFile, which reads that field. The assignment must therefore come first.
    ''' </summary>
    Private Sub tsmIR3590A1phase3p3V30ANoLLTOUTTsense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3590A1phase3p3V30ANoLLTOUTTsense.Click

        standardFile = StandardConfigFiles.IR3590A_1PHASE_3DOT3V_30A_NOLL_TOUT_TSENSE
        LoadStandardConfigFile()

    End Sub
    Private Sub tsmIR3590A3phase1p35V100ANoLLTOUTTsense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3590A3phase1p35V100ANoLLTOUTTsense.Click

        standardFile = StandardConfigFiles.IR3590A_3PHASE_1DOT35V_100A_NOLL_TOUT_TSENSE
        LoadStandardConfigFile()

    End Sub
    Private Sub tsmIR3590A6phase200A0p5mLLTOUTTsense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3590A6phase200A0p5mLLTOUTTsense.Click

        standardFile = StandardConfigFiles.IR3590A_6PHASE_200A_0DOT5MLL_TOUT_TSENSE
        LoadStandardConfigFile()

    End Sub


    Private Sub tsmIR3595AMEM2bitPVID4Plus0132ANoLL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3595AMEM2bitPVID4Plus0132ANoLL.Click

        standardFile = StandardConfigFiles.IR3595A_MEM2BIT_PVID_4PLUS0_132A_NOLL
        LoadStandardConfigFile()

    End Sub
    Private Sub tsmIR3595A6Plus21V200A0p5mLL1p35V60ANoLL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3595A6Plus21V200A0p5mLL1p35V60ANoLL.Click

        standardFile = StandardConfigFiles.IR3595A_6PLUS2_1V_200A_0DOT5MLL_1DOT35V_60A_NOLL

        LoadStandardConfigFile()

    End Sub
    Private Sub tsmIR3595AGPU2bitPVID6Plus21V200A0p5mLL1p35V60ANoLL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3595AGPU2bitPVID6Plus21V200A0p5mLL1p35V60ANoLL.Click

        standardFile = StandardConfigFiles.IR3595A_GPU2BIT_PVID_6PLUS2_1V_200A_0DOT5MLL_1DOT35V_60A_NOLL
        LoadStandardConfigFile()

    End Sub
    Private Sub tsmIR3595AGPUPWMInterface6Plus21V200A0p5mLL1p35V60ANoLL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3595AGPUPWMInterface6Plus21V200A0p5mLL1p35V60ANoLL.Click

        standardFile = StandardConfigFiles.IR3595A_GPUPWM_INTERFACE_6PLUS2_1V_200A_0DOT5MLL_1DOT35V_60A_NOLL
        LoadStandardConfigFile()

    End Sub

    Private Sub tsmIR3595B6phase200A0p5mLLTOUTTsenseVboottoPVID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3595B6phase200A0p5mLLTOUTTsenseVboottoPVID.Click
        standardFile = StandardConfigFiles.IR3595B_6PHASE_200A_0DOT5MLL_TOUT_TSENSE_VBOOT_TO_PVID
        LoadStandardConfigFile()

    End Sub
    Private Sub tsmIR3595B6phase200A0p5mLLTOUTTsenseVRRDYonPVID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3595B6phase200A0p5mLLTOUTTsenseVRRDYonPVID.Click
        standardFile = StandardConfigFiles.IR3595B_6PHASE_200A_0DOT5MLL_TOUT_TSENSE_VRRDY_ON_PVID
        LoadStandardConfigFile()

    End Sub
    Private Sub tsmIR3595B8phase280A0p5mLLTOUTTsenseVRRDYonPVID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR3595B8phase280A0p5mLLTOUTTsenseVRRDYonPVID.Click
        standardFile = StandardConfigFiles.IR3595B_8PHASE_280A_0DOT5MLL_TOUT_TSENSE_VRRDY_ON_PVID
        LoadStandardConfigFile()

    End Sub



    ''' <summary>
    ''' Copies the table in standardFile into the grid and Buffer. When AutoWrite and OnlineMode are
    ''' both on, it also writes all 256 registers and updates InSync.
    ''' </summary>
    Private Sub LoadStandardConfigFile()
        Dim buffer As String
        Dim addressInt As Integer
        ' Length counts every element of the two-dimensional table, so dividing by 3 gives the row
        ' count when each row has three columns. For example, 40 rows give 120 elements, and i
        ' runs from 0 to 39. Only columns 0 and 1 are read.
        For i As Integer = 0 To standardFile.Length / 3 - 1

            ' Column 0 holds the address as hex text, and the "&H" prefix makes CInt read it as
            ' hex, so "1A" gives 26.
            addressInt = CInt("&H" + standardFile(i, 0))
            buffer = standardFile(i, 1)


            ' Only changes inside the user-to-manufacturer span are painted green. Labels
            ' elsewhere take the new text and keep their color.
            If lblRegisterMap(addressInt).Text <> buffer And addressInt >= Meldara.MtpUserStart And addressInt <= Meldara.MtpMfrEnd Then
                lblRegisterMap(addressInt).BackColor = Color.YellowGreen
            End If

            lblRegisterMap(addressInt).Text = buffer
            Device(SelectedDeviceIndex).Buffer(addressInt) = buffer
        Next

        ' Without both flags nothing is written, and InSync is cleared because the grid may now
        ' differ from the device.
        If AutoWrite And OnlineMode Then

            ' If busy, nothing is written and InSync is not changed, so tssSync below shows
            ' whatever InSync held before.
            If tssMessage.BackColor <> Color.Orange Then

                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Wait..."

                ' Unlike the button handlers, this path has no ForceI2cPMBusOk override. If i2c is
                ' not ready, InSync is cleared with no status message.
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    Dim i2cValue As Integer
                    i2cValue = i2cWriteBlockRegister(0, 256)

                    If i2cValue = 0 Then
                        tssMessage.Text = "Ready"
                        tssMessage.ForeColor = Color.Black

                        Device(SelectedDeviceIndex).InSync = True


                    ElseIf i2cValue = -1 Then
                        tssMessage.Text = "Check USB cable connections"
                        tssMessage.ForeColor = Color.Red
                        Device(SelectedDeviceIndex).InSync = False


                    Else
                        ' This wording differs from the button handlers' message for the same
                        ' failure code.
                        tssMessage.Text = "Check device Vcc and i2c"
                        tssMessage.ForeColor = Color.Red
                        Device(SelectedDeviceIndex).InSync = False
                    End If

                Else
                    Device(SelectedDeviceIndex).InSync = False
                End If
                AddRegTreeNode()
                tssMessage.BackColor = Color.White
            End If

        Else
            Device(SelectedDeviceIndex).InSync = False

        End If

        If Device(SelectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"

        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If


    End Sub
    ''' <summary>
    ''' Has no Handles clause. The sender must be a ToolStripMenuItem, because its Text names the
    ''' file that is loaded.
    ''' </summary>
    Private Sub tsmStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim standardMenuItem As ToolStripMenuItem

        Dim aFileName As String
        Dim myReader As System.IO.StreamReader
        Dim standardLine As String
        Dim addressInt As Integer
        Dim buffer As String

        standardMenuItem = CType(sender, ToolStripMenuItem)

        ' The path is relative to the working directory, so an item named "X" loads "Standard
        ' Config\X.txt".
        aFileName = "Standard Config\" + standardMenuItem.Text + ".txt"

        ' Chceck if the file exists

        If IO.File.Exists(aFileName) Then

            Try
                ' The file name is recorded before parsing and stays recorded even if parsing
                ' fails.
                Device(SelectedDeviceIndex).ConfigFile = aFileName


                ' First makes the grid match Buffer, with the same coloring as a full read, so
                ' labels that differed from Buffer are already green before the file is applied.
                For i As Integer = 0 To 255


                    lblRegisterMap(i).BackColor = Color.WhiteSmoke
                    If lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i) Then

                        Select Case i
                            Case 0 To Meldara.MtpTrimEnd
                                lblRegisterMap(i).BackColor = Color.Khaki
                            Case Meldara.MtpUserStart To Meldara.MtpUserEnd
                                lblRegisterMap(i).BackColor = Color.PeachPuff
                            Case Meldara.MtpMfrStart To Meldara.MtpMfrEnd
                                lblRegisterMap(i).BackColor = Color.LightBlue
                            Case Meldara.MtpReadOnlyStart To Meldara.MtpReadOnlyEnd
                                lblRegisterMap(i).BackColor = Color.BurlyWood
                            Case Meldara.MtpReadWriteStart To Meldara.MtpReadWriteEnd
                                lblRegisterMap(i).BackColor = Color.LightSteelBlue
                            Case Meldara.MtpUserReadOnlyStart To Meldara.MtpUserReadOnlyEnd
                                lblRegisterMap(i).BackColor = Color.BurlyWood
                        End Select
                    Else
                        lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i)
                        lblRegisterMap(i).BackColor = Color.YellowGreen
                    End If
                Next

                myReader = New System.IO.StreamReader(aFileName)

                standardLine = myReader.ReadLine

                ' ReadLine returns Nothing at end of file, and in Visual Basic Nothing compares
                ' equal to "". Parsing therefore stops at the end of the file or at the first
                ' blank line, whichever comes first.
                While standardLine <> ""

                    ' Lines starting with "//" are skipped. A line shorter than two characters
                    ' makes Substring throw and lands in the Catch.
                    If standardLine.Substring(0, 2) <> "//" Then
                        ' A line is a hex address, one space, then a two-character value, so "1A
                        ' 3f" sets address 26 to "3F". A line with no space gives IndexOf -1, and
                        ' Substring then throws.
                        addressInt = CInt("&H" + standardLine.Substring(0, standardLine.IndexOf(" ")))

                        buffer = standardLine.Substring(standardLine.IndexOf(" ") + 1, 2).ToUpper

                        If lblRegisterMap(addressInt).Text <> buffer And addressInt >= Meldara.MtpUserStart And addressInt <= Meldara.MtpMfrEnd Then
                            lblRegisterMap(addressInt).BackColor = Color.YellowGreen
                        End If

                        lblRegisterMap(addressInt).Text = buffer
                        Device(SelectedDeviceIndex).Buffer(addressInt) = buffer
                    End If

                    standardLine = myReader.ReadLine
                End While

                myReader.Close()
            Catch ex As Exception
                MsgBox("Invalid config file")
                Exit Sub
            End Try

            ' Same write-back and InSync rules as in LoadStandardConfigFile.
            If AutoWrite And OnlineMode Then

                If tssMessage.BackColor <> Color.Orange Then

                    tssMessage.BackColor = Color.Orange
                    tssMessage.Text = "Wait..."

                    If Device(SelectedDeviceIndex).i2cOK = 2 Then
                        Dim i2cValue As Integer
                        i2cValue = i2cWriteBlockRegister(0, 256)

                        If i2cValue = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black

                            Device(SelectedDeviceIndex).InSync = True


                        ElseIf i2cValue = -1 Then
                            tssMessage.Text = "Check USB cable connections"
                            tssMessage.ForeColor = Color.Red
                            Device(SelectedDeviceIndex).InSync = False


                        Else
                            tssMessage.Text = "Check device Vcc and i2c"
                            tssMessage.ForeColor = Color.Red
                            Device(SelectedDeviceIndex).InSync = False
                        End If

                    Else
                        Device(SelectedDeviceIndex).InSync = False
                    End If
                    AddRegTreeNode()
                    tssMessage.BackColor = Color.White
                End If

            Else
                Device(SelectedDeviceIndex).InSync = False

            End If
            If Device(SelectedDeviceIndex).InSync Then
                tssSync.BackColor = Color.YellowGreen
                tssSync.Text = "In Sync"
            Else
                tssSync.BackColor = Color.Yellow
                tssSync.Text = "Off Sync"
            End If
        Else

            ' A missing file changes nothing: the grid, Buffer, ConfigFile and InSync are all left
            ' as they were.
            MsgBox(standardMenuItem.Text + ".txt is missing")

        End If

    End Sub
End Class
