' Fills the command combo box and the PMBcommand list with the PMBus command set for the device
' name the caller passes, so that entry n of cboPMBcommand.Items describes entry n of PMBcommand.
' Each device name selects a count-bounded array whose Code is shown through Hex and zero padding.
' For the Manhattan family in basic mode, it selects a fixed local table of twelve commands
' instead. Acadia-family and Terminator devices may append customer groups from PMBusCommandList,
' and each group starts with a separator row paired with Nothing in PMBcommand so both lists stay
' index-aligned. Both lists are rebuilt from empty on each call, and the first entry is selected
' at the end.
Partial Public Class PMBusCommandUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' deviceName must equal one of the Case strings exactly as written, spaces included. Any other
    ''' name adds nothing, so both lists stay empty.
    ''' </summary>
    Public Sub LoadPMBusCommand(ByVal deviceName As String)
        Dim NoOfCommands As Integer = 0
        Dim strCommand, strExtendedCommand As String
        Dim data As GlobalVariables.stPMBusCommand
        ' Each row holds the command code as two hex digits, the command name, the access type and
        ' the byte count. The conversions below put "&H" before the first and last columns. With
        ' twelve rows, basic mode always lists twelve entries.
        Dim Commands(,) As String = {
                                        {"01", "OPERATION", "RW", "1"},
                                        {"02", "ON_OFF_CONFIG", "RW", "1"},
                                        {"21", "VOUT_COMMAND", "RW", "2"},
                                        {"24", "VOUT_MAX", "RW", "2"},
                                        {"27", "VOUT_TRANSITION_RATE", "RW", "2"},
                                        {"29", "VOUT_SCALE_LOOP", "RW", "2"},
                                        {"33", "FREQUENCY_SWITCH", "RW", "2"},
                                        {"35", "VIN_ON", "RW", "2"},
                                        {"36", "VIN_OFF", "RW", "2"},
                                        {"40", "VOUT_OV_FAULT_LIMIT", "RW", "2"},
                                        {"46", "IOUT_OC_FAULT_LIMIT", "RW", "2"},
                                        {"4F", "OT_FAULT_LIMIT", "RW", "2"}
                                    }

        ' Both lists are cleared together so that entries left from a previous device cannot shift
        ' the index pairing between display rows and command records.
        cboPMBcommand.Items.Clear()
        PMBcommand.Clear()
        btnSortCommand.Text = "123"

        Select Case deviceName
            Case "Manhattan"
                ' In basic mode the local twelve-row table replaces the full device array. Within
                ' this method ShowBasicCommandOnly is read only by the three Manhattan cases, so
                ' every other device shows its full list.
                If ShowBasicCommandOnly Then
                    For i As Integer = 0 To Commands.GetUpperBound(0)
                        cboPMBcommand.Items.Add(Commands(i, 0) & " " & Commands(i, 1))
                        ' The "&H" prefix makes the conversion read the text as hexadecimal, so
                        ' "4F" becomes 79 and "01" becomes 1.
                        data.Code = CByte("&H" & Commands(i, 0))
                        data.Command = Commands(i, 1)
                        data.Type = Commands(i, 2)
                        ' The byte count is parsed as hex as well. For the single digits "1" and
                        ' "2" in the table this gives the same 1 and 2 that decimal parsing would.
                        data.NumberOfBytes = CInt("&H" & Commands(i, 3))
                        PMBcommand.Add(data)
                    Next
                Else
                    ' The loop is bounded by the separate count NoManhattanPMBusCommand rather
                    ' than by the array length, so only that many leading entries are listed.
                    For i As Integer = 0 To NoManhattanPMBusCommand - 1
                        ' Hex drops leading zeros, and PadLeft restores the two-digit form used in
                        ' the basic table. A Code of 1 gives "1" and then "01", while a Code of 79
                        ' gives "4F" unchanged.
                        strCommand = Hex(ManhattanPMBusCommand(i).Code).PadLeft(2, "0")
                        cboPMBcommand.Items.Add(strCommand & " " & ManhattanPMBusCommand(i).Command)
                        PMBcommand.Add(ManhattanPMBusCommand(i))
                    Next
                End If
            ' Behaves exactly like "Manhattan": both branches read the same basic table and the
            ' same full ManhattanPMBusCommand array with the same count.
            Case "ManhattanSVID"
                If ShowBasicCommandOnly Then
                    For i As Integer = 0 To Commands.GetUpperBound(0)
                        cboPMBcommand.Items.Add(Commands(i, 0) & " " & Commands(i, 1))
                        data.Code = CByte("&H" & Commands(i, 0))
                        data.Command = Commands(i, 1)
                        data.Type = Commands(i, 2)
                        data.NumberOfBytes = CInt("&H" & Commands(i, 3))
                        PMBcommand.Add(data)
                    Next
                Else
                    For i As Integer = 0 To NoManhattanPMBusCommand - 1
                        strCommand = Hex(ManhattanPMBusCommand(i).Code).PadLeft(2, "0")
                        cboPMBcommand.Items.Add(strCommand & " " & ManhattanPMBusCommand(i).Command)
                        PMBcommand.Add(ManhattanPMBusCommand(i))
                    Next
                End If
            ' Shares the basic table with the other Manhattan names, but in full mode it reads its
            ' own ManhattanSVIDR1PMBusCommand array bounded by its own count.
            Case "ManhattanSVIDR1"
                If ShowBasicCommandOnly Then
                    For i As Integer = 0 To Commands.GetUpperBound(0)
                        cboPMBcommand.Items.Add(Commands(i, 0) & " " & Commands(i, 1))
                        data.Code = CByte("&H" & Commands(i, 0))
                        data.Command = Commands(i, 1)
                        data.Type = Commands(i, 2)
                        data.NumberOfBytes = CInt("&H" & Commands(i, 3))
                        PMBcommand.Add(data)
                    Next
                Else
                    For i As Integer = 0 To NoManhattanSVIDR1PMBusCommand - 1
                        strCommand = Hex(ManhattanSVIDR1PMBusCommand(i).Code).PadLeft(2, "0")
                        cboPMBcommand.Items.Add(strCommand & " " & ManhattanSVIDR1PMBusCommand(i).Command)
                        PMBcommand.Add(ManhattanSVIDR1PMBusCommand(i))
                    Next
                End If

            ' From here on no device has a basic mode. Each one lists its own array up to its own
            ' count, labelled the same way as the full Manhattan list.
            Case "Comanche"
                For i As Integer = 0 To NoComanchePMBusCommand - 1
                    strCommand = Hex(ComanchePMBusCommand(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & ComanchePMBusCommand(i).Command)
                    PMBcommand.Add(ComanchePMBusCommand(i))
                Next
            Case "Baxter"
                For i As Integer = 0 To NoBaxterPMBusCommand - 1
                    strCommand = Hex(BaxterPMBusCommand(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & BaxterPMBusCommand(i).Command)
                    PMBcommand.Add(BaxterPMBusCommand(i))
                Next
            Case "Salem"
                For i As Integer = 0 To NoSalemPMBusCommand - 1
                    strCommand = Hex(SalemPMBusCommand(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & SalemPMBusCommand(i).Command)
                    PMBcommand.Add(SalemPMBusCommand(i))
                Next
            ' The switcher and LDO names of each Rocky part load different arrays with different
            ' counts, so choosing the regulator changes the whole command list.
            Case "Rocky Switcher"
                For i As Integer = 0 To NoRockyPMBusCommandSwitcher - 1
                    strCommand = Hex(RockyPMBusCommandSwitcher(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & RockyPMBusCommandSwitcher(i).Command)
                    PMBcommand.Add(RockyPMBusCommandSwitcher(i))
                Next
            Case "Rocky LDO"
                For i As Integer = 0 To NoRockyPMBusCommandLDO - 1
                    strCommand = Hex(RockyPMBusCommandLDO(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & RockyPMBusCommandLDO(i).Command)
                    PMBcommand.Add(RockyPMBusCommandLDO(i))
                Next
            Case "RockyR2 Switcher"
                For i As Integer = 0 To NoRockyR2PMBusCommandSwitcher - 1
                    strCommand = Hex(RockyR2PMBusCommandSwitcher(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & RockyR2PMBusCommandSwitcher(i).Command)
                    PMBcommand.Add(RockyR2PMBusCommandSwitcher(i))
                Next
            Case "RockyR2 LDO"
                For i As Integer = 0 To NoRockyR2PMBusCommandLDO - 1
                    strCommand = Hex(RockyR2PMBusCommandLDO(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & RockyR2PMBusCommandLDO(i).Command)
                    PMBcommand.Add(RockyR2PMBusCommandLDO(i))
                Next
            ' The Acadia base array comes first and the optional groups from PMBusCommandList
            ' follow it, so group entries always sit after every base entry in both lists.
            Case "Acadia Switcher"
                For i As Integer = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    strCommand = Hex(AcadiaPMBusCommandSwitcher(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & AcadiaPMBusCommandSwitcher(i).Command)
                    PMBcommand.Add(AcadiaPMBusCommandSwitcher(i))
                Next

                ' An extra group appears when either the board's customer matches it or the user
                ' level is MOUNTAIN or POWERUSER. Those two levels therefore see both extra
                ' groups, IXVEVO first. All three comparisons are evaluated, because Or does not
                ' short-circuit.
                If GlobalVariables.Board.Customer = "IXVEVO" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     IXVEVO Commands     -----")
                    ' Nothing goes into PMBcommand opposite the separator text so that the
                    ' commands after it keep matching their combo indexes. Code that reads
                    ' PMBcommand at the selected index therefore gets Nothing when the separator
                    ' row is selected.
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadiaHPPMBusCommandSwitcher.Count - 1
                        ' Group labels are built with Bin2Hex(Int2Bin(Code, 8)) rather than Hex
                        ' and PadLeft. These lists are bounded by their own Count instead of a
                        ' separate counter variable.
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadiaHPPMBusCommandSwitcher(i).Code, 8)) & " " & PMBusCommandList.AcadiaHPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadiaHPPMBusCommandSwitcher(i))
                    Next
                End If

                ' This block is independent of the IXVEVO block above it, so a board may show
                ' neither group, either group, or both.
                If GlobalVariables.Board.Customer = "TORRITIX" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadiaTorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadiaTorritixPMBusCommandSwitcher(i).Code, 8)) & " " &
                                                PMBusCommandList.AcadiaTorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadiaTorritixPMBusCommandSwitcher(i))
                    Next
                End If
            ' Reuses the Acadia base array, as "Acadia Switcher" does, but draws its extra groups
            ' from the AcadiaR1 lists in PMBusCommandList.
            Case "AcadiaR1 Switcher"
                For i As Integer = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    strCommand = Hex(AcadiaPMBusCommandSwitcher(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & AcadiaPMBusCommandSwitcher(i).Command)
                    PMBcommand.Add(AcadiaPMBusCommandSwitcher(i))
                Next

                If GlobalVariables.Board.Customer = "IXVEVO" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     IXVEVO Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadiaR1HPPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadiaR1HPPMBusCommandSwitcher(i).Code, 8)) & " " & PMBusCommandList.AcadiaR1HPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadiaR1HPPMBusCommandSwitcher(i))
                    Next
                End If

                If GlobalVariables.Board.Customer = "TORRITIX" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadiaR1TorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadiaR1TorritixPMBusCommandSwitcher(i).Code, 8)) & " " &
                                                PMBusCommandList.AcadiaR1TorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadiaR1TorritixPMBusCommandSwitcher(i))
                    Next
                End If
            ' Also starts from the Acadia base array, with the extra groups taken from the
            ' AcadiaR2 lists. The two group checks are independent, as in the cases above.
            Case "AcadiaR2 Switcher"
                For i As Integer = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    strCommand = Hex(AcadiaPMBusCommandSwitcher(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & AcadiaPMBusCommandSwitcher(i).Command)
                    PMBcommand.Add(AcadiaPMBusCommandSwitcher(i))
                Next

                If GlobalVariables.Board.Customer = "IXVEVO" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     IXVEVO Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadiaR2HPPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadiaR2HPPMBusCommandSwitcher(i).Code, 8)) & " " &
                                                PMBusCommandList.AcadiaR2HPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadiaR2HPPMBusCommandSwitcher(i))
                    Next
                End If
                If GlobalVariables.Board.Customer = "TORRITIX" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadiaR2TorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadiaR2TorritixPMBusCommandSwitcher(i).Code, 8)) & " " &
                                                PMBusCommandList.AcadiaR2TorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadiaR2TorritixPMBusCommandSwitcher(i))
                    Next
                End If
            ' Unlike the Acadia variants, both the base list and the extra groups come from
            ' AcadieR0 arrays and lists.
            Case "AcadieR0 Switcher"
                For i As Integer = 0 To NoAcadieR0PMBusCommandSwitcher - 1
                    strCommand = Hex(AcadieR0PMBusCommandSwitcher(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & AcadieR0PMBusCommandSwitcher(i).Command)
                    PMBcommand.Add(AcadieR0PMBusCommandSwitcher(i))
                Next

                If GlobalVariables.Board.Customer = "IXVEVO" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     IXVEVO Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadieR0HPPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadieR0HPPMBusCommandSwitcher(i).Code, 8)) & " " &
                                                PMBusCommandList.AcadieR0HPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadieR0HPPMBusCommandSwitcher(i))
                    Next
                End If

                If GlobalVariables.Board.Customer = "TORRITIX" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadieR0TorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadieR0TorritixPMBusCommandSwitcher(i).Code, 8)) & " " &
                                                PMBusCommandList.AcadieR0TorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadieR0TorritixPMBusCommandSwitcher(i))
                    Next
                End If

            ' Lists the Acadia base array followed by the AcadiaR2 extra groups. For the same
            ' customer and user level, its entries are the same as those of "AcadiaR2 Switcher".
            Case "Terminator Switcher"
                For i As Integer = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    strCommand = Hex(AcadiaPMBusCommandSwitcher(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & AcadiaPMBusCommandSwitcher(i).Command)
                    PMBcommand.Add(AcadiaPMBusCommandSwitcher(i))
                Next
                If GlobalVariables.Board.Customer = "IXVEVO" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     IXVEVO Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadiaR2HPPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadiaR2HPPMBusCommandSwitcher(i).Code, 8)) & " " &
                                                PMBusCommandList.AcadiaR2HPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadiaR2HPPMBusCommandSwitcher(i))
                    Next
                End If
                If GlobalVariables.Board.Customer = "TORRITIX" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i As Integer = 0 To PMBusCommandList.AcadiaR2TorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(PMBusCommandList.AcadiaR2TorritixPMBusCommandSwitcher(i).Code, 8)) & " " &
                                                PMBusCommandList.AcadiaR2TorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(PMBusCommandList.AcadiaR2TorritixPMBusCommandSwitcher(i))
                    Next
                End If
            ' Evsanor and M2 list only their own base arrays, with no customer groups, separators
            ' or Nothing entries.
            Case "Evsanor Switcher"
                For i As Integer = 0 To NoEvsanorPMBusCommandSwitcher - 1
                    strCommand = Hex(EvsanorPMBusCommandSwitcher(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & EvsanorPMBusCommandSwitcher(i).Command)
                    PMBcommand.Add(EvsanorPMBusCommandSwitcher(i))
                Next

            Case "M2"
                For i As Integer = 0 To NoM2PMBusCommand - 1
                    strCommand = Hex(M2PMBusCommand(i).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(strCommand & " " & M2PMBusCommand(i).Command)
                    PMBcommand.Add(M2PMBusCommand(i))
                Next

        End Select
        ' Selects the first row, which needs deviceName to match a case that added at least one
        ' item; setting SelectedIndex to 0 on an empty ComboBox throws
        ' ArgumentOutOfRangeException. Because clearing left the index at -1, this assignment
        ' changes it and raises SelectedIndexChanged.
        cboPMBcommand.SelectedIndex = 0
    End Sub

End Class
