' Refreshes per-device properties from register values and checks values before they are written
' to the selected device. UpdateDeviceProperties is the entry point for one device index. It calls
' the mode, VR-mode, combined-C/D, internal-driver and phase-count updaters in turn, and each
' branches on Device(index).Family and stores its result back into that Device entry.
' ValueValidation works differently: it takes no index, uses the device at SelectedDeviceIndex,
' and leaves its verdict in the shared ValidValue flag, which the caller reads after the call. The
' validators may stop to ask the user a Yes/No question, so the user can override a phase-count
' limit.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module UtilityModule

    ''' <summary>
    ''' Both modes start from defaults, "VR12.0" and "SVI1". A family with an empty branch, or a
    ''' family not listed here, keeps those defaults. Only Baxter, Comanche and Salem read an AMD
    ''' SVI register, so every other family gets "SVI1".
    ''' </summary>
    Public Sub UpdateVRMode(DeviceIndex As Integer)
        Dim VRMode As String = "VR12.0"
        Dim AMDMode As String = "SVI1"

        Select Case Device(DeviceIndex).Family

            ' The flags are checked in priority order: IMVP8, then VR13, then the VR12.5 NVM flag.
            ' For example, IMVP8=1 with VR13=1 gives "IMVP8". The result is "Invalid" only when
            ' the higher flags are not 1 and VR125 is neither 0 nor 1.
            Case "Acadia"
                Dim VR125 As Integer = GetWordRegisterValue(DeviceIndex, Acadia.VR125_MODE_NVM)
                Dim VR13 As Integer = GetWordRegisterValue(DeviceIndex, Acadia.VR13_MODE)
                Dim IMVP8 As Integer = GetWordRegisterValue(DeviceIndex, Acadia.IMVP8_MODE)
                If IMVP8 = 1 Then
                    VRMode = "IMVP8"
                ElseIf VR13 = 1 Then
                    VRMode = "VR13.0"
                ElseIf VR125 = 1 Then
                    VRMode = "VR12.5"
                ElseIf VR125 = 0 Then
                    VRMode = "VR12.0"
                Else
                    VRMode = "Invalid"
                End If

            ' Same priority logic as Acadia, but the fields come from the AcadiaR1 register map.
            Case "AcadiaR1"
                Dim VR125 As Integer = GetWordRegisterValue(DeviceIndex, AcadiaR1.VR125_MODE_NVM)
                Dim VR13 As Integer = GetWordRegisterValue(DeviceIndex, AcadiaR1.VR13_MODE)
                Dim IMVP8 As Integer = GetWordRegisterValue(DeviceIndex, AcadiaR1.IMVP8_MODE)
                If IMVP8 = 1 Then
                    VRMode = "IMVP8"
                ElseIf VR13 = 1 Then
                    VRMode = "VR13.0"
                ElseIf VR125 = 1 Then
                    VRMode = "VR12.5"
                ElseIf VR125 = 0 Then
                    VRMode = "VR12.0"
                Else
                    VRMode = "Invalid"
                End If

            ' Same priority logic again, using the AcadiaR2 register map.
            Case "AcadiaR2"
                Dim VR125 As Integer = GetWordRegisterValue(DeviceIndex, AcadiaR2.VR125_MODE_NVM)
                Dim VR13 As Integer = GetWordRegisterValue(DeviceIndex, AcadiaR2.VR13_MODE)
                Dim IMVP8 As Integer = GetWordRegisterValue(DeviceIndex, AcadiaR2.IMVP8_MODE)
                If IMVP8 = 1 Then
                    VRMode = "IMVP8"
                ElseIf VR13 = 1 Then
                    VRMode = "VR13.0"
                ElseIf VR125 = 1 Then
                    VRMode = "VR12.5"
                ElseIf VR125 = 0 Then
                    VRMode = "VR12.0"
                Else
                    VRMode = "Invalid"
                End If

            ' Instead of separate flags, one protocol ID field is mapped to a mode, and several
            ' IDs share a result: 4 and 7 give VR13.0, 5 and 8 give IMVP9, and 9 and 10 give
            ' VR14.0. Unlisted IDs such as 0 or 12, and anything above 14, give "Invalid".
            Case "AcadieR0"
                Select Case GetWordRegisterValue(DeviceIndex, AcadieR0.SVID_PROTOCOL_ID)
                    Case 1
                        VRMode = "VR12.0"
                    Case 2
                        VRMode = "VR12.5"
                    Case 3
                        VRMode = "VR12.6"
                    Case 4, 7
                        VRMode = "VR13.0"
                    Case 5
                        VRMode = "IMVP9"
                    Case 6
                        VRMode = "VR12.1"
                    Case 8
                        VRMode = "IMVP9"
                    Case 9, 10
                        VRMode = "VR14.0"
                    Case 11
                        VRMode = "VR14.0CUSTOM"
                    Case 13
                        VRMode = "VR14.0PSYS"
                    Case 14
                        VRMode = "IMVP9PSYS"
                    Case Else
                        VRMode = "Invalid"
                End Select

            Case "Baxter"
                ' This branch reads with GetRegisterValue rather than GetWordRegisterValue. The VR
                ' mode and the AMD SVI mode are decoded independently, so either one can be
                ' "Invalid" without affecting the other.
                Dim VR125 As Integer = GetRegisterValue(DeviceIndex, Baxter.VR125_MODE_NVM)
                If VR125 = 1 Then
                    VRMode = "VR12.5"
                ElseIf VR125 = 0 Then
                    VRMode = "VR12.0"
                Else
                    VRMode = "Invalid"
                End If
                Dim SVI2 As Integer = GetRegisterValue(DeviceIndex, Baxter.SVI2_MODE)
                If SVI2 = 1 Then
                    AMDMode = "SVI2"
                ElseIf SVI2 = 0 Then
                    AMDMode = "SVI1"
                Else
                    AMDMode = "Invalid"
                End If

            Case "Comanche"
                Dim VR125 As Integer = GetRegisterValue(DeviceIndex, Comanche.VR125_MODE_NVM)
                If VR125 = 1 Then
                    VRMode = "VR12.5"
                ElseIf VR125 = 0 Then
                    VRMode = "VR12.0"
                Else
                    VRMode = "Invalid"
                End If
                Dim SVI2 As Integer = GetRegisterValue(DeviceIndex, Comanche.SVI2_MODE)
                If SVI2 = 1 Then
                    AMDMode = "SVI2"
                ElseIf SVI2 = 0 Then
                    AMDMode = "SVI1"
                Else
                    AMDMode = "Invalid"
                End If

            Case "Katahdin"
                ' A set VR12.6 flag wins over the VR12.5 NVM flag. "Invalid" appears only when
                ' VR12.6 is not 1 and the NVM flag is outside 0 and 1.
                Dim VR125_NVM As Integer = GetRegisterValue(DeviceIndex, Katahdin.VR125_MODE_NVM_REG)
                Dim VR126 As Integer = GetRegisterValue(DeviceIndex, Katahdin.VR126_MODE_REG)
                If VR126 = 1 Then
                    VRMode = "VR12.6"
                ElseIf VR125_NVM = 1 Then
                    VRMode = "VR12.5"
                ElseIf VR125_NVM = 0 Then
                    VRMode = "VR12.0"
                Else
                    VRMode = "Invalid"
                End If

            ' Meldara, Manhattan and Rocky have empty branches, so they read nothing and keep the
            ' defaults "VR12.0" and "SVI1".
            Case "Meldara", "MeldaraB"

            Case "Manhattan"

            Case "ManhattanSVID", "ManhattanSVIDR1"
                ' The SVID variants are set to VR13.0 directly, without reading any register.
                VRMode = "VR13.0"

            Case "Rocky", "RockyR2"

            Case "Salem"
                Dim VR125 As Integer = GetRegisterValue(DeviceIndex, Salem.VR125_MODE_NVM)
                Dim VR126 As Integer = GetRegisterValue(DeviceIndex, Salem.VR126_MODE)
                Dim VR13 As Integer = GetRegisterValue(DeviceIndex, Salem.VR13_MODE)
                Dim IMVP8 As Integer = GetRegisterValue(DeviceIndex, Salem.IMVP8_MODE)
                ' Salem adds a VR12.6 level to the priority chain: IMVP8, then VR13, then VR12.6,
                ' then VR12.5, then VR12.0. For example, VR126=1 with VR125=1 gives "VR12.6".
                If IMVP8 = 1 Then
                    VRMode = "IMVP8"
                ElseIf VR13 = 1 Then
                    VRMode = "VR13.0"
                ElseIf VR126 = 1 Then
                    VRMode = "VR12.6"
                ElseIf VR125 = 1 Then
                    VRMode = "VR12.5"
                ElseIf VR125 = 0 Then
                    VRMode = "VR12.0"
                Else
                    VRMode = "Invalid"
                End If
                Dim SVI2 As Integer = GetRegisterValue(DeviceIndex, Salem.SVI2_MODE)
                If SVI2 = 1 Then
                    AMDMode = "SVI2"
                ElseIf SVI2 = 0 Then
                    AMDMode = "SVI1"
                Else
                    AMDMode = "Invalid"
                End If

        End Select
        ' Both fields are assigned once, after the Select. Every path, including an unmatched
        ' family, therefore overwrites VRMode and AMDMode.
        Device(DeviceIndex).VRMode = VRMode
        Device(DeviceIndex).AMDMode = AMDMode
    End Sub

    ''' <summary>
    ''' Only the Rocky families read a register here; every other listed family is forced to False.
    ''' There is no Case Else, so an unlisted family leaves CombinedCD at its previous value.
    ''' </summary>
    Public Sub UpdateCombinedCD(DeviceIndex As Integer)
        Select Case Device(DeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                Device(DeviceIndex).CombinedCD = False
            Case "Baxter"
                Device(DeviceIndex).CombinedCD = False
            Case "Comanche"
                Device(DeviceIndex).CombinedCD = False
            Case "Katahdin"
                Device(DeviceIndex).CombinedCD = False
            Case "Meldara", "MeldaraB"
                Device(DeviceIndex).CombinedCD = False
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                Device(DeviceIndex).CombinedCD = False
            Case "Rocky", "RockyR2"
                ' The register value is converted to Boolean, so any nonzero value counts as
                ' combined. RockyR2 reads this field through the Rocky register map.
                Dim Value As Boolean = GetWordRegisterValue(DeviceIndex, Rocky.COMBINE_OUTPUTS_C_D)
                If Value Then
                    Device(DeviceIndex).CombinedCD = True
                Else
                    Device(DeviceIndex).CombinedCD = False
                End If
            Case "Salem"
                Device(DeviceIndex).CombinedCD = False
        End Select
    End Sub

    ''' <summary>
    ''' Rocky and RockyR2 read different fields for the internal-driver setting. Every other listed
    ''' family gets False. An unlisted family keeps its previous InternalDriver value.
    ''' </summary>
    Public Sub UpdateInternalDriver(DeviceIndex As Integer)
        Select Case Device(DeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                Device(DeviceIndex).InternalDriver = False
            Case "Baxter"
                Device(DeviceIndex).InternalDriver = False
            Case "Comanche"
                Device(DeviceIndex).InternalDriver = False
            Case "Katahdin"
                Device(DeviceIndex).InternalDriver = False
            Case "Meldara", "MeldaraB"
                Device(DeviceIndex).InternalDriver = False
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                Device(DeviceIndex).InternalDriver = False
            Case "Rocky"
                ' Any nonzero register value converts to True.
                Dim Value As Boolean = GetWordRegisterValue(DeviceIndex, Rocky.L0_INTERNAL_DRIVER)
                If Value Then
                    Device(DeviceIndex).InternalDriver = True
                Else
                    Device(DeviceIndex).InternalDriver = False
                End If
            Case "RockyR2"
                Dim Value As Boolean = GetWordRegisterValue(DeviceIndex, RockyR2.SW_A_USE_INTERNAL_DRIVER)
                If Value Then
                    Device(DeviceIndex).InternalDriver = True
                Else
                    Device(DeviceIndex).InternalDriver = False
                End If
            Case "Salem"
                Device(DeviceIndex).InternalDriver = False
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes every derived property of one device from its current register values. It should
    ''' be called again after those registers change, because the stored properties are not updated
    ''' any other way.
    ''' </summary>
    Public Sub UpdateDeviceProperties(deviceIndex As Integer)
        UpdateDeviceMode(deviceIndex)
        UpdateVRMode(deviceIndex)
        UpdateCombinedCD(deviceIndex)
        UpdateInternalDriver(deviceIndex)
        UpdatePhaseCount(deviceIndex)
    End Sub
    ''' <summary>
    ''' Validation targets SelectedDeviceIndex, not a passed index. An unlisted family matches no
    ''' Case, so ValidValue is left unchanged and the caller sees whatever value the flag already
    ''' held.
    ''' </summary>
    Public Sub ValueValidation(registerName As String, value As Integer)
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ' One validator serves all four Acadia-related families, so they share the same
                ' register names and checks.
                AcadiaRegmapValueValidation(registerName, value)
            Case "Baxter"
                BaxterRegmapValueValidation(registerName, value)
            Case "Comanche"
                ComancheRegmapValueValidation(registerName, value)
            Case "Katahdin"
                KatahdinRegmapValueValidation(registerName, value)
            Case "Meldara", "MeldaraB"
                MeldaraRegmapValueValidation(registerName, value)
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                ManhattanRegmapValueValidation(registerName, value)
            Case "Rocky", "RockyR2"
                RockyRegmapValueValidation(registerName, value)
            Case "Salem"
                SalemRegmapValueValidation(registerName, value)
        End Select
    End Sub

    ''' <summary>
    ''' Only the two phase-maximum registers are checked. The written value is treated as the active
    ''' phase count minus one, so value+1 is compared with the loop's maximum. Example: with a loop
    ''' 1 maximum of 6, value 5 (6 phases) passes, while value 6 (7 phases) triggers the prompt.
    ''' </summary>
    Public Sub AcadiaRegmapValueValidation(registerName As String, value As Integer)
        Select Case registerName
            Case "loop_1_phase_active_max"
                ' Both loop maximums are read even though only loop 1 is checked, because the
                ' message shows both. This assumes LoopNumber has at least two entries.
                Dim maxNumberofPhaseLoop1 = Device(SelectedDeviceIndex).LoopNumber(0).MaxNumberofPhases
                Dim maxNumberofPhaseLoop2 = Device(SelectedDeviceIndex).LoopNumber(1).MaxNumberofPhases

                If (value + 1) > maxNumberofPhaseLoop1 Then
                    ' The message always shows the full "loop1+loop2" maximum, whichever loop was
                    ' exceeded. Yes sets ValidValue to True and lets the write go ahead; No sets
                    ' it to False so the caller can stop the write.
                    Dim result As MsgBoxResult = MsgBox("The maximum phase configuration for " + Device(SelectedDeviceIndex).PartNumber + " is " + CStr(maxNumberofPhaseLoop1) + "+" + CStr(maxNumberofPhaseLoop2) + vbCrLf & "Continue to write?", MsgBoxStyle.YesNo)
                    If result = MsgBoxResult.Yes Then
                        ValidValue = True
                    Else
                        ValidValue = False
                    End If
                Else
                    ValidValue = True
                End If

            Case "loop_2_phase_active_max"
                Dim maxNumberofPhaseLoop1 = Device(SelectedDeviceIndex).LoopNumber(0).MaxNumberofPhases
                Dim maxNumberofPhaseLoop2 = Device(SelectedDeviceIndex).LoopNumber(1).MaxNumberofPhases

                ' Same check as loop 1, but compared against the loop 2 maximum; the message is
                ' identical.
                If (value + 1) > maxNumberofPhaseLoop2 Then
                    Dim result As MsgBoxResult = MsgBox("The maximum phase configuration for " + Device(SelectedDeviceIndex).PartNumber + " is " + CStr(maxNumberofPhaseLoop1) + "+" + CStr(maxNumberofPhaseLoop2) + vbCrLf & "Continue to write?", MsgBoxStyle.YesNo)
                    If result = MsgBoxResult.Yes Then
                        ValidValue = True
                    Else
                        ValidValue = False
                    End If
                Else
                    ValidValue = True
                End If
            ' Any other register name is accepted without a check.
            Case Else
                ValidValue = True
        End Select
    End Sub

    ''' <summary>
    ''' Here a single loops_configuration value encodes both loops. Loop1Phase and Loop2Phase decode
    ''' it into per-loop phase counts, which are compared directly with the maximums, with no +1
    ''' adjustment.
    ''' </summary>
    Public Sub BaxterRegmapValueValidation(registerName As String, value As Integer)
        Select Case registerName
            Case "loops_configuration"
                Dim maxNumberofPhaseLoop1 = Device(SelectedDeviceIndex).LoopNumber(0).MaxNumberofPhases
                Dim maxNumberofPhaseLoop2 = Device(SelectedDeviceIndex).LoopNumber(1).MaxNumberofPhases
                Dim tempLoop1Value As Integer = Loop1Phase(value)
                Dim tempLoop2Value As Integer = Loop2Phase(value)

                ' The prompt appears if either loop exceeds its maximum. If both are within
                ' limits, the value is accepted without asking.
                If (tempLoop1Value > maxNumberofPhaseLoop1) Or (tempLoop2Value > maxNumberofPhaseLoop2) Then
                    Dim result As MsgBoxResult = MsgBox("The maximum phase configuration for " + Device(SelectedDeviceIndex).PartNumber + " is " + CStr(maxNumberofPhaseLoop1) + "+" + CStr(maxNumberofPhaseLoop2) + vbCrLf & "Continue to write?", MsgBoxStyle.YesNo)
                    If result = MsgBoxResult.Yes Then
                        ValidValue = True
                    Else
                        ValidValue = False
                    End If
                Else
                    ValidValue = True
                End If
            Case Else
                ValidValue = True
        End Select
    End Sub

    ''' <summary>
    ''' Same check as Baxter, but the loops_configuration value is decoded with the
    ''' Comanche-specific ComancheLoop1Phase and ComancheLoop2Phase.
    ''' </summary>
    Public Sub ComancheRegmapValueValidation(registerName As String, value As Integer)
        Select Case registerName
            Case "loops_configuration"
                Dim maxNumberofPhaseLoop1 = Device(SelectedDeviceIndex).LoopNumber(0).MaxNumberofPhases
                Dim maxNumberofPhaseLoop2 = Device(SelectedDeviceIndex).LoopNumber(1).MaxNumberofPhases
                Dim tempLoop1Value As Integer = ComancheLoop1Phase(value)
                Dim tempLoop2Value As Integer = ComancheLoop2Phase(value)

                If (tempLoop1Value > maxNumberofPhaseLoop1) Or (tempLoop2Value > maxNumberofPhaseLoop2) Then
                    Dim result As MsgBoxResult = MsgBox("The maximum phase configuration for " + Device(SelectedDeviceIndex).PartNumber + " is " + CStr(maxNumberofPhaseLoop1) + "+" + CStr(maxNumberofPhaseLoop2) + vbCrLf & "Continue to write?", MsgBoxStyle.YesNo)
                    If result = MsgBoxResult.Yes Then
                        ValidValue = True
                    Else
                        ValidValue = False
                    End If
                Else
                    ValidValue = True
                End If
            ' Register names other than loops_configuration are accepted unchecked for Comanche.
            Case Else
                ValidValue = True
        End Select
    End Sub

End Module
