' Maps a PMBus command name to either its position or its table entry, using the command tables
' selected by the device's Family string. CommandName2Index and CommandName2Structure search the
' same tables in the same order for each family, so a position from the first refers to the entry
' the second returns, given the same device and loop. Multi-table families are treated as one
' concatenated list. Rocky and RockyR2 pick a switcher or LDO table by loop index. Neither
' function changes any state, and both return a sentinel when the family is unknown or the name is
' not found.
Option Explicit On
Option Strict On

Imports System
Imports System.Reflection
Imports System.IO.Path
Imports System.Net.Mail
Imports System.Math
Imports System.Security.Permissions
Imports System.Convert
Imports System.Text.ASCIIEncoding
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports PowIRCenterPlot
Imports System.Numerics

Partial Module UtilityModule

#Region "Command to PMBus Command Conversion Utilities"

    ''' <summary>
    ''' Returns the zero-based position of the first entry whose Command equals command, counted
    ''' across every table searched for the device's family. It returns -1 when nothing matches or
    ''' the family has no Case here. loopIndex only matters for the Rocky families; for every other
    ''' family it is ignored.
    ''' </summary>
    Public Function CommandName2Index(ByVal deviceNo As Integer, ByVal loopIndex As Integer, ByVal command As String) As Integer
        ' The counter is not reset between tables, so the result is an offset into the tables
        ' joined end to end. For example, with a 50-entry base table, a match at position 2 of the
        ' second table returns 52.
        Dim index As Integer = 0
        ' The Family string must match a Case exactly. Any other value skips every loop and falls
        ' through to -1.
        Select Case Device(deviceNo).Family
            Case "Acadia"
                ' A name present in more than one table resolves to its earliest position, so
                ' later duplicates can never be returned.
                For Each temp As stPMBusCommand In AcadiaPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    ' The counter advances only after a failed comparison, so a match on the very
                    ' first entry returns 0.
                    index = index + 1
                Next
                ' By this point index equals the base table's entry count, so every position in
                ' this table is shifted by that count.
                For Each temp As stPMBusCommand In AcadiaHPPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
                ' Positions here are offset by the combined length of the two preceding tables.
                ' Adding entries to either earlier table shifts every index returned from this
                ' one.
                For Each temp As stPMBusCommand In AcadiaTorritixPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            ' Both revisions share the base switcher table but use the R1 IXVEVO and Torritix tables.
            ' Changing the order of these loops shifts every index returned for them.
            Case "AcadiaR1", "AcadiaR2"
                For Each temp As stPMBusCommand In AcadiaPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
                For Each temp As stPMBusCommand In AcadiaR1HPPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
                For Each temp As stPMBusCommand In AcadiaR1TorritixPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            ' AcadieR0 follows the same three-table layout as Acadia but uses its own tables, so
            ' its indices are not interchangeable with the Acadia families.
            Case "AcadieR0"
                For Each temp As stPMBusCommand In AcadieR0PMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
                For Each temp As stPMBusCommand In AcadieR0HPPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
                For Each temp As stPMBusCommand In AcadieR0TorritixPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            ' Single-table families return the plain position within that table.
            Case "Baxter"
                For Each temp As stPMBusCommand In BaxterPMBusCommand
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            Case "Comanche"
                For Each temp As stPMBusCommand In ComanchePMBusCommand
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            Case "M2"
                For Each temp As stPMBusCommand In M2PMBusCommand
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            Case "Manhattan"
                For Each temp As stPMBusCommand In ManhattanPMBusCommand
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            ' ManhattanSVID searches the same table as Manhattan, so both families return
            ' identical indices for any name.
            Case "ManhattanSVID"
                For Each temp As stPMBusCommand In ManhattanPMBusCommand
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            Case "ManhattanSVIDR1"
                For Each temp As stPMBusCommand In ManhattanSVIDR1PMBusCommand
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            Case "Evsanor"
                For Each temp As stPMBusCommand In EvsanorPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            Case "Rocky"
                ' Loop indices 0 to 3 use the switcher table, and 4 or above (or any negative
                ' value) use the LDO table. Each table is counted from zero, so the same number
                ' can mean different commands in the two tables.
                If loopIndex < 4 Then
                    For Each temp As stPMBusCommand In RockyPMBusCommandSwitcher
                        If temp.Command = command Then
                            Return index
                        End If
                        index = index + 1
                    Next
                Else
                    ' Indices here restart at zero because only one table is searched, not the
                    ' switcher table followed by the LDO table.
                    For Each temp As stPMBusCommand In RockyPMBusCommandLDO
                        If temp.Command = command Then
                            Return index
                        End If
                        index = index + 1
                    Next
                End If

            ' RockyR2 applies the same loop split as Rocky but uses its own pair of tables.
            Case "RockyR2"
                If loopIndex < 4 Then
                    For Each temp As stPMBusCommand In RockyR2PMBusCommandSwitcher
                        If temp.Command = command Then
                            Return index
                        End If
                        index = index + 1
                    Next
                Else
                    For Each temp As stPMBusCommand In RockyR2PMBusCommandLDO
                        If temp.Command = command Then
                            Return index
                        End If
                        index = index + 1
                    Next
                End If
            Case "Salem"
                For Each temp As stPMBusCommand In SalemPMBusCommand
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
            ' TerminatorR0 walks exactly the same three tables as AcadiaR1 and AcadiaR2, so all
            ' three families produce the same indices.
            Case "TerminatorR0"
                For Each temp As stPMBusCommand In AcadiaPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
                For Each temp As stPMBusCommand In AcadiaR1HPPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
                For Each temp As stPMBusCommand In AcadiaR1TorritixPMBusCommandSwitcher
                    If temp.Command = command Then
                        Return index
                    End If
                    index = index + 1
                Next
        End Select

        ' Reached for an unmatched name and for a family with no Case above. Callers must check
        ' for -1 before using the result as an index.
        Return -1
    End Function

    ''' <summary>
    ''' Returns the first table entry whose Command equals command, searching the same tables in the
    ''' same order as CommandName2Index. It returns a new default stPMBusCommand when nothing
    ''' matches. loopIndex selects the Rocky switcher or LDO table, as in CommandName2Index.
    ''' </summary>
    Public Function CommandName2Structure(ByVal deviceNo As Integer, ByVal loopIndex As Integer, ByVal command As String, Optional ByVal deviceMode As String = "STANDARD") As stPMBusCommand
        ' Stays a default value unless a branch assigns a match, so unknown families reach the
        ' final check with this value.
        Dim returnCommand As New stPMBusCommand
        ' Most branches return as soon as they match. The Manhattan branches instead leave the For
        ' loop and rely on the check at the end.
        Select Case Device(deviceNo).Family
            ' The loop only assigns returnCommand on a match, so a miss leaves the default value
            ' from above in place.
            Case "Manhattan"
                For index As Integer = 0 To ManhattanPMBusCommand.Count - 1
                    If ManhattanPMBusCommand(index).Command = command Then
                        returnCommand = ManhattanPMBusCommand(index)
                        Exit For
                    End If
                Next
            ' This uses the same table as Manhattan, so both families resolve a name to the same
            ' entry.
            Case "ManhattanSVID"
                For index As Integer = 0 To ManhattanPMBusCommand.Count - 1
                    If ManhattanPMBusCommand(index).Command = command Then
                        returnCommand = ManhattanPMBusCommand(index)
                        Exit For
                    End If
                Next
            Case "ManhattanSVIDR1"
                For index As Integer = 0 To ManhattanSVIDR1PMBusCommand.Count - 1
                    If ManhattanSVIDR1PMBusCommand(index).Command = command Then
                        returnCommand = ManhattanSVIDR1PMBusCommand(index)
                        Exit For
                    End If
                Next
            Case "Comanche"
                ' For Each assigns each element to returnCommand in turn. After a full loop
                ' without a match, returnCommand holds the last element, which the final check
                ' then discards.
                For Each returnCommand In ComanchePMBusCommand
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
            Case "Baxter"
                For Each returnCommand In BaxterPMBusCommand
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
            Case "Salem"
                For Each returnCommand In SalemPMBusCommand
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
            Case "Rocky"
                ' The loop split is the same as in CommandName2Index: 0 to 3 use the switcher
                ' table and anything else uses the LDO table. A name that only exists in the LDO
                ' table is not found for loops 0 to 3.
                If loopIndex < 4 Then
                    For Each returnCommand In RockyPMBusCommandSwitcher
                        If returnCommand.Command = command Then
                            Return returnCommand ' found command so return
                        End If
                    Next
                Else
                    For Each returnCommand In RockyPMBusCommandLDO
                        If returnCommand.Command = command Then
                            Return returnCommand ' found command so return
                        End If
                    Next
                End If
            Case "RockyR2"
                If loopIndex < 4 Then
                    For Each returnCommand In RockyR2PMBusCommandSwitcher
                        If returnCommand.Command = command Then
                            Return returnCommand ' found command so return
                        End If
                    Next
                Else
                    For Each returnCommand In RockyR2PMBusCommandLDO
                        If returnCommand.Command = command Then
                            Return returnCommand ' found command so return
                        End If
                    Next
                End If
            ' Tables are searched in the same order as in CommandName2Index. If a name appears in
            ' more than one table, the base switcher table takes precedence over IXVEVO, and
            ' IXVEVO over Torritix.
            Case "Acadia"
                For Each returnCommand In AcadiaPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
                For Each returnCommand In AcadiaHPPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
                For Each returnCommand In AcadiaTorritixPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
            ' These three families share tables, so they resolve names identically. This matches
            ' how CommandName2Index treats them.
            Case "AcadiaR1", "AcadiaR2", "TerminatorR0"
                For Each returnCommand In AcadiaPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
                For Each returnCommand In AcadiaR1HPPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
                For Each returnCommand In AcadiaR1TorritixPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
            ' Only the base table's last element can remain in returnCommand if the later tables
            ' are empty. Any leftover element is discarded by the check below.
            Case "AcadieR0"
                For Each returnCommand In AcadieR0PMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
                For Each returnCommand In AcadieR0HPPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
                For Each returnCommand In AcadieR0TorritixPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
            Case "Evsanor"
                For Each returnCommand In EvsanorPMBusCommandSwitcher
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
            Case "M2"
                For Each returnCommand In M2PMBusCommand
                    If returnCommand.Command = command Then
                        Return returnCommand ' found command so return
                    End If
                Next
        End Select

        ' This catches every path that ends without a match: the default from an unknown family, a
        ' Manhattan miss, or the last element left by an exhausted For Each. It replaces any of
        ' these with a new default instance.
        If returnCommand.Command <> command Then
            Return New stPMBusCommand
        End If
        ' Only reached when returnCommand.Command equals command. That happens for the Manhattan
        ' branches after Exit For, or when the leftover value already has the requested name.
        Return returnCommand
    End Function

#End Region

End Module
