' Fills the command drop-down cboPMBcommand and the PMBcommand list side by side for the device
' named by deviceName, so that combo item n and PMBcommand(n) always describe the same command.
' For the three Manhattan names with ShowBasicCommandOnly set, rows come from a fixed twelve-entry
' table in the method. Otherwise they come from that device's command array, read up to the
' matching No... count. The Acadia-family and TerminatorR0 cases then append HP and Torritix
' sections, depending on Board.Customer and Board.UserLevel, and each section starts with a header
' row. Combo text is the command code as two hex digits, a space, then the command name, and the
' method ends by selecting the first row.
Partial Public Class PMBusCommandUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds both lists from scratch on every call, so it can be called again whenever the
    ''' device or the basic-only setting changes. deviceName must match one of the Case strings
    ''' exactly, because there is no Case Else to fall back on.
    ''' </summary>
    Public Sub LoadPMBusCommandSorted(deviceName As String)
        Dim iDevice As Integer = 0
        Dim i As Integer
        Dim x As GlobalVariables.stPMBusCommand
        Dim temp As String
        ' Each row holds the code as hex text, the command name, the access type, and the byte
        ' count, which is also parsed as hex. These rows are used only by the Manhattan,
        ' ManhattanSVID and ManhattanSVIDR1 cases when ShowBasicCommandOnly is True.
        Dim Command(,) As String = {{"33", "FREQUENCY_SWITCH", "RW", "2"},
                                    {"46", "IOUT_OC_FAULT_LIMIT", "RW", "2"},
                                    {"02", "ON_OFF_CONFIG", "RW", "1"},
                                    {"01", "OPERATION", "RW", "1"},
                                    {"4F", "OT_FAULT_LIMIT", "RW", "2"},
                                    {"36", "VIN_OFF", "RW", "2"},
                                    {"35", "VIN_ON", "RW", "2"},
                                    {"21", "VOUT_COMMAND", "RW", "2"},
                                    {"24", "VOUT_MAX", "RW", "2"},
                                    {"40", "VOUT_OV_FAULT_LIMIT", "RW", "2"},
                                    {"29", "VOUT_SCALE_LOOP", "RW", "2"},
                                    {"27", "VOUT_TRANSITION_RATE", "RW", "2"}}

        ' Both collections are cleared together because later code relies on combo index and
        ' PMBcommand index pointing at the same entry. Clearing only one of them would shift every
        ' lookup.
        cboPMBcommand.Items.Clear()
        PMBcommand.Clear()

        ' The sort button caption is reset to "A-Z" each time the list is loaded, whichever device
        ' is chosen.
        btnSortCommand.Text = "A-Z"

        ' An unmatched name skips every case, so both lists stay empty when the final
        ' SelectedIndex assignment runs.
        Select Case deviceName
            Case "Manhattan"
                ' The basic-only switch is checked only in the three Manhattan cases. Every other
                ' device always gets its full list.
                If ShowBasicCommandOnly = True Then
                    For i = 0 To Command.GetUpperBound(0)
                        ' Here the display text uses the table's hex string as written, for
                        ' example "33 FREQUENCY_SWITCH", instead of formatting the parsed byte.
                        cboPMBcommand.Items.Add(Command(i, 0) & " " & Command(i, 1))
                        ' The "&H" prefix makes CByte read the text as hexadecimal, so "33"
                        ' becomes 51 and "4F" becomes 79. Text above FF would overflow a Byte.
                        x.Code = CByte("&H" & Command(i, 0))
                        x.Command = Command(i, 1)
                        x.Type = Command(i, 2)
                        ' The byte count is also read as hex. "1" and "2" give 1 and 2, but a
                        ' value written as "10" would give 16.
                        x.NumberOfBytes = CInt("&H" & Command(i, 3))
                        ' x is reused for each row, and all four fields are set before every Add,
                        ' so no value carries over from the previous row.
                        PMBcommand.Add(x)
                    Next
                Else
                    ' The loop bound comes from the count variable, not from the array length. A
                    ' count of 0 adds nothing, and the count must not exceed the array size.
                    For i = 0 To NoManhattanPMBusCommand - 1
                        ' Hex gives uppercase digits without padding, so PadLeft makes
                        ' single-digit codes match the table format: code 5 gives "5", which
                        ' becomes "05", while 79 gives "4F" unchanged.
                        temp = Hex(ManhattanPMBusCommandSorted(i).Code).PadLeft(2, "0"c)
                        cboPMBcommand.Items.Add(temp & " " & ManhattanPMBusCommandSorted(i).Command)
                        PMBcommand.Add(ManhattanPMBusCommandSorted(i))
                    Next
                End If
            ' Uses the same basic table as Manhattan, so the basic view is identical for all three
            ' Manhattan names.
            Case "ManhattanSVID"
                If ShowBasicCommandOnly = True Then
                    For i = 0 To Command.GetUpperBound(0)
                        cboPMBcommand.Items.Add(Command(i, 0) & " " & Command(i, 1))
                        x.Code = CByte("&H" & Command(i, 0))
                        x.Command = Command(i, 1)
                        x.Type = Command(i, 2)
                        x.NumberOfBytes = CInt("&H" & Command(i, 3))
                        PMBcommand.Add(x)
                    Next
                Else
                    For i = 0 To NoManhattanPMBusCommand - 1
                        ' Reads from ManhattanPMBusCommand, bounded by the same
                        ' NoManhattanPMBusCommand count as the Manhattan case.
                        temp = Hex(ManhattanPMBusCommand(i).Code).PadLeft(2, "0"c)
                        cboPMBcommand.Items.Add(temp & " " & ManhattanPMBusCommand(i).Command)
                        PMBcommand.Add(ManhattanPMBusCommand(i))
                    Next
                End If
            ' The SVIDR1 full list has its own count, NoManhattanSVIDR1PMBusCommand, so it can
            ' differ in length from the other two Manhattan lists.
            Case "ManhattanSVIDR1"
                If ShowBasicCommandOnly = True Then
                    For i = 0 To Command.GetUpperBound(0)
                        cboPMBcommand.Items.Add(Command(i, 0) & " " & Command(i, 1))
                        x.Code = CByte("&H" & Command(i, 0))
                        x.Command = Command(i, 1)
                        x.Type = Command(i, 2)
                        x.NumberOfBytes = CInt("&H" & Command(i, 3))
                        PMBcommand.Add(x)
                    Next
                Else
                    For i = 0 To NoManhattanSVIDR1PMBusCommand - 1
                        temp = Hex(ManhattanSVIDR1PMBusCommandSorted(i).Code).PadLeft(2, "0"c)
                        cboPMBcommand.Items.Add(temp & " " & ManhattanSVIDR1PMBusCommandSorted(i).Command)
                        PMBcommand.Add(ManhattanSVIDR1PMBusCommandSorted(i))
                    Next
                End If
            ' From here on, each case copies one device array into both lists using the same
            ' hex-and-name format.
            Case "Comanche"
                For i = 0 To NoComanchePMBusCommand - 1
                    temp = Hex(ComanchePMBusCommandSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & ComanchePMBusCommandSorted(i).Command)
                    PMBcommand.Add(ComanchePMBusCommandSorted(i))
                Next

            Case "Baxter"
                For i = 0 To NoBaxterPMBusCommand - 1
                    temp = Hex(BaxterPMBusCommandSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & BaxterPMBusCommandSorted(i).Command)
                    PMBcommand.Add(BaxterPMBusCommandSorted(i))
                Next

            Case "Salem"
                For i = 0 To NoSalemPMBusCommand - 1
                    temp = Hex(SalemPMBusCommandSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & SalemPMBusCommandSorted(i).Command)
                    PMBcommand.Add(SalemPMBusCommandSorted(i))
                Next

            Case "Rocky Switcher"
                For i = 0 To NoRockyPMBusCommandSwitcher - 1
                    temp = Hex(RockyPMBusCommandSwitcherSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & RockyPMBusCommandSwitcherSorted(i).Command)
                    PMBcommand.Add(RockyPMBusCommandSwitcherSorted(i))
                Next

            Case "Rocky LDO"
                For i = 0 To NoRockyPMBusCommandLDO - 1
                    temp = Hex(RockyPMBusCommandLDOSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & RockyPMBusCommandLDOSorted(i).Command)
                    PMBcommand.Add(RockyPMBusCommandLDOSorted(i))
                Next

            Case "RockyR2 Switcher"
                For i = 0 To NoRockyR2PMBusCommandSwitcher - 1
                    temp = Hex(RockyR2PMBusCommandSwitcherSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & RockyR2PMBusCommandSwitcherSorted(i).Command)
                    PMBcommand.Add(RockyR2PMBusCommandSwitcherSorted(i))
                Next

            Case "RockyR2 LDO"
                For i = 0 To NoRockyR2PMBusCommandLDO - 1
                    temp = Hex(RockyR2PMBusCommandLDOSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & RockyR2PMBusCommandLDOSorted(i).Command)
                    PMBcommand.Add(RockyR2PMBusCommandLDOSorted(i))
                Next

            Case "Acadia Switcher"
                For i = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    temp = Hex(AcadiaPMBusCommandSwitcherSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & AcadiaPMBusCommandSwitcherSorted(i).Command)
                    PMBcommand.Add(AcadiaPMBusCommandSwitcherSorted(i))
                Next

                ' The HP section appears for the HP customer and for the MOUNTAIN and POWERUSER
                ' levels. Those two levels also pass the Torritix test below, so both sections can
                ' show at once.
                If Board.Customer = "HP" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    ' The header row is selectable text only. It carries no command of its own.
                    cboPMBcommand.Items.Add("-----     HP Commands     -----")
                    ' A Nothing entry is added so that PMBcommand stays aligned with the header
                    ' row in the combo. Code that reads PMBcommand by the selected index has to
                    ' allow for these placeholder entries at header positions.
                    PMBcommand.Add(Nothing)
                    ' These lists are bounded by their own Count rather than by a separate No...
                    ' counter, so an empty list adds only the header.
                    For i = 0 To AcadiaHPPMBusCommandSwitcher.Count - 1
                        ' Codes in the customer sections are formatted through Int2Bin with a
                        ' width of 8 and then Bin2Hex, unlike the Hex/PadLeft path used for the
                        ' base list.
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadiaHPPMBusCommandSwitcher(i).Code, 8)) & " " & AcadiaHPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadiaHPPMBusCommandSwitcher(i))
                    Next
                End If

                ' The Torritix block is added after the HP block, so its positions depend on
                ' whether HP was shown. With N base rows and H HP rows, the Torritix header sits
                ' at index N + 1 + H when HP is shown and at index N otherwise, so entries must
                ' never be looked up by fixed offsets.
                If Board.Customer = "TORRITIX" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    ' Same alignment placeholder as the HP header.
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadiaTorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadiaTorritixPMBusCommandSwitcher(i).Code, 8)) & " " & AcadiaTorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadiaTorritixPMBusCommandSwitcher(i))
                    Next
                End If

            Case "AcadiaR1 Switcher"
                ' R1 uses the same Acadia base list as "Acadia Switcher"; only its HP and Torritix
                ' lists differ.
                For i = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    temp = Hex(AcadiaPMBusCommandSwitcherSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & AcadiaPMBusCommandSwitcherSorted(i).Command)
                    PMBcommand.Add(AcadiaPMBusCommandSwitcherSorted(i))
                Next
                ' Same customer and user-level test as the "Acadia Switcher" case, but it reads
                ' from the R1 lists.
                If Board.Customer = "HP" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     HP Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadiaR1HPPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadiaR1HPPMBusCommandSwitcher(i).Code, 8)) & " " & AcadiaR1HPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadiaR1HPPMBusCommandSwitcher(i))
                    Next
                End If

                If Board.Customer = "TORRITIX" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadiaR1TorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadiaR1TorritixPMBusCommandSwitcher(i).Code, 8)) & " " & AcadiaR1TorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadiaR1TorritixPMBusCommandSwitcher(i))
                    Next
                End If

            Case "AcadiaR2 Switcher"
                ' R2 also uses the Acadia base list, with its own HP and Torritix lists.
                For i = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    temp = Hex(AcadiaPMBusCommandSwitcherSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & AcadiaPMBusCommandSwitcherSorted(i).Command)
                    PMBcommand.Add(AcadiaPMBusCommandSwitcherSorted(i))
                Next

                ' Adds the R2-specific HP list, gated by the same customer and user-level test.
                If Board.Customer = "HP" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     HP Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadiaR2HPPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadiaR2HPPMBusCommandSwitcher(i).Code, 8)) & " " & AcadiaR2HPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadiaR2HPPMBusCommandSwitcher(i))
                    Next
                End If

                If Board.Customer = "TORRITIX" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadiaR2TorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadiaR2TorritixPMBusCommandSwitcher(i).Code, 8)) & " " & AcadiaR2TorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadiaR2TorritixPMBusCommandSwitcher(i))
                    Next
                End If

            ' AcadieR0 differs from the Acadia cases: it has its own base array and count as well
            ' as its own HP and Torritix lists.
            Case "AcadieR0 Switcher"
                For i = 0 To NoAcadieR0PMBusCommandSwitcher - 1
                    temp = Hex(AcadieR0PMBusCommandSwitcherSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & AcadieR0PMBusCommandSwitcherSorted(i).Command)
                    PMBcommand.Add(AcadieR0PMBusCommandSwitcherSorted(i))
                Next

                ' Same gating and header-plus-placeholder pattern as the other switcher cases.
                If Board.Customer = "HP" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     HP Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadieR0HPPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadieR0HPPMBusCommandSwitcher(i).Code, 8)) & " " & AcadieR0HPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadieR0HPPMBusCommandSwitcher(i))
                    Next
                End If

                If Board.Customer = "TORRITIX" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadieR0TorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadieR0TorritixPMBusCommandSwitcher(i).Code, 8)) & " " & AcadieR0TorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadieR0TorritixPMBusCommandSwitcher(i))
                    Next
                End If

            ' A base list only, with no customer sections.
            Case "Evsanor Switcher"
                For i = 0 To NoEvsanorPMBusCommandSwitcher - 1
                    temp = Hex(EvsanorPMBusCommandSwitcherSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & EvsanorPMBusCommandSwitcherSorted(i).Command)
                    PMBcommand.Add(EvsanorPMBusCommandSwitcherSorted(i))
                Next

            ' A base list only, with no customer sections.
            Case "M2"
                For i = 0 To NoM2PMBusCommand - 1
                    temp = Hex(M2PMBusCommandSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & M2PMBusCommandSorted(i).Command)
                    PMBcommand.Add(M2PMBusCommandSorted(i))
                Next

            Case "TerminatorR0"
                ' TerminatorR0 uses the Acadia base list together with the AcadiaR2 HP and Torritix
                ' lists.
                For i = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    temp = Hex(AcadiaPMBusCommandSwitcherSorted(i).Code).PadLeft(2, "0"c)
                    cboPMBcommand.Items.Add(temp & " " & AcadiaPMBusCommandSwitcherSorted(i).Command)
                    PMBcommand.Add(AcadiaPMBusCommandSwitcherSorted(i))
                Next

                ' These are the same R2 HP entries as in "AcadiaR2 Switcher", so a change to that
                ' list affects both device names.
                If Board.Customer = "HP" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     HP Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadiaR2HPPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadiaR2HPPMBusCommandSwitcher(i).Code, 8)) & " " & AcadiaR2HPPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadiaR2HPPMBusCommandSwitcher(i))
                    Next
                End If

                ' Same R2 Torritix entries as in "AcadiaR2 Switcher".
                If Board.Customer = "TORRITIX" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                    cboPMBcommand.Items.Add("-----     Torritix Commands     -----")
                    PMBcommand.Add(Nothing)
                    For i = 0 To AcadiaR2TorritixPMBusCommandSwitcher.Count - 1
                        cboPMBcommand.Items.Add(Bin2Hex(Int2Bin(AcadiaR2TorritixPMBusCommandSwitcher(i).Code, 8)) & " " & AcadiaR2TorritixPMBusCommandSwitcher(i).Command)
                        PMBcommand.Add(AcadiaR2TorritixPMBusCommandSwitcher(i))
                    Next
                End If
        End Select

        ' Selects the first row, which is always a base-list command because every case adds its
        ' base rows before any header. If no rows were added, setting index 0 on the empty
        ' ComboBox throws ArgumentOutOfRangeException.
        cboPMBcommand.SelectedIndex = 0
    End Sub

End Class
