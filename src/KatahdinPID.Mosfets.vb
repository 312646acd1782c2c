' Builds a fixed catalogue of switching-device parameter sets, keeps the two device pickers
' consistent with each other, and opens a help dialog for the capacitor bank inputs.
' InitializeMosfet writes each entry into hsMosfet and lsMosfet at the same index as its item in
' cboHsMosfet and cboLsMosfet, so a combo's SelectedIndex can be used directly as an array index.
' Every entry from the IR3548 onward also appends its high-side PartNo to powIRstages. The two
' selection handlers compare each combo's index with mosfetCount: indexes below it are treated as
' separately chosen HS/LS parts, and indexes at or above it as a single stage that forces both
' combos to the same index. The help handler creates its dialog on first use and reuses that
' instance afterwards.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Partial Public Class KatahdinPID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a phase and a gain value for one point. Both fields are Single.
    ''' </summary>
    Structure stBode
        Dim Phase As Single
        Dim Gain As Single
    End Structure

    ''' <summary>
    ''' Holds one parameter set for one side of a device entry. All numeric fields are Single and
    ''' hold bare numbers, so any unit scaling happens wherever they are read. PartNo does not
    ''' always match the combo text for the same entry. For example, the combo shows "IRF6810_25V"
    ''' while PartNo is "IRF6810".
    ''' </summary>
    Structure stMosfet
        Dim PartNo As String
        Dim Rds As Single
        Dim Rds10v As Single
        Dim Rg As Single
        Dim Vsp As Single
        Dim Vth As Single
        Dim Ciss As Single
        Dim Coss As Single
        Dim Qg As Single
        Dim Qgs As Single
        Dim Qrr As Single
    End Structure

#Region "Variables"

#End Region

#Region "Functions"
    ''' <summary>
    ''' Fills both combos and both parameter arrays, then returns the entry count. There are 20
    ''' entries at indexes 0 to 19, so the return value is 20. hsMosfet and lsMosfet must already
    ''' have at least 20 slots, or the indexed writes throw IndexOutOfRangeException. The combos are
    ''' cleared first, so calling this again rebuilds their items instead of doubling them. The
    ''' array slots are simply overwritten by index.
    ''' </summary>
    Private Function InitializeMosfet() As Integer
        cboHsMosfet.Items.Clear()
        cboLsMosfet.Items.Clear()

        ' cnt is the one index shared by the HS array, the LS array and both combo lists. Each
        ' block adds exactly one item to each combo and fills exactly one slot in each array at
        ' this index, and that keeps a combo item and its parameters aligned.
        Dim cnt As Integer = 0
        ' For the discrete parts at indexes 0 to 6, the HS and LS blocks hold identical values, so
        ' either side of the picker may choose any of them.
        cboHsMosfet.Items.Add("IRF6810_25V")
        hsMosfet(cnt).PartNo = "IRF6810"
        hsMosfet(cnt).Rds = 5.6
        hsMosfet(cnt).Rds10v = 4
        hsMosfet(cnt).Rg = 0.4
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 2.4
        hsMosfet(cnt).Ciss = 1038
        hsMosfet(cnt).Coss = 325
        hsMosfet(cnt).Qgs = 2.58
        hsMosfet(cnt).Qg = 7.4
        hsMosfet(cnt).Qrr = 12

        cboLsMosfet.Items.Add("IRF6810_25V")
        lsMosfet(cnt).PartNo = "IRF6810"
        lsMosfet(cnt).Rds = 5.6
        lsMosfet(cnt).Rds10v = 4
        lsMosfet(cnt).Rg = 0.4
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 2.4
        lsMosfet(cnt).Ciss = 1038
        lsMosfet(cnt).Coss = 325
        lsMosfet(cnt).Qgs = 2.58
        lsMosfet(cnt).Qg = 7.4
        lsMosfet(cnt).Qrr = 12

        ' Advancing cnt before each new entry is what keeps the pairing. If the increment were
        ' dropped, the next block would overwrite the previous slot while the combos still gained
        ' an item, and every later SelectedIndex would read the wrong parameters.
        cnt += 1
        cboHsMosfet.Items.Add("IRF6811_25V")
        hsMosfet(cnt).PartNo = "IRF6811"
        hsMosfet(cnt).Rds = 4.1
        hsMosfet(cnt).Rds10v = 2.8
        hsMosfet(cnt).Rg = 0.4
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 2.6
        hsMosfet(cnt).Ciss = 1590
        hsMosfet(cnt).Coss = 460
        hsMosfet(cnt).Qgs = 3.6
        hsMosfet(cnt).Qg = 11
        hsMosfet(cnt).Qrr = 23

        cboLsMosfet.Items.Add("IRF6811_25V")
        lsMosfet(cnt).PartNo = "IRF6811"
        lsMosfet(cnt).Rds = 4.1
        lsMosfet(cnt).Rds10v = 2.8
        lsMosfet(cnt).Rg = 0.4
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 2.6
        lsMosfet(cnt).Ciss = 1590
        lsMosfet(cnt).Coss = 460
        lsMosfet(cnt).Qgs = 3.6
        lsMosfet(cnt).Qg = 11
        lsMosfet(cnt).Qrr = 23

        cnt += 1
        cboHsMosfet.Items.Add("IRFH8311_30V")
        hsMosfet(cnt).PartNo = "IRFH8311"
        hsMosfet(cnt).Rds = 3.2
        hsMosfet(cnt).Rds10v = 2.1
        hsMosfet(cnt).Rg = 0.6
        hsMosfet(cnt).Vth = 1.8
        hsMosfet(cnt).Vsp = 3.0
        hsMosfet(cnt).Ciss = 4960
        hsMosfet(cnt).Coss = 1065
        hsMosfet(cnt).Qgs = 13.6
        hsMosfet(cnt).Qg = 30
        hsMosfet(cnt).Qrr = 47

        cboLsMosfet.Items.Add("IRFH8311_30V")
        lsMosfet(cnt).PartNo = "IRFH8311"
        lsMosfet(cnt).Rds = 3.2
        lsMosfet(cnt).Rds10v = 2.1
        lsMosfet(cnt).Rg = 0.6
        lsMosfet(cnt).Vth = 1.8
        lsMosfet(cnt).Vsp = 3.0
        lsMosfet(cnt).Ciss = 4960
        lsMosfet(cnt).Coss = 1065
        lsMosfet(cnt).Qgs = 13.6
        lsMosfet(cnt).Qg = 30
        lsMosfet(cnt).Qrr = 47

        cnt += 1
        cboHsMosfet.Items.Add("IRFH8316_30V")
        hsMosfet(cnt).PartNo = "IRFH8316"
        hsMosfet(cnt).Rds = 3.4
        hsMosfet(cnt).Rds10v = 2.4
        hsMosfet(cnt).Rg = 1.1
        hsMosfet(cnt).Vth = 1.7
        hsMosfet(cnt).Vsp = 2.5
        hsMosfet(cnt).Ciss = 3610
        hsMosfet(cnt).Coss = 740
        hsMosfet(cnt).Qgs = 9.7
        hsMosfet(cnt).Qg = 59
        hsMosfet(cnt).Qrr = 18

        cboLsMosfet.Items.Add("IRFH8316_30V")
        lsMosfet(cnt).PartNo = "IRFH8316"
        lsMosfet(cnt).Rds = 3.4
        lsMosfet(cnt).Rds10v = 2.4
        lsMosfet(cnt).Rg = 1.1
        lsMosfet(cnt).Vth = 1.7
        lsMosfet(cnt).Vsp = 2.5
        lsMosfet(cnt).Ciss = 3610
        lsMosfet(cnt).Coss = 740
        lsMosfet(cnt).Qgs = 9.7
        lsMosfet(cnt).Qg = 59
        lsMosfet(cnt).Qrr = 18

        cnt += 1
        cboHsMosfet.Items.Add("IRFH8318_30V")
        hsMosfet(cnt).PartNo = "IRFH8318"
        hsMosfet(cnt).Rds = 4.6
        hsMosfet(cnt).Rds10v = 3.1
        hsMosfet(cnt).Rg = 1.7
        hsMosfet(cnt).Vth = 1.8
        hsMosfet(cnt).Vsp = 3.0
        hsMosfet(cnt).Ciss = 3180
        hsMosfet(cnt).Coss = 700
        hsMosfet(cnt).Qgs = 8.1
        hsMosfet(cnt).Qg = 19
        hsMosfet(cnt).Qrr = 35

        cboLsMosfet.Items.Add("IRFH8318_30V")
        lsMosfet(cnt).PartNo = "IRFH8318"
        lsMosfet(cnt).Rds = 4.6
        lsMosfet(cnt).Rds10v = 3.1
        lsMosfet(cnt).Rg = 1.7
        lsMosfet(cnt).Vth = 1.8
        lsMosfet(cnt).Vsp = 3.0
        lsMosfet(cnt).Ciss = 3180
        lsMosfet(cnt).Coss = 700
        lsMosfet(cnt).Qgs = 8.1
        lsMosfet(cnt).Qg = 19
        lsMosfet(cnt).Qrr = 35

        cnt += 1
        cboHsMosfet.Items.Add("IRFH8321_30V")
        hsMosfet(cnt).PartNo = "IRFH8321"
        hsMosfet(cnt).Rds = 6.8
        hsMosfet(cnt).Rds10v = 4.9
        hsMosfet(cnt).Rg = 0.9
        hsMosfet(cnt).Vth = 1.7
        hsMosfet(cnt).Vsp = 2.5
        hsMosfet(cnt).Ciss = 2600
        hsMosfet(cnt).Coss = 530
        hsMosfet(cnt).Qgs = 6.9
        hsMosfet(cnt).Qg = 19.4
        hsMosfet(cnt).Qrr = 20

        cboLsMosfet.Items.Add("IRFH8321_30V")
        lsMosfet(cnt).PartNo = "IRFH8321"
        lsMosfet(cnt).Rds = 6.8
        lsMosfet(cnt).Rds10v = 4.9
        lsMosfet(cnt).Rg = 0.9
        lsMosfet(cnt).Vth = 1.7
        lsMosfet(cnt).Vsp = 2.5
        lsMosfet(cnt).Ciss = 2600
        lsMosfet(cnt).Coss = 530
        lsMosfet(cnt).Qgs = 6.9
        lsMosfet(cnt).Qg = 19.4
        lsMosfet(cnt).Qrr = 20

        cnt += 1
        cboHsMosfet.Items.Add("IRFH8330_30V")
        hsMosfet(cnt).PartNo = "IRFH8330"
        hsMosfet(cnt).Rds = 9.9
        hsMosfet(cnt).Rds10v = 6.6
        hsMosfet(cnt).Rg = 1.8
        hsMosfet(cnt).Vth = 1.8
        hsMosfet(cnt).Vsp = 3.1
        hsMosfet(cnt).Ciss = 1450
        hsMosfet(cnt).Coss = 250
        hsMosfet(cnt).Qgs = 4.3
        hsMosfet(cnt).Qg = 9.3
        hsMosfet(cnt).Qrr = 23

        cboLsMosfet.Items.Add("IRFH8330_30V")
        lsMosfet(cnt).PartNo = "IRFH8330"
        lsMosfet(cnt).Rds = 9.9
        lsMosfet(cnt).Rds10v = 6.6
        lsMosfet(cnt).Rg = 1.8
        lsMosfet(cnt).Vth = 1.8
        lsMosfet(cnt).Vsp = 3.1
        lsMosfet(cnt).Ciss = 1450
        lsMosfet(cnt).Coss = 250
        lsMosfet(cnt).Qgs = 4.3
        lsMosfet(cnt).Qg = 9.3
        lsMosfet(cnt).Qrr = 23

        cnt += 1
        ' From this entry onward, the HS and LS halves of one index hold different values. For
        ' IR3548 the HS Rds is 4.04 and the LS Rds is 1.72. Each of these entries also registers
        ' its PartNo in powIRstages.
        cboHsMosfet.Items.Add("IR3548")
        hsMosfet(cnt).PartNo = "IR3548"
        hsMosfet(cnt).Rds = 4.04
        hsMosfet(cnt).Rds10v = 3.46
        hsMosfet(cnt).Rg = 0.5
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1360
        hsMosfet(cnt).Coss = 400
        hsMosfet(cnt).Qgs = 2.9
        hsMosfet(cnt).Qg = 9.7
        hsMosfet(cnt).Qrr = 10

        cboLsMosfet.Items.Add("IR3548")
        lsMosfet(cnt).PartNo = "IR3548"
        lsMosfet(cnt).Rds = 1.72
        lsMosfet(cnt).Rds10v = 1.41
        lsMosfet(cnt).Rg = 0.5
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 3120
        lsMosfet(cnt).Coss = 970
        lsMosfet(cnt).Qgs = 7
        lsMosfet(cnt).Qg = 22
        lsMosfet(cnt).Qrr = 46

        ' Records the HS PartNo, not the combo text. For IR3548 the two strings are the same, but
        ' later entries differ. For example, the combo shows "IR3550_60A" while the PartNo added
        ' here is "IR3550". Anything that looks names up in powIRstages has to use the PartNo
        ' form.
        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        ' Index 8. It is a stage entry like the others from index 7 up, so choosing it on either
        ' combo makes the selection handlers copy the index to the other combo.
        cboHsMosfet.Items.Add("IR3550_60A")
        hsMosfet(cnt).PartNo = "IR3550"
        hsMosfet(cnt).Rds = 3.02
        hsMosfet(cnt).Rds10v = 2.57
        hsMosfet(cnt).Rg = 0.5
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1723
        hsMosfet(cnt).Coss = 486
        hsMosfet(cnt).Qgs = 12
        hsMosfet(cnt).Qg = 12
        hsMosfet(cnt).Qrr = 14

        cboLsMosfet.Items.Add("IR3550_60A")
        lsMosfet(cnt).PartNo = "IR3550"
        lsMosfet(cnt).Rds = 1.17
        lsMosfet(cnt).Rds10v = 0.98
        lsMosfet(cnt).Rg = 0.5
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 4855
        lsMosfet(cnt).Coss = 1513
        lsMosfet(cnt).Qgs = 32
        lsMosfet(cnt).Qg = 32
        lsMosfet(cnt).Qrr = 37

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        cboHsMosfet.Items.Add("IR3551_50A")
        hsMosfet(cnt).PartNo = "IR3551"
        hsMosfet(cnt).Rds = 4.04
        hsMosfet(cnt).Rds10v = 3.46
        hsMosfet(cnt).Rg = 0.5
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1360
        hsMosfet(cnt).Coss = 400
        hsMosfet(cnt).Qgs = 9.7
        hsMosfet(cnt).Qg = 9.7
        hsMosfet(cnt).Qrr = 10

        cboLsMosfet.Items.Add("IR3551_50A")
        lsMosfet(cnt).PartNo = "IR3551"
        lsMosfet(cnt).Rds = 1.33
        lsMosfet(cnt).Rds10v = 1.12
        lsMosfet(cnt).Rg = 0.5
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 3957
        lsMosfet(cnt).Coss = 1250
        lsMosfet(cnt).Qgs = 28
        lsMosfet(cnt).Qg = 28
        lsMosfet(cnt).Qrr = 36

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        cboHsMosfet.Items.Add("IR3553_40A")
        hsMosfet(cnt).PartNo = "IR3553"
        hsMosfet(cnt).Rds = 7.33
        hsMosfet(cnt).Rds10v = 7
        hsMosfet(cnt).Rg = 0.5
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 633
        hsMosfet(cnt).Coss = 185
        hsMosfet(cnt).Qgs = 4.3
        hsMosfet(cnt).Qg = 4.3
        hsMosfet(cnt).Qrr = 5.6

        cboLsMosfet.Items.Add("IR3553_40A")
        lsMosfet(cnt).PartNo = "IR3553"
        lsMosfet(cnt).Rds = 1.82
        lsMosfet(cnt).Rds10v = 1.49
        lsMosfet(cnt).Rg = 0.5
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 3120
        lsMosfet(cnt).Coss = 970
        lsMosfet(cnt).Qgs = 22
        lsMosfet(cnt).Qg = 22
        lsMosfet(cnt).Qrr = 46

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        cboHsMosfet.Items.Add("IR3555_60A")
        ' This PartNo keeps its current suffix ("IR3555_60A"), unlike the earlier stage entries.
        ' powIRstages therefore holds names both with and without the suffix.
        hsMosfet(cnt).PartNo = "IR3555_60A"
        hsMosfet(cnt).Rds = 2.83
        hsMosfet(cnt).Rds10v = 2.38
        hsMosfet(cnt).Rg = 0.6
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1690
        hsMosfet(cnt).Coss = 485
        hsMosfet(cnt).Qgs = 3.5
        hsMosfet(cnt).Qg = 12
        hsMosfet(cnt).Qrr = 14

        cboLsMosfet.Items.Add("IR3555_60A")
        lsMosfet(cnt).PartNo = "IR3555_60A"
        lsMosfet(cnt).Rds = 0.87
        lsMosfet(cnt).Rds10v = 0.75
        lsMosfet(cnt).Rg = 0.6
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 5140
        lsMosfet(cnt).Coss = 1570
        lsMosfet(cnt).Qgs = 11.5
        lsMosfet(cnt).Qg = 38
        lsMosfet(cnt).Qrr = 43

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        ' Its parameters match the IR3555_60A entry field for field, but it still takes its own
        ' index and its own combo item. The two selections therefore map to different slots that
        ' hold equal data.
        cboHsMosfet.Items.Add("IR3555A_60A")
        hsMosfet(cnt).PartNo = "IR3555A_60A"
        hsMosfet(cnt).Rds = 2.83
        hsMosfet(cnt).Rds10v = 2.38
        hsMosfet(cnt).Rg = 0.6
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1690
        hsMosfet(cnt).Coss = 485
        hsMosfet(cnt).Qgs = 3.5
        hsMosfet(cnt).Qg = 12
        hsMosfet(cnt).Qrr = 14

        cboLsMosfet.Items.Add("IR3555A_60A")
        lsMosfet(cnt).PartNo = "IR3555A_60A"
        lsMosfet(cnt).Rds = 0.87
        lsMosfet(cnt).Rds10v = 0.75
        lsMosfet(cnt).Rg = 0.6
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 5140
        lsMosfet(cnt).Coss = 1570
        lsMosfet(cnt).Qgs = 11.5
        lsMosfet(cnt).Qg = 38
        lsMosfet(cnt).Qrr = 43

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        cboHsMosfet.Items.Add("IR3556_60A")
        hsMosfet(cnt).PartNo = "IR3556_60A"
        hsMosfet(cnt).Rds = 3.6
        hsMosfet(cnt).Rds10v = 3
        hsMosfet(cnt).Rg = 0.6
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1375
        hsMosfet(cnt).Coss = 392
        hsMosfet(cnt).Qgs = 3.9
        hsMosfet(cnt).Qg = 11
        hsMosfet(cnt).Qrr = 6.5

        cboLsMosfet.Items.Add("IR3556_60A")
        lsMosfet(cnt).PartNo = "IR3556_60A"
        lsMosfet(cnt).Rds = 1.01
        lsMosfet(cnt).Rds10v = 0.9
        lsMosfet(cnt).Rg = 0.6
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 4031
        lsMosfet(cnt).Coss = 1248
        lsMosfet(cnt).Qgs = 9.3
        lsMosfet(cnt).Qg = 29
        lsMosfet(cnt).Qrr = 27

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        cboHsMosfet.Items.Add("IR3557_60A")
        hsMosfet(cnt).PartNo = "IR3557_60A"
        hsMosfet(cnt).Rds = 3.6
        hsMosfet(cnt).Rds10v = 3
        hsMosfet(cnt).Rg = 0.6
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1375
        hsMosfet(cnt).Coss = 392
        hsMosfet(cnt).Qgs = 3.9
        hsMosfet(cnt).Qg = 11
        hsMosfet(cnt).Qrr = 6.5

        cboLsMosfet.Items.Add("IR3557_60A")
        lsMosfet(cnt).PartNo = "IR3557_60A"
        lsMosfet(cnt).Rds = 1.35
        lsMosfet(cnt).Rds10v = 1.2
        ' This LS half has its own Rg of 0.43, while the HS half of the same entry keeps 0.6. The
        ' two halves of a stage entry are set independently field by field.
        lsMosfet(cnt).Rg = 0.43
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 3140
        lsMosfet(cnt).Coss = 990
        lsMosfet(cnt).Qgs = 7.7
        lsMosfet(cnt).Qg = 25
        lsMosfet(cnt).Qrr = 21

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        ' Like the other stage entries without a suffix, the combo text "IR3558_45A" differs from
        ' the PartNo "IR3558" that goes into powIRstages.
        cboHsMosfet.Items.Add("IR3558_45A")
        hsMosfet(cnt).PartNo = "IR3558"
        hsMosfet(cnt).Rds = 4.04
        hsMosfet(cnt).Rds10v = 3.46
        hsMosfet(cnt).Rg = 0.5
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1360
        hsMosfet(cnt).Coss = 400
        hsMosfet(cnt).Qgs = 9.7
        hsMosfet(cnt).Qg = 9.7
        hsMosfet(cnt).Qrr = 10

        cboLsMosfet.Items.Add("IR3558_45A")
        lsMosfet(cnt).PartNo = "IR3558"
        lsMosfet(cnt).Rds = 1.82
        lsMosfet(cnt).Rds10v = 1.49
        lsMosfet(cnt).Rg = 0.5
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 3120
        lsMosfet(cnt).Coss = 970
        lsMosfet(cnt).Qgs = 22
        lsMosfet(cnt).Qg = 22
        lsMosfet(cnt).Qrr = 46

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        cboHsMosfet.Items.Add("IR3575_60A")
        hsMosfet(cnt).PartNo = "IR3575_60A"
        hsMosfet(cnt).Rds = 3.02
        hsMosfet(cnt).Rds10v = 2.57
        hsMosfet(cnt).Rg = 0.5
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1723
        hsMosfet(cnt).Coss = 486
        hsMosfet(cnt).Qgs = 12
        hsMosfet(cnt).Qg = 12
        hsMosfet(cnt).Qrr = 14

        cboLsMosfet.Items.Add("IR3575_60A")
        lsMosfet(cnt).PartNo = "IR3575_60A"
        lsMosfet(cnt).Rds = 1.17
        lsMosfet(cnt).Rds10v = 0.98
        lsMosfet(cnt).Rg = 0.5
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 4855
        lsMosfet(cnt).Coss = 1513
        lsMosfet(cnt).Qgs = 32
        lsMosfet(cnt).Qg = 32
        lsMosfet(cnt).Qrr = 37

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        cboHsMosfet.Items.Add("IR3578_60A")
        hsMosfet(cnt).PartNo = "IR3578_60A"
        hsMosfet(cnt).Rds = 3.4
        hsMosfet(cnt).Rds10v = 2.9
        hsMosfet(cnt).Rg = 0.6
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1377
        hsMosfet(cnt).Coss = 400
        hsMosfet(cnt).Qgs = 3.2
        hsMosfet(cnt).Qg = 11
        hsMosfet(cnt).Qrr = 9.2

        cboLsMosfet.Items.Add("IR3578_60A")
        lsMosfet(cnt).PartNo = "IR3578_60A"
        lsMosfet(cnt).Rds = 0.99
        lsMosfet(cnt).Rds10v = 0.86
        lsMosfet(cnt).Rg = 0.6
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 3932
        lsMosfet(cnt).Coss = 1248
        lsMosfet(cnt).Qgs = 8.1
        lsMosfet(cnt).Qg = 30
        lsMosfet(cnt).Qrr = 27

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        ' Index 18. The next block, IR3579A_60A, repeats these values at index 19. That block is
        ' the last one, so the final cnt is 19.
        cboHsMosfet.Items.Add("IR3579_60A")
        hsMosfet(cnt).PartNo = "IR3579_60A"
        hsMosfet(cnt).Rds = 2.83
        hsMosfet(cnt).Rds10v = 2.38
        hsMosfet(cnt).Rg = 0.6
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1710
        hsMosfet(cnt).Coss = 490
        hsMosfet(cnt).Qgs = 4.4
        hsMosfet(cnt).Qg = 14
        hsMosfet(cnt).Qrr = 15

        cboLsMosfet.Items.Add("IR3579_60A")
        lsMosfet(cnt).PartNo = "IR3579_60A"
        lsMosfet(cnt).Rds = 0.87
        lsMosfet(cnt).Rds10v = 0.75
        lsMosfet(cnt).Rg = 0.7
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 4770
        lsMosfet(cnt).Coss = 1490
        lsMosfet(cnt).Qgs = 11.8
        lsMosfet(cnt).Qg = 37
        lsMosfet(cnt).Qrr = 40

        powIRstages.Add(hsMosfet(cnt).PartNo)

        cnt += 1
        cboHsMosfet.Items.Add("IR3579A_60A")
        hsMosfet(cnt).PartNo = "IR3579A_60A"
        hsMosfet(cnt).Rds = 2.83
        hsMosfet(cnt).Rds10v = 2.38
        hsMosfet(cnt).Rg = 0.6
        hsMosfet(cnt).Vth = 1.6
        hsMosfet(cnt).Vsp = 3.7
        hsMosfet(cnt).Ciss = 1710
        hsMosfet(cnt).Coss = 490
        hsMosfet(cnt).Qgs = 4.4
        hsMosfet(cnt).Qg = 14
        hsMosfet(cnt).Qrr = 15

        cboLsMosfet.Items.Add("IR3579A_60A")
        lsMosfet(cnt).PartNo = "IR3579A_60A"
        lsMosfet(cnt).Rds = 0.87
        lsMosfet(cnt).Rds10v = 0.75
        lsMosfet(cnt).Rg = 0.7
        lsMosfet(cnt).Vth = 1.6
        lsMosfet(cnt).Vsp = 3.7
        lsMosfet(cnt).Ciss = 4770
        lsMosfet(cnt).Coss = 1490
        lsMosfet(cnt).Qgs = 11.8
        lsMosfet(cnt).Qg = 37
        lsMosfet(cnt).Qrr = 40

        powIRstages.Add(hsMosfet(cnt).PartNo)

        ' cnt is the last index written (19), so adding 1 turns it into the number of entries
        ' (20).
        Return cnt + 1
    End Function
#End Region

#Region "Control Event Handlers"
    ''' <summary>
    ''' The Kpole2 input and its label follow the check box: both are enabled when it is checked and
    ''' disabled otherwise. Disabling the NumericUpDown leaves its Value unchanged, so an earlier
    ''' entry survives being toggled off and on.
    ''' </summary>
    Private Sub chkBypassPole2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBypassPole2.CheckedChanged
        If chkBypassPole2.Checked Then
            nudKpole2.Enabled = True
            lblKpole2.Enabled = True
        Else
            nudKpole2.Enabled = False
            lblKpole2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Bound to SelectionChangeCommitted, which fires only when the user commits a choice. Setting
    ''' cboLsMosfet.SelectedIndex from code here does not raise that event on cboLsMosfet, so the
    ''' two handlers do not call each other back and forth. Example: the LS combo shows a stage at
    ''' index 10 and the user picks HS index 3, below mosfetCount; the LS combo is moved to 3 and
    ''' relabelled. If the user then picks HS index 12, at or above mosfetCount, both labels become
    ''' "PowIRstage" and the LS combo is set to 12.
    ''' </summary>
    Private Sub cboHsMosfet_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboHsMosfet.SelectionChangeCommitted
        If cboHsMosfet.SelectedIndex < mosfetCount Then
            lblHsMosfet.Text = "HS MOSFET"
            ' If both sides are now below mosfetCount, each side keeps its own choice and nothing
            ' more is changed. If the LS side still points at a stage, leaving it there would pair
            ' a discrete HS part with half of a stage, so it is pulled to the HS index instead. A
            ' SelectedIndex of -1 counts as below any non-negative mosfetCount.
            If cboLsMosfet.SelectedIndex < mosfetCount Then
            Else
                cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
                lblLsMosfet.Text = "LS MOSFET"
            End If
        Else
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            ' A stage occupies both sides, so the LS combo is forced to the same index. hsMosfet
            ' and lsMosfet at that index then give the stage's two halves.
            cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the HS handler with the roles swapped. Because it listens to
    ''' SelectionChangeCommitted, the SelectedIndex it sets on cboHsMosfet does not re-enter the HS
    ''' handler.
    ''' </summary>
    Private Sub cboLsMosfet_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLsMosfet.SelectionChangeCommitted
        If cboLsMosfet.SelectedIndex < mosfetCount Then
            lblLsMosfet.Text = "LS MOSFET"
            ' Both sides below mosfetCount means both are independent discrete parts, so the HS
            ' choice is left as it is.
            If cboHsMosfet.SelectedIndex < mosfetCount Then
            Else
                cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
                lblHsMosfet.Text = "HS MOSFET"
            End If
        Else
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            ' Choosing a stage on the LS side drags the HS combo to the same index, keeping both
            ' halves of the stage together.
            cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The menu item is reached through its owning ContextMenuStrip. The strip's SourceControl
    ''' names the control the menu was opened over. DirectCast throws InvalidCastException if the
    ''' sender is not a ToolStripMenuItem or its owner is not a ContextMenuStrip.
    ''' </summary>
    Private Sub cmsHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsHelp.Click

        ' Obtain a reference to the ContextMenuStrip that owns this ToolStripItem 
        Dim cms As ContextMenuStrip = DirectCast(DirectCast(sender, ToolStripMenuItem).Owner, ContextMenuStrip)

        ' Determine which control the ContextMenuStrip is displayed for
        Dim ctlKatahdinPage As String = cms.SourceControl.Name

        ' Only the four capacitor bank inputs are handled. A right-click help request from any
        ' other control matches no case and does nothing.
        Select Case ctlKatahdinPage
            Case "nudBank1Cap", "nudBank2Cap", "nudBank3Cap", "nudBank4Cap"
                ' The dialog is created on first use and kept in helpCapacitor1, and myCaller is
                ' set only then. Later clicks reuse the same instance, so whatever it holds
                ' carries over from one opening to the next. A form closed after ShowDialog is
                ' hidden rather than disposed, so it can be shown again.
                If helpCapacitor1 Is Nothing Then
                    helpCapacitor1 = New KatahdinHelpCapacitor
                    helpCapacitor1.myCaller = Me
                End If
                ' ShowDialog is modal: this handler does not return until the help form is closed.
                helpCapacitor1.ShowDialog()
        End Select
    End Sub
End Class
