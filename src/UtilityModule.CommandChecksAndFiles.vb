' Helpers for a PMBus device tool that share the module-level Device array and
' SelectedDeviceIndex. One group decides by device family whether a command belongs to a known
' command list, and flags status command codes. Another group reads and writes bit fields and
' Linear11/Linear16 words in the selected device's LocalBuffer, whose entries are hex strings
' converted through binary strings. LoadConfigFileDialog configures and shows a dialog and relies
' on isSupportedConfigFileType for its extension check. The remaining members are array-growing
' extensions and a registry lookup.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.IO
Imports Microsoft.Win32

Partial Module UtilityModule

    ''' <summary>
    ''' Uses the family's command list. loopIndex is read only for Rocky and RockyR2, which pick a
    ''' switcher or LDO list by the loop's SwitcherType. Katahdin, Meldara and MeldaraB always return
    ''' False. A family not listed leaves the Select without a Return, so the Boolean default False
    ''' comes back.
    ''' </summary>
    Public Function isStandardPMBusCommand(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal pmbusCommand As stPMBusCommand) As Boolean

        ' Each family is compared as an exact string, and every listed family that has a list
        ' returns the result of a single Contains test.
        Select Case Device(deviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2"
                If PMBusCommandList.AcadiaPMBusCommandSwitcher.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case "AcadieR0"
                If PMBusCommandList.AcadieR0PMBusCommandSwitcher.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case "Baxter"
                If PMBusCommandList.BaxterPMBusCommand.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case "Comanche"
                If PMBusCommandList.ComanchePMBusCommand.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case "Katahdin"
                Return False
            Case "Meldara"
                Return False
            Case "MeldaraB"
                Return False
            Case "M2"
                If PMBusCommandList.M2PMBusCommand.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case "Manhattan"
                If PMBusCommandList.ManhattanPMBusCommand.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            ' ManhattanSVID reuses the Manhattan list, and only ManhattanSVIDR1 has a list of its
            ' own.
            Case "ManhattanSVID"
                If PMBusCommandList.ManhattanPMBusCommand.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case "ManhattanSVIDR1"
                If PMBusCommandList.ManhattanSVIDR1PMBusCommand.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case "Evsanor"
                If PMBusCommandList.EvsanorPMBusCommandSwitcher.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case "Rocky"
                ' Any SwitcherType other than the switcher constant takes the LDO list, and
                ' loopIndex must be a valid LoopNumber index here or the lookup fails.
                If Device(deviceIndex).LoopNumber(loopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                    If PMBusCommandList.RockyPMBusCommandSwitcher.Contains(pmbusCommand) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If PMBusCommandList.RockyPMBusCommandLDO.Contains(pmbusCommand) Then
                        Return True
                    Else
                        Return False
                    End If
                End If


            Case "RockyR2"
                If Device(deviceIndex).LoopNumber(loopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                    If PMBusCommandList.RockyR2PMBusCommandSwitcher.Contains(pmbusCommand) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If PMBusCommandList.RockyR2PMBusCommandLDO.Contains(pmbusCommand) Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            Case "Salem"
                If PMBusCommandList.SalemPMBusCommand.Contains(pmbusCommand) Then
                    Return True
                Else
                    Return False
                End If
            Case Else

        End Select

    End Function

    Public Function isSTATUSCommand(ByVal commandCode As Byte) As Boolean
        'returns true is the pmbus command code is STATUS* 

        Select Case commandCode
            ' Matches 0x78 through 0x7E plus 0x80, so 0x7F and every other code returns False.
            Case &H78, &H79, &H7A, &H7B, &H7C, &H7D, &H7E, &H80 'status commands
                Return True
            Case Else
                Return False
        End Select

    End Function

    Public Function isSupportedConfigFileType(ByVal fileName As String, ByVal lstSupportedFileTypes As List(Of String)) As Boolean
        ' ** Description: Checks if fileName is supported in PowIR.

        Dim fileType As String

        ' GetExtension keeps the leading dot and ToLower folds case, so "Setup.TXT" becomes
        ' ".txt", and list entries must be lowercase with the dot to match.
        fileType = Path.GetExtension(fileName).ToLower

        If lstSupportedFileTypes.Contains(fileType) Then
            Return True
        Else
            Return False
        End If

    End Function


    <System.Runtime.CompilerServices.Extension()> _
    Public Sub Insert(Of T)(ByRef arr As T(), item As T, position As Integer)
        ' ** Description: Used to insert an item into a array.

        If arr IsNot Nothing Then

            ' Because arr is ByRef, the resized array replaces the caller's variable. For example,
            ' {a,b,c} with item x at position 1 grows to length 4, the loop copies c into slot 3
            ' and b into slot 2, and then slot 1 gets x, giving {a,x,b,c}.
            Array.Resize(arr, arr.Length + 1)

            For i As Integer = arr.Length - 1 To position + 1 Step -1

                ' A position equal to the old length skips the loop and appends, while a position
                ' past that throws at the assignment below.
                arr(i) = arr(i - 1)

            Next

            arr(position) = item

        Else

            ' With no array yet, position is ignored and the item becomes the only element.
            ReDim arr(0)
            arr(0) = item

        End If

    End Sub

    <System.Runtime.CompilerServices.Extension()> _
    Public Sub Add(Of T)(ByRef arr As T(), item As T)
        ' ** Description: Used to add an item to an array.

        If arr IsNot Nothing Then

            ' Each call allocates a new array one longer and copies the old contents, so many
            ' appends cost a copy apiece.
            Array.Resize(arr, arr.Length + 1)
            arr(arr.Length - 1) = item

        Else

            ReDim arr(0)
            arr(0) = item

        End If

    End Sub


    Public Function GetBufferValue(ByVal register As stRegisterList) As Integer
        ' ** Description: Get ringBuffer value of a register.

        If register.Offset > 7 Then
            ' An Offset above 7 means the field sits in the next buffer entry, indexed from
            ' Offset-8. For example, Offset 10 and Length 3 read characters 2 to 4 of the binary
            ' string for Address+1. Substring throws if Offset or Length runs past that string.
            GetBufferValue = Bin2Int(Hex2Bin(Device(SelectedDeviceIndex).LocalBuffer(register.Address + 1), -1).Substring(register.Offset - 8, register.Length), False)
        Else
            GetBufferValue = Bin2Int(Hex2Bin(Device(SelectedDeviceIndex).LocalBuffer(register.Address), -1).Substring(register.Offset, register.Length), False)
        End If

    End Function

    Public Sub UpdateBufferValue(ByVal register As stRegisterList, ByVal registerValue As Integer)
        ' ** Description: Update ringBuffer value of a register.

        If registerValue >= (2 ^ register.Length) Then registerValue = CInt(2 ^ register.Length) - 1
        Dim bufferAddress As Integer = register.Address
        Dim bitOffset As Integer = register.Offset
        ' Mirrors the address selection in GetBufferValue, so the same register reads and writes
        ' the same characters.
        If bitOffset > 7 Then
            bufferAddress += 1
            bitOffset -= 8
        End If
        Dim transRegisterValueAsString As String
        transRegisterValueAsString = Hex2Bin(Device(SelectedDeviceIndex).LocalBuffer(bufferAddress), -1)
        ' Only the field's characters are replaced: the prefix before bitOffset and the suffix
        ' after bitOffset+Length are kept. This way, neighbouring fields packed in the same entry
        ' survive the write.
        transRegisterValueAsString = transRegisterValueAsString.Substring(0, bitOffset) & Int2Bin(registerValue, register.Length) & transRegisterValueAsString.Substring(bitOffset + register.Length)

        ' The edited binary string is stored back as hex, in the same form Hex2Bin reads.
        Device(SelectedDeviceIndex).LocalBuffer(bufferAddress) = Bin2Hex(transRegisterValueAsString)

    End Sub

    Public Function DecodeLinear11Value(ByVal pmbusCommand As Integer) As Single
        ' ** Description: Decodes a Linear11Value.

        Dim lowByte As Byte
        Dim highByte As Byte
        Dim mantissaAsString As String
        Dim exponentAsString As String
        Dim mantissa As Single
        Dim exponent As Single
        Dim tmpString As String

        ' CType to Byte throws an OverflowException for commands outside 0-255. A command missing
        ' from ManhattanAddressDict leaves both bytes at 0 rather than failing.
        If ManhattanAddressDict.ContainsKey(CType(pmbusCommand, Byte)) Then
            Dim baseAddress As Integer = ManhattanAddressDict.Item(CType(pmbusCommand, Byte))
            ' The buffer stores the high byte at baseAddress and the low byte at the next entry,
            ' so the pair is read in swapped order here.
            lowByte = CByte("&H" + Device(SelectedDeviceIndex).LocalBuffer(baseAddress + 1))
            highByte = CByte("&H" + Device(SelectedDeviceIndex).LocalBuffer(baseAddress))
        End If

        ' The 16-character string puts the high byte first, so its first 5 characters form the
        ' exponent field and the remaining 11 form the mantissa.
        tmpString = Byte2Bin(highByte) + Byte2Bin(lowByte)
        mantissaAsString = tmpString.Substring(5)
        exponentAsString = tmpString.Substring(0, 5)
        mantissa = Sbin2Sng(mantissaAsString)
        exponent = Sbin2Sng(exponentAsString)
        ' The result is mantissa times 2 to the exponent. For example, a mantissa of 100 with an
        ' exponent of -2 yields 25.
        Return CType(mantissa * (2 ^ exponent), Single)

    End Function

    Public Function DecodeLinear16Value(ByVal pmbusCommand As Integer) As Single
        ' ** Description: Decodes a Linear16Value.

        Dim lowByte As Byte
        Dim highByte As Byte
        Dim mantissaAsString As String
        Dim mantissa As Single
        Dim exponent As Single

        If ManhattanAddressDict.ContainsKey(CType(pmbusCommand, Byte)) Then
            Dim baseAddress As Integer = ManhattanAddressDict.Item(CType(pmbusCommand, Byte))
            lowByte = CByte("&H" + Device(SelectedDeviceIndex).LocalBuffer(baseAddress + 1))
            highByte = CByte("&H" + Device(SelectedDeviceIndex).LocalBuffer(baseAddress))
        End If

        ' All 16 bits go into the mantissa, because Linear16 carries no exponent in the word
        ' itself.
        mantissaAsString = Byte2Bin(highByte) + Byte2Bin(lowByte)
        mantissa = Sbin2Sng(mantissaAsString)
        ' The fixed exponent of -8 divides by 256, so a mantissa of 768 decodes to 3.0.
        exponent = -8
        Return CType(mantissa * (2 ^ exponent), Single)

    End Function

    Public Function LoadConfigFileDialog(ByRef myFileDialog As OpenFileDialog, Optional ByVal fileFilter As String = "Supported Configuration Files (*.txt, *.mic)|*.txt;*.mic", Optional ByVal fileTypes As List(Of String) = Nothing) As Boolean

        ' The default list matches the extensions in the default filter.
        If fileTypes Is Nothing Then fileTypes = New List(Of String) From {".txt", ".mic"}

        With myFileDialog
            .DefaultExt = "txt"
            .Filter = fileFilter
            .FilterIndex = 1
            .Title = "Open File"
            ' The dialog does not block on missing files; existence is checked after it closes so
            ' that a message box can explain the failure.
            .CheckFileExists = False
        End With

        ' Returns True only for OK, an existing file and a supported extension. The caller then
        ' reads FileName from the ByRef dialog.
        If myFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(myFileDialog.FileName) Then
                If isSupportedConfigFileType(myFileDialog.FileName, fileTypes) Then
                    Return True
                Else
                    MsgBox("The selected file is not a valid file type. Please select a valid configuration file.")
                    Return False
                End If
            Else
                MsgBox("The selected file does not exist. Please select a valid configuration file.")
                Return False
            End If
        Else
            ' ** IF USER PRESS CANCEL.
            Return False
        End If

    End Function

    Public Function GetRegisteredOrganization() As String

        Dim myRegKey As RegistryKey
        Dim myNewKey As RegistryKey
        Dim regOrg As String

        ' Opening the view that matches the OS avoids the WOW64 redirection a 32-bit process would
        ' otherwise get, so the native CurrentVersion key is read.
        If Environment.Is64BitOperatingSystem Then
            myRegKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
        Else
            myRegKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
        End If

        myNewKey = myRegKey.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")

        ' If the subkey is missing, myNewKey is Nothing. If the value is absent, GetValue returns
        ' Nothing. In both cases ToString throws, and the fallback text is returned.
        Try
            regOrg = myNewKey.GetValue("RegisteredOrganization").ToString
        Catch ex As Exception
            regOrg = "Unknown Organization"
        End Try

        ' The subkey is closed only when it was opened; the base key is closed in every path that
        ' reaches here.
        If myNewKey IsNot Nothing Then myNewKey.Close()
        myRegKey.Close()

        Return regOrg

    End Function

End Module
