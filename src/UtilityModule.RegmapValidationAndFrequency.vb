' Checks register writes for each device family and leaves the verdict in the shared ValidValue
' flag, which every path of every validation sub sets. The loop checks decode phase counts from
' the written value and compare them with the selected device's per-loop maximums; an excess
' prompts Yes/No, and a Yes still lets the write through. Salem validation also reads current
' register values and rewrites the phase 7/8 GM trim registers to match the new loop-1 phase
' count. The remaining helpers clamp values into UI controls, decode period codes into switching
' frequencies, compute SVID parity and AND two hex bytes.
Imports System.Math
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module UtilityModule

    ' Katahdin and Meldara Regmap Validation
    ' ========================================================
    Public Sub KatahdinRegmapValueValidation(ByVal registerName As String, ByVal value As Integer)

        ' Only loops_configuration is checked, and every other register name passes; Katahdin
        ' decodes just the loop-1 phase count, so the message always shows the second loop as
        ' "+0".
        Select Case registerName
            Case "loops_configuration"
                Dim numphases1 As Integer = Device(SelectedDeviceIndex).LoopNumber(0).MaxNumberofPhases
                Dim ph1 As Integer = KatahdinLoop1Phase(value)

                If ph1 > numphases1 Then
                    ' Exceeding the maximum is a warning, not a hard stop: Yes accepts the value
                    ' and No rejects it.
                    Dim resp As MsgBoxResult = MsgBox("The maximum phase configuration for " & Device(SelectedDeviceIndex).PartNumber & " is " & numphases1 & "+0" & vbCrLf & "Continue to write?", MsgBoxStyle.YesNo)
                    If resp = MsgBoxResult.Yes Then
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

    Public Sub MeldaraRegmapValueValidation(ByVal registerName As String, ByVal value As Integer)

        Select Case registerName
            Case "loops_configuration"
                Dim numphases1 As Integer = Device(SelectedDeviceIndex).LoopNumber(0).MaxNumberofPhases
                Dim ph1 As Integer = Loop1Phase(value)

                ' On two-loop parts either loop exceeding its own maximum triggers the prompt,
                ' e.g. a 6+2 value against a 5+3 part fails on loop 1 alone.
                If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                    Dim numphases2 As Integer = Device(SelectedDeviceIndex).LoopNumber(1).MaxNumberofPhases
                    Dim ph2 As Integer = Loop2Phase(value)

                    If ph1 > numphases1 Or ph2 > numphases2 Then
                        Dim resp As MsgBoxResult = MsgBox("The maximum phase configuration for " & Device(SelectedDeviceIndex).PartNumber & " is " & numphases1 & "+" & numphases2 & vbCrLf & "Continue to write?", MsgBoxStyle.YesNo)
                        If resp = MsgBoxResult.Yes Then
                            ValidValue = True
                        Else
                            ValidValue = False
                        End If
                    Else
                        ValidValue = True
                    End If
                Else
                    ' With a single loop, ph2 is fixed at 0 so the message reads "max+0", and only
                    ' loop 1 is compared.
                    Dim ph2 As Integer = 0

                    Dim ph3 As Integer = Loop2Phase(value)
                    If ph1 > numphases1 Then
                        Dim resp As MsgBoxResult = MsgBox("The maximum phase configuration for " & Device(SelectedDeviceIndex).PartNumber & " is " & numphases1 & "+" & ph2 & vbCrLf & "Continue to write?", MsgBoxStyle.YesNo)
                        If resp = MsgBoxResult.Yes Then
                            ValidValue = True
                        Else
                            ValidValue = False
                        End If
                    Else
                        ValidValue = True
                    End If
                End If
            Case Else
                ValidValue = True
        End Select
    End Sub
    ' ========================================================

    ' Manhattan Regmap Validation
    Public Sub ManhattanRegmapValueValidation(ByVal registerName As String, ByVal value As Integer)
        ' Manhattan accepts every value unchecked.
        ValidValue = True
    End Sub

    ' Rocky Regmap Validation
    Public Sub RockyRegmapValueValidation(ByVal registerName As String, ByVal value As Integer)
        ' Rocky accepts every value unchecked.
        ValidValue = True
    End Sub

#Region "Salem Regmap Value Validation"
    Public Sub SalemRegmapValueValidation(ByVal registerName As String, ByVal value As Integer)

        Select Case registerName
            Case "loops_configuration"

                ' Show warning message in case of selecting invalid Loop Configuration values
                Dim numphases1 As Integer = Device(SelectedDeviceIndex).LoopNumber(0).MaxNumberofPhases
                ' LoopNumber(1) is read unconditionally, so the selected Salem device needs at
                ' least two loop entries or this index fails.
                Dim numphases2 As Integer = Device(SelectedDeviceIndex).LoopNumber(1).MaxNumberofPhases
                Dim ph1 As Integer = SalemLoop1Phase(value)
                Dim ph2 As Integer = SalemLoop2Phase(value)

                If ph1 > numphases1 Or ph2 > numphases2 Then
                    Dim resp As MsgBoxResult = MsgBox("The maximum phase configuration for " & Device(SelectedDeviceIndex).PartNumber & " is " & numphases1 & "+" & numphases2 & vbCrLf & "Continue to write?", MsgBoxStyle.YesNo)
                    If resp = MsgBoxResult.Yes Then
                        ValidValue = True
                    Else
                        ValidValue = False
                    End If
                Else
                    ValidValue = True
                End If

                ' Phase 7/8 GM Trim auto-update logic
                Dim loops_config As Integer = 0
                loops_config = GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOPS_CONFIGURATION)
                Dim lp1phase As Integer = SalemLoop1Phase(loops_config)
                Dim lp2phase As Integer = SalemLoop2Phase(loops_config)

                ' The current trims are read so that only registers whose value actually changes
                ' get rewritten and announced.
                Dim phase7gmtrim As Integer = GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.PHASE_7_GM_TRIM)
                Dim phase8gmtrim As Integer = GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.PHASE_8_GM_TRIM)

                Dim setphase7gmtrim As Integer = 0
                Dim setphase8gmtrim As Integer = 0
                ' The target trims follow the loop-1 phase count decoded from the new value: 7
                ' gives trim7=1, trim8=0; 8 gives both 1; any other count gives both 0. This block
                ' runs whether the user answered Yes or No above.
                If ph1 = 7 Then
                    setphase7gmtrim = 1
                    setphase8gmtrim = 0
                ElseIf ph1 = 8 Then
                    setphase7gmtrim = 1
                    setphase8gmtrim = 1
                End If

                ' The combined case is tested first so one message covers both writes; e.g. ph1=8
                ' with stored trims 1 and 0 differs only on phase 8, so just the third branch
                ' writes trim8=1.
                If setphase8gmtrim <> phase8gmtrim And setphase7gmtrim <> phase7gmtrim Then
                    MsgBox("Phase 7 and 8 GM Trim has been automatically updated according to your Loops Configuration setting.")
                    UpdateRegisterValue(SalemRegisterList.Salem.PHASE_7_GM_TRIM, setphase7gmtrim)
                    UpdateRegisterValue(SalemRegisterList.Salem.PHASE_8_GM_TRIM, setphase8gmtrim)
                    ' SalemPH7PH8Update is only ever set to True here, in each branch that rewrote
                    ' a trim register.
                    SalemPH7PH8Update = True
                ElseIf setphase7gmtrim <> phase7gmtrim Then
                    MsgBox("Phase 7 GM Trim has been automatically updated according to your Loops Configuration setting.")
                    UpdateRegisterValue(SalemRegisterList.Salem.PHASE_7_GM_TRIM, setphase7gmtrim)
                    SalemPH7PH8Update = True
                ElseIf setphase8gmtrim <> phase8gmtrim Then
                    MsgBox("Phase 8 GM Trim has been automatically updated according to your Loops Configuration setting.")
                    UpdateRegisterValue(SalemRegisterList.Salem.PHASE_8_GM_TRIM, setphase8gmtrim)
                    SalemPH7PH8Update = True
                End If
            Case "application_mode"
                ' Check if CPU Vendor Mode = AMD
                Dim cpu_mode As Integer = 0
                cpu_mode = GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.DEVICE_PERSONALITIES)

                ' Application Mode = 1 is not a valid setting when CPU Vendor is AMD
                If cpu_mode = 1 Then
                    If value = 1 Then
                        MsgBox("It is not valid to set Application Mode to 1 when CPU Vendor Mode = AMD")
                        ValidValue = False
                    Else
                        ValidValue = True
                    End If
                Else
                    ValidValue = True
                End If
            Case Else
                ValidValue = True
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Clamps to the TrackBar's range and returns the warning text when clamping happened, Nothing
    ''' when the value fit. The Single is converted implicitly to the Integer Value, which rounds
    ''' half to even (2.5 becomes 2, 3.5 becomes 4).
    ''' </summary>
    Public Function SetValue(ByRef trk As TrackBar, ByVal value As Single) As String
        If value < trk.Minimum Then
            trk.Value = trk.Minimum
            Return ("Register value is outside the range of valid values. Please click Apply.")
        ElseIf value > trk.Maximum Then
            trk.Value = trk.Maximum
            Return ("Register value is outside the range of valid values. Please click Apply.")
        Else
            trk.Value = value
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Only this overload is marked as an extension, so nud.SetValue(x) works but the TrackBar
    ''' version must be called as SetValue(trk, x). The Single bounds test is done against Decimal
    ''' limits.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function SetValue(ByRef nud As NumericUpDown, ByVal value As Single) As String
        If value < nud.Minimum Then
            nud.Value = nud.Minimum
            Return ("Register value is outside the range of valid values. Please click Apply.")
        ElseIf value > nud.Maximum Then
            nud.Value = nud.Maximum
            Return ("Register value is outside the range of valid values. Please click Apply.")
        Else
            nud.Value = CDec(value)
            Return Nothing
        End If
    End Function

    ' Get Katahdin Fsw
    Public Function KatahdinFsw(ByVal period As Integer) As Single
        Dim indexA As Single
        Dim indexC As Single
        ' Convert Number to 5-bit binary
        Dim periodbin As String = Int2Bin(period, 5)
        ' Get A
        indexA = Bin2Int(periodbin.Substring(0, 2), False)
        ' Get C
        indexC = Bin2Int(periodbin.Substring(2, 3), False)

        Return 24000000 / ((8 + indexC) * (2 ^ indexA))

    End Function

    ''' <summary>
    ''' Splits the 6-bit code into A (first two characters) and B (last four).
    ''' </summary>
    Public Function SwitchingFrequency(ByVal period As Integer) As Single
        Dim indexA As Single
        Dim indexB As Single
        Dim fsw As Single

        ' Convert Number to 6-bit binary
        Dim periodbin As String = Int2Bin(period, 6)
        ' Get A
        indexA = Bin2Int(periodbin.Substring(0, 2), False)
        ' Get B
        indexB = Bin2Int(periodbin.Substring(2, 4), False)

        ' Period 0 gives 1e9/(16*20.833) ≈ 3,000,048 Hz; each step of A halves the result.
        fsw = 10 ^ 9 / ((16 + indexB) * 2 ^ indexA * 20.833)
        Return fsw
    End Function

    Public Function SwitchingFrequencyKatahdin(ByVal period As Integer) As Single
        Dim indexA As Single
        Dim indexB As Single
        Dim fsw As Single

        ' Convert Number to 5-bit binary
        Dim periodbin As String = Int2Bin(period, 5)
        ' Get A
        indexA = Bin2Int(periodbin.Substring(0, 2), False)
        ' Get B
        indexB = Bin2Int(periodbin.Substring(2, 3), False)

        ' Same scheme with 5 bits and a 41.66 multiplier: period 0 gives 1e9/(8*41.66) ≈ 3,000,480
        ' Hz, slightly above KatahdinFsw's exact 3,000,000 for the same code.
        fsw = 10 ^ 9 / ((8 + indexB) * 2 ^ indexA * 41.66)

        Return fsw
    End Function

    Public Function SwitchingFrequencyComanche(ByVal period As Integer) As Single
        ' Here the period counts raw ticks of 20.83 ns, so 16 gives ≈ 3,000,480 Hz; a period of 0
        ' divides by zero in floating point and yields Infinity rather than an exception.
        Return (1 / (period * 20.83 * 10 ^ -9))
    End Function

    ''' <summary>
    ''' Uses the same formula as SwitchingFrequencyKatahdin. Although period is ByRef, it is only
    ''' read.
    ''' </summary>
    Public Function SwitchingFrequencyMeldara(ByRef period As Integer) As Single
        Dim indexA As Single
        Dim indexB As Single
        Dim fsw As Single

        ' Convert Number to 5-bit binary
        Dim periodbin As String = Int2Bin(period, 5)
        ' Get A
        indexA = Bin2Int(periodbin.Substring(0, 2), False)
        ' Get B
        indexB = Bin2Int(periodbin.Substring(2, 3), False)

        fsw = 10 ^ 9 / ((8 + indexB) * 2 ^ indexA * 41.66)

        Return fsw
    End Function


    ''' <summary>
    ''' Counts "1" characters and returns "1" when the count is odd, so the frame plus parity bit
    ''' holds an even number of ones; "1011" gives "1", and an empty string gives "0".
    ''' </summary>
    Function CalcSvidParity(ByVal binString As String) As String
        ' Calculate the Parity bit for SVID frame packet stream
        Dim count As Integer
        Dim numOfOnes As Integer = 0
        Dim length As Integer = binString.Length

        ' Calculate Number of 1's in the string
        For count = 0 To length - 1
            If binString.Substring(count, 1) = "1" Then
                numOfOnes = numOfOnes + 1
            End If
        Next

        If ((numOfOnes Mod 2) = 1) Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    ' Function to do Bit-AND Masking 
    Public Function RegMask(ByVal Hex1 As String, ByVal Hex2 As String) As String
        ' Process
        ' 1. Convert Hex1 and Hex2 bit by bit to decimals
        ' 2. Perform bitwise AND. ie, 11001100 AND 10101010 
        '       1 AND 1 = 1
        '       1 AND 0 = 0
        '       0 AND 1 = 0
        '       0 AND 0 = 0
        ' 3. Then convert result to Hex
        Dim ResultHex As String = ""
        Dim bit1, bit2 As String
        Dim Decimal1, Decimal2 As Byte
        Dim digitIndex As Integer

        ' Only the first two characters of each input are processed, so the inputs must be at
        ' least two characters of uppercase hex; Asc on a missing character throws. Codes above 64
        ' map A–F to 10–15, and others map digits to 0–9. Hex of each nibble gives one character,
        ' so the result always has two; "CC" and "AA" give 12 And 10 = 8, i.e. "88".
        For digitIndex = 1 To 2
            ' Convert Hex1 to Decimal
            bit1 = Mid(Hex1, digitIndex, 1)
            If Asc(bit1) > 64 Then
                Decimal1 = Asc(bit1) - 55
            Else
                Decimal1 = Asc(bit1) - 48
            End If

            ' Convert Hex2 to Decimal
            bit2 = Mid(Hex2, digitIndex, 1)
            If Asc(bit2) > 64 Then
                Decimal2 = Asc(bit2) - 55
            Else
                Decimal2 = Asc(bit2) - 48
            End If

            ' Perform Bit-AND Masking. (Do not confuse with the term "Bitmasking" in programming)
            ResultHex = ResultHex & Hex(Decimal1 And Decimal2)
        Next

        Return ResultHex
    End Function

End Module
