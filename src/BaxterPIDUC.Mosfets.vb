' Builds two parallel parameter tables, hsMosfet for high-side parts and lsMosfet for low-side
' parts, from hard-coded values, and fills the two part combo boxes so that a combo index is also
' the array index. It keeps the two selections consistent and repaints the output-impedance plot.
' InitializeMosfet places the discrete MOSFETs first, at indexes 0 to 6, and then the integrated
' stages, whose part numbers are also collected in powIRstages. The selection handlers treat an
' index below mosfetCount as a discrete part and any other index as a stage, which must then be
' chosen in both combos at once. The paint handler draws the grid and then the two curves onto the
' picture box's Graphics.
Partial Public Class BaxterPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' For each part, writes entry i of both arrays and adds one item to each combo at the same
    ''' position, so the order of the blocks below sets every part's index. It returns the number of
    ''' entries written, and both arrays must hold at least that many elements. A second call would
    ''' append a second copy of every combo item and powIRstages name, so later indexes would no
    ''' longer match the arrays.
    ''' </summary>
    Private Function InitializeMosfet() As Integer
        ' A single counter serves both arrays and both combos. It is advanced once, just before
        ' each part's block, so the high-side and low-side entries of one part always share an
        ' index.
        Dim i As Integer = 0

        'Initialize the IRF6810 MOSFET
        cboHsMosfet.Items.Add("IRF6810_25V")
        ' For discrete parts the PartNo drops the voltage suffix that the combo item shows. For
        ' example, the item reads "IRF6810_25V" but the stored PartNo is "IRF6810".
        hsMosfet(i).PartNo = "IRF6810"
        hsMosfet(i).Rds = 5.6
        hsMosfet(i).Rds10v = 4.0
        hsMosfet(i).Rg = 0.4
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 2.4
        hsMosfet(i).Ciss = 1038
        hsMosfet(i).Coss = 325
        hsMosfet(i).Qgs = 2.58
        hsMosfet(i).Qg = 7.4
        hsMosfet(i).Qrr = 12

        ' The low-side entry of each discrete part repeats the high-side values exactly, so the
        ' same part is described whichever combo selects this index.
        cboLsMosfet.Items.Add("IRF6810_25V")
        lsMosfet(i).PartNo = "IRF6810"
        lsMosfet(i).Rds = 5.6
        lsMosfet(i).Rds10v = 4.0
        lsMosfet(i).Rg = 0.4
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 2.4
        lsMosfet(i).Ciss = 1038
        lsMosfet(i).Coss = 325
        lsMosfet(i).Qgs = 2.58
        lsMosfet(i).Qg = 7.4
        lsMosfet(i).Qrr = 12

        'Initialize the IRF6811 MOSFET
        i = i + 1
        ' Index 1. The same pattern of one combo item plus matching hs and ls entries repeats for
        ' each discrete part up to index 6.
        cboHsMosfet.Items.Add("IRF6811_25V")
        hsMosfet(i).PartNo = "IRF6811"
        hsMosfet(i).Rds = 4.1
        hsMosfet(i).Rds10v = 2.8
        hsMosfet(i).Rg = 0.4
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 2.6
        hsMosfet(i).Ciss = 1590
        hsMosfet(i).Coss = 460
        hsMosfet(i).Qgs = 3.6
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 23

        cboLsMosfet.Items.Add("IRF6811_25V")
        lsMosfet(i).PartNo = "IRF6811"
        lsMosfet(i).Rds = 4.1
        lsMosfet(i).Rds10v = 2.8
        lsMosfet(i).Rg = 0.4
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 2.6
        lsMosfet(i).Ciss = 1590
        lsMosfet(i).Coss = 460
        lsMosfet(i).Qgs = 3.6
        lsMosfet(i).Qg = 11
        lsMosfet(i).Qrr = 23

        'Initialize the IRFH8311 MOSFET
        i = i + 1
        ' The IRFH parts follow the same layout, with both entries holding identical values.
        cboHsMosfet.Items.Add("IRFH8311_30V")
        hsMosfet(i).PartNo = "IRFH8311"
        hsMosfet(i).Rds = 3.2
        hsMosfet(i).Rds10v = 2.1
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.8
        hsMosfet(i).Vsp = 3
        hsMosfet(i).Ciss = 4960
        hsMosfet(i).Coss = 1065
        hsMosfet(i).Qgs = 13.6
        hsMosfet(i).Qg = 30
        hsMosfet(i).Qrr = 47

        cboLsMosfet.Items.Add("IRFH8311_30V")
        lsMosfet(i).PartNo = "IRFH8311"
        lsMosfet(i).Rds = 3.2
        lsMosfet(i).Rds10v = 2.1
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.8
        lsMosfet(i).Vsp = 3
        lsMosfet(i).Ciss = 4960
        lsMosfet(i).Coss = 1065
        lsMosfet(i).Qgs = 13.6
        lsMosfet(i).Qg = 30
        lsMosfet(i).Qrr = 47

        'Initialize the IRFH8316 MOSFET
        i = i + 1
        cboHsMosfet.Items.Add("IRFH8316_30V")
        hsMosfet(i).PartNo = "IRFH8316"
        hsMosfet(i).Rds = 3.4
        hsMosfet(i).Rds10v = 2.4
        hsMosfet(i).Rg = 1.1
        hsMosfet(i).Vth = 1.7
        hsMosfet(i).Vsp = 2.5
        hsMosfet(i).Ciss = 3610
        hsMosfet(i).Coss = 740
        hsMosfet(i).Qgs = 9.7
        hsMosfet(i).Qg = 59
        hsMosfet(i).Qrr = 18

        cboLsMosfet.Items.Add("IRFH8316_30V")
        lsMosfet(i).PartNo = "IRFH8316"
        lsMosfet(i).Rds = 3.4
        lsMosfet(i).Rds10v = 2.4
        lsMosfet(i).Rg = 1.1
        lsMosfet(i).Vth = 1.7
        lsMosfet(i).Vsp = 2.5
        lsMosfet(i).Ciss = 3610
        lsMosfet(i).Coss = 740
        lsMosfet(i).Qgs = 9.7
        lsMosfet(i).Qg = 59
        lsMosfet(i).Qrr = 18

        'Initialize the IRFH8318 MOSFET
        i = i + 1
        cboHsMosfet.Items.Add("IRFH8318_30V")
        hsMosfet(i).PartNo = "IRFH8318"
        hsMosfet(i).Rds = 4.6
        hsMosfet(i).Rds10v = 3.1
        hsMosfet(i).Rg = 1.7
        hsMosfet(i).Vth = 1.8
        hsMosfet(i).Vsp = 3
        hsMosfet(i).Ciss = 3180
        hsMosfet(i).Coss = 700
        hsMosfet(i).Qgs = 8.1
        hsMosfet(i).Qg = 19
        hsMosfet(i).Qrr = 35

        cboLsMosfet.Items.Add("IRFH8318_30V")
        lsMosfet(i).PartNo = "IRFH8318"
        lsMosfet(i).Rds = 4.6
        lsMosfet(i).Rds10v = 3.1
        lsMosfet(i).Rg = 1.7
        lsMosfet(i).Vth = 1.8
        lsMosfet(i).Vsp = 3
        lsMosfet(i).Ciss = 3180
        lsMosfet(i).Coss = 700
        lsMosfet(i).Qgs = 8.1
        lsMosfet(i).Qg = 19
        lsMosfet(i).Qrr = 35

        'Initialize the IRFH8321 MOSFET
        i = i + 1
        cboHsMosfet.Items.Add("IRFH8321_30V")
        hsMosfet(i).PartNo = "IRFH8321"
        hsMosfet(i).Rds = 6.8
        hsMosfet(i).Rds10v = 4.9
        hsMosfet(i).Rg = 0.9
        hsMosfet(i).Vth = 1.7
        hsMosfet(i).Vsp = 2.5
        hsMosfet(i).Ciss = 2600
        hsMosfet(i).Coss = 530
        hsMosfet(i).Qgs = 6.9
        hsMosfet(i).Qg = 19.4
        hsMosfet(i).Qrr = 20

        cboLsMosfet.Items.Add("IRFH8321_30V")
        lsMosfet(i).PartNo = "IRFH8321"
        lsMosfet(i).Rds = 6.8
        lsMosfet(i).Rds10v = 4.9
        lsMosfet(i).Rg = 0.9
        lsMosfet(i).Vth = 1.7
        lsMosfet(i).Vsp = 2.5
        lsMosfet(i).Ciss = 2600
        lsMosfet(i).Coss = 530
        lsMosfet(i).Qgs = 6.9
        lsMosfet(i).Qg = 19.4
        lsMosfet(i).Qrr = 20

        'Initialize the IRFH8330 MOSFET
        i = i + 1
        ' This is the last discrete part, at index 6. Every block from here on is an integrated
        ' stage.
        cboHsMosfet.Items.Add("IRFH8330_30V")
        hsMosfet(i).PartNo = "IRFH8330"
        hsMosfet(i).Rds = 9.9
        hsMosfet(i).Rds10v = 6.6
        hsMosfet(i).Rg = 1.8
        hsMosfet(i).Vth = 1.8
        hsMosfet(i).Vsp = 3.1
        hsMosfet(i).Ciss = 1450
        hsMosfet(i).Coss = 250
        hsMosfet(i).Qgs = 4.3
        hsMosfet(i).Qg = 9.3
        hsMosfet(i).Qrr = 23

        cboLsMosfet.Items.Add("IRFH8330_30V")
        lsMosfet(i).PartNo = "IRFH8330"
        lsMosfet(i).Rds = 9.9
        lsMosfet(i).Rds10v = 6.6
        lsMosfet(i).Rg = 1.8
        lsMosfet(i).Vth = 1.8
        lsMosfet(i).Vsp = 3.1
        lsMosfet(i).Ciss = 1450
        lsMosfet(i).Coss = 250
        lsMosfet(i).Qgs = 4.3
        lsMosfet(i).Qg = 9.3
        lsMosfet(i).Qrr = 23

        'Initialize the IR3548 IXLAVO PowIRstage
        i = i + 1
        ' The first integrated stage, at index 7. From here the high-side and low-side entries
        ' hold different values, and each stage's PartNo is added to powIRstages after both of its
        ' entries are set.
        cboHsMosfet.Items.Add("IR3548")
        hsMosfet(i).PartNo = "IR3548"
        hsMosfet(i).Rds = 4.04
        hsMosfet(i).Rds10v = 3.46
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1360
        hsMosfet(i).Coss = 400
        hsMosfet(i).Qgs = 2.9
        hsMosfet(i).Qg = 9.7
        hsMosfet(i).Qrr = 10

        cboLsMosfet.Items.Add("IR3548")
        lsMosfet(i).PartNo = "IR3548"
        ' The low-side values of a stage are its own, not a copy of the high-side ones; here Rds
        ' is 1.72 against 4.04 on the high side.
        lsMosfet(i).Rds = 1.72
        lsMosfet(i).Rds10v = 1.41
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3120
        lsMosfet(i).Coss = 970
        lsMosfet(i).Qgs = 7
        lsMosfet(i).Qg = 22
        lsMosfet(i).Qrr = 46
        ' Only the high-side PartNo is recorded, once per stage. After all blocks, powIRstages
        ' holds 13 names, one for each of indexes 7 to 19.
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3550 IXLAVO PowIRstage
        i = i + 1
        ' The combo item carries a current suffix while PartNo does not ("IR3550_60A" against
        ' "IR3550"). The name added to powIRstages is therefore the bare part number here.
        cboHsMosfet.Items.Add("IR3550_60A")
        hsMosfet(i).PartNo = "IR3550"
        hsMosfet(i).Rds = 3.02
        hsMosfet(i).Rds10v = 2.57
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1723
        hsMosfet(i).Coss = 486
        hsMosfet(i).Qgs = 12
        ' Qgs and Qg are given the same value for this stage, as they are for the IR3551, IR3553,
        ' IR3558 and IR3575 entries.
        hsMosfet(i).Qg = 12
        hsMosfet(i).Qrr = 14

        cboLsMosfet.Items.Add("IR3550_60A")
        lsMosfet(i).PartNo = "IR3550"
        lsMosfet(i).Rds = 1.17
        lsMosfet(i).Rds10v = 0.98
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4855
        lsMosfet(i).Coss = 1513
        lsMosfet(i).Qgs = 32
        lsMosfet(i).Qg = 32
        lsMosfet(i).Qrr = 37
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3551 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3551_50A")
        hsMosfet(i).PartNo = "IR3551"
        hsMosfet(i).Rds = 4.04
        hsMosfet(i).Rds10v = 3.46
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1360
        hsMosfet(i).Coss = 400
        hsMosfet(i).Qgs = 9.7
        hsMosfet(i).Qg = 9.7
        hsMosfet(i).Qrr = 10

        cboLsMosfet.Items.Add("IR3551_50A")
        lsMosfet(i).PartNo = "IR3551"
        lsMosfet(i).Rds = 1.33
        lsMosfet(i).Rds10v = 1.12
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3957
        lsMosfet(i).Coss = 1250
        lsMosfet(i).Qgs = 28
        lsMosfet(i).Qg = 28
        lsMosfet(i).Qrr = 36
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3553 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3553_40A")
        hsMosfet(i).PartNo = "IR3553"
        hsMosfet(i).Rds = 7.33
        hsMosfet(i).Rds10v = 7
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 633
        hsMosfet(i).Coss = 185
        hsMosfet(i).Qgs = 4.3
        hsMosfet(i).Qg = 4.3
        hsMosfet(i).Qrr = 5.6

        cboLsMosfet.Items.Add("IR3553_40A")
        lsMosfet(i).PartNo = "IR3553"
        lsMosfet(i).Rds = 1.82
        lsMosfet(i).Rds10v = 1.49
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3120
        lsMosfet(i).Coss = 970
        lsMosfet(i).Qgs = 22
        lsMosfet(i).Qg = 22
        lsMosfet(i).Qrr = 46
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3555 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3555_60A")
        ' From this stage on, except for IR3558, PartNo keeps the "_60A" suffix. Names in
        ' powIRstages therefore appear both with and without a suffix, and anything matching
        ' against that list has to expect both forms.
        hsMosfet(i).PartNo = "IR3555_60A"
        hsMosfet(i).Rds = 2.83
        hsMosfet(i).Rds10v = 2.38
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1690
        hsMosfet(i).Coss = 485
        hsMosfet(i).Qgs = 3.5
        hsMosfet(i).Qg = 12
        hsMosfet(i).Qrr = 14

        cboLsMosfet.Items.Add("IR3555_60A")
        lsMosfet(i).PartNo = "IR3555_60A"
        lsMosfet(i).Rds = 0.87
        lsMosfet(i).Rds10v = 0.75
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 5140
        lsMosfet(i).Coss = 1570
        lsMosfet(i).Qgs = 11.5
        lsMosfet(i).Qg = 38
        lsMosfet(i).Qrr = 43
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3555A IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3555A_60A")
        ' This entry repeats the IR3555 values exactly on both sides; only the name differs.
        hsMosfet(i).PartNo = "IR3555A_60A"
        hsMosfet(i).Rds = 2.83
        hsMosfet(i).Rds10v = 2.38
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1690
        hsMosfet(i).Coss = 485
        hsMosfet(i).Qgs = 3.5
        hsMosfet(i).Qg = 12
        hsMosfet(i).Qrr = 14

        cboLsMosfet.Items.Add("IR3555A_60A")
        lsMosfet(i).PartNo = "IR3555A_60A"
        lsMosfet(i).Rds = 0.87
        lsMosfet(i).Rds10v = 0.75
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 5140
        lsMosfet(i).Coss = 1570
        lsMosfet(i).Qgs = 11.5
        lsMosfet(i).Qg = 38
        lsMosfet(i).Qrr = 43
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3556 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3556_60A")
        hsMosfet(i).PartNo = "IR3556_60A"
        hsMosfet(i).Rds = 3.6
        hsMosfet(i).Rds10v = 3
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1375
        hsMosfet(i).Coss = 392
        hsMosfet(i).Qgs = 3.9
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 6.5

        cboLsMosfet.Items.Add("IR3556_60A")
        lsMosfet(i).PartNo = "IR3556_60A"
        lsMosfet(i).Rds = 1.01
        lsMosfet(i).Rds10v = 0.9
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4031
        lsMosfet(i).Coss = 1248
        lsMosfet(i).Qgs = 9.3
        lsMosfet(i).Qg = 29
        lsMosfet(i).Qrr = 27
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3557 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3557_60A")
        hsMosfet(i).PartNo = "IR3557_60A"
        hsMosfet(i).Rds = 3.6
        hsMosfet(i).Rds10v = 3
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1375
        hsMosfet(i).Coss = 392
        hsMosfet(i).Qgs = 3.9
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 6.5

        cboLsMosfet.Items.Add("IR3557_60A")
        lsMosfet(i).PartNo = "IR3557_60A"
        lsMosfet(i).Rds = 1.35
        lsMosfet(i).Rds10v = 1.2
        lsMosfet(i).Rg = 0.43
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3140
        lsMosfet(i).Coss = 990
        lsMosfet(i).Qgs = 7.7
        lsMosfet(i).Qg = 25
        lsMosfet(i).Qrr = 21
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3558 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3558_45A")
        ' PartNo again omits the suffix shown in the combo. The low-side values that follow match
        ' the IR3553 low-side entry.
        hsMosfet(i).PartNo = "IR3558"
        hsMosfet(i).Rds = 4.04
        hsMosfet(i).Rds10v = 3.46
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1360
        hsMosfet(i).Coss = 400
        hsMosfet(i).Qgs = 9.7
        hsMosfet(i).Qg = 9.7
        hsMosfet(i).Qrr = 10

        cboLsMosfet.Items.Add("IR3558_45A")
        lsMosfet(i).PartNo = "IR3558"
        lsMosfet(i).Rds = 1.82
        lsMosfet(i).Rds10v = 1.49
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3120
        lsMosfet(i).Coss = 970
        lsMosfet(i).Qgs = 22
        lsMosfet(i).Qg = 22
        lsMosfet(i).Qrr = 46
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3575 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3575_60A")
        ' The values match the IR3550 entry on both sides, but this PartNo keeps its suffix.
        hsMosfet(i).PartNo = "IR3575_60A"
        hsMosfet(i).Rds = 3.02
        hsMosfet(i).Rds10v = 2.57
        hsMosfet(i).Rg = 0.5
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1723
        hsMosfet(i).Coss = 486
        hsMosfet(i).Qgs = 12
        hsMosfet(i).Qg = 12
        hsMosfet(i).Qrr = 14

        cboLsMosfet.Items.Add("IR3575_60A")
        lsMosfet(i).PartNo = "IR3575_60A"
        lsMosfet(i).Rds = 1.17
        lsMosfet(i).Rds10v = 0.98
        lsMosfet(i).Rg = 0.5
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4855
        lsMosfet(i).Coss = 1513
        lsMosfet(i).Qgs = 32
        lsMosfet(i).Qg = 32
        lsMosfet(i).Qrr = 37
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3578 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3578_60A")
        hsMosfet(i).PartNo = "IR3578_60A"
        hsMosfet(i).Rds = 3.4
        hsMosfet(i).Rds10v = 2.9
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1377
        hsMosfet(i).Coss = 400
        hsMosfet(i).Qgs = 3.2
        hsMosfet(i).Qg = 11
        hsMosfet(i).Qrr = 9.2

        cboLsMosfet.Items.Add("IR3578_60A")
        lsMosfet(i).PartNo = "IR3578_60A"
        lsMosfet(i).Rds = 0.99
        lsMosfet(i).Rds10v = 0.86
        lsMosfet(i).Rg = 0.6
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 3932
        lsMosfet(i).Coss = 1248
        lsMosfet(i).Qgs = 8.1
        lsMosfet(i).Qg = 30
        lsMosfet(i).Qrr = 27
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3579 IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3579_60A")
        hsMosfet(i).PartNo = "IR3579_60A"
        hsMosfet(i).Rds = 2.83
        hsMosfet(i).Rds10v = 2.38
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1710
        hsMosfet(i).Coss = 490
        hsMosfet(i).Qgs = 4.4
        hsMosfet(i).Qg = 14
        hsMosfet(i).Qrr = 15

        cboLsMosfet.Items.Add("IR3579_60A")
        lsMosfet(i).PartNo = "IR3579_60A"
        lsMosfet(i).Rds = 0.87
        lsMosfet(i).Rds10v = 0.75
        lsMosfet(i).Rg = 0.7
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4770
        lsMosfet(i).Coss = 1490
        lsMosfet(i).Qgs = 11.8
        lsMosfet(i).Qg = 37
        lsMosfet(i).Qrr = 40
        powIRstages.Add(hsMosfet(i).PartNo)

        'Initialize the IR3579A IXLAVO PowIRstage
        i = i + 1
        cboHsMosfet.Items.Add("IR3579A_60A")
        ' Index 19, the last entry. Its values repeat the IR3579 entry on both sides.
        hsMosfet(i).PartNo = "IR3579A_60A"
        hsMosfet(i).Rds = 2.83
        hsMosfet(i).Rds10v = 2.38
        hsMosfet(i).Rg = 0.6
        hsMosfet(i).Vth = 1.6
        hsMosfet(i).Vsp = 3.7
        hsMosfet(i).Ciss = 1710
        hsMosfet(i).Coss = 490
        hsMosfet(i).Qgs = 4.4
        hsMosfet(i).Qg = 14
        hsMosfet(i).Qrr = 15

        cboLsMosfet.Items.Add("IR3579A_60A")
        lsMosfet(i).PartNo = "IR3579A_60A"
        lsMosfet(i).Rds = 0.87
        lsMosfet(i).Rds10v = 0.75
        lsMosfet(i).Rg = 0.7
        lsMosfet(i).Vth = 1.6
        lsMosfet(i).Vsp = 3.7
        lsMosfet(i).Ciss = 4770
        lsMosfet(i).Coss = 1490
        lsMosfet(i).Qgs = 11.8
        lsMosfet(i).Qg = 37
        lsMosfet(i).Qrr = 40
        powIRstages.Add(hsMosfet(i).PartNo)

        ' After the last block i is 19, so this returns 20, the number of entries now in each
        ' array and each combo.
        Return (i + 1)  'Return number of MOSFETs and IXLAVO PowIRstages

    End Function 'InitializeMosfet

    ''' <summary>
    ''' The handler is wired to SelectionChangeCommitted, which WinForms raises only for a selection
    ''' the user commits. When this handler sets cboLsMosfet.SelectedIndex, the LS handler is
    ''' therefore not called back, so the two handlers cannot trigger each other.
    ''' </summary>
    Private Sub cboHsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHsMosfet.SelectionChangeCommitted

        ' A discrete high-side choice leaves the low-side combo alone unless that combo is on a
        ' stage. A stage fills both positions, so the low side is moved to the same discrete
        ' index. For example, with LS on index 9 (IR3551), picking HS index 2 also sets LS to 2.
        If cboHsMosfet.SelectedIndex < mosfetCount Then
            lblHsMosfet.Text = "HS MOSFET"
            If cboLsMosfet.SelectedIndex >= mosfetCount Then
                cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
                lblLsMosfet.Text = "LS MOSFET"
            End If
        Else
            ' Choosing a stage relabels both sides, because one stage supplies both switches.
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            ' The stage index is copied to the low-side combo so that hsMosfet and lsMosfet are
            ' read at the same index.
            cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
            Dim stageName As String = cboHsMosfet.Text
            ' The name is cut at the first underscore; IndexOf returns -1 when there is none. For
            ' example, "IR3555A_60A" becomes "IR3555A", while "IR3548" has no underscore and stays
            ' whole.
            If stageName.IndexOf("_") >= 0 Then stageName = stageName.Substring(0, stageName.IndexOf("_"))
            ' PowerStage is set only when a stage is chosen. Picking a discrete MOSFET afterwards
            ' leaves the last stage name in place.
            GlobalVariables.PowerStage = stageName
        End If

    End Sub 'cboHsMosfet_SelectedIndexChanged

    ''' <summary>
    ''' This mirrors the high-side handler with the roles of the two combos swapped, and it is also
    ''' wired to SelectionChangeCommitted, so its own SelectedIndex assignment does not call the
    ''' other handler.
    ''' </summary>
    Private Sub cboLsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLsMosfet.SelectionChangeCommitted

        If cboLsMosfet.SelectedIndex < mosfetCount Then
            lblLsMosfet.Text = "LS MOSFET"
            ' A discrete low-side pick moves the high side only if it is sitting on a stage, and
            ' moves it to the same index.
            If cboHsMosfet.SelectedIndex >= mosfetCount Then
                cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
                lblHsMosfet.Text = "HS MOSFET"
            End If
        Else
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
            ' The name is read from cboHsMosfet after the index has been copied to it. Both combos
            ' hold the same items in the same order, so this gives the stage just chosen on the
            ' low side.
            Dim stageName As String = cboHsMosfet.Text
            If stageName.IndexOf("_") >= 0 Then stageName = stageName.Substring(0, stageName.IndexOf("_"))
            GlobalVariables.PowerStage = stageName
        End If

    End Sub 'cboLsMosfet_SelectedIndexChanged

    ''' <summary>
    ''' The three drawing calls share e.Graphics, so the anti-aliasing mode set here applies to all
    ''' of them. The grid is drawn first so that the two curves are painted over it rather than
    ''' hidden beneath it.
    ''' </summary>
    Private Sub picZoutPlot_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picZoutPlot.Paint

        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        'Draw grid lines
        DrawZoutGridLines(e.Graphics)

        'Draw the zout phase gain curve
        DrawZoutPhaseGainCurve(e.Graphics)

        'Draw the Maximum filter load current curve
        DrawZoutLCCurve(e.Graphics)

    End Sub 'picZoutPlot_Paint

End Class 'BaxterPIDUC
