' Fills the summary list view with the readable PMBus commands of the selected device, and runs a
' timer that keeps the view and buttons up to date. PopulateCommand picks a command table from the
' device family string, and also from ShowBasicCommandOnly for the Manhattan families or
' SelectedLoopIndex for the Rocky families. It skips entries whose Type is "W", writes each
' remaining entry as a row of hex code, name and blank value, and adds status sub-rows under
' SMBALERT_MASK where a family asks for them. DisableTimer and EnableTimer gate Timer1. Each tick
' calls RefreshSummary, RefreshStatus and UpdatePVIDPMBusMode in that order, then sets the two
' read buttons from CheckBoardStatus.
Imports System.Threading
Imports ElviNex.LoopDisableModule

Partial Public Class PMBusLoopUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on Timer1_Tick can bind to its Tick event; its
    ''' Enabled flag is the only switch this file uses to start or stop the periodic refresh.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

#Region "GUI Control"

#Region "Populate Command"
    ''' <summary>
    ''' Every row gets three columns: the command code as hex text, the command name, and an empty
    ''' third column. The third column starts blank here and is not filled in this method. The list
    ''' is cleared first, so calling this again after a device or loop change rebuilds it rather
    ''' than appending to it.
    ''' </summary>
    Public Sub PopulateCommand()
        ''Populate PMBus Command
        Dim Num, StausNum As Integer
        ' Holds the status names shown as sub-rows under SMBALERT_MASK. Families that loop 0 To 5
        ' show all six. The Manhattan and Rocky families loop 0 To 4, so STATUS_MFR_SPECIFIC never
        ' appears for them.
        Dim SMBALERT_MASK_Status() As String = {"STATUS_VOUT", _
                                                "STATUS_IOUT", _
                                                "STATUS_INPUT", _
                                                "STATUS_TEMPERATURE", _
                                                "STATUS_CML", _
                                                "STATUS_MFR_SPECIFIC"}
        ' One variable is reused for every added row. After an SMBALERT_MASK expansion it points
        ' at the last status sub-row, so the colour lines that follow act on that sub-row rather
        ' than on the SMBALERT_MASK row itself.
        Dim LVItm As ListViewItem
        ' The index into this pair flips with (i + 1) Mod 2, so coloured rows alternate 0, 1, 0,
        ' 1: white, then light green, then white again.
        Dim Colour() As Color = {Color.White, Color.FromArgb(222, 252, 222)}
        ' Declared once for the whole method and not reset between cases, so the alternation
        ' counts only rows that reach a colour step. Status sub-rows other than the last one in a
        ' block are not counted.
        Dim i As Integer = 0

        ' Fixed table used when ShowBasicCommandOnly is set for the Manhattan families. Its
        ' columns are code text, name, access and a number, but only columns 0 and 1 are read
        ' here. GetUpperBound(0) is 11, so the loops run 12 times. The codes are already
        ' two-character hex text, so no Hex conversion is applied to them.
        Dim BasicCommand(,) As String = {{"01", "OPERATION", "RW", "1"}, _
                                        {"02", "ON_OFF_CONFIG", "RW", "1"}, _
                                        {"21", "VOUT_COMMAND", "RW", "2"}, _
                                        {"24", "VOUT_MAX", "RW", "2"}, _
                                        {"27", "VOUT_TRANSITION_RATE", "RW", "2"}, _
                                        {"29", "VOUT_SCALE_LOOP", "RW", "2"}, _
                                        {"33", "FREQUENCY_SWITCH", "RW", "2"}, _
                                        {"35", "VIN_ON", "RW", "2"}, _
                                        {"36", "VIN_OFF", "RW", "2"}, _
                                        {"40", "VOUT_OV_FAULT_LIMIT", "RW", "2"}, _
                                        {"46", "IOUT_OC_FAULT_LIMIT", "RW", "2"}, _
                                        {"4F", "OT_FAULT_LIMIT", "RW", "2"}
                                        }

        '20140805 - clear list view
        lvwSummary.Items.Clear()

        ' SelectedDeviceIndex must point at a valid entry of GlobalVariables.Device. If the family
        ' string matches none of the cases below, no Case runs and the list stays empty after the
        ' Clear.
        Dim DevFamily As String = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

        ' The matches are plain string comparisons on the family name, so each spelling, such as
        ' "AcadieR0" next to "Acadia", must match exactly to pick its table.
        Select Case DevFamily
            ' Three family names share the Acadia switcher table and show all six status sub-rows.
            Case "Acadia", "AcadiaR1", "AcadiaR2"
                ' The loop bound comes from the separate count variable, not the array length, so
                ' only the first NoAcadiaPMBusCommandSwitcher entries are considered.
                For Num = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    ' Entries whose Type is "W" get no row at all. Every other Type value is
                    ' listed.
                    If AcadiaPMBusCommandSwitcher(Num).Type <> "W" Then
                        Dim HexStr As String
                        ' Hex gives uppercase digits with no leading zeros, and PadLeft makes the
                        ' result at least two characters. A code of 1 becomes "1" and then "01";
                        ' 79 becomes "4F" and stays as it is. A value needing more than two digits
                        ' is kept whole.
                        HexStr = Hex(AcadiaPMBusCommandSwitcher(Num).Code).PadLeft(2, "0")
                        LVItm = lvwSummary.Items.Add(HexStr)
                        ' The command name goes into column 1. For SMBALERT_MASK this row is then
                        ' followed by its own status sub-rows.
                        LVItm.SubItems.Add(AcadiaPMBusCommandSwitcher(Num).Command)
                        'check if command is SMBALERT_MASK
                        If AcadiaPMBusCommandSwitcher(Num).Command = "SMBALERT_MASK" Then
                            'Default value 1F9E0000000000
                            For StausNum = 0 To 5
                                'Cannot add - error in .net; need to add then use lvwitm or issue
                                LVItm = lvwSummary.Items.Add("")
                                ' Each sub-row has an empty code column, the status name in column
                                ' 1 and a blank third column, so it reads as a child of the
                                ' SMBALERT_MASK row above it.
                                LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                LVItm.SubItems.Add("")
                            Next
                        Else
                            ' Adds the blank third column for an ordinary command, so it has the
                            ' same three columns as every other row.
                            LVItm.SubItems.Add("")
                        End If

                        ' The item and its first two sub-items are coloured; the third column's
                        ' colour is not set here.
                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        ' Advances the alternation only after a row is coloured.
                        i = (i + 1) Mod 2
                    End If
                Next
            ' AcadieR0 has its own table and count but the same row layout and six-row
            ' SMBALERT_MASK expansion as Acadia.
            Case "AcadieR0"
                For Num = 0 To NoAcadieR0PMBusCommandSwitcher - 1
                    If AcadieR0PMBusCommandSwitcher(Num).Type <> "W" Then
                        Dim HexStr As String
                        HexStr = Hex(AcadieR0PMBusCommandSwitcher(Num).Code).PadLeft(2, "0")
                        LVItm = lvwSummary.Items.Add(HexStr)
                        LVItm.SubItems.Add(AcadieR0PMBusCommandSwitcher(Num).Command)
                        'check if command is SMBALERT_MASK
                        If AcadieR0PMBusCommandSwitcher(Num).Command = "SMBALERT_MASK" Then
                            'Default value 1F9E0000000000
                            For StausNum = 0 To 5
                                'Cannot add - error in .net; need to add then use lvwitm or issue
                                LVItm = lvwSummary.Items.Add("")
                                LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                LVItm.SubItems.Add("")
                            Next
                        Else
                            LVItm.SubItems.Add("")
                        End If

                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    End If
                Next
            ' Baxter uses its own table with the same six-row SMBALERT_MASK expansion.
            Case "Baxter"
                For Num = 0 To NoBaxterPMBusCommand - 1
                    If BaxterPMBusCommand(Num).Type <> "W" Then
                        Dim HexStr As String
                        HexStr = Hex(BaxterPMBusCommand(Num).Code).PadLeft(2, "0")
                        LVItm = lvwSummary.Items.Add(HexStr)
                        LVItm.SubItems.Add(BaxterPMBusCommand(Num).Command)
                        'check if command is SMBALERT_MASK
                        If BaxterPMBusCommand(Num).Command = "SMBALERT_MASK" Then
                            'Default value 1F9E0000000000
                            For StausNum = 0 To 5
                                'Cannot add - error in .net; need to add then use lvwitm or issue
                                LVItm = lvwSummary.Items.Add("")
                                LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                LVItm.SubItems.Add("")
                            Next
                        Else
                            LVItm.SubItems.Add("")
                        End If

                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    End If
                Next
            ' Comanche has no SMBALERT_MASK check, so every non-"W" entry, whatever its name,
            ' becomes exactly one coloured row.
            Case "Comanche"
                For Num = 0 To NoComanchePMBusCommand - 1
                    If ComanchePMBusCommand(Num).Type <> "W" Then
                        Dim HexStr As String
                        HexStr = Hex(ComanchePMBusCommand(Num).Code).PadLeft(2, "0")
                        LVItm = lvwSummary.Items.Add(HexStr)
                        LVItm.SubItems.Add(ComanchePMBusCommand(Num).Command)
                        LVItm.SubItems.Add("")
                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    End If
                Next
            ' Evsanor lists all six status sub-rows under SMBALERT_MASK.
            Case "Evsanor"
                ' Same row layout as Acadia, driven by the Evsanor switcher table and count.
                For Num = 0 To NoEvsanorPMBusCommandSwitcher - 1
                    If EvsanorPMBusCommandSwitcher(Num).Type <> "W" Then
                        Dim HexStr As String
                        HexStr = Hex(EvsanorPMBusCommandSwitcher(Num).Code).PadLeft(2, "0")
                        LVItm = lvwSummary.Items.Add(HexStr)
                        LVItm.SubItems.Add(EvsanorPMBusCommandSwitcher(Num).Command)
                        'check if command is SMBALERT_MASK
                        If EvsanorPMBusCommandSwitcher(Num).Command = "SMBALERT_MASK" Then
                            'Default value 1F9E0000000000
                            For StausNum = 0 To 5
                                'Cannot add - error in .net; need to add then use lvwitm or issue
                                LVItm = lvwSummary.Items.Add("")
                                LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                LVItm.SubItems.Add("")
                            Next
                        Else
                            LVItm.SubItems.Add("")
                        End If

                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    End If
                Next
            ' With ShowBasicCommandOnly set, the fixed 12-entry BasicCommand table is listed with
            ' no Type filter. Otherwise the full Manhattan table is listed.
            Case "Manhattan"
                If ShowBasicCommandOnly = True Then
                    ' Every basic entry becomes one coloured row; SMBALERT_MASK is not in this
                    ' table, so there is no expansion here.
                    For Num = 0 To BasicCommand.GetUpperBound(0)
                        Dim HexStr As String
                        HexStr = BasicCommand(Num, 0)
                        LVItm = lvwSummary.Items.Add(BasicCommand(Num, 0))
                        LVItm.SubItems.Add(BasicCommand(Num, 1))
                        LVItm.SubItems.Add("")
                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    Next
                Else
                    ' Full Manhattan list. Type "W" entries are skipped and SMBALERT_MASK expands
                    ' to five status rows.
                    For Num = 0 To NoManhattanPMBusCommand - 1
                        If ManhattanPMBusCommand(Num).Type <> "W" Then
                            Dim HexStr As String
                            HexStr = Hex(ManhattanPMBusCommand(Num).Code).PadLeft(2, "0")
                            LVItm = lvwSummary.Items.Add(HexStr)
                            LVItm.SubItems.Add(ManhattanPMBusCommand(Num).Command)
                            'check if command is SMBALERT_MASK
                            If ManhattanPMBusCommand(Num).Command = "SMBALERT_MASK" Then
                                'Default value 1F9E0000000000
                                For StausNum = 0 To 4
                                    'Cannot add - error in .net; need to add then use lvwitm or issue
                                    LVItm = lvwSummary.Items.Add("")
                                    LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                    LVItm.SubItems.Add("")
                                Next
                            Else
                                LVItm.SubItems.Add("")
                            End If

                            LVItm.BackColor = Colour(i)
                            LVItm.SubItems(0).BackColor = Colour(i)
                            LVItm.SubItems(1).BackColor = Colour(i)
                            i = (i + 1) Mod 2
                        End If
                    Next
                End If
            ' ManhattanSVID follows the Manhattan branch line for line and reads the same
            ' ManhattanPMBusCommand table in full mode.
            Case "ManhattanSVID"
                '20141021 - add ManhattanSVID
                If ShowBasicCommandOnly = True Then
                    For Num = 0 To BasicCommand.GetUpperBound(0)
                        Dim HexStr As String
                        HexStr = BasicCommand(Num, 0)
                        LVItm = lvwSummary.Items.Add(BasicCommand(Num, 0))
                        LVItm.SubItems.Add(BasicCommand(Num, 1))
                        LVItm.SubItems.Add("")
                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    Next
                Else
                    For Num = 0 To NoManhattanPMBusCommand - 1
                        If ManhattanPMBusCommand(Num).Type <> "W" Then
                            Dim HexStr As String
                            HexStr = Hex(ManhattanPMBusCommand(Num).Code).PadLeft(2, "0")
                            LVItm = lvwSummary.Items.Add(HexStr)
                            LVItm.SubItems.Add(ManhattanPMBusCommand(Num).Command)
                            'check if command is SMBALERT_MASK
                            If ManhattanPMBusCommand(Num).Command = "SMBALERT_MASK" Then
                                'Default value 1F9E0000000000
                                For StausNum = 0 To 4
                                    'Cannot add - error in .net; need to add then use lvwitm or issue
                                    LVItm = lvwSummary.Items.Add("")
                                    LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                    LVItm.SubItems.Add("")
                                Next
                            Else
                                LVItm.SubItems.Add("")
                            End If

                            LVItm.BackColor = Colour(i)
                            LVItm.SubItems(0).BackColor = Colour(i)
                            LVItm.SubItems(1).BackColor = Colour(i)
                            i = (i + 1) Mod 2
                        End If
                    Next
                End If

            ' ManhattanSVIDR1 shares the basic table but has its own full table and count.
            Case "ManhattanSVIDR1"
                If ShowBasicCommandOnly = True Then
                    For Num = 0 To BasicCommand.GetUpperBound(0)
                        Dim HexStr As String
                        HexStr = BasicCommand(Num, 0)
                        LVItm = lvwSummary.Items.Add(BasicCommand(Num, 0))
                        LVItm.SubItems.Add(BasicCommand(Num, 1))
                        LVItm.SubItems.Add("")
                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    Next
                Else
                    For Num = 0 To NoManhattanSVIDR1PMBusCommand - 1
                        If ManhattanSVIDR1PMBusCommand(Num).Type <> "W" Then
                            Dim HexStr As String
                            HexStr = Hex(ManhattanSVIDR1PMBusCommand(Num).Code).PadLeft(2, "0")
                            LVItm = lvwSummary.Items.Add(HexStr)
                            LVItm.SubItems.Add(ManhattanSVIDR1PMBusCommand(Num).Command)
                            'check if command is SMBALERT_MASK
                            If ManhattanSVIDR1PMBusCommand(Num).Command = "SMBALERT_MASK" Then
                                'Default value 1F9E0000000000
                                For StausNum = 0 To 4
                                    'Cannot add - error in .net; need to add then use lvwitm or issue
                                    LVItm = lvwSummary.Items.Add("")
                                    LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                    LVItm.SubItems.Add("")
                                Next
                            Else
                                LVItm.SubItems.Add("")
                            End If

                            LVItm.BackColor = Colour(i)
                            LVItm.SubItems(0).BackColor = Colour(i)
                            LVItm.SubItems(1).BackColor = Colour(i)
                            i = (i + 1) Mod 2
                        End If
                    Next
                End If

            ' SelectedLoopIndex picks the table. Values below 4 use the switcher table and 4 or
            ' above use the LDO table, so loop 3 lists switcher commands and loop 4 lists LDO
            ' commands.
            Case "Rocky"
                If SelectedLoopIndex < 4 Then
                    For Num = 0 To NoRockyPMBusCommandSwitcher - 1
                        If RockyPMBusCommandSwitcher(Num).Type <> "W" Then
                            Dim HexStr As String
                            HexStr = Hex(RockyPMBusCommandSwitcher(Num).Code).PadLeft(2, "0")
                            LVItm = lvwSummary.Items.Add(HexStr)
                            LVItm.SubItems.Add(RockyPMBusCommandSwitcher(Num).Command)
                            'check if command is SMBALERT_MASK
                            If RockyPMBusCommandSwitcher(Num).Command = "SMBALERT_MASK" Then
                                'Default value 1F9E0000000000
                                For StausNum = 0 To 4
                                    'Cannot add - error in .net; need to add then use lvwitm or issue
                                    LVItm = lvwSummary.Items.Add("")
                                    LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                    LVItm.SubItems.Add("")
                                Next
                            Else
                                LVItm.SubItems.Add("")
                            End If

                            LVItm.BackColor = Colour(i)
                            LVItm.SubItems(0).BackColor = Colour(i)
                            LVItm.SubItems(1).BackColor = Colour(i)
                            i = (i + 1) Mod 2
                        End If
                    Next
                Else
                    ' LDO loops also expand SMBALERT_MASK to five status rows when the entry is
                    ' present in that table.
                    For Num = 0 To NoRockyPMBusCommandLDO - 1
                        If RockyPMBusCommandLDO(Num).Type <> "W" Then
                            Dim HexStr As String
                            HexStr = Hex(RockyPMBusCommandLDO(Num).Code).PadLeft(2, "0")
                            LVItm = lvwSummary.Items.Add(HexStr)
                            LVItm.SubItems.Add(RockyPMBusCommandLDO(Num).Command)
                            'check if command is SMBALERT_MASK
                            If RockyPMBusCommandLDO(Num).Command = "SMBALERT_MASK" Then
                                'Default value 1F9E0000000000
                                For StausNum = 0 To 4
                                    'Cannot add - error in .net; need to add then use lvwitm or issue
                                    LVItm = lvwSummary.Items.Add("")
                                    LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                    LVItm.SubItems.Add("")
                                Next
                            Else
                                LVItm.SubItems.Add("")
                            End If

                            LVItm.BackColor = Colour(i)
                            LVItm.SubItems(0).BackColor = Colour(i)
                            LVItm.SubItems(1).BackColor = Colour(i)
                            i = (i + 1) Mod 2
                        End If
                    Next
                End If
            ' RockyR2 splits on SelectedLoopIndex < 4 in the same way as Rocky, using its own
            ' switcher and LDO tables.
            Case "RockyR2"
                If SelectedLoopIndex < 4 Then
                    For Num = 0 To NoRockyR2PMBusCommandSwitcher - 1
                        If RockyR2PMBusCommandSwitcher(Num).Type <> "W" Then
                            Dim HexStr As String
                            HexStr = Hex(RockyR2PMBusCommandSwitcher(Num).Code).PadLeft(2, "0")
                            LVItm = lvwSummary.Items.Add(HexStr)
                            LVItm.SubItems.Add(RockyR2PMBusCommandSwitcher(Num).Command)
                            'check if command is SMBALERT_MASK
                            If RockyR2PMBusCommandSwitcher(Num).Command = "SMBALERT_MASK" Then
                                'Default value 1F9E0000000000
                                For StausNum = 0 To 4
                                    'Cannot add - error in .net; need to add then use lvwitm or issue
                                    LVItm = lvwSummary.Items.Add("")
                                    LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                    LVItm.SubItems.Add("")
                                Next
                            Else
                                LVItm.SubItems.Add("")
                            End If

                            LVItm.BackColor = Colour(i)
                            LVItm.SubItems(0).BackColor = Colour(i)
                            LVItm.SubItems(1).BackColor = Colour(i)
                            i = (i + 1) Mod 2
                        End If
                    Next
                Else
                    For Num = 0 To NoRockyR2PMBusCommandLDO - 1
                        If RockyR2PMBusCommandLDO(Num).Type <> "W" Then
                            Dim HexStr As String
                            HexStr = Hex(RockyR2PMBusCommandLDO(Num).Code).PadLeft(2, "0")
                            LVItm = lvwSummary.Items.Add(HexStr)
                            LVItm.SubItems.Add(RockyR2PMBusCommandLDO(Num).Command)
                            'check if command is SMBALERT_MASK
                            If RockyR2PMBusCommandLDO(Num).Command = "SMBALERT_MASK" Then
                                'Default value 1F9E0000000000
                                For StausNum = 0 To 4
                                    'Cannot add - error in .net; need to add then use lvwitm or issue
                                    LVItm = lvwSummary.Items.Add("")
                                    LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                    LVItm.SubItems.Add("")
                                Next
                            Else
                                LVItm.SubItems.Add("")
                            End If

                            LVItm.BackColor = Colour(i)
                            LVItm.SubItems(0).BackColor = Colour(i)
                            LVItm.SubItems(1).BackColor = Colour(i)
                            i = (i + 1) Mod 2
                        End If
                    Next
                End If
            ' Salem shows all six status sub-rows under SMBALERT_MASK, with the same layout as
            ' Acadia.
            Case "Salem"
                For Num = 0 To NoSalemPMBusCommand - 1
                    If SalemPMBusCommand(Num).Type <> "W" Then
                        Dim HexStr As String
                        HexStr = Hex(SalemPMBusCommand(Num).Code).PadLeft(2, "0")
                        LVItm = lvwSummary.Items.Add(HexStr)
                        LVItm.SubItems.Add(SalemPMBusCommand(Num).Command)

                        If SalemPMBusCommand(Num).Command = "SMBALERT_MASK" Then
                            'Default value 1F9E0000000000
                            For StausNum = 0 To 5
                                'Cannot add - error in .net; need to add then use lvwitm or issue
                                LVItm = lvwSummary.Items.Add("")
                                LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                LVItm.SubItems.Add("")
                            Next
                        Else
                            LVItm.SubItems.Add("")
                        End If
                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    End If
                Next
            ' TerminatorR0 has no table of its own here; it reads the Acadia switcher table and
            ' count, so its list matches Acadia's.
            Case "TerminatorR0"
                For Num = 0 To NoAcadiaPMBusCommandSwitcher - 1
                    If AcadiaPMBusCommandSwitcher(Num).Type <> "W" Then
                        Dim HexStr As String
                        HexStr = Hex(AcadiaPMBusCommandSwitcher(Num).Code).PadLeft(2, "0")
                        LVItm = lvwSummary.Items.Add(HexStr)
                        LVItm.SubItems.Add(AcadiaPMBusCommandSwitcher(Num).Command)
                        'check if command is SMBALERT_MASK
                        If AcadiaPMBusCommandSwitcher(Num).Command = "SMBALERT_MASK" Then
                            'Default value 1F9E0000000000
                            For StausNum = 0 To 5
                                'Cannot add - error in .net; need to add then use lvwitm or issue
                                LVItm = lvwSummary.Items.Add("")
                                LVItm.SubItems.Add(SMBALERT_MASK_Status(StausNum))
                                LVItm.SubItems.Add("")
                            Next
                        Else
                            LVItm.SubItems.Add("")
                        End If

                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    End If
                Next
            ' M2 has no SMBALERT_MASK expansion, so each non-"W" entry becomes exactly one row.
            Case "M2"
                For Num = 0 To NoM2PMBusCommand - 1
                    If M2PMBusCommand(Num).Type <> "W" Then
                        Dim HexStr As String
                        HexStr = Hex(M2PMBusCommand(Num).Code).PadLeft(2, "0")
                        LVItm = lvwSummary.Items.Add(HexStr)
                        LVItm.SubItems.Add(M2PMBusCommand(Num).Command)
                        LVItm.SubItems.Add("")
                        LVItm.BackColor = Colour(i)
                        LVItm.SubItems(0).BackColor = Colour(i)
                        LVItm.SubItems(1).BackColor = Colour(i)
                        i = (i + 1) Mod 2
                    End If
                Next
        End Select
    End Sub
#End Region

#Region "Update Status Command"
    '20150409 - Add Disable / Enable Timer
    Public Sub DisableTimer()
        ' While the timer is disabled no Tick fires, so summary, status and button state stay as
        ' they were until EnableTimer is called.
        Timer1.Enabled = False
    End Sub

    Public Sub EnableTimer()
        ' Resumes the periodic Tick calls; the first one comes one interval after enabling, not at
        ' once.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so the refresh calls and the button
    ''' changes below touch controls directly without Invoke.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Summary is refreshed before status, and the PVID/PMBus mode update runs last, on every
        ' tick.
        RefreshSummary()
        RefreshStatus()
        '20140604 added for R1 family - PMBUS_ADDR for Tj,Ta sweep and PMBUS mode
        UpdatePVIDPMBusMode()

        ' When CheckBoardStatus is true the continuous-read button is shown. An orange back colour
        ' on that button is taken to mean continuous reading is on, and single reads are blocked
        ' while it lasts.
        If CheckBoardStatus = True Then
            btnContinuous.Visible = True
            If btnContinuous.BackColor = Color.Orange Then btnReadOnce.Enabled = False Else btnReadOnce.Enabled = True
        Else
            ' With no board status the continuous button is hidden and single reads are always
            ' allowed, so a stale orange state cannot leave Read Once disabled.
            btnContinuous.Visible = False
            btnReadOnce.Enabled = True
        End If
    End Sub

#End Region

#End Region

End Class
