' Adjusts a kpoles value by the phase count of one loop of the currently selected device, read
' from the shared Device array at SelectedDeviceIndex rather than from an argument. The family
' string decides which loop is read, or whether phases are read at all. The phase count found then
' picks a fixed offset that is added to the incoming value. SelectedDeviceIndex must point at a
' valid device before the call, and for families that read LoopNumber(1), that loop must exist
' when LoopSelect is not 1.
Imports System.Drawing.Printing
Imports System.Net.NetworkInformation
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports Microsoft.Win32


Partial Module UtilityModule

#Region "Compute Power for all the selected device"
    ''' <summary>
    ''' nudKpolesValue is passed ByVal, so the caller's variable is not changed and the adjusted
    ''' value comes back only as the return value. Every branch returns.
    ''' </summary>
    Private Function ModifyKpoles(ByVal family As String, ByVal nudKpolesValue As Integer, ByVal LoopSelect As Integer) As Integer
        Select Case family
            ' As with the other families, LoopSelect 1 maps to LoopNumber(0), and every other
            ' value maps to LoopNumber(1).
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ' The If operator evaluates only the branch it chooses, so LoopNumber(1) is read
                ' only when LoopSelect is not 1.
                Select Case If(LoopSelect = 1, Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases, Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases)
                    ' Offsets by phase count: 1 adds nothing, 2 through 5 add the count itself, 6
                    ' adds 5, and 7 and 8 add 6. For example, an input of 10 returns 15 with 6
                    ' phases and 16 with 8 phases. A count of 0 or above 8 matches no Case, and
                    ' the input is returned unchanged.
                    Case 1
                        nudKpolesValue = nudKpolesValue
                    Case 2
                        nudKpolesValue = nudKpolesValue + 2
                    Case 3
                        nudKpolesValue = nudKpolesValue + 3
                    Case 4
                        nudKpolesValue = nudKpolesValue + 4
                    Case 5
                        nudKpolesValue = nudKpolesValue + 5
                    Case 6
                        nudKpolesValue = nudKpolesValue + 5
                    Case 7
                        nudKpolesValue = nudKpolesValue + 6
                    Case 8
                        nudKpolesValue = nudKpolesValue + 6
                End Select
                Return nudKpolesValue

            Case "Baxter"
                ' LoopSelect 1 maps to LoopNumber(0), and every other value maps to LoopNumber(1).
                ' Salem, Comanche and Meldara use the same mapping.
                Select Case If(LoopSelect = 1, Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases, Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases)
                    ' Baxter uses the same offsets as the Acadia families, so an input of 4 with 3
                    ' phases returns 7.
                    Case 1
                        nudKpolesValue = nudKpolesValue
                    Case 2
                        nudKpolesValue = nudKpolesValue + 2
                    Case 3
                        nudKpolesValue = nudKpolesValue + 3
                    Case 4
                        nudKpolesValue = nudKpolesValue + 4
                    Case 5
                        nudKpolesValue = nudKpolesValue + 5
                    Case 6
                        nudKpolesValue = nudKpolesValue + 5
                    Case 7
                        nudKpolesValue = nudKpolesValue + 6
                    Case 8
                        nudKpolesValue = nudKpolesValue + 6
                End Select
                Return nudKpolesValue

            Case "Comanche"
                ' Comanche reads the same loop as Baxter and applies the same offsets.
                Select Case If(LoopSelect = 1, Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases, Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases)
                    Case 1
                        nudKpolesValue = nudKpolesValue
                    Case 2
                        nudKpolesValue = nudKpolesValue + 2
                    Case 3
                        nudKpolesValue = nudKpolesValue + 3
                    Case 4
                        nudKpolesValue = nudKpolesValue + 4
                    Case 5
                        nudKpolesValue = nudKpolesValue + 5
                    Case 6
                        nudKpolesValue = nudKpolesValue + 5
                    Case 7
                        nudKpolesValue = nudKpolesValue + 6
                    Case 8
                        nudKpolesValue = nudKpolesValue + 6
                End Select
                Return nudKpolesValue

            Case "Katahdin"
                ' Katahdin ignores LoopSelect and always reads LoopNumber(0), so LoopSelect has no
                ' effect on the result for this family.
                Select Case Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
                    Case 1
                        nudKpolesValue = nudKpolesValue
                    Case 2
                        nudKpolesValue = nudKpolesValue + 2
                    Case 3
                        nudKpolesValue = nudKpolesValue + 3
                    Case 4
                        nudKpolesValue = nudKpolesValue + 4
                    Case 5
                        nudKpolesValue = nudKpolesValue + 5
                    Case 6
                        nudKpolesValue = nudKpolesValue + 5
                    Case 7
                        nudKpolesValue = nudKpolesValue + 6
                    Case 8
                        nudKpolesValue = nudKpolesValue + 6
                End Select
                Return nudKpolesValue

            Case "Meldara", "MeldaraB"
                ' For part numbers IR3590 and IR3590B, a LoopSelect other than 1 yields 0. That
                ' matches no Case, so the input is returned unchanged and LoopNumber(1) is never
                ' read. Other parts in these families use the usual mapping. Or evaluates both
                ' string comparisons, which is harmless here.
                Select Case If(Device(SelectedDeviceIndex).PartNumber = "IR3590" Or Device(SelectedDeviceIndex).PartNumber = "IR3590B", If(LoopSelect = 1, Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases, 0), If(LoopSelect = 1, Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases, Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases))
                    Case 1
                        nudKpolesValue = nudKpolesValue
                    Case 2
                        nudKpolesValue = nudKpolesValue + 2
                    Case 3
                        nudKpolesValue = nudKpolesValue + 3
                    Case 4
                        nudKpolesValue = nudKpolesValue + 4
                    Case 5
                        nudKpolesValue = nudKpolesValue + 5
                    Case 6
                        nudKpolesValue = nudKpolesValue + 5
                    Case 7
                        nudKpolesValue = nudKpolesValue + 6
                    Case 8
                        nudKpolesValue = nudKpolesValue + 6
                End Select
                Return nudKpolesValue

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                ' These families return the input without reading any loop of the device.
                Return nudKpolesValue

            Case "Rocky", "RockyR2"
                ' Rocky families likewise skip the phase lookup.
                Return nudKpolesValue

            Case "Salem"
                ' Salem uses the same mapping and offsets, so an input of 5 with 2 phases returns
                ' 7.
                Select Case If(LoopSelect = 1, Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases, Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases)
                    Case 1
                        nudKpolesValue = nudKpolesValue
                    Case 2
                        nudKpolesValue = nudKpolesValue + 2
                    Case 3
                        nudKpolesValue = nudKpolesValue + 3
                    Case 4
                        nudKpolesValue = nudKpolesValue + 4
                    Case 5
                        nudKpolesValue = nudKpolesValue + 5
                    Case 6
                        nudKpolesValue = nudKpolesValue + 5
                    Case 7
                        nudKpolesValue = nudKpolesValue + 6
                    Case 8
                        nudKpolesValue = nudKpolesValue + 6
                End Select
                Return nudKpolesValue

            Case Else
                ' Any family string not named above returns the input unchanged without touching
                ' Device.
                Return nudKpolesValue
        End Select
    End Function

#End Region

End Module
