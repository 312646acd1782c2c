Imports System.Collections.Concurrent
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module UtilityModule

    ''' <summary>
    ''' Turns a slew-rate code into a rate. Codes 0 to 12 map linearly in steps of 5, codes 13 and
    ''' 14 add a further 5, and code 15 is a fixed value per family. A code outside 0 to 15, or a
    ''' family not listed, matches no case and the function returns 0, the Integer default.
    ''' </summary>
    Private Function FastSlewRate(ByVal family As String, ByVal value As Integer) As Integer
        ' The family string picks the branch, and the code-to-rate arithmetic is written out again
        ' in every one of the eight branches. Changing the mapping for codes 0 to 14 therefore
        ' means editing each branch the same way.
        Select Case family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                Select Case value
                    ' Example: code 0 gives 10, code 6 gives 40 and code 12 gives 70.
                    Case 0 To 12
                        Return 10 + (value * 5)
                    ' The extra 5 leaves a gap after 70: code 13 gives 80 and code 14 gives 85.
                    Case 13, 14
                        Return 15 + (value * 5)
                    ' Code 15 gives 90 for these families and for "Rocky"/"RockyR2". All other
                    ' families give 95.
                    Case 15
                        Return 90
                End Select
            ' Baxter differs from the Acadia group only at code 15. Here code 14 gives 85 and code
            ' 15 gives 95, a step of 10, where the Acadia group steps by 5 to 90.
            Case "Baxter"
                Select Case value
                    Case 0 To 12
                        Return 10 + (value * 5)
                    Case 13, 14
                        Return 15 + (value * 5)
                    Case 15
                        Return 95
                End Select
            ' Comanche, Katahdin, Meldara, Manhattan and Salem repeat Baxter's table exactly, so
            ' these branches give the same result as Baxter for every code.
            Case "Comanche"
                Select Case value
                    Case 0 To 12
                        Return 10 + (value * 5)
                    Case 13, 14
                        Return 15 + (value * 5)
                    Case 15
                        Return 95
                End Select
            Case "Katahdin"
                Select Case value
                    Case 0 To 12
                        Return 10 + (value * 5)
                    Case 13, 14
                        Return 15 + (value * 5)
                    Case 15
                        Return 95
                End Select
            Case "Meldara", "MeldaraB"
                Select Case value
                    Case 0 To 12
                        Return 10 + (value * 5)
                    Case 13, 14
                        Return 15 + (value * 5)
                    Case 15
                        Return 95
                End Select
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                Select Case value
                    Case 0 To 12
                        Return 10 + (value * 5)
                    Case 13, 14
                        Return 15 + (value * 5)
                    Case 15
                        Return 95
                End Select
            Case "Rocky", "RockyR2"
                Select Case value
                    Case 0 To 12
                        Return 10 + (value * 5)
                    Case 13, 14
                        Return 15 + (value * 5)
                    Case 15
                        ' Like the Acadia group, and unlike the rest, this family tops out at 90
                        ' rather than 95.
                        Return 90
                End Select
            Case "Salem"
                Select Case value
                    Case 0 To 12
                        Return 10 + (value * 5)
                    Case 13, 14
                        Return 15 + (value * 5)
                    Case 15
                        Return 95
                End Select
        End Select
    End Function
    ''' <summary>
    ''' Lowers a proportional gain by a step that grows with the phase count of the chosen loop,
    ''' then raises any negative result to 0. A phase count outside 1 to 8, including 0, matches no
    ''' case, so only that floor applies. The "Manhattan" variants, "Rocky" and "RockyR2" skip both
    ''' steps.
    ''' </summary>
    Private Function ModifyKp(ByVal family As String, ByVal nudKpValue As Integer, ByVal LoopSelect As Integer) As Integer
        ' nudKpValue is passed ByVal, so the subtractions below change a local copy and the caller
        ' sees only the returned value. Each call looks up the device through
        ' GlobalVariables.SelectedDeviceIndex, so the result depends on which device is selected
        ' at that moment.
        Select Case family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ' For this family LoopSelect indexes LoopNumber directly. The other families map a
                ' LoopSelect of 1 to index 0 and any other value to index 1.
                Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(LoopSelect).NumberOfPhases
                    ' For 1 to 8 phases, Acadia and Salem subtract 0, 2, 3, 4, 4, 5, 5, 6. Baxter,
                    ' Comanche, Katahdin and Meldara subtract 0, 2, 3, 4, 5, 5, 6, 6. Example: Kp 5
                    ' on a 4-phase loop gives 1, and Kp 3 on 6 phases gives -2, floored to 0.
                    Case 1
                        ' A single phase subtracts nothing, so a one-phase loop and a phase count
                        ' that matches no case give the same result once the floor is applied.
                        nudKpValue = nudKpValue
                    Case 2
                        nudKpValue = nudKpValue - 2
                    Case 3
                        nudKpValue = nudKpValue - 3
                    Case 4
                        nudKpValue = nudKpValue - 4
                    ' In this table 4 and 5 phases both subtract 4, so going from 4 to 5 phases
                    ' leaves Kp unchanged for this family. On Baxter, 5 phases subtract 5.
                    Case 5
                        nudKpValue = nudKpValue - 4
                    Case 6
                        nudKpValue = nudKpValue - 5
                    Case 7
                        nudKpValue = nudKpValue - 5
                    Case 8
                        nudKpValue = nudKpValue - 6
                End Select
                ' The floor runs even when no phase case matched, so a negative input comes back
                ' as 0.
                If nudKpValue < 0 Then
                    nudKpValue = 0
                End If
                Return nudKpValue
            ' The floor is applied separately inside each half of the If below. A change to the
            ' step table or the floor must be made in both halves.
            Case "Baxter"
                'Red 1
                If LoopSelect = 1 Then
                    ' Only a LoopSelect of exactly 1 reads loop index 0. Every other value, not
                    ' only 2, falls to the branch that reads index 1.
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                        Case 1
                            nudKpValue = nudKpValue
                        Case 2
                            nudKpValue = nudKpValue - 2
                        Case 3
                            nudKpValue = nudKpValue - 3
                        Case 4
                            nudKpValue = nudKpValue - 4
                        Case 5
                            ' Here five phases subtract 5 where the Acadia group subtracts 4. Kp 5
                            ' on a five-phase loop gives 0 here but 1 for Acadia.
                            nudKpValue = nudKpValue - 5
                        Case 6
                            nudKpValue = nudKpValue - 5
                        Case 7
                            nudKpValue = nudKpValue - 6
                        Case 8
                            nudKpValue = nudKpValue - 6
                    End Select
                    If nudKpValue < 0 Then
                        nudKpValue = 0
                    End If
                Else
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                        Case 1
                            nudKpValue = nudKpValue
                        Case 2
                            nudKpValue = nudKpValue - 2
                        Case 3
                            nudKpValue = nudKpValue - 3
                        Case 4
                            nudKpValue = nudKpValue - 4
                        Case 5
                            nudKpValue = nudKpValue - 5
                        Case 6
                            nudKpValue = nudKpValue - 5
                        Case 7
                            nudKpValue = nudKpValue - 6
                        Case 8
                            nudKpValue = nudKpValue - 6
                    End Select
                    If nudKpValue < 0 Then
                        nudKpValue = 0
                    End If
                End If
                ' Reached after either half of the If, so whichever loop was read, the floored
                ' value is returned.
                Return nudKpValue
            ' Comanche's branch copies Baxter's line for line, with the same LoopSelect mapping
            ' and the same step table, so the two families return equal values for equal inputs.
            Case "Comanche"
                'Red 1
                If LoopSelect = 1 Then
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                        Case 1
                            nudKpValue = nudKpValue
                        Case 2
                            nudKpValue = nudKpValue - 2
                        Case 3
                            nudKpValue = nudKpValue - 3
                        Case 4
                            nudKpValue = nudKpValue - 4
                        Case 5
                            nudKpValue = nudKpValue - 5
                        Case 6
                            nudKpValue = nudKpValue - 5
                        Case 7
                            nudKpValue = nudKpValue - 6
                        Case 8
                            nudKpValue = nudKpValue - 6
                    End Select
                    If nudKpValue < 0 Then
                        nudKpValue = 0
                    End If
                Else
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                        Case 1
                            nudKpValue = nudKpValue
                        Case 2
                            nudKpValue = nudKpValue - 2
                        Case 3
                            nudKpValue = nudKpValue - 3
                        Case 4
                            nudKpValue = nudKpValue - 4
                        Case 5
                            nudKpValue = nudKpValue - 5
                        Case 6
                            nudKpValue = nudKpValue - 5
                        Case 7
                            nudKpValue = nudKpValue - 6
                        Case 8
                            nudKpValue = nudKpValue - 6
                    End Select
                    If nudKpValue < 0 Then
                        nudKpValue = 0
                    End If
                End If
                Return nudKpValue
            Case "Katahdin"
                ' Katahdin always reads loop index 0, whatever LoopSelect is.
                Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                    Case 1
                        nudKpValue = nudKpValue
                    Case 2
                        nudKpValue = nudKpValue - 2
                    Case 3
                        nudKpValue = nudKpValue - 3
                    Case 4
                        nudKpValue = nudKpValue - 4
                    Case 5
                        nudKpValue = nudKpValue - 5
                    Case 6
                        nudKpValue = nudKpValue - 5
                    Case 7
                        nudKpValue = nudKpValue - 6
                    Case 8
                        nudKpValue = nudKpValue - 6
                End Select
                ' As in the other floored branches, this also lifts a negative input to 0 when the
                ' phase count matched no case.
                If nudKpValue < 0 Then
                    nudKpValue = 0
                End If
                Return nudKpValue
            Case "Meldara", "MeldaraB"
                Dim PHASESNUMBER As Integer
                ' For part numbers IR3590 and IR3590B only loop index 0 is looked up.
                If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3590" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3590B") Then
                    If LoopSelect = 1 Then
                        PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                    Else
                        ' A count of 0 matches no case below, so the gain is returned unchanged
                        ' except for the floor at 0.
                        PHASESNUMBER = 0
                    End If
                Else
                    ' Other Meldara part numbers map LoopSelect the way Baxter does: 1 reads loop
                    ' index 0 and any other value reads index 1.
                    If LoopSelect = 1 Then
                        PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                    Else
                        PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                    End If
                End If
                ' This is the Baxter step table applied to the phase count chosen above. Example:
                ' Kp 9 on a 7-phase loop gives 9 - 6 = 3.
                Select Case PHASESNUMBER
                    Case 1
                        nudKpValue = nudKpValue
                    Case 2
                        nudKpValue = nudKpValue - 2
                    Case 3
                        nudKpValue = nudKpValue - 3
                    Case 4
                        nudKpValue = nudKpValue - 4
                    Case 5
                        nudKpValue = nudKpValue - 5
                    Case 6
                        nudKpValue = nudKpValue - 5
                    Case 7
                        nudKpValue = nudKpValue - 6
                    Case 8
                        nudKpValue = nudKpValue - 6
                End Select
                If nudKpValue < 0 Then
                    nudKpValue = 0
                End If
                Return nudKpValue
            ' Returned as passed, with no phase step and no floor, so a negative value stays
            ' negative.
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                Return nudKpValue
            ' Both Rocky families, as in FastSlewRate. Any unlisted family matches no case in this
            ' Select and the function returns 0, the Integer default.
            Case "Rocky", "RockyR2"
                ' As in the Manhattan branch, no floor is applied here, so a Kp of -3 comes back
                ' as -3.
                Return nudKpValue
            Case "Salem"
                Dim PHASESNUMBER As Integer
                ' LoopSelect 1 reads loop index 0, and any other value reads index 1.
                If LoopSelect = 1 Then
                    PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                Else
                    PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                End If
                ' Salem uses the same step table as Acadia, not the one shared by Baxter,
                ' Comanche, Katahdin and Meldara.
                Select Case PHASESNUMBER
                    Case 1
                        nudKpValue = nudKpValue
                    Case 2
                        nudKpValue = nudKpValue - 2
                    Case 3
                        nudKpValue = nudKpValue - 3
                    Case 4
                        nudKpValue = nudKpValue - 4
                    Case 5
                        ' With five phases Salem subtracts 4, so Kp 6 gives 2, where Meldara on
                        ' the same loop would give 1.
                        nudKpValue = nudKpValue - 4
                    Case 6
                        nudKpValue = nudKpValue - 5
                    Case 7
                        nudKpValue = nudKpValue - 5
                    Case 8
                        nudKpValue = nudKpValue - 6
                End Select
                If nudKpValue < 0 Then
                    nudKpValue = 0
                End If
                Return nudKpValue
        End Select

    End Function
    ''' <summary>
    ''' Same scheme as ModifyKp for the derivative gain, with larger steps. For 1 to 8 phases every
    ''' floored family subtracts 0, 4, 6, 8, 9, 10, 11, 12. Example: Kd 10 on a 3-phase loop gives
    ''' 4, and Kd 7 on 8 phases gives -5, floored to 0.
    ''' </summary>
    Private Function ModifyKd(ByVal family As String, ByVal nudKdValue As Integer, ByVal LoopSelect As Integer) As Integer
        ' Kd is passed ByVal as in ModifyKp. Each branch picks its loop index exactly as the
        ' matching ModifyKp branch does; only the step sizes differ.
        Select Case family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ' As in ModifyKp, only this family uses LoopSelect directly as the loop index.
                Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(LoopSelect).NumberOfPhases
                    Case 1
                        nudKdValue = nudKdValue
                    Case 2
                        nudKdValue = nudKdValue - 4
                    Case 3
                        nudKdValue = nudKdValue - 6
                    Case 4
                        nudKdValue = nudKdValue - 8
                    Case 5
                        ' Five phases subtract 9, not twice the Acadia Kp step of 4; seven phases
                        ' likewise subtract 11 rather than 10. Kd 10 on five phases gives 1.
                        nudKdValue = nudKdValue - 9
                    Case 6
                        nudKdValue = nudKdValue - 10
                    Case 7
                        nudKdValue = nudKdValue - 11
                    Case 8
                        nudKdValue = nudKdValue - 12
                End Select
                ' Applied after the Select, so it also catches a negative input when the phase
                ' count matched no case.
                If nudKdValue < 0 Then
                    nudKdValue = 0
                End If
                Return nudKdValue
            ' As in ModifyKp, a LoopSelect of 1 reads loop index 0 and any other value reads index
            ' 1. The floor again sits inside each half.
            Case "Baxter"
                'Red 1
                If LoopSelect = 1 Then
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                        Case 1
                            nudKdValue = nudKdValue
                        Case 2
                            nudKdValue = nudKdValue - 4
                        Case 3
                            nudKdValue = nudKdValue - 6
                        Case 4
                            nudKdValue = nudKdValue - 8
                        Case 5
                            nudKdValue = nudKdValue - 9
                        Case 6
                            nudKdValue = nudKdValue - 10
                        Case 7
                            nudKdValue = nudKdValue - 11
                        Case 8
                            nudKdValue = nudKdValue - 12
                    End Select
                    ' The floor sits inside this half, so it must be kept in step with the one in
                    ' the Else half.
                    If nudKdValue < 0 Then
                        nudKdValue = 0
                    End If
                Else
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                        Case 1
                            nudKdValue = nudKdValue
                        Case 2
                            nudKdValue = nudKdValue - 4
                        Case 3
                            nudKdValue = nudKdValue - 6
                        Case 4
                            nudKdValue = nudKdValue - 8
                        Case 5
                            nudKdValue = nudKdValue - 9
                        Case 6
                            nudKdValue = nudKdValue - 10
                        Case 7
                            nudKdValue = nudKdValue - 11
                        Case 8
                            nudKdValue = nudKdValue - 12
                    End Select
                    If nudKdValue < 0 Then
                        nudKdValue = 0
                    End If
                End If
                Return nudKdValue
            ' Comanche's Kd branch copies Baxter's, so the two families always produce the same Kd
            ' for the same inputs.
            Case "Comanche"
                'Red 1
                If LoopSelect = 1 Then
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                        Case 1
                            nudKdValue = nudKdValue
                        Case 2
                            nudKdValue = nudKdValue - 4
                        Case 3
                            nudKdValue = nudKdValue - 6
                        Case 4
                            nudKdValue = nudKdValue - 8
                        Case 5
                            nudKdValue = nudKdValue - 9
                        Case 6
                            nudKdValue = nudKdValue - 10
                        Case 7
                            nudKdValue = nudKdValue - 11
                        Case 8
                            nudKdValue = nudKdValue - 12
                    End Select
                    If nudKdValue < 0 Then
                        nudKdValue = 0
                    End If
                Else
                    Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                        Case 1
                            nudKdValue = nudKdValue
                        Case 2
                            nudKdValue = nudKdValue - 4
                        Case 3
                            nudKdValue = nudKdValue - 6
                        Case 4
                            nudKdValue = nudKdValue - 8
                        Case 5
                            nudKdValue = nudKdValue - 9
                        Case 6
                            nudKdValue = nudKdValue - 10
                        Case 7
                            nudKdValue = nudKdValue - 11
                        Case 8
                            nudKdValue = nudKdValue - 12
                    End Select
                    If nudKdValue < 0 Then
                        nudKdValue = 0
                    End If
                End If
                Return nudKdValue
            Case "Katahdin"
                ' As in ModifyKp, Katahdin reads loop index 0 whatever LoopSelect is, so
                ' LoopSelect has no effect on this family's result.
                Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                    Case 1
                        nudKdValue = nudKdValue
                    Case 2
                        nudKdValue = nudKdValue - 4
                    Case 3
                        nudKdValue = nudKdValue - 6
                    Case 4
                        nudKdValue = nudKdValue - 8
                    Case 5
                        nudKdValue = nudKdValue - 9
                    Case 6
                        nudKdValue = nudKdValue - 10
                    Case 7
                        nudKdValue = nudKdValue - 11
                    Case 8
                        nudKdValue = nudKdValue - 12
                End Select
                If nudKdValue < 0 Then
                    nudKdValue = 0
                End If
                Return nudKdValue
            Case "Meldara", "MeldaraB"
                Dim PHASESNUMBER As Integer
                ' The part-number check and the LoopSelect mapping match the Meldara branch of
                ' ModifyKp, so Kp and Kd are stepped from the same loop.
                If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3590" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3590B") Then
                    If LoopSelect = 1 Then
                        PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                    Else
                        ' With these part numbers, a LoopSelect other than 1 leaves Kd unchanged
                        ' apart from the floor at 0.
                        PHASESNUMBER = 0
                    End If
                Else
                    If LoopSelect = 1 Then
                        PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                    Else
                        PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                    End If
                End If
                ' With a real phase count this is the Kd table shared by every floored family.
                ' Example: Kd 12 on a 4-phase loop gives 12 - 8 = 4.
                Select Case PHASESNUMBER
                    Case 1
                        nudKdValue = nudKdValue
                    Case 2
                        nudKdValue = nudKdValue - 4
                    Case 3
                        nudKdValue = nudKdValue - 6
                    Case 4
                        nudKdValue = nudKdValue - 8
                    Case 5
                        nudKdValue = nudKdValue - 9
                    Case 6
                        nudKdValue = nudKdValue - 10
                    Case 7
                        nudKdValue = nudKdValue - 11
                    Case 8
                        nudKdValue = nudKdValue - 12
                End Select
                If nudKdValue < 0 Then
                    nudKdValue = 0
                End If
                Return nudKdValue
            ' Kd is returned unchanged and unfloored for these families.
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                Return nudKdValue
            ' Both Rocky families. Any unlisted family falls out of the Select and gets 0.
            Case "Rocky", "RockyR2"
                ' As with Manhattan, no floor is applied, so a Kd of -2 comes back as -2.
                Return nudKdValue
            Case "Salem"
                Dim PHASESNUMBER As Integer
                ' LoopSelect 1 reads loop index 0 and any other value reads index 1, matching
                ' Salem in ModifyKp.
                If LoopSelect = 1 Then
                    PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                Else
                    PHASESNUMBER = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases
                End If
                ' Salem's Kd steps are the shared ones even though its Kp steps follow Acadia's.
                ' With five phases, Kp drops by 4 but Kd drops by 9.
                Select Case PHASESNUMBER
                    Case 1
                        nudKdValue = nudKdValue
                    Case 2
                        nudKdValue = nudKdValue - 4
                    Case 3
                        nudKdValue = nudKdValue - 6
                    Case 4
                        nudKdValue = nudKdValue - 8
                    Case 5
                        nudKdValue = nudKdValue - 9
                    Case 6
                        nudKdValue = nudKdValue - 10
                    Case 7
                        nudKdValue = nudKdValue - 11
                    Case 8
                        nudKdValue = nudKdValue - 12
                End Select
                If nudKdValue < 0 Then
                    nudKdValue = 0
                End If
                Return nudKdValue
        End Select

    End Function

End Module
