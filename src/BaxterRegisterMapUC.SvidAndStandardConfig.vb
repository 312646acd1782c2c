' Builds SVID register read and write sequences in an FPGA frame buffer and sends them, and loads
' standard register configurations from built-in tables or text files into the register map labels
' and the selected device's buffer. Each SVID routine fills consecutive rows of FpgaTxFrame with
' one three-byte command per row. It then writes the frames, sets two FPGA registers and reads the
' receive data, pausing 5 ms between steps and summing the return codes. The config loaders keep
' lblRegisterMap and device(selectedDeviceIndex).Buffer equal, can push the buffer over I2C, and
' then set the In Sync / Off Sync status. An orange tssMessage background marks an operation in
' progress and blocks any overlapping one.
Option Strict On

Partial Public Class BaxterRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Queues three frames: register 5h gets a fixed value, register 6h gets the address typed in
    ''' txtRegisterAddress, and register 7h gets another fixed value. It sends them and returns the
    ''' sum of the four step results.
    ''' </summary>
    Private Function SvidReadRegB() As Integer
        Dim strByte2 As String
        Dim strByte1 As String
        Dim NewParity As String
        Dim modeValue As String
        Dim i As Integer
        Dim regAddress As String

        ' Hex2Bin's result is split with Substring(0, 4) and Substring(4, 4), so it must be at
        ' least eight characters. Shorter text raises ArgumentOutOfRangeException, which nothing
        ' here catches.
        regAddress = txtRegisterAddress.Text.ToUpper
        'Register 5h code = 00101
        'Data = 00001111
        modeValue = Int2Bin(CInt(nudSvidAddress.Value), 4)
        strByte2 = "00101"
        strByte1 = "00001111"

        ' Parity covers the 4 address bits, the 5-bit register code and the 8 data bits. Bits run
        ' most significant first: byte 2 is "010", the address bits and the first code bit; byte 1
        ' is the last four code bits and the data high nibble; byte 0 is the data low nibble, the
        ' parity and "011". With SVID address 3, register 5h gives byte 2 "01000110" and byte 1
        ' "01010000".
        NewParity = CalcSvidParity(modeValue & strByte2 & strByte1)
        'set the tx frame values
        FpgaTxFrame(0, 2) = CByte(Bin2Int("010" & modeValue & strByte2.Substring(0, 1), False))
        FpgaTxFrame(0, 1) = CByte(Bin2Int(strByte2.Substring(1, 4) & strByte1.Substring(0, 4), False))
        FpgaTxFrame(0, 0) = CByte(Bin2Int(strByte1.Substring(4, 4) & NewParity & "011", False))
        FpgaTxFrame(0, 3) = 4 'tx command 3 bytes rx 1 byte
        FpgaTxFrame(0, 4) = 0 '0 for 8 bit
        FpgaTxFrame(0, 5) = 0 'not used
        FpgaTxFrame(0, 8) = 1 '0 for write 1 for read
        FpgaTxFrame(0, 7) = 0 'not used
        FpgaTxFrame(0, 6) = &H9C

        'Register 6h code = 00110
        'Data = LSB code 
        strByte2 = "00110"
        ' regAddress was upper-cased above before this conversion, so lower-case hex input gives
        ' the same frame.
        strByte1 = Hex2Bin(regAddress, -1)

        NewParity = CalcSvidParity(modeValue & strByte2 & strByte1)
        'set the tx frame values
        FpgaTxFrame(1, 2) = CByte(Bin2Int("010" & modeValue & strByte2.Substring(0, 1), False))
        FpgaTxFrame(1, 1) = CByte(Bin2Int(strByte2.Substring(1, 4) & strByte1.Substring(0, 4), False))
        FpgaTxFrame(1, 0) = CByte(Bin2Int(strByte1.Substring(4, 4) & NewParity & "011", False))
        FpgaTxFrame(1, 3) = 4 'tx command 3 bytes rx 1 byte
        FpgaTxFrame(1, 4) = 0 '0 for 8 bit
        FpgaTxFrame(1, 5) = 0 'not used
        FpgaTxFrame(1, 8) = 1 '0 for write 1 for read
        FpgaTxFrame(1, 7) = 0 'not used
        FpgaTxFrame(1, 6) = &H9C

        'Register 7h code = 00111
        strByte2 = "00111"
        strByte1 = "00001101"

        NewParity = CalcSvidParity(modeValue & strByte2 & strByte1)
        'set the tx frame values
        FpgaTxFrame(2, 2) = CByte(Bin2Int("010" & modeValue & strByte2.Substring(0, 1), False))
        FpgaTxFrame(2, 1) = CByte(Bin2Int(strByte2.Substring(1, 4) & strByte1.Substring(0, 4), False))
        FpgaTxFrame(2, 0) = CByte(Bin2Int(strByte1.Substring(4, 4) & NewParity & "011", False))
        FpgaTxFrame(2, 3) = 4 'tx command 3 bytes rx 1 byte
        FpgaTxFrame(2, 4) = 0 '0 for 8 bit
        FpgaTxFrame(2, 5) = 0 'not used
        FpgaTxFrame(2, 8) = 1 '0 for write 1 for read
        FpgaTxFrame(2, 7) = 0 'not used
        FpgaTxFrame(2, 6) = &H9C

        ' WriteFpgaFrame takes the number of rows just filled. The value written to register &HE
        ' is one less than that count, 2 here and 3 in SvidWriteRegB, so the two must change
        ' together if rows are added or removed.
        i = WriteFpgaFrame(3)
        Threading.Thread.Sleep(5)
        i += WriteFpgaReg(&HE, 2)
        Threading.Thread.Sleep(5)
        i += WriteFpgaReg(&HA, 1)
        Threading.Thread.Sleep(5)
        i += ReadFpgaRxData()

        ' Callers treat a sum of zero as success.
        Return i
    End Function

    ''' <summary>
    ''' Writes one register over SVID and, only if that succeeds, mirrors the value into the map
    ''' label and the device buffer.
    ''' </summary>
    Private Sub btnSvidWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnSvidWrite.Click

        Dim address As Integer
        ' A non-hex address makes CInt throw before the busy check, and nothing catches it. The
        ' result indexes lblRegisterMap and Buffer, so it must lie within their bounds.
        address = CInt("&H" & txtRegisterAddress.Text)

        ' Orange means another operation is running, so this click is ignored instead of starting
        ' a second sequence.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            If usbOK Then 'use usb wait 5mS
                ' If the sequence fails, the label and buffer keep their old value and only the
                ' status text changes.
                If SvidWriteRegB() = 0 Then
                    lblRegisterMap(address).Text = txtRegisterData.Text
                    lblRegisterMap(address).BackColor = Color.YellowGreen
                    device(selectedDeviceIndex).Buffer(address) = txtRegisterData.Text
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                Else
                    tssMessage.Text = "Check USB"
                    tssMessage.ForeColor = Color.Red
                End If
            Else
                MsgBox("SVID PowIRCenter board is required")
            End If
            ' Restoring white releases the busy marker for the next operation.
            tssMessage.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Queues four frames: 5h with a fixed value, 6h with the register address, 5h with a second
    ''' fixed value, then 6h with the data from txtRegisterData. Register 6h therefore carries the
    ''' address first and the data second, with the 5h value changed between them.
    ''' </summary>
    Private Function SvidWriteRegB() As Integer
        Dim strByte2 As String
        Dim strByte1 As String
        Dim NewParity As String
        Dim modeValue As String
        Dim i As Integer

        'Register 5h code = 00101
        'Data = 00001111
        modeValue = Int2Bin(CInt(nudSvidAddress.Value), 4)
        strByte2 = "00101"
        strByte1 = "00001111"

        NewParity = CalcSvidParity(modeValue & strByte2 & strByte1)
        'set the tx frame values
        FpgaTxFrame(0, 2) = CByte(Bin2Int("010" & modeValue & strByte2.Substring(0, 1), False))
        FpgaTxFrame(0, 1) = CByte(Bin2Int(strByte2.Substring(1, 4) & strByte1.Substring(0, 4), False))
        FpgaTxFrame(0, 0) = CByte(Bin2Int(strByte1.Substring(4, 4) & NewParity & "011", False))
        FpgaTxFrame(0, 3) = 4 'tx command 3 bytes rx 1 byte
        FpgaTxFrame(0, 4) = 0 '0 for 8 bit
        FpgaTxFrame(0, 5) = 0 'not used
        FpgaTxFrame(0, 8) = 1 '0 for write 1 for read
        FpgaTxFrame(0, 7) = 0 'not used
        FpgaTxFrame(0, 6) = &H9C

        'Register 6h code = 00110
        'Data = LSB code 
        strByte2 = "00110"
        strByte1 = Hex2Bin(txtRegisterAddress.Text.ToUpper, -1)

        NewParity = CalcSvidParity(modeValue & strByte2 & strByte1)
        'set the tx frame values
        FpgaTxFrame(1, 2) = CByte(Bin2Int("010" & modeValue & strByte2.Substring(0, 1), False))
        FpgaTxFrame(1, 1) = CByte(Bin2Int(strByte2.Substring(1, 4) & strByte1.Substring(0, 4), False))
        FpgaTxFrame(1, 0) = CByte(Bin2Int(strByte1.Substring(4, 4) & NewParity & "011", False))
        FpgaTxFrame(1, 3) = 4 'tx command 3 bytes rx 1 byte
        FpgaTxFrame(1, 4) = 0 '0 for 8 bit
        FpgaTxFrame(1, 5) = 0 'not used
        FpgaTxFrame(1, 8) = 1 '0 for write 1 for read
        FpgaTxFrame(1, 7) = 0 'not used
        FpgaTxFrame(1, 6) = &H9C

        'Register 5h code = 00101
        'Data = 00001110
        strByte2 = "00101"
        strByte1 = "00001110"

        NewParity = CalcSvidParity(modeValue & strByte2 & strByte1)
        'set the tx frame values
        FpgaTxFrame(2, 2) = CByte(Bin2Int("010" & modeValue & strByte2.Substring(0, 1), False))
        FpgaTxFrame(2, 1) = CByte(Bin2Int(strByte2.Substring(1, 4) & strByte1.Substring(0, 4), False))
        FpgaTxFrame(2, 0) = CByte(Bin2Int(strByte1.Substring(4, 4) & NewParity & "011", False))
        FpgaTxFrame(2, 3) = 4 'tx command 3 bytes rx 1 byte
        FpgaTxFrame(2, 4) = 0 '0 for 8 bit
        FpgaTxFrame(2, 5) = 0 'not used
        FpgaTxFrame(2, 8) = 1 '0 for write 1 for read
        FpgaTxFrame(2, 7) = 0 'not used
        FpgaTxFrame(2, 6) = &H9C

        'Register 6h code = 00110
        'Data = register data
        strByte2 = "00110"
        ' The data text faces the same eight-character requirement from Hex2Bin as the address.
        strByte1 = Hex2Bin(txtRegisterData.Text.ToUpper, -1)

        NewParity = CalcSvidParity(modeValue & strByte2 & strByte1)
        'set the tx frame values
        FpgaTxFrame(3, 2) = CByte(Bin2Int("010" & modeValue & strByte2.Substring(0, 1), False))
        FpgaTxFrame(3, 1) = CByte(Bin2Int(strByte2.Substring(1, 4) & strByte1.Substring(0, 4), False))
        FpgaTxFrame(3, 0) = CByte(Bin2Int(strByte1.Substring(4, 4) & NewParity & "011", False))
        FpgaTxFrame(3, 3) = 4 'tx command 3 bytes rx 1 byte
        FpgaTxFrame(3, 4) = 0 '0 for 8 bit
        FpgaTxFrame(3, 5) = 0 'not used
        FpgaTxFrame(3, 8) = 1 '0 for write 1 for read
        FpgaTxFrame(3, 7) = 0 'not used
        FpgaTxFrame(3, 6) = &H9C

        ' Four frames are queued here, so &HE receives 3.
        i = WriteFpgaFrame(4)
        Threading.Thread.Sleep(5)
        i += WriteFpgaReg(&HE, 3)
        Threading.Thread.Sleep(5)
        i += WriteFpgaReg(&HA, 1)
        Threading.Thread.Sleep(5)
        i += ReadFpgaRxData()

        Return i
    End Function

    ''' <summary>
    ''' Opens the standard-design menu at the button's top-left corner.
    ''' </summary>
    Private Sub btnLoadStandard_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadStandard.Click
        cmsStandardDesign.Show(btnLoadStandard, 0, 0)
    End Sub

    ''' <summary>
    ''' Each menu handler selects a built-in table into standardFile and then applies it. The table
    ''' only takes effect through LoadStandardConfigFile.
    ''' </summary>
    Private Sub tsmIR35207Std31VDDQVPP_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3580VR12580Grantley145WSKUIR3550.Click
        standardFile = IR3580_VR12DOT5_8PLUS0_GRANTLEY_145W_SKU_IR3550
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35212Std61VCOREVSA_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3581VR1256Plus0Brickland165WHASIR3555.Click
        standardFile = IR3581_VR12DOT5_6PLUS0_BRICKLAND_165W_HAS_IR3555
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35215Std61VCOREVSA_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3581VR1256Plus0Grantley145WSKUIR3555.Click
        standardFile = IR3581_VR12DOT5_6PLUS0_GRANTLEY_145W_SKU_IR3555
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35215Traveller61165WVR13Server_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3581VR126Plus1Brickland155WIVBIR3555.Click
        standardFile = IR3581_VR12_6PLUS1_BRICKLAND_155W_IVB_IR3555
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR3584GPU3Plus1IR3550_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3584GPU3Plus1IR3550.Click
        standardFile = IR3584_GPU_3PLUS1_IR3550
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR3584VR1253Plus0Denlow95WSKUIR3550_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3584VR1253Plus0Denlow95WSKUIR3550.Click
        standardFile = IR3584_VR12DOT5_3PLUS0_DENLOW_95W_SKU_IR3550
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR3584VR1253Plus1DDR4PlusVPPIR3550_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3584VR1253Plus1DDR4PlusVPPIR3550.Click
        standardFile = IR3584_VR12DOT5_3PLUS1_DDR4PLUSVPP_IR3550
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550.Click
        standardFile = IR3584_VR12_MPOL_3PLUS1_DDRPLUSVTT_IR3550
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR3591PMBUSSYNC4Plus1IR3555_Click(sender As System.Object, e As System.EventArgs) Handles tsmIR3591PMBUSSYNC4Plus1IR3555.Click
        standardFile = IR3591_PMBUS_SYNC_4PLUS1_IR3555
        LoadStandardConfigFile()
    End Sub

    ''' <summary>
    ''' Copies every row of standardFile into the labels and buffer, writes the buffer to the device
    ''' when AutoWrite and OnlineMode are both on, and updates the sync indicator.
    ''' </summary>
    Private Sub LoadStandardConfigFile()
        Dim dataString As String
        Dim registerAddress As Integer
        Dim result As Integer

        ' Length counts every element of the two-dimensional table, so dividing by 3 gives the row
        ' count for a three-column table. For example, 60 elements give rows 0 to 19. Column 0
        ' holds the hex address text and column 1 the value.
        For i As Integer = 0 To CInt(standardFile.Length / 3 - 1)
            registerAddress = CInt("&H" & standardFile(i, 0))
            dataString = standardFile(i, 1)

            ' A changed value is highlighted only between MtpUserStart and MtpMfrEnd. Registers
            ' outside that range are overwritten and keep their previous colour.
            If lblRegisterMap(registerAddress).Text <> dataString And
                (registerAddress >= Baxter.MtpUserStart And registerAddress <= Baxter.MtpMfrEnd) Then
                lblRegisterMap(registerAddress).BackColor = Color.YellowGreen
            End If
            lblRegisterMap(registerAddress).Text = dataString
            device(selectedDeviceIndex).Buffer(registerAddress) = dataString
        Next

        If AutoWrite And OnlineMode Then
            ' If another operation holds the busy marker, the write and the tree update are
            ' skipped and InSync keeps its previous value, which the status bar below then shows.
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Wait..."
                ' Only an i2cOK of 2 allows the write. Any other value leaves the device Off Sync.
                If device(selectedDeviceIndex).i2cOK = 2 Then
                    ' A result of 0 means success, -1 points to the USB link, and any other value
                    ' to device power or I2C.
                    result = i2cWriteBlockRegister(0, 256)
                    If result = 0 Then
                        tssMessage.Text = "Ready"
                        tssMessage.ForeColor = Color.Black
                        device(selectedDeviceIndex).InSync = True
                    ElseIf result = -1 Then  'line cut
                        tssMessage.Text = "Check USB cable connections"
                        tssMessage.ForeColor = Color.Red
                        device(selectedDeviceIndex).InSync = False
                    Else  'bad connection fault
                        tssMessage.Text = "Check device Vcc and i2c"
                        tssMessage.ForeColor = Color.Red
                        device(selectedDeviceIndex).InSync = False
                    End If
                Else
                    device(selectedDeviceIndex).InSync = False
                End If
                ' The tree is rebuilt whether or not the write ran, as long as the busy marker was
                ' taken.
                AddRegTreeNode()
                tssMessage.BackColor = Color.White
            End If
        Else 'offline or online no autowrite
            device(selectedDeviceIndex).InSync = False
        End If

        ' The status bar always ends up showing InSync, whichever branch ran above.
        If device(selectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"
        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If
    End Sub

    ''' <summary>
    ''' Loads a standard config from a text file named by the clicked menu item, repaints the map
    ''' from the buffer, applies the file, then writes and syncs by the same rules as
    ''' LoadStandardConfigFile.
    ''' </summary>
    Private Sub tsmStandard_Click(sender As System.Object, e As System.EventArgs)
        Dim tsm As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim strFileName As String
        Dim reader As IO.StreamReader = Nothing
        Dim strLine As String
        Dim strRegisterValue As String

        Dim registerAddress As Integer
        Dim result As Integer

        ' The path is relative to the current working directory. An item with the text "X" reads
        ' "Standard Config\X.txt".
        strFileName = "Standard Config\" & tsm.Text & ".txt"
        If IO.File.Exists(strFileName) Then
            Try
                'load config values
                device(selectedDeviceIndex).ConfigFile = strFileName

                'first clear all register map
                For i As Integer = 0 To 255
                    ' In this first pass, labels that match the buffer get their region colour.
                    ' Labels that differ are refilled from the buffer and highlighted. Select Case
                    ' uses the first range that matches, and an address in no range stays
                    ' WhiteSmoke.
                    lblRegisterMap(i).BackColor = Color.WhiteSmoke
                    If lblRegisterMap(i).Text = device(selectedDeviceIndex).Buffer(i) Then
                        Select Case i
                            Case 0 To Baxter.MtpTrimEnd
                                lblRegisterMap(i).BackColor = Color.Khaki
                            Case Baxter.MtpUserStart To Baxter.MtpUserEnd
                                lblRegisterMap(i).BackColor = Color.PeachPuff
                            Case Baxter.MtpMfrStart To Baxter.MtpMfrEnd
                                lblRegisterMap(i).BackColor = Color.LightBlue
                            Case Baxter.MtpReadOnlyStart To Baxter.MtpReadOnlyEnd
                                lblRegisterMap(i).BackColor = Color.BurlyWood
                            Case Baxter.MtpReadWriteStart To Baxter.MtpReadWriteEnd
                                lblRegisterMap(i).BackColor = Color.LightSteelBlue
                            Case Baxter.MtpUserReadOnlyStart To Baxter.MtpUserReadOnlyEnd
                                lblRegisterMap(i).BackColor = Color.BurlyWood
                        End Select
                    Else
                        lblRegisterMap(i).Text = device(selectedDeviceIndex).Buffer(i)
                        lblRegisterMap(i).BackColor = Color.YellowGreen
                    End If
                Next

                ' The 32 muxed read-only labels follow the same rule against MuxedReadOnly.
                For i As Integer = 0 To 31
                    If lblMuxedReadOnly(i).Text = device(selectedDeviceIndex).MuxedReadOnly(i) Then
                        lblMuxedReadOnly(i).BackColor = Color.BurlyWood
                        Continue For
                    End If
                    lblMuxedReadOnly(i).Text = device(selectedDeviceIndex).MuxedReadOnly(i)
                    lblMuxedReadOnly(i).BackColor = Color.YellowGreen
                Next

                reader = New IO.StreamReader(strFileName)
                strLine = reader.ReadLine

                ' VB compares Nothing as equal to "", so the loop stops at end of file or at the
                ' first blank line. Any lines after a blank line are ignored.
                While strLine <> ""
                    ' A non-blank line shorter than two characters throws here and is reported as
                    ' an invalid file.
                    If strLine.Substring(0, 2) <> "//" Then
                        ' Each line must hold a hex address, one space and a two-character value.
                        ' For example, "1F 0a" sets register 31 to "0A". A missing space makes
                        ' IndexOf return -1, and Substring then throws.
                        registerAddress = CInt("&H" & strLine.Substring(0, strLine.IndexOf(" ")))
                        strRegisterValue = strLine.Substring(strLine.IndexOf(" ") + 1, 2).ToUpper

                        If lblRegisterMap(registerAddress).Text <> strRegisterValue And
                            (registerAddress >= Baxter.MtpUserStart And registerAddress <= Baxter.MtpMfrEnd) Then
                            lblRegisterMap(registerAddress).BackColor = Color.YellowGreen
                        End If
                        lblRegisterMap(registerAddress).Text = strRegisterValue
                        device(selectedDeviceIndex).Buffer(registerAddress) = strRegisterValue
                    End If

                    strLine = reader.ReadLine
                End While
                reader.Close()
            Catch ex As Exception
                ' Any exception lands here, including an address past the label array. Registers
                ' applied before the failing line stay in the labels and buffer, and ConfigFile
                ' has already been set to the new file.
                If reader IsNot Nothing Then reader.Close()
                MsgBox("Invalid config file")
                Exit Sub
            End Try

            If AutoWrite And OnlineMode Then
                ' The same busy-marker rule applies: while another operation runs, nothing is
                ' written and InSync is unchanged.
                If tssMessage.BackColor <> Color.Orange Then
                    tssMessage.BackColor = Color.Orange
                    tssMessage.Text = "Wait..."
                    If device(selectedDeviceIndex).i2cOK = 2 Then
                        result = i2cWriteBlockRegister(0, 256)

                        If result = 0 Then
                            tssMessage.Text = "Ready"
                            tssMessage.ForeColor = Color.Black
                            device(selectedDeviceIndex).InSync = True
                        ElseIf result = -1 Then  'line cut
                            tssMessage.Text = "Check USB cable connections"
                            tssMessage.ForeColor = Color.Red
                            device(selectedDeviceIndex).InSync = False
                        Else  'bad connection fault
                            tssMessage.Text = "Check device Vcc and i2c"
                            tssMessage.ForeColor = Color.Red
                            device(selectedDeviceIndex).InSync = False
                        End If
                    Else
                        device(selectedDeviceIndex).InSync = False
                    End If
                    RefreshTreeNode()
                    tssMessage.BackColor = Color.White
                End If
            ElseIf AutoWrite = False And OnlineMode Then 'if autowrite is off and standard file is loaded and then online mode on again
                device(selectedDeviceIndex).InSync = False

                If device(selectedDeviceIndex).i2cOK <> 2 Then
                    RefreshTreeNode()
                Else
                    ' Dont need to auto write since auto write is off
                End If
            Else 'offline
                ' Offline, nothing is written and the device is always marked Off Sync.
                RefreshTreeNode()
                device(selectedDeviceIndex).InSync = False
            End If

            If device(selectedDeviceIndex).InSync Then
                tssSync.BackColor = Color.YellowGreen
                tssSync.Text = "In Sync"
            Else
                tssSync.BackColor = Color.Yellow
                tssSync.Text = "Off Sync"
            End If
        Else
            ' A missing file leaves the map, buffer and sync indicator untouched.
            MsgBox(tsm.Text & ".txt is missing")
        End If
    End Sub

    ''' <summary>
    ''' Each click opens a new, non-modal help window for the "Common" topic.
    ''' </summary>
    Private Sub cmsHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmsHelp.Click
        Dim frmHelpMTP As New HelpMTP("Common")
        frmHelpMTP.Show()
    End Sub

End Class
