Imports System.Management
Imports ElviNex.GlobalDelegates
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Numerics
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes every status panel from the values already held in Device and rebuilds
    ''' TotalOutputPower. Each card goes to the case whose Family string it matches. A family not
    ''' listed here leaves its panel as it was and adds no power.
    ''' </summary>
    Private Sub UpdateBoardStatus()
        ' FaultStr lists the names of the set flags, each followed by a space. For example,
        ' characters 0 and 3 set give "OTP UVP ".
        Dim FaultStr As String, strTmp As String
        ' Entry i of each fault table names the flag in character i of the Byte2Bin string of
        ' FailCode, counted from the left. The tables differ in length. A decode loop must never
        ' run past its table's last index. Characters beyond a short table are never listed.
        Dim Manhattan_FaultCode() As String = {"OTP", "OCP", "OVP", "UVP", "VIN", "3.3V", "PH", "OCS"}
        ' Read only by the Comanche case, in its PMBus branch, where all eight entries are walked.
        ' Its entries match Manhattan_FaultCode name for name, and Comanche's loop 1 exception
        ' reads that table instead. A change made here alone would make Comanche's two branches
        ' name the same character differently.
        Dim Rocky_FaultCode() As String = {"OTP", "OCP", "OVP", "UVP", "VIN", "3.3V", "PH", "OCS"}
        ' Read only by the Katahdin case, which walks indexes 0 to 7, one for each entry here.
        Dim AcadiaR0_R1_FaultCode() As String = {"OTP", "OCP", "OVP", "UVP", "VIN", "3.3V", "PH", "OCS"}
        ' Read by both Manhattan cases, including ManhattanSVID and ManhattanSVIDR1. Their decode
        ' loops run 0 to 4, which reaches exactly this table's five entries.
        Dim Rocky_Switcher_FaultCode() As String = {"OTP", "OCP", "OVP", "UVP", "VIN"}
        ' Read only by the Rocky and RockyR2 case, which walks indexes 0 to 5, one for each entry
        ' here.
        Dim Comanche_FaultCode() As String = {"OTP", "OCP", "OVP", "UVP", "VIN", "3.3V"}
        ' Read by the Acadia family case and by the AcadieR0 case, each over indexes 0 to 5. Its
        ' entries are the same as those of Comanche_FaultCode.
        Dim Baxter_FaultCode() As String = {"OTP", "OCP", "OVP", "UVP", "VIN", "3.3V"}
        ' Read only by the Meldara and MeldaraB case, over indexes 0 to 4.
        Dim Salem_Katahdin_FaultCode() As String = {"OTP", "OCP", "OVP", "UVP", "VIN"}
        ' Read only by the M2 case, in both its PMBus branch and its loop 1 exception. Entries 0
        ' to 5 match the other tables, and only its last two names differ from the other
        ' eight-entry tables.
        Dim M2_FaultCode() As String = {"OTP", "OCP", "OVP", "UVP", "VIN", "3.3V", "VSD", "CRC"}
        ' Colours used throughout: blue means data was read, and dark blue means no data. Green
        ' means no fault. Orange means only StatusWord is above zero. Red means FailCode is above
        ' zero. Gray means the state could not be read.
        Dim ColorBlue As Color = Color.FromArgb(83, 143, 213)
        ' Blue and dark blue are written to the BackColor of the card label and of each loop
        ' panel. Green, red, gray and Color.Orange go to a loop's TitleColor instead. Panel colour
        ' and title colour are therefore set separately and can differ, for example a blue panel
        ' under a red title.
        Dim ColorDarkBlue As Color = Color.FromArgb(0, 59, 126)
        Dim ColorGreen As Color = Color.FromArgb(82, 255, 82)
        Dim ColorRed As Color = Color.FromArgb(255, 82, 82)
        ' Gray also marks loops that a multi-loop case does not show at all, such as a Rocky loop
        ' that is disabled or hidden by CombinedCD. The single-loop cases use it when the bus
        ' state leaves nothing to decode.
        Dim ColorGray As Color = Color.FromArgb(170, 170, 170)

        ' bLoopOn records whether any loop of the current card showed readings, and it decides the
        ' card title colour. Every case resets it at the end, so it never carries over to the next
        ' card.
        Dim bLoopOn As Boolean = False
        ' Card selects both the readings in Device and the matching panel in DeviceStatus, so the
        ' two arrays must be kept in the same card order.
        Dim Card As Integer
        ' Loop_Renamed plays the same part for LoopNumber in Device and LoopStatus in
        ' DeviceStatus. Each For in the multi-loop cases sets it afresh, so no value carries from
        ' one pass or card to the next. With NumberOfLoops at 0, those loops do not run and the
        ' card label ends dark blue.
        Dim Loop_Renamed As Integer

        ' The total is rebuilt from zero on each call. Only loops whose readings are shown add
        ' Vout times Iout, so loops showing placeholders contribute nothing.
        TotalOutputPower = 0

        ' Any exception jumps to the empty Catch. Causes include CInt on a non-hex register string
        ' and a Substring past the end of a short string. The remaining cards are then not
        ' refreshed, nothing is reported, and TotalOutputPower keeps the partial sum reached so
        ' far.
        Try

            ' Device and DeviceStatus are indexed by the same Card number, so both must hold at
            ' least TotalDevice entries. With TotalDevice at 0 the body never runs and the total
            ' stays 0.
            For Card = 0 To TotalDevice - 1
                ' Family is read once per card here. Cases that join several names under one
                ' label, such as Rocky and RockyR2 or Acadia and AcadiaR2, test Family again
                ' inside when the names need different handling.
                Select Case Device(Card).Family
                    ' Only loop 0 is refreshed for Manhattan. NumberOfLoops is not read, so this
                    ' case never writes the panel of any other loop index.
                    Case "Manhattan"
                        ' Only a PMBusOK value of 2 counts as readable. Any other value shows
                        ' placeholder text, a dark-blue panel and power off.
                        If Device(Card).LoopNumber(0).PMBusOK = 2 Then
                            ' LoopNumber(n)(k) holds readings in a fixed order: 0 input voltage, 1
                            ' input current, 2 output voltage, 3 output current, 4 temperature, 5
                            ' supply voltage. "#0.0" turns 12.04 into "12.0" and "0.000" turns 1.8
                            ' into "1.800". "##0.00" turns 0.5 into "0.50" and "##0" rounds 45.6
                            ' to "46".
                            DeviceStatus(Card).LoopStatus(0).Vin = Format(Device(Card).LoopNumber(0)(0), "#0.0") + "V"
                            ' This family has no input-current reading. The text stays blank and
                            ' the unsupported image is shown in its place.
                            DeviceStatus(Card).LoopStatus(0).Iin = ""
                            DeviceStatus(Card).LoopStatus(0).IinImage = My.Resources.BoardStatusUnsupportedA
                            DeviceStatus(Card).LoopStatus(0).Vout = Format(Device(Card).LoopNumber(0)(2), "0.000") + "V"
                            DeviceStatus(Card).LoopStatus(0).Iout = Format(Device(Card).LoopNumber(0)(3), "##0.00") + "A"
                            DeviceStatus(Card).LoopStatus(0).Temp = Format(Device(Card).LoopNumber(0)(4), "##0") + "°C"

                            ' Output power is Vout times Iout. For example, 1.8 V at 10 A adds 18
                            ' W. Input values are not part of the total.
                            TotalOutputPower += Device(Card).LoopNumber(0)(2) * Device(Card).LoopNumber(0)(3)
                            ' In the single-loop cases the card label colour is set directly from
                            ' loop 0's state, together with the panel, instead of through bLoopOn.
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                            DeviceStatus(Card).LoopStatus(0).BackColor = ColorBlue
                            ' PMBus OPERATION holds its on/off command in bit 7. For a byte value,
                            ' a test above &H7F checks exactly that bit: &H80 and &HC0 show on,
                            ' while &H40 shows off.
                            If (Device(Card).LoopNumber(0).Operation > &H7F) Then
                                DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOn
                            Else
                                DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOff
                            End If
                            ' Red takes precedence over orange. STATUS_WORD is consulted only when
                            ' FailCode is zero or I2C is not at 2.
                            If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(0).FailCode > 0) Then
                                ' TitleColor belongs to the loop panel and is separate from the
                                ' lblTitle.BackColor set above, so a blue card label can sit over
                                ' a red loop title.
                                DeviceStatus(Card).LoopStatus(0).TitleColor = ColorRed
                                strTmp = Byte2Bin(Device(Card).LoopNumber(0).FailCode)
                                ' FaultStr is shared by every card and loop in this method, so it
                                ' is emptied before each decode. Without this step, names from an
                                ' earlier loop would be carried into this one.
                                FaultStr = ""
                                ' Only the first five characters of the fault string are examined
                                ' here.
                                For i = 0 To 4
                                    If strTmp.Substring(i, 1) = "1" Then
                                        ' With this table, a fault string of "01001000" lists "OCP
                                        ' VIN ". The + binds before the &, so the name is joined
                                        ' first and the space after it. For strings the result is
                                        ' the same either way.
                                        FaultStr = FaultStr + Rocky_Switcher_FaultCode(i) & " "
                                    End If
                                Next
                                ' If FailCode is above zero but every set character lies beyond
                                ' index 4, no name is listed, and the title is red while Fault is
                                ' empty.
                                DeviceStatus(Card).LoopStatus(0).Fault = FaultStr
                            Else
                                ' The orange text "STATUS_WORD " ends in a space, like the flag
                                ' lists, so both read the same in the panel.
                                If (Device(Card).LoopNumber(0).StatusWord > 0) Then
                                    ' Orange uses the library colour Color.Orange, not one of the
                                    ' local ARGB values.
                                    DeviceStatus(Card).LoopStatus(0).TitleColor = Color.Orange
                                    DeviceStatus(Card).LoopStatus(0).Fault = "STATUS_WORD "
                                Else
                                    DeviceStatus(Card).LoopStatus(0).TitleColor = ColorGreen
                                    ' Fault is cleared here so that flag names from an earlier
                                    ' refresh disappear once the loop reports no fault.
                                    DeviceStatus(Card).LoopStatus(0).Fault = ""
                                End If
                            End If
                        Else
                            ' The placeholders put a space before the unit, but live readings do
                            ' not. A reading shows as "12.0V" and a placeholder as "-.- V".
                            DeviceStatus(Card).LoopStatus(0).Vin = "-.- V"
                            DeviceStatus(Card).LoopStatus(0).Iin = ""
                            DeviceStatus(Card).LoopStatus(0).IinImage = My.Resources.BoardStatusUnsupportedA
                            DeviceStatus(Card).LoopStatus(0).Vout = "-.--- V"
                            DeviceStatus(Card).LoopStatus(0).Iout = "-.- A"
                            DeviceStatus(Card).LoopStatus(0).Temp = "- °C"

                            ' Dark blue here marks the card as having no PMBus data. This is
                            ' separate from the I2C fault colours chosen below.
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                            DeviceStatus(Card).LoopStatus(0).BackColor = ColorDarkBlue
                            ' Without PMBus data the power image is always off, whatever Operation
                            ' holds.
                            DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage =
                                My.Resources.PowerOff
                            ' Without PMBus data, only product IDs &H64, &H66 and &H68 still get
                            ' fault colours over I2C. Other products turn gray. When i2cOK is not
                            ' 2, the title colour is left from the previous refresh.
                            If (Device(Card).i2cOK = 2) Then
                                Select Case (Device(Card).ProductID)
                                    Case &H64, &H66, &H68
                                        ' i2cOK was already tested as 2 just above, so in this
                                        ' nested test only FailCode decides between red and the
                                        ' StatusWord check.
                                        If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(0).FailCode > 0) Then
                                            DeviceStatus(Card).LoopStatus(0).TitleColor = ColorRed
                                            strTmp = Byte2Bin(Device(Card).LoopNumber(0).FailCode)
                                            FaultStr = ""
                                            For i = 0 To 4
                                                If strTmp.Substring(i, 1) = "1" Then
                                                    FaultStr = FaultStr + Rocky_Switcher_FaultCode(i) & " "
                                                End If
                                            Next
                                            DeviceStatus(Card).LoopStatus(0).Fault = FaultStr
                                        Else
                                            If (Device(Card).LoopNumber(0).StatusWord > 0) Then
                                                DeviceStatus(Card).LoopStatus(0).TitleColor = Color.Orange
                                                DeviceStatus(Card).LoopStatus(0).Fault =
                                                    "STATUS_WORD "
                                            Else
                                                DeviceStatus(Card).LoopStatus(0).TitleColor = ColorGreen
                                                ' Assigning FaultStr first and then copying it gives
                                                ' the same empty Fault text as assigning ""
                                                ' directly. It also leaves FaultStr empty for the
                                                ' next decode.
                                                FaultStr = ""
                                                DeviceStatus(Card).LoopStatus(0).Fault = FaultStr
                                            End If
                                        End If
                                    Case Else
                                        ' For other product IDs only the title colour changes.
                                        ' Fault is not written, so the text from an earlier
                                        ' refresh stays beside the gray title.
                                        DeviceStatus(Card).LoopStatus(0).TitleColor = ColorGray
                                End Select
                            End If
                        End If

                        ' This family has no supply-voltage reading, so Vcc shows "N/A" in every
                        ' bus state, after either branch above.
                        DeviceStatus(Card).LoopStatus(0).VccImage = My.Resources.BoardStatusUnsupportedA
                        DeviceStatus(Card).LoopStatus(0).Vcc = "N/A"
                        bLoopOn = False

                    ' This case works in three separate steps over loop 0: readings, then panel
                    ' colour and power image, then title colour and faults. Each step tests
                    ' PMBusOK, i2cOK and ProductID again. A change to one condition must be made
                    ' in all three, or the panel will mix states.
                    Case "ManhattanSVID", "ManhattanSVIDR1"
                        ' Unlike the Manhattan case, these families show input current from slot 1
                        ' and do not set IinImage.
                        If Device(Card).LoopNumber(0).PMBusOK = 2 Then
                            DeviceStatus(Card).LoopStatus(0).Vin = Format(Device(Card).LoopNumber(0)(0), "#0.0") + "V"
                            ' Iin here uses "##0.00", while the multi-loop families use "#0.0". So
                            ' 2.5 A reads "2.50A" here and "2.5A" in those families.
                            DeviceStatus(Card).LoopStatus(0).Iin = Format(Device(Card).LoopNumber(0)(1), "##0.00") +
                                "A"
                            DeviceStatus(Card).LoopStatus(0).Vout = Format(Device(Card).LoopNumber(0)(2),
                                                                           "0.000") + "V"
                            DeviceStatus(Card).LoopStatus(0).Iout = Format(Device(Card).LoopNumber(0)(3),
                                                                           "##0.00") +
                                "A"
                            DeviceStatus(Card).LoopStatus(0).Temp = Format(Device(Card).LoopNumber(0)(4), "##0") + "°C"
                            ' Power is added in the PMBus branch and also, for the three listed
                            ' product IDs, in the branch below. A card of this family can
                            ' therefore add power with no PMBus data.
                            TotalOutputPower += Device(Card).LoopNumber(0)(2) *
                                Device(Card).LoopNumber(0)(3)
                        Else
                            ' Without PMBus data, product IDs &H64, &H66 and &H68 still show
                            ' readings and add power. This test does not look at i2cOK. The values
                            ' come from LoopNumber(0) as stored.
                            Select Case (Device(Card).ProductID)
                                Case &H64, &H66, &H68
                                    DeviceStatus(Card).LoopStatus(0).Vin = Format(Device(Card).LoopNumber(0)(0), "#0.0") + "V"
                                    DeviceStatus(Card).LoopStatus(0).Iin = Format(Device(Card).LoopNumber(0)(1), "##0.00") + "A"
                                    DeviceStatus(Card).LoopStatus(0).Vout = Format(Device(Card).LoopNumber(0)(2), "0.000") +
                                        "V"
                                    DeviceStatus(Card).LoopStatus(0).Iout = Format(Device(Card).LoopNumber(0)(3), "##0.00") + "A"
                                    DeviceStatus(Card).LoopStatus(0).Temp = Format(Device(Card).LoopNumber(0)(4), "##0") + "°C"
                                    TotalOutputPower += Device(Card).LoopNumber(0)(2) *
                                        Device(Card).LoopNumber(0)(3)
                                ' Other product IDs without PMBus data show placeholders for every
                                ' reading, Iin included, and add nothing to TotalOutputPower.
                                Case Else
                                    DeviceStatus(Card).LoopStatus(0).Vin = "-.- V"
                                    DeviceStatus(Card).LoopStatus(0).Iin = "-.- A"
                                    DeviceStatus(Card).LoopStatus(0).Vout = "-.--- V"
                                    DeviceStatus(Card).LoopStatus(0).Iout = "-.- A"
                                    DeviceStatus(Card).LoopStatus(0).Temp = "- °C"
                            End Select
                        End If
                        ' Vcc is "N/A" for these families in every bus state.
                        DeviceStatus(Card).LoopStatus(0).Vcc = "N/A"
                        ' This second step decides panel colour and power image from the same
                        ' PMBusOK test as the readings above. ProductID matters only when PMBusOK
                        ' is not 2.
                        If (Device(Card).LoopNumber(0).PMBusOK = 2) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                            DeviceStatus(Card).LoopStatus(0).BackColor = ColorBlue
                            If (Device(Card).LoopNumber(0).Operation > &H7F) Then
                                DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOn
                            Else
                                DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOff
                            End If

                        Else
                            ' When neither PMBusOK nor i2cOK is 2, the panel colour and power
                            ' image are not written. They keep whatever the previous refresh set.
                            If (Device(Card).i2cOK = 2) Then
                                Select Case (Device(Card).ProductID)
                                    Case &H64, &H66, &H68
                                        DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                                        DeviceStatus(Card).LoopStatus(0).BackColor = ColorBlue
                                        ' With PMBus down but I2C up, these three product IDs get
                                        ' a blue panel, and their power image comes from Operation
                                        ' as stored.
                                        If (Device(Card).LoopNumber(0).Operation > &H7F) Then
                                            DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOn
                                        Else
                                            DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOff
                                        End If

                                    Case Else
                                        ' These other products keep the placeholder readings from
                                        ' the first step. Here, with I2C up, they also get a
                                        ' dark-blue panel and power off.
                                        DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                                        DeviceStatus(Card).LoopStatus(0).BackColor = ColorDarkBlue
                                        DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage =
                                            My.Resources.PowerOff
                                End Select
                            End If
                        End If

                        If (Device(Card).LoopNumber(0).PMBusOK = 2) Then
                            ' With PMBus data but i2cOK not at 2, FailCode is not looked at, so
                            ' the title can only be orange or green from StatusWord.
                            If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(0).FailCode > 0) Then
                                DeviceStatus(Card).LoopStatus(0).TitleColor = ColorRed
                                strTmp = Byte2Bin(Device(Card).LoopNumber(0).FailCode)
                                FaultStr = ""
                                For i = 0 To 4
                                    If strTmp.Substring(i, 1) = "1" Then
                                        FaultStr = FaultStr + Rocky_Switcher_FaultCode(i) & " "
                                    End If
                                Next
                                DeviceStatus(Card).LoopStatus(0).Fault = FaultStr
                            Else
                                If (Device(Card).LoopNumber(0).StatusWord > 0) Then
                                    DeviceStatus(Card).LoopStatus(0).TitleColor = Color.Orange
                                    DeviceStatus(Card).LoopStatus(0).Fault = "STATUS_WORD "
                                Else
                                    DeviceStatus(Card).LoopStatus(0).TitleColor = ColorGreen
                                    DeviceStatus(Card).LoopStatus(0).Fault = ""
                                End If
                            End If
                        Else
                            ' Without PMBus data and with I2C at 2, only the three listed product
                            ' IDs are checked for faults, and every other ID turns gray. With I2C
                            ' not at 2, the title colour and fault text stay as they were.
                            If (Device(Card).i2cOK = 2) Then
                                Select Case (Device(Card).ProductID)
                                    Case &H64, &H66, &H68
                                        If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(0).FailCode > 0) Then
                                            DeviceStatus(Card).LoopStatus(0).TitleColor = ColorRed
                                            strTmp = Byte2Bin(Device(Card).LoopNumber(0).FailCode)
                                            FaultStr = ""
                                            For i = 0 To 4
                                                If strTmp.Substring(i, 1) = "1" Then
                                                    FaultStr = FaultStr + Rocky_Switcher_FaultCode(i) & " "
                                                End If
                                            Next
                                            DeviceStatus(Card).LoopStatus(0).Fault = FaultStr
                                        Else
                                            If (Device(Card).LoopNumber(0).StatusWord > 0) Then
                                                DeviceStatus(Card).LoopStatus(0).TitleColor = Color.Orange
                                                DeviceStatus(Card).LoopStatus(0).Fault =
                                                    "STATUS_WORD "
                                            Else
                                                DeviceStatus(Card).LoopStatus(0).TitleColor = ColorGreen
                                                FaultStr = ""
                                                DeviceStatus(Card).LoopStatus(0).Fault = FaultStr
                                            End If
                                        End If
                                    Case Else
                                        DeviceStatus(Card).LoopStatus(0).TitleColor = ColorGray
                                End Select
                            End If
                        End If
                        bLoopOn = False

                    ' Rocky and RockyR2 read DISABLE_OUTPUT from their own register lists but
                    ' decode it the same way. A set character marks a loop as disabled.
                    Case "Rocky", "RockyR2"
                        ' strDisableLoop is filled from this card's register value each time the
                        ' case runs. The decode below reads its characters by loop position.
                        Dim strDisableLoop As String
                        ' Family is tested again here because the two families keep DISABLE_OUTPUT
                        ' in different register lists.
                        If Device(Card).Family = "Rocky" Then
                            ' The string is indexed at 4 minus the loop number. Loop 0 reads
                            ' character 4, the last of five, and loop 4 reads character 0. With
                            ' "00101", loops 0 and 2 count as disabled and the other loops as
                            ' enabled.
                            strDisableLoop = Int2Bin(GetWordRegisterValue(Card, RockyRegisterList.Rocky.DISABLE_OUTPUT), 5)
                        Else
                            strDisableLoop = Int2Bin(GetWordRegisterValue(Card, RockyR2RegisterList.RockyR2.DISABLE_OUTPUT), 5)
                        End If

                        ' The array holds indexes 0 to 4 and the string is read up to character 4.
                        ' NumberOfLoops above 5 would raise an exception and stop the refresh. A
                        ' new array is created for each card, so every loop starts as enabled
                        ' (False).
                        Dim bLoopDisable(4) As Boolean
                        ' This first loop only marks disabled loops. The second loop can then test
                        ' bLoopDisable for any index.
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            If strDisableLoop.Substring(4 - Loop_Renamed, 1) = "1" Then
                                bLoopDisable(Loop_Renamed) = True
                            End If
                        Next
                        ' This second loop writes every field of each loop panel and its title. A
                        ' disabled or hidden loop still gets its title set at the end of each
                        ' pass.
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            ' Index 3 is hidden when CombinedCD is set, because loop 2 then stands
                            ' for C and D together. A hidden or disabled loop shows placeholders
                            ' and gray even when the bus is up. It also adds no power.
                            If (Device(Card).i2cOK = 2 And Not (Loop_Renamed = 3 And Device(Card).CombinedCD) And Not bLoopDisable(Loop_Renamed)) Then
                                ' "0.0" formats Vcc to one decimal, so 5.04 shows as "5.0V". A
                                ' loop can show this value while its other readings are
                                ' placeholders, because only i2cOK gates it.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"
                            End If

                            ' The same three conditions gate the readings, with the loop's PMBusOK
                            ' taking the place of i2cOK. A loop can therefore show Vcc from I2C
                            ' while its PMBus readings are placeholders.
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2 And Not (Loop_Renamed = 3 And Device(Card).CombinedCD) And Not bLoopDisable(Loop_Renamed)) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                ' The last loop of the card has no input-current reading and
                                ' always shows "-.- A", even when PMBus data is present.
                                If (Loop_Renamed < Device(Card).NumberOfLoops - 1) Then
                                    ' "#0.0" keeps one decimal, so 12.34 A shows as "12.3A".
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") + "A"
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                End If

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                ' Iout in this family puts a space before the unit, so 0.5 shows
                                ' as "0.50 A". The single-loop Manhattan cases write "0.50A".
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") + " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                ' Only loops that pass all three conditions add power. A hidden
                                ' index 3 or a disabled loop adds nothing, even when its stored
                                ' readings are not zero.
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                ' One shown loop is enough to turn the card label blue after the
                                ' pass.
                                bLoopOn = True
                                ' The loop panel is coloured here. The card label waits for the
                                ' end of the pass, when bLoopOn is known for all loops.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue

                                ' When character 3 of the Byte2Bin string of OnOffConfig is "0",
                                ' the loop shows on without checking any control. Otherwise
                                ' characters 4 and 5 choose the control that decides, as the case
                                ' comments say. Any other pair, "00" included, shows off.
                                If (Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(3, 1) =
                                    "0") Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOn
                                Else
                                    ' For example, a Byte2Bin string of "00011000" has "1" at
                                    ' character 3 and "10" at characters 4 and 5, so the OPERATION
                                    ' on bit decides. Both Substring calls need the string to have
                                    ' at least six characters.
                                    Select Case Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(4, 2)
                                        Case "10" '(ON_OFF_COMMAND or PIN) No chip_Enable dependance
                                            ' The threshold >= &H80 is the same as the > &H7F used
                                            ' elsewhere.
                                            If (Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "01" '(CHIP_ENABLE) with PMBus
                                            ' ChipEnable alone decides in this case, and Operation
                                            ' is not read.
                                            If (Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "11" '(ON_OFF_COMMAND and CHIP_ENABLE) need both
                                            ' The "11" case needs both the OPERATION on bit and
                                            ' ChipEnable. Either one alone shows off.
                                            If ((Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) And
                                                Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case Else
                                            DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                My.Resources.PowerOff
                                    End Select
                                End If
                                ' Rocky decodes six flag names, so characters 6 and 7 of the fault
                                ' string are never listed.
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    ' The Rocky title colour needs I2C as well as FailCode, even
                                    ' though the readings above were gated on the loop's PMBusOK.
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 5
                                        If strTmp.Substring(i, 1) = "1" Then
                                            ' With this table, "00100100" lists "OVP 3.3V ".
                                            FaultStr = FaultStr + Comanche_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    If (Device(Card).LoopNumber(Loop_Renamed).StatusWord > 0) Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = Color.Orange
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault =
                                            "STATUS_WORD "
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                    End If

                                End If
                            Else
                                ' Vcc is not reset here because it was already set from i2cOK
                                ' before this test.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = "-.- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = "-.--- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = "- °C"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                ' A loop shown with placeholders keeps the Fault text from its
                                ' last refresh, since this branch writes only the title colour.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGray
                            End If
                            ' Titles are reassigned on every refresh, so a change to
                            ' InternalDriver or CombinedCD shows on the next call.
                            Select Case Loop_Renamed
                                Case 0
                                    ' Loop 0 gets " Ext" appended to its LoopText when
                                    ' InternalDriver is False.
                                    If Device(Card).InternalDriver Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Title = Device(Card).LoopNumber(Loop_Renamed).LoopText
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Title = Device(Card).LoopNumber(Loop_Renamed).LoopText & " Ext"
                                    End If
                                Case 1
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Title = Device(Card).LoopNumber(Loop_Renamed).LoopText
                                Case 2
                                    If Device(Card).CombinedCD Then
                                        ' While CombinedCD is set, loop 2 takes the fixed title
                                        ' "Switcher C+D" instead of its LoopText.
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Title = "Switcher C+D"
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Title = Device(Card).LoopNumber(Loop_Renamed).LoopText
                                    End If
                                Case 3
                                    ' With CombinedCD set, index 3 is titled "N/A" because its
                                    ' output is shown under loop 2.
                                    If Device(Card).CombinedCD Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Title = "N/A"
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Title = Device(Card).LoopNumber(Loop_Renamed).LoopText
                                    End If
                                Case 4
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Title = Device(Card).LoopNumber(Loop_Renamed).LoopText
                            End Select
                        Next Loop_Renamed
                        ' The card title is blue if at least one loop showed readings, and dark
                        ' blue if none did.
                        If (bLoopOn) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                        End If
                        bLoopOn = False

                    ' Comanche works in two passes. The first writes readings and Vcc, and the
                    ' second sets colours, power image and faults. Both passes use the same branch
                    ' conditions, which must stay identical.
                    Case "Comanche"
                        ' In both passes, VB's And evaluates every operand, so the CInt in the
                        ' ElseIf runs for each loop whose PMBusOK is not 2, not only for loop 1. A
                        ' Buffer entry that is not hex therefore ends the refresh through the
                        ' Catch, even when only loop 0 lacks PMBus data.
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            ' The ElseIf after this branch still shows loop 1 when its PMBusOK is
                            ' 0. This happens when I2C is at 2 and the LOOPS_CONFIGURATION entry
                            ' of Buffer, read as a hex string, is above 8 in its low five bits.
                            ' Mod binds tighter than the comparison, so the test is (value Mod 32)
                            ' > 8. "2A" gives 42 Mod 32 = 10 and qualifies. "08" gives 8 and does
                            ' not. "FF" gives 31 and does.
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") +
                                    "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                ' bLoopOn is set only in the PMBus branch. A card whose only shown
                                ' loop comes through the loop 1 exception below keeps a dark-blue
                                ' title.
                                bLoopOn = True
                            ElseIf (Loop_Renamed = 1 And CInt("&H" & Device(Card).Buffer(
                                    ComancheRegisterList.Comanche.LOOPS_CONFIGURATION.Address)) Mod 32 > 8 And
                                    Device(Card).LoopNumber(1).PMBusOK = 0 And Device(Card).i2cOK = 2) Then
                                'Special almost dual-phase condition
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                ' In the loop 1 exception the readings come from the same
                                ' LoopNumber(1) slots as in the normal case, and the loop's power
                                ' is added to the total.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") +
                                    "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                            Else
                                ' Loops shown by neither branch add no power. Their colours are
                                ' set in the second pass.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = "-.- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = "-.--- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = "- °C"
                            End If
                            ' Vcc depends only on i2cOK, so it is shown even for loops whose PMBus
                            ' readings are placeholders.
                            If (Device(Card).i2cOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"
                            End If

                        Next Loop_Renamed
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            ' The second pass repeats the branch conditions of the first,
                            ' including the loop 1 exception in the ElseIf below.
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue
                                ' Power for Comanche follows the OPERATION on bit alone.
                                ' OnOffConfig and ChipEnable are not read, unlike in the Rocky,
                                ' Baxter, Salem and Acadia cases.
                                If (Device(Card).LoopNumber(Loop_Renamed).Operation > &H7F) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                        My.Resources.PowerOn
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                        My.Resources.PowerOff
                                End If

                                ' Comanche decodes all eight characters of the fault string.
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 7
                                        If strTmp.Substring(i, 1) = "1" Then
                                            ' With this table, "00000011" lists "PH OCS ".
                                            FaultStr = FaultStr + Rocky_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    If (Device(Card).LoopNumber(Loop_Renamed).StatusWord > 0) Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = Color.Orange
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = "STATUS_WORD "
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                    End If

                                End If
                            ElseIf (Loop_Renamed = 1 And CInt("&H" & Device(Card).Buffer(
                                    ComancheRegisterList.Comanche.LOOPS_CONFIGURATION.Address)) Mod 32 > 8 And
                                    Device(Card).LoopNumber(1).PMBusOK = 0 And Device(Card).i2cOK = 2) Then
                                'Special almost dual-phase condition
                                DeviceStatus(Card).LoopStatus(1).BackColor = ColorBlue
                                ' In this case the panel is always blue with power shown on. The
                                ' title starts green and turns red only when FailCode is above
                                ' zero. StatusWord is not consulted here, so there is no orange
                                ' state for this loop.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                ' The exception shows power on without reading Operation,
                                ' OnOffConfig or ChipEnable.
                                DeviceStatus(Card).LoopStatus(1).btnPower.BackgroundImage = My.Resources.PowerOn
                                ' i2cOK is already known to be 2 in this branch, so only FailCode
                                ' decides whether the green title turns red.
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(1).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(1).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(1).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 7
                                        If strTmp.Substring(i, 1) = "1" Then
                                            ' Manhattan_FaultCode holds the same names as the
                                            ' Rocky_FaultCode used in the PMBus branch, so loop 1
                                            ' lists the same names in either branch.
                                            FaultStr = FaultStr + Manhattan_FaultCode(i) & " "
                                        End If
                                    Next
                                    ' When FailCode is zero, this branch does not write Fault, so
                                    ' the text from the previous refresh stays beside the green
                                    ' title.
                                    DeviceStatus(Card).LoopStatus(1).Fault = FaultStr
                                End If
                            Else
                                ' Loops shown by neither branch get a dark-blue panel, power off
                                ' and a gray title.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGray
                            End If

                        Next Loop_Renamed
                        If (bLoopOn) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                        End If
                        bLoopOn = False

                    ' Baxter handles readings, Vcc, colours and faults in one pass. Its loop 1
                    ' exception uses a threshold of 7, so a low-five-bit value of 8 already
                    ' qualifies ("08" gives 8 > 7). This exception also sets bLoopOn.
                    Case "Baxter"
                        ' As in Comanche, the And in the loop 1 ElseIf evaluates CInt for every
                        ' loop whose PMBusOK is not 2. A non-hex Buffer entry ends the refresh
                        ' here too.
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            ' Unlike Comanche, each loop here is handled fully in one branch, so a
                            ' change to a branch covers readings, Vcc, colours and faults
                            ' together.
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") +
                                    "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                ' Vcc is checked against I2C inside the PMBus branch. A loop whose
                                ' PMBus data is missing shows "-.- V" for Vcc even with I2C at 2.
                                If (Device(Card).i2cOK = 2) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc =
                                        Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"
                                End If
                                ' bLoopOn is set here and also in the exception below, so any
                                ' shown loop, loop 1 included, turns the card label blue.
                                bLoopOn = True

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue
                                If (Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(3, 1) =
                                    "0") Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOn
                                Else
                                    Select Case Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(4, 2)
                                        Case "10" '(ON_OFF_COMMAND or PIN) No chip_Enable dependance
                                            If (Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "01" '(CHIP_ENABLE) with PMBus
                                            If (Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "11" '(ON_OFF_COMMAND and CHIP_ENABLE) need both
                                            If ((Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) And
                                                Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case Else
                                            DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                My.Resources.PowerOff
                                    End Select
                                End If
                                ' Baxter decodes all eight characters with Manhattan_FaultCode, so
                                ' "10000001" lists "OTP OCS ".
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 7
                                        If strTmp.Substring(i, 1) = "1" Then
                                            FaultStr = FaultStr + Manhattan_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    If (Device(Card).LoopNumber(Loop_Renamed).StatusWord > 0) Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = Color.Orange
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = "STATUS_WORD "
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                    End If
                                End If
                            ElseIf (Loop_Renamed = 1 And CInt("&H" & Device(Card).Buffer(BaxterRegisterList.Baxter.
                                    LOOPS_CONFIGURATION.Address)) Mod 32 > 7 And Device(Card).LoopNumber(1).PMBusOK = 0 And
                                    Device(Card).i2cOK = 2) Then
                                'Special almost dual-phase condition
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") +
                                    "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                If (Device(Card).i2cOK = 2) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc =
                                        Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"
                                End If
                                bLoopOn = True
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue
                                ' The exception shows power on without reading OnOffConfig,
                                ' Operation or ChipEnable.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                    My.Resources.PowerOn
                                ' Unlike the Comanche and M2 exceptions, this one uses the full
                                ' red, orange and green test. It therefore clears Fault when there
                                ' is no fault and can show orange from StatusWord.
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 7
                                        If strTmp.Substring(i, 1) = "1" Then
                                            FaultStr = FaultStr + Manhattan_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    If (Device(Card).LoopNumber(Loop_Renamed).StatusWord > 0) Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = Color.Orange
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = "STATUS_WORD "
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                    End If
                                End If
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = "-.- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = "-.--- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = "- °C"
                                ' In this family, and in Salem and the Acadia families, Vcc
                                ' follows the loop's PMBus state. In Comanche and M2, I2C alone
                                ' decides.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"

                                ' Placeholder loops get a gray title. Their Fault text is not
                                ' written and stays from the previous refresh.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGray
                            End If
                        Next Loop_Renamed
                        If (bLoopOn) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                        End If
                        bLoopOn = False

                    ' Salem is handled like Baxter's normal branch, with no exception for loop 1,
                    ' and decodes eight flag names.
                    Case "Salem"
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") +
                                    "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                If (Device(Card).i2cOK = 2) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc =
                                        Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"
                                End If
                                bLoopOn = True

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue
                                ' For example, "00001010" has "0" at character 3, so the loop
                                ' shows on whatever Operation and ChipEnable hold.
                                If (Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(3, 1) =
                                    "0") Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOn
                                Else
                                    Select Case Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(4, 2)
                                        Case "10" '(ON_OFF_COMMAND or PIN) No chip_Enable dependance
                                            If (Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "01" '(CHIP_ENABLE) with PMBus
                                            If (Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "11" '(ON_OFF_COMMAND and CHIP_ENABLE) need both
                                            If ((Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) And
                                                Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case Else
                                            DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                My.Resources.PowerOff
                                    End Select
                                End If
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 7
                                        If strTmp.Substring(i, 1) = "1" Then
                                            ' This is the same decode as Baxter's, so "00010000"
                                            ' lists "UVP ".
                                            FaultStr = FaultStr + Manhattan_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    If (Device(Card).LoopNumber(Loop_Renamed).StatusWord > 0) Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = Color.Orange
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault =
                                            "STATUS_WORD "
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                    End If
                                End If
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = "-.- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = "-.--- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = "- °C"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGray
                            End If
                        Next Loop_Renamed
                        If (bLoopOn) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                        End If
                        bLoopOn = False

                    ' Katahdin has only loop 0 and is read over I2C alone. PMBusOK is not
                    ' consulted anywhere in this case.
                    Case "Katahdin"
                        ' With I2C at 2, every reading is shown, Vcc included, and power is added
                        ' with no loop-level check.
                        If (Device(Card).i2cOK = 2) Then
                            DeviceStatus(Card).LoopStatus(0).Vin = Format(Device(Card).LoopNumber(0)(0), "#0.0") + "V"
                            DeviceStatus(Card).LoopStatus(0).Iin = Format(Device(Card).LoopNumber(0)(1), "#0.0") + "A"
                            DeviceStatus(Card).LoopStatus(0).Vout = Format(Device(Card).LoopNumber(0)(2), "0.000") + "V"
                            ' Iout here has no space before the unit, as in the Manhattan cases.
                            DeviceStatus(Card).LoopStatus(0).Iout = Format(Device(Card).LoopNumber(0)(3),
                                                                           "##0.00") + "A"
                            DeviceStatus(Card).LoopStatus(0).Temp = Format(Device(Card).LoopNumber(0)(4), "##0") + "°C"
                            ' Vcc has a live value only in this branch. Unlike in the Manhattan
                            ' cases, it is never "N/A".
                            DeviceStatus(Card).LoopStatus(0).Vcc = Format(Device(Card).LoopNumber(0)(5),
                                                                          "0.0") + "V"
                            TotalOutputPower += Device(Card).LoopNumber(0)(2) * Device(Card).LoopNumber(0)(3)
                        Else
                            DeviceStatus(Card).LoopStatus(0).Vin = "-.- V"
                            DeviceStatus(Card).LoopStatus(0).Iin = "-.- A"
                            DeviceStatus(Card).LoopStatus(0).Vout = "-.--- V"
                            DeviceStatus(Card).LoopStatus(0).Iout = "-.- A"
                            DeviceStatus(Card).LoopStatus(0).Temp = "- °C"
                            DeviceStatus(Card).LoopStatus(0).Vcc = "-.- V"
                        End If

                        ' Panel colour, power image and title all follow i2cOK alone, so the three
                        ' steps of this case agree on the bus state.
                        If (Device(Card).i2cOK = 2) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                            DeviceStatus(Card).LoopStatus(0).BackColor = ColorBlue
                            ' This family takes its power state from bit 5 of Operation, not bit
                            ' 7. &H20 and &HA0 show on, while &H80 and &H00 show off.
                            If ((Device(Card).LoopNumber(0).Operation And &H20) = &H20) Then
                                DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOn
                            Else
                                DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOff
                            End If

                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                            DeviceStatus(Card).LoopStatus(0).BackColor = ColorDarkBlue
                            DeviceStatus(Card).LoopStatus(0).btnPower.BackgroundImage = My.Resources.PowerOff
                        End If
                        ' There is no orange state. With FailCode at zero the title is green
                        ' whatever StatusWord holds.
                        If (Device(Card).i2cOK = 2) Then
                            If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(0).FailCode > 0) Then
                                DeviceStatus(Card).LoopStatus(0).TitleColor = ColorRed
                                strTmp = Byte2Bin(Device(Card).LoopNumber(0).FailCode)
                                FaultStr = ""
                                For i = 0 To 7
                                    If strTmp.Substring(i, 1) = "1" Then
                                        ' With this table, "00000110" lists "3.3V PH ".
                                        FaultStr = FaultStr + AcadiaR0_R1_FaultCode(i) & " "
                                    End If
                                Next
                                DeviceStatus(Card).LoopStatus(0).Fault = FaultStr
                            Else
                                DeviceStatus(Card).LoopStatus(0).TitleColor = ColorGreen
                                DeviceStatus(Card).LoopStatus(0).Fault = ""
                            End If
                        Else
                            ' The gray title leaves Fault as it was, since only the colour is
                            ' written.
                            DeviceStatus(Card).LoopStatus(0).TitleColor = ColorGray
                        End If
                        bLoopOn = False

                    ' In the Acadia family only loops 0 and 1 have an input-current reading. Loops
                    ' 2 and up show "-.- A" even with PMBus data.
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "Evsanor"
                        ' Each loop is handled in one branch, as in Baxter, but there is no loop 1
                        ' exception. A loop without PMBus data always shows placeholders here.
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                If (Loop_Renamed < 2) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") + "A"
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                End If

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                If (Device(Card).i2cOK = 2) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc =
                                        Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"
                                End If
                                bLoopOn = True

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue
                                If (Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(3, 1) =
                                    "0") Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOn
                                Else
                                    Select Case Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(4, 2)
                                        Case "10" '(ON_OFF_COMMAND or PIN) No chip_Enable dependance
                                            If (Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "01" '(CHIP_ENABLE) with PMBus
                                            If (Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "11" '(ON_OFF_COMMAND and CHIP_ENABLE) need both
                                            If ((Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) And
                                                Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case Else
                                            DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                My.Resources.PowerOff
                                    End Select
                                End If
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    ' Six flag names are decoded, so characters 6 and 7 of the
                                    ' fault string are never listed.
                                    For i = 0 To 5
                                        If strTmp.Substring(i, 1) = "1" Then
                                            ' With this table, "00000100" lists "3.3V ".
                                            ' Characters 6 and 7 are skipped even when set. A
                                            ' FailCode whose set characters are only there leaves
                                            ' a red title with an empty Fault.
                                            FaultStr = FaultStr + Baxter_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    If (Device(Card).LoopNumber(Loop_Renamed).StatusWord > 0) Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = Color.Orange
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault =
                                            "STATUS_WORD "
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                    End If
                                End If
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = "-.- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = "-.--- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = "- °C"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGray
                            End If
                        Next Loop_Renamed
                        ' For AcadiaR2 with I2C at 2, a non-empty CalranexPrebiasError is shown in
                        ' a modal box. The box holds this refresh until it is closed, before the
                        ' card title colour is set. This method does not clear the text, but it
                        ' skips the box once AcadiaPreBiasWarningShown is set, so the box does not
                        ' appear again while that flag stays set.
                        If Device(Card).Family = "AcadiaR2" And Device(Card).i2cOK = 2 Then
                            If CalranexPrebiasError <> "" And Not AcadiaPreBiasWarningShown Then
                                MsgBox(CalranexPrebiasError, MsgBoxStyle.Critical)
                                AcadiaPreBiasWarningShown = True
                            End If
                        End If
                        If (bLoopOn) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                        End If
                        bLoopOn = False

                    ' This case is handled like the Acadia case and matches its Family string
                    ' exactly as written.
                    Case "AcadieR0"
                        ' The AcadiaR2 prebias warning is not part of this case. Everything else
                        ' matches the Acadia case, including the Iin rule for loops 2 and up.
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                If (Loop_Renamed < 2) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") + "A"
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                End If

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                If (Device(Card).i2cOK = 2) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc =
                                        Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"
                                End If
                                bLoopOn = True

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue
                                If (Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(3, 1) =
                                    "0") Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOn
                                Else
                                    Select Case Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).OnOffConfig).Substring(4, 2)
                                        Case "10" '(ON_OFF_COMMAND or PIN) No chip_Enable dependance
                                            If (Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "01" '(CHIP_ENABLE) with PMBus
                                            If (Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case "11" '(ON_OFF_COMMAND and CHIP_ENABLE) need both
                                            If ((Device(Card).LoopNumber(Loop_Renamed).Operation >= &H80) And
                                                Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOn
                                            Else
                                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                    My.Resources.PowerOff
                                            End If
                                        Case Else
                                            DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                                My.Resources.PowerOff
                                    End Select
                                End If
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 5
                                        If strTmp.Substring(i, 1) = "1" Then
                                            ' With this table, "01000000" lists "OCP ".
                                            FaultStr = FaultStr + Baxter_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    If (Device(Card).LoopNumber(Loop_Renamed).StatusWord > 0) Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = Color.Orange
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault =
                                            "STATUS_WORD "
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                    End If
                                End If
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = "-.- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = "-.--- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = "- °C"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGray
                            End If
                        Next Loop_Renamed
                        If (bLoopOn) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                        End If
                        bLoopOn = False

                    ' Meldara reads every loop over I2C alone. The power image follows ChipEnable
                    ' only, there is no orange state, and five flag names are decoded.
                    Case "Meldara", "MeldaraB"
                        ' i2cOK is a card value, so every loop of a Meldara card takes the same
                        ' branch. Either all loops show readings or none do.
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            If (Device(Card).i2cOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") + "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") + "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                ' Vcc is written together with the readings, so it has a value
                                ' exactly when the other readings do.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                bLoopOn = True

                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue
                                ' ChipEnable alone decides for this family. Operation and
                                ' OnOffConfig are not read.
                                If (Device(Card).LoopNumber(Loop_Renamed).ChipEnable) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOn
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                End If
                                ' i2cOK is already 2 in this branch, so only FailCode decides
                                ' between red and green.
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 4
                                        If strTmp.Substring(i, 1) = "1" Then
                                            ' With this table, "00011000" lists "UVP VIN ".
                                            ' Characters 5 to 7 are never listed.
                                            FaultStr = FaultStr + Salem_Katahdin_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                End If
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = "-.- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = "-.--- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = "- °C"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"

                                ' The label is set dark blue inside the loop, and the test after
                                ' the loop writes it again from bLoopOn.
                                DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGray
                            End If
                        Next Loop_Renamed
                        If (bLoopOn) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                        End If
                        bLoopOn = False

                    ' M2 works in two passes like Comanche. It uses the same loop 1 exception with
                    ' threshold 8 but reads M2's own LOOPS_CONFIGURATION address. Faults use M2's
                    ' eight names.
                    Case "M2"
                        ' As in Comanche, the And in the ElseIf below evaluates CInt for every
                        ' loop whose PMBusOK is not 2, so a non-hex Buffer entry ends the refresh.
                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") +
                                    "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                                ' The exception branch below does not set bLoopOn. As in Comanche,
                                ' a card whose loop 1 is shown only through that branch keeps a
                                ' dark-blue label.
                                bLoopOn = True
                            ElseIf (Loop_Renamed = 1 And CInt("&H" & Device(Card).Buffer(M2RegisterList.M2.
                                    LOOPS_CONFIGURATION.Address)) Mod 32 > 8 And Device(Card).LoopNumber(1).PMBusOK = 0 And
                                    Device(Card).i2cOK = 2) Then
                                'Special almost dual-phase condition
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = Format(Device(Card).LoopNumber(Loop_Renamed)(0), "#0.0") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = Format(Device(Card).LoopNumber(Loop_Renamed)(1), "#0.0") +
                                    "A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = Format(Device(Card).LoopNumber(Loop_Renamed)(2), "0.000") + "V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = Format(Device(Card).LoopNumber(Loop_Renamed)(3), "##0.00") +
                                    " A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = Format(Device(Card).LoopNumber(Loop_Renamed)(4), "##0") + "°C"
                                TotalOutputPower += Device(Card).LoopNumber(Loop_Renamed)(2) *
                                    Device(Card).LoopNumber(Loop_Renamed)(3)
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vin = "-.- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iin = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vout = "-.--- V"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Iout = "-.- A"
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Temp = "- °C"
                            End If
                            ' Vcc follows I2C alone, as in Comanche.
                            If (Device(Card).i2cOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc =
                                    Format(Device(Card).LoopNumber(Loop_Renamed)(5), "0.0") + "V"
                            Else
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).Vcc = "-.- V"
                            End If
                        Next Loop_Renamed

                        For Loop_Renamed = 0 To Device(Card).NumberOfLoops - 1
                            ' The branches here must match the first pass, including the loop 1
                            ' exception. That exception draws the panel blue with power on and
                            ' skips StatusWord.
                            If (Device(Card).LoopNumber(Loop_Renamed).PMBusOK = 2) Then
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorBlue
                                ' Power follows the OPERATION on bit alone, as in Comanche.
                                If (Device(Card).LoopNumber(Loop_Renamed).Operation > &H7F) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                        My.Resources.PowerOn
                                Else
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage =
                                        My.Resources.PowerOff
                                End If

                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(Loop_Renamed).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(Loop_Renamed).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 7
                                        If strTmp.Substring(i, 1) = "1" Then
                                            ' With this table, "00000011" lists "VSD CRC ".
                                            FaultStr = FaultStr + M2_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = FaultStr
                                Else
                                    If (Device(Card).LoopNumber(Loop_Renamed).StatusWord > 0) Then
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = Color.Orange
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = "STATUS_WORD "
                                    Else
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                        DeviceStatus(Card).LoopStatus(Loop_Renamed).Fault = ""
                                    End If
                                End If
                            ElseIf (Loop_Renamed = 1 And CInt("&H" & Device(Card).Buffer(M2RegisterList.M2.LOOPS_CONFIGURATION.Address)) Mod 32 > 8 And
                                    Device(Card).LoopNumber(1).PMBusOK = 0 And Device(Card).i2cOK = 2) Then
                                'Special almost dual-phase condition
                                DeviceStatus(Card).LoopStatus(1).BackColor = ColorBlue
                                ' The title starts green and turns red only when FailCode is above
                                ' zero. When FailCode is zero, Fault is not written and keeps its
                                ' earlier text.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGreen
                                DeviceStatus(Card).LoopStatus(1).btnPower.BackgroundImage = My.Resources.PowerOn
                                If (Device(Card).i2cOK = 2 And Device(Card).LoopNumber(1).FailCode > 0) Then
                                    DeviceStatus(Card).LoopStatus(1).TitleColor = ColorRed
                                    strTmp = Byte2Bin(Device(Card).LoopNumber(1).FailCode)
                                    FaultStr = ""
                                    For i = 0 To 7
                                        If strTmp.Substring(i, 1) = "1" Then
                                            FaultStr = FaultStr + M2_FaultCode(i) & " "
                                        End If
                                    Next
                                    DeviceStatus(Card).LoopStatus(1).Fault = FaultStr
                                End If
                            Else
                                ' Loops shown by neither branch get dark blue, power off and gray.
                                ' Fault is left as it was.
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).BackColor = ColorDarkBlue
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).btnPower.BackgroundImage = My.Resources.PowerOff
                                DeviceStatus(Card).LoopStatus(Loop_Renamed).TitleColor = ColorGray
                            End If
                        Next
                        If (bLoopOn) Then
                            DeviceStatus(Card).lblTitle.BackColor = ColorBlue
                        Else
                            DeviceStatus(Card).lblTitle.BackColor = ColorDarkBlue
                        End If
                        bLoopOn = False

                End Select
            Next Card

        Catch ex As Exception

        End Try
    End Sub

End Class
