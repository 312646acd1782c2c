' Loads a saved design text file into the form. It checks the header line, reads the format
' version from it, clears the current devices and tree, and rebuilds the device list, loop
' settings, device-manager tree and board status panels from the file. Version 2 files are read by
' position, one fixed field per line. Versions 3 and 4 are read as "Name: value" register lines,
' which are matched by reflection to properties of DeviceClass and DeviceClass.LoopClass,
' collected in dictionaries and applied once each section ends. Version 4 can also switch the
' thread culture so numbers parse with the file's decimal separator, and puts the old culture back
' afterwards.
Imports System.IO
Imports System.Globalization
Imports System.Threading
Imports System.Reflection.BindingFlags

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "User-Defined Methods Declared in this Form"
    ''' <summary>
    ''' Expects a header line containing the design-file marker and a "Version N" suffix, then a
    ''' board line, then one section per device; the end of a section is found where the next line
    ''' starts with "/". Problems that are not fatal, such as an unsupported version or a missing
    ''' loop section, are gathered in errMsg and shown once at the end. Any exception inside the Try
    ''' instead shows the last line read and returns with the timers running again.
    ''' </summary>
    Private Sub LoadDesignFile(ByRef designFile As String)
        Dim s As StreamReader
        Dim ofd As New OpenFileDialog()
        Dim Line As String
        Dim errMsg As String = ""
        Dim desVersion As Integer = 0
        Dim deviceName As String
        Dim deviceCount As Integer = 0
        ' Type handles used to look up properties by the register names read from version 3 and 4
        ' files. A name that matches no public property gives Nothing from GetProperty.
        Dim deviceClassType As Type = GetType(DeviceClass)
        Dim loopClassType As Type = GetType(DeviceClass.LoopClass)
        ' Holds the flat register image of the device section being parsed, one two-character hex
        ' text per entry; its length depends on the family read earlier in that section.
        Dim designBuffer() As String
        Dim registerName As String
        Dim prop As System.Reflection.PropertyInfo
        Dim PropertyType As String
        Dim currentCultureUse As String
        ' Set only when a version 4 file switches the thread culture, so that both the normal path
        ' and the Catch block know to put currentCulture back.
        Dim foreignCultureFlag As Boolean = False
        Dim currentCulture As CultureInfo

        ' Polling is paused before the device list and tree are torn down, so timer handlers don't
        ' run against half-built state; the header-mismatch, error and normal return paths below
        ' each restart both timers.
        StopUsbTimer()
        Timer1.Stop()

        Try
            ' One reader serves the whole parse; every branch below moves it forward with ReadLine
            ' and uses Peek or EndOfStream to find where a section ends.
            s = File.OpenText(designFile)
            Line = s.ReadLine
            ' The first line must contain the header marker; otherwise the method returns before
            ' any state is cleared, so the design already loaded stays as it was.
            If Not Line.Contains("IXLAVO GardeTo Design File") Then
                MsgBox("Incorrect design file.", MsgBoxStyle.Information)
                s.Close()
                Timer1.Start()
                StartUsbTimer()
                Exit Sub
            End If

            ' The version is the text after "Version " (8 characters), e.g. "IXLAVO GardeTo
            ' Design File Version 3" gives 3.
            desVersion = CInt(Line.Substring(Line.IndexOf("Version ") + 8))
            ' From here on the previous design is discarded: counters, selection, device and
            ' status lists, visible panels and tree nodes are reset before parsing, so a file that
            ' fails partway leaves only the devices read before the failure.
            TotalDevice = 0 : SelectedDeviceIndex = 0 : SelectedLoopIndex = 0
            CurrentRegMap = "" : DeviceChange = False
            Device.Clear() : DeviceStatus.Clear()
            CurrentPanel = pnlBoardStatus : pnlDevice.Hide() : pnlPMBus.Hide()
            trvDeviceMgr.Nodes.Clear()

            ' Each supported version has its own parser because the layouts differ; any other
            ' number only records an error.
            Select Case desVersion
                Case 2
                    ' Starting from the current line, skips lines that are blank or contain "//";
                    ' the first remaining line is taken as the board line.
                    While Line = "" Or Line.Contains("//")
                        Line = s.ReadLine
                    End While
                    ' The tree is initialized before the Board node is looked up by key on the
                    ' next line.
                    InitializeDevMgr()
                    ' Takes the text two characters past the colon, skipping ": ", so "Board:
                    ' Demo" gives "Demo"; the same slicing is used for every value line of the
                    ' version 2 layout.
                    trvDeviceMgr.Nodes.Item("Board").Text = Line.Substring(Line.IndexOf(":") + 2)

                    '// Device Number: 0
                    Line = s.ReadLine
                    ' Reads one device block per pass until Peek returns -1 at end of file; each
                    ' block is positional, so its lines must appear in exactly this order.
                    While s.Peek <> -1
                        ' Skips the blank and "//" lines between blocks, such as the device number
                        ' line.
                        While Line = "" Or Line.Contains("//")
                            Line = s.ReadLine
                        End While
                        'Device PartNumber: Manhattan;Acadia;Momentun;etc
                        Line = s.ReadLine
                        ' The part number is the name passed to AddDevice. The fields read next
                        ' are written to Device(deviceCount), so this code relies on AddDevice
                        ' appending one device per block in file order.
                        deviceName = Line.Substring(Line.IndexOf(":") + 2)
                        Call AddDevice(deviceName, False)

                        '   PartNumberConfigurationFile : Manhattan.xls
                        Line = s.ReadLine
                        If Device(deviceCount).ConfigFile.Contains("\") Then Device(deviceCount).ConfigFile = Line.Substring(Line.IndexOf(":") + 2) Else Device(deviceCount).ConfigFile = "No configuration file specified"
                        '   PartNumberText :IBC;PDC0;etc
                        Line = s.ReadLine
                        ' Each of these fields takes the same text after ": ", read in this fixed
                        ' order: device text, I2C address, loop count.
                        Device(deviceCount).DeviceText = Line.Substring(Line.IndexOf(":") + 2)
                        '   i2cAddress : 
                        Line = s.ReadLine
                        ' Prefixes the VB hexadecimal marker, so a file value of 40 is stored as
                        ' "&H40", the hex literal form that VB conversions read as 64.
                        Device(deviceCount).i2cAddress = "&H" & Line.Substring(Line.IndexOf(":") + 2)
                        '   NumberOfLoops : FF ... 0 to 4 integer
                        Line = s.ReadLine
                        ' The loop count decides how many loop-text lines, and PMBus address
                        ' lines, follow.
                        Device(deviceCount).NumberOfLoops = CInt(Line.Substring(Line.IndexOf(":") + 2))
                        ' One text line per loop; with three loops, three lines are consumed here
                        ' and assigned to LoopNumber(0) to LoopNumber(2).
                        For index = 0 To Device(deviceCount).NumberOfLoops - 1
                            '   Loop1Text : IBC Vout;PDC0 Iin;CPU VCC;etc
                            Line = s.ReadLine
                            Device(deviceCount).LoopNumber(index).LoopText = Line.Substring(Line.IndexOf(":") + 2)
                        Next
                        ' Family is not assigned anywhere in this branch, so its value comes from
                        ' the device as created. Katahdin blocks carry no PMBus address lines, and
                        ' reading them for that family would shift every later field by that many
                        ' lines.
                        If Device(deviceCount).Family <> "Katahdin" Then
                            For index = 0 To Device(deviceCount).NumberOfLoops - 1
                                '   Loop1PMBusAdd : 
                                Line = s.ReadLine
                                Device(deviceCount).LoopNumber(index).PMBusAddress = "&H" & Line.Substring(Line.IndexOf(":") + 2)
                            Next
                        End If
                        Dim MaxBuffer As Integer
                        ' The number of 16-entry rows read depends on family: 383 rows for Rocky
                        ' and 16 otherwise, giving 6128 or 256 entries.
                        If Device(deviceCount).Family = "Rocky" Then MaxBuffer = 383 Else MaxBuffer = 16
                        For index = 0 To MaxBuffer - 1
                            Line = s.ReadLine
                            '   Buffer0 : 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00
                            For colIndex = 0 To 15
                                ' Each row holds 16 two-character hex fields separated by single
                                ' spaces, so column c starts at character 3c. For example, row 2
                                ' column 5 reads characters 15 and 16 into Buffer(37).
                                Device(deviceCount).Buffer(index * 16 + colIndex) = Line.Substring(colIndex * 3, 2)
                            Next
                        Next
                        ' Assumes the device node and its loop child nodes already exist at these
                        ' indexes. Rocky labels five loops and Katahdin none. Meldara loop labels
                        ' carry no PMBus address.
                        With trvDeviceMgr.Nodes(0)
                            ' Tree labels join the device text and the I2C address as at least two
                            ' uppercase hex digits, so an address of 5 shows as "::i2c x05". Loop
                            ' labels add the PMBus address in the same way.
                            Select Case Device(deviceCount).Family
                                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                                    .Nodes(deviceCount).Text = Device(deviceCount).DeviceText & "::i2c x" & Hex(Device(deviceCount).i2cAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(0).Text = Device(deviceCount).LoopNumber(0).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(0).PMBusAddress).PadLeft(2, "0"c)
                                Case "Rocky", "RockyR2"
                                    .Nodes(deviceCount).Text = Device(deviceCount).DeviceText & "::i2c x" & Hex(Device(deviceCount).i2cAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(0).Text = Device(deviceCount).LoopNumber(0).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(0).PMBusAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(1).Text = Device(deviceCount).LoopNumber(1).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(1).PMBusAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(2).Text = Device(deviceCount).LoopNumber(2).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(2).PMBusAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(3).Text = Device(deviceCount).LoopNumber(3).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(3).PMBusAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(4).Text = Device(deviceCount).LoopNumber(4).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(4).PMBusAddress).PadLeft(2, "0"c)
                                Case "Comanche"
                                    .Nodes(deviceCount).Text = Device(deviceCount).DeviceText & "::i2c x" & Hex(Device(deviceCount).i2cAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(0).Text = Device(deviceCount).LoopNumber(0).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(0).PMBusAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(1).Text = Device(deviceCount).LoopNumber(1).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(1).PMBusAddress).PadLeft(2, "0"c)
                                Case "Baxter", "Salem"
                                    .Nodes(deviceCount).Text = Device(deviceCount).DeviceText & "::i2c x" & Hex(Device(deviceCount).i2cAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(0).Text = Device(deviceCount).LoopNumber(0).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(0).PMBusAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(1).Text = Device(deviceCount).LoopNumber(1).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(1).PMBusAddress).PadLeft(2, "0"c)
                                Case "Katahdin"
                                    .Nodes(deviceCount).Text = Device(deviceCount).DeviceText & "::i2c x" & Hex(Device(deviceCount).i2cAddress).PadLeft(2, "0"c)
                                Case "Meldara", "MeldaraB"
                                    .Nodes(deviceCount).Text = Device(deviceCount).DeviceText & "::i2c x" & Hex(Device(deviceCount).i2cAddress).PadLeft(2, "0"c)
                                    .Nodes(deviceCount).Nodes(0).Text = Device(deviceCount).LoopNumber(0).LoopText
                                    .Nodes(deviceCount).Nodes(1).Text = Device(deviceCount).LoopNumber(1).LoopText
                            End Select

                        End With
                        ' Moves to the next device index and reads one line ahead, so the skip
                        ' loop starts on fresh input; the outer test then checks Peek for more
                        ' data.
                        deviceCount += 1
                        Line = s.ReadLine
                    End While
                Case 3
                    ' Same board-line lookup as version 2: blank and "//" lines are skipped and
                    ' the first other line names the board.
                    While Line = "" Or Line.Contains("//")
                        Line = s.ReadLine
                    End While
                    InitializeDevMgr()
                    trvDeviceMgr.Nodes.Item("Board").Text = Line.Substring(Line.IndexOf(":") + 2)
                    ' Consumes the line after the board line before the device loop starts.
                    Line = s.ReadLine
                    While s.Peek <> -1
                        ' Reads at least one line and stops on the section header containing
                        ' "DeviceClass"; anything before it, including "//" separators, is
                        ' skipped.
                        Do
                            Line = s.ReadLine
                        Loop Until Line.Contains("DeviceClass")  'While not the start of new DeviceClass loop
                        ' Values for this device are collected first and applied only after
                        ' AddDevice has created the device, because the device does not exist
                        ' while its section is being read.
                        Dim deviceProps As New Dictionary(Of String, Object)
                        Do
                            Line = s.ReadLine
                            ' The register name is the text before the first colon. A line without
                            ' a colon makes IndexOf return -1 and Substring throw, which ends the
                            ' load through the Catch below.
                            registerName = Line.Substring(0, Line.IndexOf(":"))
                            Select Case registerName
                                Case "Family"
                                    ' The family text starts after the first space, so "Family:
                                    ' Rocky" gives "Rocky". deviceName is declared outside the
                                    ' device loop, so a section without a Family line keeps the
                                    ' previous device's family. Family must come before Buffer
                                    ' because it chooses the buffer size.
                                    deviceName = Line.Substring(Line.IndexOf(" ") + 1)
                                Case "Buffer"
                                    ' The row count follows the family: 384 rows (6144 entries)
                                    ' for Rocky, 192 rows (3072) for the Acadia and Evsanor group,
                                    ' and 16 rows (256) otherwise. Each row is split as in version
                                    ' 2, two hex characters every three characters.
                                    Select Case deviceName
                                        Case "Rocky", "RockyR2"
                                            Dim tmpDesignBuffer(384 * 16 - 1) As String
                                            Dim k As Integer = 0
                                            For i As Integer = 0 To 384 - 1
                                                Line = s.ReadLine
                                                For j = 0 To 16 - 1
                                                    tmpDesignBuffer(k) = Line.Substring(j * 3, 2)
                                                    k = k + 1
                                                Next
                                            Next
                                            designBuffer = tmpDesignBuffer
                                        Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                                            Dim tmpDesignBuffer(192 * 16 - 1) As String
                                            Dim k As Integer = 0
                                            For i As Integer = 0 To 192 - 1
                                                Line = s.ReadLine
                                                For j = 0 To 16 - 1
                                                    tmpDesignBuffer(k) = Line.Substring(j * 3, 2)
                                                    k = k + 1
                                                Next
                                            Next
                                            designBuffer = tmpDesignBuffer
                                        Case Else
                                            Dim tmpDesignBuffer(16 * 16 - 1) As String
                                            Dim k As Integer = 0
                                            For i As Integer = 0 To 16 - 1
                                                Line = s.ReadLine
                                                For j = 0 To 16 - 1
                                                    tmpDesignBuffer(k) = Line.Substring(j * 3, 2)
                                                    k = k + 1
                                                Next
                                            Next
                                            designBuffer = tmpDesignBuffer
                                    End Select
                                    ' The buffer is stored under a key other than the file's
                                    ' "Buffer", so the reflection step below sets the property
                                    ' named BufferLoadDesign with the whole array.
                                    registerName = "BufferLoadDesign"
                                    deviceProps.Add(registerName, designBuffer)

                                ' These two registers are read and dropped.
                                Case "smbAlert"
                                Case "ChipEnables"
                                Case Else
                                    ' Files may name the loop count NoLoop; it is mapped to the
                                    ' NumberOfLoops property before lookup.
                                    If registerName = "NoLoop" Then registerName = "NumberOfLoops"
                                    ' In this version an unknown register name gives Nothing from
                                    ' GetProperty, so reading PropertyType throws and the whole
                                    ' load stops in the Catch below.
                                    prop = deviceClassType.GetProperty(registerName)
                                    PropertyType = prop.PropertyType.Name
                                    ' The value text is converted to the property's own type using
                                    ' the current thread culture. A property type outside these
                                    ' six adds nothing, so that register is dropped. A register
                                    ' repeated within one section makes Dictionary.Add throw.
                                    Select Case PropertyType
                                        Case "Byte"
                                            Dim PropValue As Byte = CByte(Line.Substring(Line.IndexOf(":") + 2))
                                            deviceProps.Add(registerName, PropValue)
                                        Case "Boolean"
                                            Dim PropValue As Boolean = CBool(Line.Substring(Line.IndexOf(":") + 2))
                                            deviceProps.Add(registerName, PropValue)
                                        Case "Double"
                                            Dim PropValue As Double = CDbl(Line.Substring(Line.IndexOf(":") + 2))
                                            deviceProps.Add(registerName, PropValue)
                                        Case "Int32"
                                            Dim PropValue As Integer = CInt(Line.Substring(Line.IndexOf(":") + 2))
                                            deviceProps.Add(registerName, PropValue)
                                        Case "Single"
                                            Dim PropValue As Single = CSng(Line.Substring(Line.IndexOf(":") + 2))
                                            deviceProps.Add(registerName, PropValue)
                                        Case "String"
                                            Dim PropValue As String = Line.Substring(Line.IndexOf(":") + 2)
                                            deviceProps.Add(registerName, PropValue)
                                    End Select
                            End Select
                        Loop Until s.Peek = Asc("/")  'Continue reading next register until end of device class
                        ' A section without a PartNumber register makes Item throw
                        ' KeyNotFoundException, which ends the load. From here the new device is
                        ' taken to be the last entry of Device.
                        AddDevice(deviceProps.Item("PartNumber"), False)
                        For Each prop_kvp As KeyValuePair(Of String, Object) In deviceProps
                            prop = deviceClassType.GetProperty(prop_kvp.Key)
                            ' Each collected value is written through reflection to the device
                            ' just added, wherever the property exists and has a setter.
                            If prop IsNot Nothing And prop.CanWrite Then prop.SetValue(Device(Device.Count - 1), prop_kvp.Value, Nothing)
                        Next
                        ' The loop count comes from the NumberOfLoops value just applied, so each
                        ' device section must be followed by that many loop sections named
                        ' "LoopClass1", "LoopClass2" and so on.
                        For index = 0 To Device(Device.Count - 1).NumberOfLoops - 1
                            Dim deviceLoopProps As New Dictionary(Of String, Object)
                            Dim loopName As String = "LoopClass" & (index + 1)
                            Do
                                Line = s.ReadLine
                                ' Reaching the end of the file or the next device before the loop
                                ' section stops reading here. The devices read so far stay, the
                                ' title and status panels are rebuilt below and the error is shown.
                                If s.EndOfStream Or Line.Contains("DeviceClass") Then
                                    ' Device.Count already includes the device being read, so the
                                    ' first device is reported as Device1, giving text such as
                                    ' "does not contain a LoopClass2 for Device1".
                                    errMsg = errMsg & "This design file does not contain a " & loopName & " for " & "Device" & Device.Count & Environment.NewLine
                                    Exit While
                                End If
                            Loop Until Line.Contains(loopName)
                            Do
                                Line = s.ReadLine
                                ' Loop registers use the same "Name: value" form as device
                                ' registers.
                                registerName = Line.Substring(0, Line.IndexOf(":"))
                                Select Case registerName
                                    Case "PresetPID"
                                        ' Ten rows of five space-separated byte values follow. The
                                        ' first four are cut off at each space and the remainder
                                        ' is the fifth. After "For j = 0 To 3" finishes, j is 4,
                                        ' so row i fills slots i*5 to i*5+4. For example, "1 2 3 4
                                        ' 5" on row 2 fills slots 10 to 14.
                                        Dim tmpDesignBuffer(10 * 5 - 1) As Byte
                                        Dim j As Integer
                                        For i = 0 To 9
                                            Line = s.ReadLine
                                            For j = 0 To 3
                                                tmpDesignBuffer(i * 5 + j) = CByte(Line.Substring(0, Line.IndexOf(" ")))
                                                Line = Line.Substring(Line.IndexOf(" ") + 1)
                                            Next
                                            tmpDesignBuffer(i * 5 + j) = CByte(Line)
                                        Next
                                        ' Renamed so that reflection sets the PresetPIDLoadDesign
                                        ' property with the whole 50-byte array.
                                        registerName = "PresetPIDLoadDesign"
                                        deviceLoopProps.Add(registerName, tmpDesignBuffer)
                                    Case "PresetATA"
                                        ' Ten rows of six values each. A row of exactly three
                                        ' spaces stands for six zeros.
                                        Dim tmpDesignBuffer(10 * 6 - 1) As String
                                        For i = 0 To 10 - 1 'loop for number of device
                                            Line = s.ReadLine
                                            If Line = "   " Then
                                                For j = 0 To 5
                                                    tmpDesignBuffer(i * 6 + j) = "0"
                                                Next
                                            Else
                                                ' For a non-empty row the text itself is not parsed.
                                                ' The slots take register values from the device
                                                ' being loaded, whose image is already applied,
                                                ' chosen by family and by loop index 0 or 1.
                                                Select Case deviceName
                                                    Case "Comanche"
                                                        ' Loop index 0 takes the loop 1 registers and index
                                                        ' 1 the loop 2 registers; for any higher index these
                                                        ' six slots are left as Nothing.
                                                        If index = 0 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_1_FC_P)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_1_FC_D)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_1_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_1_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_1_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_1_DIODE_BRAKE)
                                                        ElseIf index = 1 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_2_FC_P)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_2_FC_D)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_2_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_2_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_2_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, ComancheRegisterList.Comanche.LOOP_2_DIODE_BRAKE)
                                                        End If
                                                    Case "Baxter"
                                                        If index = 0 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_1_FC_P)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_1_FC_D)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_1_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_1_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_1_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_1_DIODE_BRAKE)
                                                        ElseIf index = 1 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_2_FC_P)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_2_FC_D)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_2_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_2_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_2_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, BaxterRegisterList.Baxter.LOOP_2_DIODE_BRAKE)
                                                        End If
                                                    Case "Salem"
                                                        If index = 0 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_1_FC_P)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_1_FC_D)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_1_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_1_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_1_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_1_DIODE_BRAKE)
                                                        ElseIf index = 1 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_2_FC_P)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_2_FC_D)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_2_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_2_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_2_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, SalemRegisterList.Salem.LOOP_2_DIODE_BRAKE)
                                                        End If
                                                    Case "Katahdin"
                                                        ' Katahdin uses its loop 1 registers whatever the
                                                        ' loop index.
                                                        tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, KatahdinRegisterList.Katahdin.LOOP_1_P_BOOST)
                                                        tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, KatahdinRegisterList.Katahdin.LOOP_1_D_BOOST)
                                                        tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, KatahdinRegisterList.Katahdin.LOOP_1_FC_HTH)
                                                        tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, KatahdinRegisterList.Katahdin.LOOP_1_ERR_LTH)
                                                        tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, KatahdinRegisterList.Katahdin.LOOP_1_FC_SHAPE)
                                                        tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, KatahdinRegisterList.Katahdin.LOOP_1_DIODE_BRAKE)
                                                    Case "Meldara"
                                                        If index = 0 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_1_P_BOOST)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_1_D_BOOST)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_1_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE)
                                                        ElseIf index = 1 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_2_P_BOOST)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_2_D_BOOST)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_2_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE)
                                                        End If

                                                    Case "MeldaraB"
                                                        If index = 0 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE)
                                                        ElseIf index = 1 Then
                                                            tmpDesignBuffer(i * 6 + 0) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_2_P_BOOST)
                                                            tmpDesignBuffer(i * 6 + 1) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_2_D_BOOST)
                                                            tmpDesignBuffer(i * 6 + 2) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_2_FC_HTH)
                                                            tmpDesignBuffer(i * 6 + 3) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_2_ERR_LTH)
                                                            tmpDesignBuffer(i * 6 + 4) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SHAPE)
                                                            tmpDesignBuffer(i * 6 + 5) = GetRegisterValue(Device.Count - 1, MeldaraBRegisterList.MeldaraB.LOOP_2_DIODE_BRAKE)
                                                        End If
                                                    ' These families store zeros for every non-empty
                                                    ' row. Families not named in this Select leave the
                                                    ' row's six slots as Nothing.
                                                    Case "Rocky", "RockyR2", "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                                                        For j = 0 To 5
                                                            tmpDesignBuffer(i * 6 + j) = "0"
                                                        Next
                                                End Select
                                            End If
                                        Next
                                        ' Renamed so that reflection sets the PresetATALoadDesign
                                        ' property with the whole 60-entry array.
                                        registerName = "PresetATALoadDesign"
                                        deviceLoopProps.Add(registerName, tmpDesignBuffer)
                                    Case Else
                                        ' Unlike the version 4 loop parser, there is no NoLoop
                                        ' mapping or Try here, so an unknown loop register name
                                        ' stops the load in the Catch below.
                                        prop = loopClassType.GetProperty(registerName)
                                        PropertyType = prop.PropertyType.Name
                                        Select Case PropertyType
                                            Case "Byte"
                                                Dim PropValue As Byte = CByte(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceLoopProps.Add(registerName, PropValue)
                                            Case "Boolean"
                                                Dim PropValue As Boolean = CBool(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceLoopProps.Add(registerName, PropValue)
                                            Case "Double"
                                                Dim PropValue As Double = CDbl(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceLoopProps.Add(registerName, PropValue)
                                            Case "Int32"
                                                Dim PropValue As Integer = CInt(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceLoopProps.Add(registerName, PropValue)
                                            Case "Single"
                                                Dim PropValue As Single = CSng(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceLoopProps.Add(registerName, PropValue)
                                            Case "String"
                                                Dim PropValue As String = Line.Substring(Line.IndexOf(":") + 2)
                                                deviceLoopProps.Add(registerName, PropValue)
                                        End Select
                                End Select
                            Loop Until s.Peek = Asc("/") Or s.EndOfStream  'Continue reading next register until end of Loop class
                            For Each prop_kvp As KeyValuePair(Of String, Object) In deviceLoopProps
                                prop = loopClassType.GetProperty(prop_kvp.Key)
                                ' Values are applied to LoopNumber(index) of the device just
                                ' added, once the loop section has ended at a "/" line or at end
                                ' of file.
                                If prop IsNot Nothing And prop.CanWrite Then prop.SetValue(Device(Device.Count - 1).LoopNumber(index), prop_kvp.Value, Nothing)
                            Next
                            deviceLoopProps.Clear()
                        Next index  'end of loop class
                    End While  'end of device class
                Case 4
                    ' Version 4 reads the second line directly; if it holds "Culture", the file
                    ' carries its own number format.
                    Line = s.ReadLine
                    If Line.Contains("Culture") Then
                        ' The thread culture is saved here so it can be restored after parsing or
                        ' in the Catch block.
                        currentCulture = Thread.CurrentThread.CurrentCulture
                        Dim cultInfo As New CultureInfo(currentCulture.Name)
                        Dim numInfo As NumberFormatInfo = cultInfo.NumberFormat
                        ' The last character of the line is the decimal separator. The culture
                        ' name is the text after "Culture " with that character trimmed from its
                        ' end, so "// Culture en-US." gives the name "en-US" and the separator
                        ' ".".
                        currentCultureUse = Line.Substring(Line.IndexOf("Culture ") + 8).TrimEnd(StrReverse(Line).Chars(0))
                        Dim enUS As CultureInfo = CType(CultureInfo.CreateSpecificCulture(currentCultureUse).Clone(), CultureInfo) ' a copy: the invariant culture ("// Culture .") is read-only
                        ' Overriding the decimal separator on the copy makes the CDbl and CSng
                        ' calls below read numbers written with the file's separator, whatever the
                        ' machine's own culture is.
                        enUS.NumberFormat.NumberDecimalSeparator = StrReverse(Line).Substring(0, 1)
                        ' Until it is restored, every culture-sensitive conversion on this thread
                        ' uses this culture.
                        Thread.CurrentThread.CurrentCulture = enUS
                        foreignCultureFlag = True
                    End If
                    ' Runs after the culture check and before the Board node is looked up by key.
                    InitializeDevMgr()
                    ' The board name follows the culture line (or the "//" line of wizard files).
                    If Not Line.StartsWith("Board") Then Line = s.ReadLine
                    trvDeviceMgr.Nodes.Item("Board").Text = Line.Substring(Line.IndexOf(":") + 2)
                    ' Consumes the line after the board line, as in version 3.
                    Line = s.ReadLine
                    While s.Peek <> -1
                        ' Skips to the next line containing "DeviceClass", as in version 3.
                        Do
                            Line = s.ReadLine
                        Loop Until Line.Contains("DeviceClass")  'While not the start of new DeviceClass loop
                        Dim deviceProps As New Dictionary(Of String, Object)
                        Do
                            Line = s.ReadLine
                            registerName = Line.Substring(0, Line.IndexOf(":"))
                            Select Case registerName
                                Case "Family"
                                    deviceName = Line.Substring(Line.IndexOf(" ") + 1)
                                Case "Buffer"
                                    ' Buffer sizes and row splitting match the version 3 parser.
                                    Select Case deviceName
                                        Case "Rocky", "RockyR2"
                                            Dim tmpDesignBuffer(384 * 16 - 1) As String
                                            Dim k As Integer = 0
                                            For i As Integer = 0 To 384 - 1
                                                Line = s.ReadLine
                                                For j = 0 To 16 - 1
                                                    tmpDesignBuffer(k) = Line.Substring(j * 3, 2)
                                                    k = k + 1
                                                Next
                                            Next
                                            designBuffer = tmpDesignBuffer
                                        Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                                            Dim tmpDesignBuffer(192 * 16 - 1) As String
                                            Dim k As Integer = 0
                                            For i As Integer = 0 To 192 - 1
                                                Line = s.ReadLine
                                                For j = 0 To 16 - 1
                                                    tmpDesignBuffer(k) = Line.Substring(j * 3, 2)
                                                    k = k + 1
                                                Next
                                            Next
                                            designBuffer = tmpDesignBuffer
                                        Case Else
                                            Dim tmpDesignBuffer(16 * 16 - 1) As String
                                            Dim k As Integer = 0
                                            For i As Integer = 0 To 16 - 1
                                                Line = s.ReadLine
                                                For j = 0 To 16 - 1
                                                    tmpDesignBuffer(k) = Line.Substring(j * 3, 2)
                                                    k = k + 1
                                                Next
                                            Next
                                            designBuffer = tmpDesignBuffer
                                    End Select
                                    registerName = "BufferLoadDesign"
                                    deviceProps.Add(registerName, designBuffer)
                                Case Else
                                    Try
                                        ' Each register is read inside its own Try here, so an
                                        ' unknown name, a value that won't convert or a repeated
                                        ' register is skipped silently and parsing continues with
                                        ' the next line. smbAlert and ChipEnables, which version 3
                                        ' skips by name, fall under this too when they match no
                                        ' property.
                                        prop = deviceClassType.GetProperty(registerName)
                                        PropertyType = prop.PropertyType.Name
                                        Select Case PropertyType
                                            Case "Byte"
                                                Dim PropValue As Byte = CByte(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceProps.Add(registerName, PropValue)
                                            Case "Boolean"
                                                Dim PropValue As Boolean = CBool(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceProps.Add(registerName, PropValue)
                                            Case "Double"
                                                Dim PropValue As Double = CDbl(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceProps.Add(registerName, PropValue)
                                            Case "Int32"
                                                Dim PropValue As Integer = CInt(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceProps.Add(registerName, PropValue)
                                            Case "Single"
                                                Dim PropValue As Single = CSng(Line.Substring(Line.IndexOf(":") + 2))
                                                deviceProps.Add(registerName, PropValue)
                                            Case "String"
                                                Dim PropValue As String = Line.Substring(Line.IndexOf(":") + 2)
                                                deviceProps.Add(registerName, PropValue)
                                        End Select
                                    Catch ex As Exception

                                    End Try
                            End Select
                        Loop Until s.Peek = Asc("/")  'Continue reading next register until end of device class
                        ' PartNumber is still required; without it the load ends in the Catch.
                        AddDevice(deviceProps.Item("PartNumber"), False)
                        For Each prop_kvp As KeyValuePair(Of String, Object) In deviceProps
                            prop = deviceClassType.GetProperty(prop_kvp.Key)
                            If prop IsNot Nothing And prop.CanWrite Then prop.SetValue(Device(Device.Count - 1), prop_kvp.Value, Nothing)
                        Next
                        For index = 0 To Device(Device.Count - 1).NumberOfLoops - 1
                            Dim deviceLoopProps As New Dictionary(Of String, Object)
                            Dim loopName As String = "LoopClass" & (index + 1)
                            Do
                                Line = s.ReadLine
                                ' Same missing-section handling as version 3: Exit While leaves
                                ' the device loop and falls through to the culture restore after
                                ' it.
                                If s.EndOfStream Or Line.Contains("DeviceClass") Then
                                    errMsg = errMsg & "This design file does not contain a " & loopName & " for " & "Device" & Device.Count & Environment.NewLine
                                    Exit While
                                End If
                            Loop Until Line.Contains(loopName)
                            Do
                                Line = s.ReadLine
                                registerName = Line.Substring(0, Line.IndexOf(":"))
                                Select Case registerName
                                    ' Version 4 names the preset blocks PresetPIDs and PresetATAs;
                                    ' the PID rows are parsed as in version 3.
                                    Case "PresetPIDs"
                                        Dim tmpDesignBuffer(10 * 5 - 1) As Byte
                                        Dim j As Integer
                                        For i = 0 To 9
                                            Line = s.ReadLine
                                            For j = 0 To 3
                                                tmpDesignBuffer(i * 5 + j) = CByte(Line.Substring(0, Line.IndexOf(" ")))
                                                Line = Line.Substring(Line.IndexOf(" ") + 1)
                                            Next
                                            tmpDesignBuffer(i * 5 + j) = CByte(Line)
                                        Next
                                        registerName = "PresetPIDLoadDesign"
                                        deviceLoopProps.Add(registerName, tmpDesignBuffer)
                                    Case "PresetATAs"
                                        Dim j As Integer
                                        Dim tmpDesignBuffer(10 * 6 - 1) As String
                                        For i = 0 To 10 - 1 'loop for number of device
                                            Line = s.ReadLine
                                            ' A row of exactly three spaces stands for six zeros.
                                            If Line = "   " Then
                                                For j = 0 To 5
                                                    tmpDesignBuffer(i * 6 + j) = "0"
                                                Next
                                            Else
                                                ' Non-empty rows are parsed from the text: five
                                                ' values cut at spaces and the remainder as the
                                                ' sixth, with j left at 5 after the loop. For
                                                ' example, "12 3 40 7 1 0" fills slots i*6 to i*6+5
                                                ' with those six strings.
                                                For j = 0 To 4
                                                    tmpDesignBuffer(i * 6 + j) = Line.Substring(0, Line.IndexOf(" "))
                                                    Line = Line.Substring(Line.IndexOf(" ") + 1)
                                                Next
                                                tmpDesignBuffer(i * 6 + j) = Line
                                            End If
                                        Next
                                        registerName = "PresetATALoadDesign"
                                        deviceLoopProps.Add(registerName, tmpDesignBuffer)

                                    Case Else
                                        ' Here the NoLoop mapping applies to loop sections, and
                                        ' the Try makes unknown or unconvertible loop registers
                                        ' skip silently.
                                        If registerName = "NoLoop" Then registerName = "NumberOfLoops"
                                        Try
                                            prop = loopClassType.GetProperty(registerName)
                                            PropertyType = prop.PropertyType.Name
                                            Select Case PropertyType
                                                Case "Byte"
                                                    Dim PropValue As Byte = CByte(Line.Substring(Line.IndexOf(":") + 2))
                                                    deviceLoopProps.Add(registerName, PropValue)
                                                Case "Boolean"
                                                    Dim PropValue As Boolean = CBool(Line.Substring(Line.IndexOf(":") + 2))
                                                    deviceLoopProps.Add(registerName, PropValue)
                                                Case "Double"
                                                    Dim PropValue As Double = CDbl(Line.Substring(Line.IndexOf(":") + 2))
                                                    deviceLoopProps.Add(registerName, PropValue)
                                                Case "Int32"
                                                    Dim PropValue As Integer = CInt(Line.Substring(Line.IndexOf(":") + 2))
                                                    deviceLoopProps.Add(registerName, PropValue)
                                                Case "Single"
                                                    Dim PropValue As Single = CSng(Line.Substring(Line.IndexOf(":") + 2))
                                                    deviceLoopProps.Add(registerName, PropValue)
                                                Case "String"
                                                    Dim PropValue As String = Line.Substring(Line.IndexOf(":") + 2)
                                                    deviceLoopProps.Add(registerName, PropValue)
                                            End Select
                                        Catch ex As Exception

                                        End Try

                                End Select
                            Loop Until s.Peek = Asc("/") Or s.EndOfStream  'Continue reading next register until end of Loop class
                            For Each prop_kvp As KeyValuePair(Of String, Object) In deviceLoopProps
                                prop = loopClassType.GetProperty(prop_kvp.Key)
                                ' Values are applied to LoopNumber(index) of the device just
                                ' added.
                                If prop IsNot Nothing And prop.CanWrite Then prop.SetValue(Device(Device.Count - 1).LoopNumber(index), prop_kvp.Value, Nothing)
                            Next
                            deviceLoopProps.Clear()
                        Next index  'end of loop class
                    End While  'end of device class
                    ' Sets back the culture saved before the switch, once every device has been
                    ' read or a loop section is missing.
                    If foreignCultureFlag Then Thread.CurrentThread.CurrentCulture = currentCulture
                Case Else
                    ' No parser runs, and the reset above has already cleared the devices and the
                    ' tree.
                    errMsg = errMsg & "This version of the GUI cannot support Design File v" & desVersion & Environment.NewLine
            End Select
        Catch ex As Exception
            ' The message shows the last line read, which is the line being parsed when the
            ' failure happened. The culture is restored, the reader closed and the timers
            ' restarted. Devices already added stay in the list, but no status panels are built
            ' for them.
            MsgBox("Reading """ & designFile & """ error on line: " & Line)
            If foreignCultureFlag Then Thread.CurrentThread.CurrentCulture = currentCulture
            ' s is still Nothing when OpenText itself failed.
            If s IsNot Nothing Then s.Close()
            Timer1.Start()
            StartUsbTimer()
            Exit Sub
        End Try

        ' On the normal path the reader is closed before the form is rebuilt from the parsed
        ' devices.
        s.Close()
        'change title bar
        Me.Text = "IXLAVO GardeTo Build " & My.Application.Info.Version.Build & " - " & designFile
        ' BetaVersion adds a prefix to the window title, which also shows the build number and the
        ' file path.
        If BetaVersion Then Me.Text = "#### Beta Still in Development #### IXLAVO GardeTo Build " & My.Application.Info.Version.Build & " - " & designFile Else Me.Text = "IXLAVO GardeTo Build " & My.Application.Info.Version.Build & " - " & designFile
        ' Selects the Board node and expands the whole tree under it.
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes.Item("Board")
        TreeViewExpand = True
        trvDeviceMgr.SelectedNode.ExpandAll()
        ' Status panels are rebuilt from scratch, one per device and indexed by position, so
        ' DeviceStatus(i) matches Device(i).
        pnlBoardStatus.Controls.Clear()
        deviceCount = 0
        ' TotalDevice, reset to 0 above, is read here as the number of devices added during
        ' parsing.
        For index = 0 To TotalDevice - 1
            Dim StatusPanel As New DeviceStatusUC(index)
            DeviceStatus(index) = StatusPanel
            ' Panels are laid out in a row 155 units apart, scaled by Xscale; with Xscale 1, index
            ' 2 sits at x = 315. Every panel sits at y = 5 scaled by Yscale.
            StatusPanel.Location = New Point((5 + 155 * index * Xscale), 5 * Yscale)
            ' Only the families listed get titles here. Rocky and RockyR2 are absent, so their
            ' panels and tree labels keep the text they already had.
            Select Case Device(deviceCount).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", "Comanche", "M2", "Baxter", "Salem", "Katahdin", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor", "Meldara", "MeldaraB"
                    'title for status panel
                    DeviceStatus(index).lblTitle.Text = Device(index).DeviceText & " 0x" & Hex(Device(index).i2cAddress).PadLeft(2, "0"c)
                    ' The tree label is rewritten here because the version 3 and 4 parsers don't
                    ' label nodes. The panel title above writes "0x" before the address, while the
                    ' tree writes "::i2c x".
                    trvDeviceMgr.Nodes(0).Nodes(deviceCount).Text = Device(deviceCount).DeviceText & "::i2c x" & Hex(Device(deviceCount).i2cAddress).PadLeft(2, "0"c)
                    'title for loops
                    For innerIndex = 0 To Device(deviceCount).NumberOfLoops - 1
                        ' One loop title per loop, as counted by NumberOfLoops, taken from the
                        ' loop text.
                        DeviceStatus(index).LoopStatus(innerIndex).Title = Device(index).LoopNumber(innerIndex).LoopText
                        ' Only Katahdin and Meldara loops are labelled without a PMBus address here.
                        If Device(deviceCount).Family <> "Katahdin" And Device(deviceCount).Family <> "Meldara" Then
                            trvDeviceMgr.Nodes(0).Nodes(deviceCount).Nodes(innerIndex).Text = Device(deviceCount).LoopNumber(innerIndex).LoopText & "::pmb x" & Hex(Device(deviceCount).LoopNumber(innerIndex).PMBusAddress).PadLeft(2, "0"c)
                        Else
                            trvDeviceMgr.Nodes(0).Nodes(deviceCount).Nodes(innerIndex).Text = Device(deviceCount).LoopNumber(innerIndex).LoopText
                        End If
                    Next
            End Select
            ' deviceCount moves in step with index, so both refer to the same device.
            deviceCount += 1
            pnlBoardStatus.Controls.Add(StatusPanel)
        Next
        pnlBoardStatus.Show()
        CurrentPanel = pnlBoardStatus
        ' Records the board status view as the active one.
        ActivePanel = "Board Status"
        ' Problems collected during parsing are reported only after the form has been rebuilt.
        If errMsg <> "" Then MsgBox(errMsg, MsgBoxStyle.Information)
        ' Polling resumes only once the devices, tree and panels are in place.
        Timer1.Start()
        StartUsbTimer()
    End Sub
#End Region
End Class
