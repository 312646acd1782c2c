''' <summary>
''' Shows a device's register map as a hexadecimal grid in dgvRegisterMap, laid out and coloured
''' according to a family name. The constructor builds the grid in a fixed order: AdjustSize places
''' the grid, AddRegisterMap creates the address column, the data columns and zero-filled rows, and
''' ColorRegmap paints each cell by the address range it falls in. There are two layouts: the four
''' Acadia-type names get 192 rows of eight two-byte cells, and the other six names get 16 rows of
''' sixteen one-byte cells. loadConfig fills the cells from a string buffer indexed by byte address
''' and then repaints them, so it relies on the grid having been built with the same layout. A
''' family name outside the listed ones matches no case anywhere, which leaves the grid without
''' columns or colours.
''' </summary>
Public Class MapViewComparatorUC
    ''' <summary>
    ''' InitializeComponent has to run first because it creates dgvRegisterMap, which every later
    ''' step uses. AddRegisterMap must come before ColorRegmap, because the painters reach cells by
    ''' column and row index, and on an empty grid those cells would not exist yet.
    ''' </summary>
    Sub New(ByVal family As String)
        InitializeComponent()
        AdjustSize(family)
        AddRegisterMap(family)
        ColorRegmap(family)
    End Sub

#Region "Properties"
    ' Declare variable
    Private family As String
#End Region

#Region "Sub Initialization"
    ''' <summary>
    ''' Sets the grid's size and position for each of the two layouts. Any other family name leaves
    ''' the size and position the designer gave the grid.
    ''' </summary>
    Private Sub AdjustSize(ByVal targetFamily As String)
        Select Case targetFamily
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ' Unscaled, the Acadia-type columns total 43 + 8 * 46 = 411 pixels, which fits
                ' inside this 433-pixel-wide grid.
                dgvRegisterMap.Size = New Size(433, 353)
                dgvRegisterMap.Location = New Point(44, 29)
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", "Salem", "Comanche", "Baxter"
                ' Unscaled, the seventeen 28-pixel columns of this layout total 476 pixels, which
                ' fits inside the 500-pixel width.
                dgvRegisterMap.Size = New Size(500, 360)
                dgvRegisterMap.Location = New Point(4, 21)
        End Select
    End Sub

    ''' <summary>
    ''' Builds the empty grid: one address column named Base16, then the data columns, then one row
    ''' per 16-byte block, with every data cell seeded with zeros as wide in hex digits as the
    ''' cell's value. Acadia-type families get 8 two-byte columns and 192 rows. The other families
    ''' get 16 one-byte columns and 16 rows. An unknown family adds nothing.
    ''' </summary>
    Private Sub AddRegisterMap(ByVal targetfamily As String)
        Dim col_nb As Integer
        Dim col_nb_value As Integer
        Dim row_nb As Integer

        ' One variable is reused for every column. Each pass assigns a fresh
        ' DataGridViewTextBoxColumn and adds it. The header is then set through the same variable,
        ' which still refers to the column just added.
        Dim cocADJUST_ROW As DataGridViewTextBoxColumn

        Select Case targetfamily
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ' Add columns
                cocADJUST_ROW = New DataGridViewTextBoxColumn
                ' Widths are written in unscaled pixels and multiplied by GlobalVariables.Xscale,
                ' just as row heights are multiplied by Yscale, so the sizes follow the scale
                ' factors held there.
                cocADJUST_ROW.Width = 43 * GlobalVariables.Xscale
                cocADJUST_ROW.SortMode = DataGridViewColumnSortMode.NotSortable
                ' Column 0 holds the row's base address, which is why the seeding, colouring and
                ' loading code all start data columns at index 1.
                cocADJUST_ROW.Name = "Base16"
                dgvRegisterMap.Columns.Add(cocADJUST_ROW)
                cocADJUST_ROW.HeaderText = ""

                ' Step 2 gives col_nb values of 0, 2, 4 and so on up to 14, which makes eight
                ' columns. Each column shows the two-byte word at that even offset within a
                ' 16-byte row. The name uses the even offset, so the fourth column is A6.
                For col_nb = 0 To 14 Step 2
                    cocADJUST_ROW = New DataGridViewTextBoxColumn
                    cocADJUST_ROW.SortMode = DataGridViewColumnSortMode.NotSortable
                    cocADJUST_ROW.Width = 46 * GlobalVariables.Xscale
                    cocADJUST_ROW.Name = "A" & col_nb.ToString
                    dgvRegisterMap.Columns.Add(cocADJUST_ROW)
                    ' The header lists the odd (high) byte offset before the even one: col_nb 0
                    ' gives "1:0" and col_nb 14 gives "F:E". This matches loadConfig, which builds
                    ' each cell from the odd-offset buffer entry followed by the even one.
                    cocADJUST_ROW.HeaderText = Hex(col_nb + 1) & ":" & Hex(col_nb)
                    cocADJUST_ROW.HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Next

                ' Add rows
                For row_nb = 0 To 191
                    ' Rows.Add with a single value fills only the Base16 column. The label is the
                    ' row's first byte address in hex, padded to four digits: row 0 gives "0000",
                    ' row 1 gives "0010", and row 191 gives 3056, shown as "0BF0".
                    dgvRegisterMap.Rows.Add(Hex(row_nb * 16).PadLeft(4, "0"))
                    ' Every row gets the same height, 20 unscaled pixels multiplied by
                    ' GlobalVariables.Yscale.
                    dgvRegisterMap.Rows(row_nb).Height = 20 * GlobalVariables.Yscale
                Next

                ' Dresser les lignes et colonnes
                dgvRegisterMap.Columns(0).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
                ' The address column is bold and centred, while the data cells are centred through
                ' the row style set below.
                dgvRegisterMap.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Centring is set row by row. Each of the eight data cells (columns 1 to 8) is
                ' seeded with "0000", four hex digits for one two-byte word, until loadConfig
                ' writes real values.
                For row_nb = 0 To 191
                    dgvRegisterMap.Rows(row_nb).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    For col_nb_value = 1 To 8
                        dgvRegisterMap.Item(col_nb_value, row_nb).Value = "0000"
                    Next
                Next
            ' In this layout each cell is one byte, so a row covers 16 consecutive addresses and
            ' the 16 rows cover addresses 0 to 255.
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", "Salem", "Comanche", "Baxter"
                ' Building board with 16 rows
                ' Each rows contains 16 coms

                ' Add columns
                cocADJUST_ROW = New DataGridViewTextBoxColumn
                ' The address column has the same width as the data columns, because its labels
                ' are only two hex digits.
                cocADJUST_ROW.Width = 28 * GlobalVariables.Xscale
                cocADJUST_ROW.SortMode = DataGridViewColumnSortMode.NotSortable
                cocADJUST_ROW.Name = "Base16"
                dgvRegisterMap.Columns.Add(cocADJUST_ROW)
                cocADJUST_ROW.HeaderText = ""
                ' col_nb is the byte offset within the row. The header shows it in hex and the
                ' name in decimal, so col_nb 12 gets the header "C" and the name "A12".
                For col_nb = 0 To 15
                    cocADJUST_ROW = New DataGridViewTextBoxColumn
                    cocADJUST_ROW.SortMode = DataGridViewColumnSortMode.NotSortable
                    cocADJUST_ROW.Width = 28 * GlobalVariables.Xscale
                    cocADJUST_ROW.Name = "A" & col_nb.ToString
                    dgvRegisterMap.Columns.Add(cocADJUST_ROW)
                    cocADJUST_ROW.HeaderText = Hex(col_nb)
                    cocADJUST_ROW.HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Bold)
                Next

                ' Add rows
                For row_nb = 0 To 15
                    ' The base address is padded to two hex digits: row 0 gives "00", row 1 gives
                    ' "10", and row 15 gives 240, shown as "F0".
                    dgvRegisterMap.Rows.Add(Hex(row_nb * 16).PadLeft(2, "0"))
                    dgvRegisterMap.Rows(row_nb).Height = 20 * GlobalVariables.Yscale
                Next

                ' Dresser les lignes et colonnes
                dgvRegisterMap.Columns(0).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
                dgvRegisterMap.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Each row is centred, and all 16 data cells (indexes 1 to 16) are seeded with
                ' "00", two hex digits for one byte.
                For row_nb = 0 To 15
                    dgvRegisterMap.Rows(row_nb).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    For col_nb_value = 1 To 16
                        dgvRegisterMap.Item(col_nb_value, row_nb).Value = "00"
                    Next
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Chooses the painter for the exact family name. Unlike the size and layout steps, each name
    ''' has its own method, because each reads its range limits from a different register list. A
    ''' name with no case paints nothing. This runs from the constructor and again at the end of
    ''' loadConfig.
    ''' </summary>
    Private Sub ColorRegmap(ByVal targetFamily As String)
        Select Case targetFamily
            Case "Acadia"
                ColorRegMapAcadia()
            Case "AcadiaR1"
                ColorRegMapAcadiaR1()
            Case "AcadiaR2"
                ColorRegMapAcadiaR2()
            Case "AcadieR0"
                ColorRegMapAcadieR0()
            Case "Baxter"
                colorRegMapBaxter()
            Case "Comanche"
                colorRegMapComanche()
            Case "Manhattan"
                colorRegMapManhattan()
            Case "ManhattanSVID"
                colorRegMapManhattanSVID()
            Case "ManhattanSVIDR1"
                colorRegMapManhattanSVIDR1()
            Case "Salem"
                colorRegMapSalem()
        End Select
    End Sub

    ''' <summary>
    ''' Paints the Acadia grid in two parts. Rows 0 to 63 form one address block with configuration,
    ''' trim, user, read-only, read/write and user read-only ranges. Rows 64 to 127 and rows 128 to
    ''' 191 form two more blocks that use the Loop ranges. Every data cell gets a colour, but only
    ''' cells inside a named range or above address 255 get a tooltip.
    ''' </summary>
    Private Sub ColorRegMapAcadia()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer
        Dim loop_nb As Integer

        For row_nb = 0 To 63
            For col_nb = 1 To 8
                ' Example: row 2, column 3 gives 2 * 16 + (3 - 1) * 2 = 36. Because col_nb runs 1 to 8,
                ' only the even offsets 0 to 14 of each 16 are produced.
                reg_nb = row_nb * 16 + (col_nb - 1) * 2
                ' Cases are tested top to bottom and the first match wins. Each "Is <" case
                ' therefore sees only addresses past the previous range's end and before the next
                ' range's start, and those gap addresses turn WhiteSmoke with no tooltip. This
                ' works only while the Start and End limits rise in the order listed.
                Select Case reg_nb
                    ' The configuration range has no start check, so every address from 0 up to
                    ' ComCnfgEnd is painted Aquamarine.
                    Case Is <= AcadiaRegisterList.Acadia.ComCnfgEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Aquamarine
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Configuration Registers"
                    Case Is < AcadiaRegisterList.Acadia.ComTrimStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaRegisterList.Acadia.ComTrimEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Trim Registers"
                    Case Is < AcadiaRegisterList.Acadia.ComUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaRegisterList.Acadia.ComUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "User Registers"
                    Case Is < AcadiaRegisterList.Acadia.ComROStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaRegisterList.Acadia.ComROEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Read Only Registers"
                    Case Is < AcadiaRegisterList.Acadia.ComRWStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaRegisterList.Acadia.ComRWEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Read/Write Registers"
                    Case Is < AcadiaRegisterList.Acadia.ComUserROStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    ' BurlyWood is shared with the read-only range, and LightSteelBlue is shared
                    ' by read/write and PMBus cells. Only the tooltip tells those cells apart.
                    Case Is <= AcadiaRegisterList.Acadia.ComUserROEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "User Read Only Registers"
                    ' Addresses after the user read-only range, up to 255, are painted as gap. For
                    ' example, row 15, column 8 gives 15 * 16 + 7 * 2 = 254.
                    Case Is <= 255
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    ' Every address above 255 lands here. In this block that means row 16 onward,
                    ' since row 16, column 1 gives 256, up to 63 * 16 + 14 = 1022 for the last
                    ' cell.
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "PMBus Registers"
                End Select
            Next col_nb
        Next row_nb

        ' loop_nb 1 and 2 paint the same pattern, offset by 64 rows. For example, loop_nb 2 and
        ' row_nb 5 write grid row 133 with reg_nb 80, 82 ... 94. reg_nb comes from the row within the
        ' block, so both blocks get identical colours.
        For loop_nb = 1 To 2
            ' The row index loop_nb * 64 + row_nb reaches at most 2 * 64 + 63 = 191, which is the
            ' last row AddRegisterMap creates, so the three 64-row blocks fill the grid exactly.
            For row_nb = 0 To 63
                For col_nb = 1 To 8
                    reg_nb = row_nb * 16 + (col_nb - 1) * 2
                    Select Case reg_nb
                        ' Unlike the first block, there is no configuration case here: everything
                        ' from address 0 up to LoopTrimEnd is painted as trim.
                        Case Is <= AcadiaRegisterList.Acadia.LoopTrimEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.Khaki
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Trim Registers"
                        Case Is < AcadiaRegisterList.Acadia.LoopUserStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaRegisterList.Acadia.LoopUserEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.PeachPuff
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "User Registers"
                        Case Is < AcadiaRegisterList.Acadia.LoopROStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaRegisterList.Acadia.LoopROEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.BurlyWood
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Read Only Registers"
                        Case Is < AcadiaRegisterList.Acadia.LoopRWStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaRegisterList.Acadia.LoopRWEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Read/Write Registers"
                        ' The tail matches the first block: addresses up to 255 that fit no range
                        ' are gap, and everything above 255 is PMBus in LightSteelBlue.
                        Case Is <= 255
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Else
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "PMBus Registers"
                    End Select
                Next col_nb
            Next row_nb
        Next loop_nb

    End Sub

    ''' <summary>
    ''' Uses the same two-part painting as ColorRegMapAcadia, but reads every limit from
    ''' AcadiaR1RegisterList.AcadiaR1. A change to colours or tooltips has to be repeated in all
    ''' four Acadia-type painters to keep them consistent.
    ''' </summary>
    Private Sub ColorRegMapAcadiaR1()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer
        Dim loop_nb As Integer

        For row_nb = 0 To 63
            For col_nb = 1 To 8
                reg_nb = row_nb * 16 + (col_nb - 1) * 2
                Select Case reg_nb
                    Case Is <= AcadiaR1RegisterList.AcadiaR1.ComCnfgEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Aquamarine
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Configuration Registers"
                    Case Is < AcadiaR1RegisterList.AcadiaR1.ComTrimStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR1RegisterList.AcadiaR1.ComTrimEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Trim Registers"
                    Case Is < AcadiaR1RegisterList.AcadiaR1.ComUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR1RegisterList.AcadiaR1.ComUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "User Registers"
                    Case Is < AcadiaR1RegisterList.AcadiaR1.ComROStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR1RegisterList.AcadiaR1.ComROEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Read Only Registers"
                    Case Is < AcadiaR1RegisterList.AcadiaR1.ComRWStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR1RegisterList.AcadiaR1.ComRWEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Read/Write Registers"
                    Case Is < AcadiaR1RegisterList.AcadiaR1.ComUserROStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR1RegisterList.AcadiaR1.ComUserROEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "User Read Only Registers"
                    Case Is <= 255
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "PMBus Registers"
                End Select
            Next col_nb
        Next row_nb

        ' Paints the second and third 64-row blocks from the AcadiaR1 Loop limits, placing block
        ' rows as in ColorRegMapAcadia.
        For loop_nb = 1 To 2
            For row_nb = 0 To 63
                For col_nb = 1 To 8
                    reg_nb = row_nb * 16 + (col_nb - 1) * 2
                    Select Case reg_nb
                        Case Is <= AcadiaR1RegisterList.AcadiaR1.LoopTrimEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.Khaki
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Trim Registers"
                        Case Is < AcadiaR1RegisterList.AcadiaR1.LoopUserStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR1RegisterList.AcadiaR1.LoopUserEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.PeachPuff
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "User Registers"
                        Case Is < AcadiaR1RegisterList.AcadiaR1.LoopROStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR1RegisterList.AcadiaR1.LoopROEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.BurlyWood
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Read Only Registers"
                        Case Is < AcadiaR1RegisterList.AcadiaR1.LoopRWStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR1RegisterList.AcadiaR1.LoopRWEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Read/Write Registers"
                        Case Is <= 255
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Else
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "PMBus Registers"
                    End Select
                Next col_nb
            Next row_nb
        Next loop_nb

    End Sub

    ''' <summary>
    ''' Uses the same two-part painting, with every limit read from AcadiaR2RegisterList.AcadiaR2.
    ''' </summary>
    Private Sub ColorRegMapAcadiaR2()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer
        Dim loop_nb As Integer

        For row_nb = 0 To 63
            For col_nb = 1 To 8
                reg_nb = row_nb * 16 + (col_nb - 1) * 2
                Select Case reg_nb
                    Case Is <= AcadiaR2RegisterList.AcadiaR2.ComCnfgEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Aquamarine
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Configuration Registers"
                    Case Is < AcadiaR2RegisterList.AcadiaR2.ComTrimStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2RegisterList.AcadiaR2.ComTrimEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Trim Registers"
                    Case Is < AcadiaR2RegisterList.AcadiaR2.ComUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2RegisterList.AcadiaR2.ComUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "User Registers"
                    Case Is < AcadiaR2RegisterList.AcadiaR2.ComROStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2RegisterList.AcadiaR2.ComROEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Read Only Registers"
                    Case Is < AcadiaR2RegisterList.AcadiaR2.ComRWStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2RegisterList.AcadiaR2.ComRWEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Read/Write Registers"
                    Case Is < AcadiaR2RegisterList.AcadiaR2.ComUserROStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2RegisterList.AcadiaR2.ComUserROEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "User Read Only Registers"
                    Case Is <= 255
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "PMBus Registers"
                End Select
            Next col_nb
        Next row_nb

        ' Paints rows 64 to 191 from the AcadiaR2 Loop limits, with both blocks getting identical
        ' colours.
        For loop_nb = 1 To 2
            For row_nb = 0 To 63
                For col_nb = 1 To 8
                    reg_nb = row_nb * 16 + (col_nb - 1) * 2
                    Select Case reg_nb
                        Case Is <= AcadiaR2RegisterList.AcadiaR2.LoopTrimEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.Khaki
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Trim Registers"
                        Case Is < AcadiaR2RegisterList.AcadiaR2.LoopUserStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR2RegisterList.AcadiaR2.LoopUserEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.PeachPuff
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "User Registers"
                        Case Is < AcadiaR2RegisterList.AcadiaR2.LoopROStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR2RegisterList.AcadiaR2.LoopROEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.BurlyWood
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Read Only Registers"
                        Case Is < AcadiaR2RegisterList.AcadiaR2.LoopRWStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR2RegisterList.AcadiaR2.LoopRWEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Read/Write Registers"
                        Case Is <= 255
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Else
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "PMBus Registers"
                    End Select
                Next col_nb
            Next row_nb
        Next loop_nb

    End Sub

    ''' <summary>
    ''' Uses the same two-part painting, with limits read from AcadieR0RegisterList.AcadieR0. The
    ''' name is spelled exactly as in the "AcadieR0" case labels that select it.
    ''' </summary>
    Private Sub ColorRegMapAcadieR0()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer
        Dim loop_nb As Integer

        For row_nb = 0 To 63
            For col_nb = 1 To 8
                reg_nb = row_nb * 16 + (col_nb - 1) * 2
                Select Case reg_nb
                    Case Is <= AcadieR0RegisterList.AcadieR0.ComCnfgEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Aquamarine
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Configuration Registers"
                    Case Is < AcadieR0RegisterList.AcadieR0.ComTrimStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadieR0RegisterList.AcadieR0.ComTrimEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Trim Registers"
                    Case Is < AcadieR0RegisterList.AcadieR0.ComUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadieR0RegisterList.AcadieR0.ComUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "User Registers"
                    Case Is < AcadieR0RegisterList.AcadieR0.ComROStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadieR0RegisterList.AcadieR0.ComROEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Read Only Registers"
                    Case Is < AcadieR0RegisterList.AcadieR0.ComRWStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadieR0RegisterList.AcadieR0.ComRWEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "Read/Write Registers"
                    Case Is < AcadieR0RegisterList.AcadieR0.ComUserROStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadieR0RegisterList.AcadieR0.ComUserROEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "User Read Only Registers"
                    Case Is <= 255
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.WhiteSmoke
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(col_nb, row_nb).ToolTipText = "PMBus Registers"
                End Select
            Next col_nb
        Next row_nb

        ' Paints rows 64 to 191 from the AcadieR0 Loop limits, in the same way as the other
        ' Acadia-type painters.
        For loop_nb = 1 To 2
            For row_nb = 0 To 63
                For col_nb = 1 To 8
                    reg_nb = row_nb * 16 + (col_nb - 1) * 2
                    Select Case reg_nb
                        Case Is <= AcadieR0RegisterList.AcadieR0.LoopTrimEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.Khaki
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Trim Registers"
                        Case Is < AcadieR0RegisterList.AcadieR0.LoopUserStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadieR0RegisterList.AcadieR0.LoopUserEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.PeachPuff
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "User Registers"
                        Case Is < AcadieR0RegisterList.AcadieR0.LoopROStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadieR0RegisterList.AcadieR0.LoopROEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.BurlyWood
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Read Only Registers"
                        Case Is < AcadieR0RegisterList.AcadieR0.LoopRWStart
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadieR0RegisterList.AcadieR0.LoopRWEnd
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "Read/Write Registers"
                        Case Is <= 255
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.WhiteSmoke
                        Case Else
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(col_nb, loop_nb * 64 + row_nb).ToolTipText = "PMBus Registers"
                    End Select
                Next col_nb
            Next row_nb
        Next loop_nb

    End Sub

    ''' <summary>
    ''' Paints the 16 by 16 one-byte grid from the ManhattanRegisterList.Manhattan limits. The
    ''' painters for this layout set only BackColor, never a tooltip, and they test inclusive "To"
    ''' ranges instead of the chain of gap checks used for Acadia.
    ''' </summary>
    Private Sub colorRegMapManhattan()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer
        Dim num_vid As Integer

        For row_nb = 0 To 15
            For col_nb = 1 To 16
                ' The address is the row times 16 plus the zero-based column offset. For example,
                ' row 3, column 5 gives 3 * 16 + 4 = 52, and the whole grid covers addresses 0 to
                ' 255.
                reg_nb = row_nb * 16 + col_nb - 1
                Select Case reg_nb
                    ' Everything from address 0 up to just below MtpUserStart is painted Khaki.
                    Case Is < ManhattanRegisterList.Manhattan.MtpUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                    ' Each "To" range includes both of its ends. An address inside two ranges
                    ' takes the colour of the first one listed, and an address in none falls
                    ' through to White in Case Else.
                    Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                    Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightBlue
                    Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                    Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.White
                End Select
            Next col_nb
        Next row_nb

    End Sub

    ''' <summary>
    ''' Works the same way as colorRegMapManhattan, with the limits read from
    ''' ManhattanSVIDRegisterList.ManhattanSVID.
    ''' </summary>
    Private Sub colorRegMapManhattanSVID()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer
        Dim num_vid As Integer

        For row_nb = 0 To 15
            For col_nb = 1 To 16
                reg_nb = row_nb * 16 + col_nb - 1
                Select Case reg_nb
                    Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                    Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                    Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightBlue
                    Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                    Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.White
                End Select
            Next col_nb
        Next row_nb

    End Sub

    ''' <summary>
    ''' Works the same way as colorRegMapManhattan, with the limits read from
    ''' ManhattanSVIDR1RegisterList.ManhattanSVIDR1.
    ''' </summary>
    Private Sub colorRegMapManhattanSVIDR1()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer
        Dim num_vid As Integer

        For row_nb = 0 To 15
            For col_nb = 1 To 16
                reg_nb = row_nb * 16 + col_nb - 1
                Select Case reg_nb
                    Case Is < ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                    Case ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpUserStart To ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                    Case ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpMfrStart To ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpMfrEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightBlue
                    Case ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpReadOnlyStart To ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpReadOnlyEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                    Case ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpReadWriteStart To ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MtpReadWriteEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.White
                End Select
            Next col_nb
        Next row_nb

    End Sub

    ''' <summary>
    ''' Works the same way as colorRegMapManhattan, with the limits read from
    ''' SalemRegisterList.Salem.
    ''' </summary>
    Private Sub colorRegMapSalem()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer

        For row_nb = 0 To 15
            For col_nb = 1 To 16
                reg_nb = row_nb * 16 + col_nb - 1
                Select Case reg_nb
                    Case Is < SalemRegisterList.Salem.MtpUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                    Case SalemRegisterList.Salem.MtpUserStart To SalemRegisterList.Salem.MtpUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                    Case SalemRegisterList.Salem.MtpMfrStart To SalemRegisterList.Salem.MtpMfrEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightBlue
                    Case SalemRegisterList.Salem.MtpReadOnlyStart To SalemRegisterList.Salem.MtpReadOnlyEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                    Case SalemRegisterList.Salem.MtpReadWriteStart To SalemRegisterList.Salem.MtpReadWriteEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.White
                End Select
            Next col_nb
        Next row_nb

    End Sub

    ''' <summary>
    ''' Works the same way as colorRegMapManhattan, with the limits read from
    ''' BaxterRegisterList.Baxter.
    ''' </summary>
    Private Sub colorRegMapBaxter()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer

        For row_nb = 0 To 15
            For col_nb = 1 To 16
                reg_nb = row_nb * 16 + col_nb - 1
                Select Case reg_nb
                    Case Is < BaxterRegisterList.Baxter.MtpUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                    Case BaxterRegisterList.Baxter.MtpUserStart To BaxterRegisterList.Baxter.MtpUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                    Case BaxterRegisterList.Baxter.MtpMfrStart To BaxterRegisterList.Baxter.MtpMfrEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightBlue
                    Case BaxterRegisterList.Baxter.MtpReadOnlyStart To BaxterRegisterList.Baxter.MtpReadOnlyEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                    Case BaxterRegisterList.Baxter.MtpReadWriteStart To BaxterRegisterList.Baxter.MtpReadWriteEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.White
                End Select
            Next col_nb
        Next row_nb

    End Sub

    ''' <summary>
    ''' Works the same way as colorRegMapManhattan, with the limits read from
    ''' ComancheRegisterList.Comanche.
    ''' </summary>
    Private Sub colorRegMapComanche()
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim reg_nb As Integer

        For row_nb = 0 To 15
            For col_nb = 1 To 16
                reg_nb = row_nb * 16 + col_nb - 1
                Select Case reg_nb
                    Case Is < ComancheRegisterList.Comanche.MtpUserStart
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.Khaki
                    Case ComancheRegisterList.Comanche.MtpUserStart To ComancheRegisterList.Comanche.MtpUserEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.PeachPuff
                    Case ComancheRegisterList.Comanche.MtpMfrStart To ComancheRegisterList.Comanche.MtpMfrEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightBlue
                    Case ComancheRegisterList.Comanche.MtpReadOnlyStart To ComancheRegisterList.Comanche.MtpReadOnlyEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.BurlyWood
                    Case ComancheRegisterList.Comanche.MtpReadWriteStart To ComancheRegisterList.Comanche.MtpReadWriteEnd
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.LightSteelBlue
                    Case Else
                        dgvRegisterMap.Item(col_nb, row_nb).Style.BackColor = Color.White
                End Select
            Next col_nb
        Next row_nb

    End Sub

#End Region

#Region "Sub loadConfig"
    ''' <summary>
    ''' Copies configBuffer entries into the data cells and then repaints through ColorRegmap. The
    ''' buffer is indexed by byte address. For Acadia-type families it needs at least 3072 entries
    ''' (the last index is 191 * 16 + 7 * 2 + 1 = 3071), and for the others it needs 256; a shorter
    ''' array throws IndexOutOfRangeException. targetfamily must give the same layout the control
    ''' was built with, because the loops assume those rows and columns exist.
    ''' </summary>
    Public Sub loadConfig(ByVal targetfamily As String, ByVal configBuffer() As String)
        Dim dataString As String
        Dim col_nb As Integer
        Dim row_nb As Integer
        Dim config As Integer = 0
        Select Case targetfamily
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ' All 192 rows are filled, which covers the first block and both Loop blocks.
                For row_nb = 0 To 191
                    For col_nb = 0 To 7
                        ' Each word cell joins two buffer entries, odd address first: row 1,
                        ' col_nb 0 reads configBuffer(17) & configBuffer(16), which matches the
                        ' "1:0" header. The strings are joined as they are, so one two-digit entry
                        ' per byte yields the four-digit width seeded by AddRegisterMap.
                        dataString = configBuffer(row_nb * 16 + col_nb * 2 + 1) & configBuffer(row_nb * 16 + col_nb * 2)
                        dgvRegisterMap.Item(col_nb + 1, row_nb).Value = dataString
                    Next col_nb
                Next row_nb
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", "Salem", "Comanche", "Baxter"
                For row_nb = 0 To 15
                    For col_nb = 1 To 16
                        ' Here col_nb runs from 1 to 16 and the index subtracts 1, so column 1
                        ' holds address row * 16. Joining with "" turns a Nothing entry into an
                        ' empty string, so the cell never receives Nothing as its value.
                        dataString = configBuffer(row_nb * 16 + col_nb - 1) & ""
                        dgvRegisterMap.Item(col_nb, row_nb).Value = dataString
                    Next col_nb
                Next row_nb
        End Select
        ' Repainting sets the family's colours again over the loaded grid. It changes only styles
        ' and tooltips and leaves the values just written in place.
        ColorRegmap(targetfamily)
    End Sub
#End Region

End Class
