' Fills two parallel part tables, hsMosfet and lsMosfet, and the cboHsMosfet and cboLsMosfet
' drop-downs in one pass, so an item's position in either drop-down is its index into both tables.
' InitializeMosfet writes every entry and returns how many it wrote. Entries 0 to 6 carry
' identical high-side and low-side figures. Entries 7 to 19 are also listed in powIRstages and
' carry different figures per side under one name. The two SelectionChangeCommitted handlers use
' mosfetCount to split the drop-down positions into these two kinds and keep the sides consistent,
' while the picZoutPlot paint handler layers a grid and two curves onto the picture box.
Partial Public Class MeldaraPIDUC
    Inherits System.Windows.Forms.UserControl

#Region "Initialise Mosfet list"

    ''' <summary>
    ''' Must run before either drop-down is read, and both tables must already hold at least 20
    ''' slots, since indexes 0 through 19 are written with no bounds check. A second call would
    ''' append 20 more drop-down items and 13 more powIRstages names while table writes restart at
    ''' 0, so drop-down positions 20 and up would no longer match any table entry.
    ''' </summary>
    Private Function InitializeMosfet() As Integer
        ' c is the one index shared by both tables and both drop-downs. It is raised once per part
        ' before that part's Items.Add calls, so the item just added to each drop-down always sits
        ' at position c.
        Dim c As Integer = 0

        ' IRF6810_25V
        cboHsMosfet.Items.Add("IRF6810_25V")
        ' PartNo drops the suffix shown in the drop-down text for this entry, so the displayed
        ' item and PartNo cannot be used interchangeably as lookup keys.
        hsMosfet(c).PartNo = "IRF6810"
        hsMosfet(c).Rds = 5.6!
        hsMosfet(c).Rds10v = 4.0!
        hsMosfet(c).Rg = 0.4!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 2.4!
        hsMosfet(c).Ciss = 1038
        hsMosfet(c).Coss = 325
        hsMosfet(c).Qgs = 2.58
        hsMosfet(c).Qg = 7.4!
        hsMosfet(c).Qrr = 12!

        ' For entries 0 to 6 the low-side record repeats the high-side one field for field, so
        ' choosing the same entry on either side yields the same figures.
        cboLsMosfet.Items.Add("IRF6810_25V")
        lsMosfet(c).PartNo = "IRF6810"
        lsMosfet(c).Rds = 5.6!
        lsMosfet(c).Rds10v = 4.0!
        lsMosfet(c).Rg = 0.4!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 2.4!
        lsMosfet(c).Ciss = 1038
        lsMosfet(c).Coss = 325
        lsMosfet(c).Qgs = 2.58
        lsMosfet(c).Qg = 7.4!
        lsMosfet(c).Qrr = 12!

        ' IRF6811_25V
        c += 1
        cboHsMosfet.Items.Add("IRF6811_25V")
        hsMosfet(c).PartNo = "IRF6811"
        hsMosfet(c).Rds = 4.1!
        hsMosfet(c).Rds10v = 2.8!
        hsMosfet(c).Rg = 0.4!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 2.6!
        hsMosfet(c).Ciss = 1590
        hsMosfet(c).Coss = 460
        hsMosfet(c).Qgs = 3.6
        hsMosfet(c).Qg = 11
        hsMosfet(c).Qrr = 23

        cboLsMosfet.Items.Add("IRF6811_25V")
        lsMosfet(c).PartNo = "IRF6811"
        lsMosfet(c).Rds = 4.1!
        lsMosfet(c).Rds10v = 2.8!
        lsMosfet(c).Rg = 0.4!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 2.6!
        lsMosfet(c).Ciss = 1590
        lsMosfet(c).Coss = 460
        lsMosfet(c).Qgs = 3.6
        lsMosfet(c).Qg = 11
        lsMosfet(c).Qrr = 23

        ' IRFH8311_30V
        c += 1
        cboHsMosfet.Items.Add("IRFH8311_30V")
        hsMosfet(c).PartNo = "IRFH8311"
        hsMosfet(c).Rds = 3.2!
        hsMosfet(c).Rds10v = 2.1!
        hsMosfet(c).Rg = 0.6!
        hsMosfet(c).Vth = 1.8!
        hsMosfet(c).Vsp = 3!
        hsMosfet(c).Ciss = 4960
        hsMosfet(c).Coss = 1065
        hsMosfet(c).Qgs = 13.6
        hsMosfet(c).Qg = 30
        hsMosfet(c).Qrr = 47

        cboLsMosfet.Items.Add("IRFH8311_30V")
        lsMosfet(c).PartNo = "IRFH8311"
        lsMosfet(c).Rds = 3.2!
        lsMosfet(c).Rds10v = 2.1!
        lsMosfet(c).Rg = 0.6!
        lsMosfet(c).Vth = 1.8!
        lsMosfet(c).Vsp = 3!
        lsMosfet(c).Ciss = 4960
        lsMosfet(c).Coss = 1065
        lsMosfet(c).Qgs = 13.6
        lsMosfet(c).Qg = 30
        lsMosfet(c).Qrr = 47

        ' IRFH8316_30V
        c += 1
        cboHsMosfet.Items.Add("IRFH8316_30V")
        hsMosfet(c).PartNo = "IRFH8316"
        hsMosfet(c).Rds = 3.4!
        hsMosfet(c).Rds10v = 2.4!
        hsMosfet(c).Rg = 1.1!
        hsMosfet(c).Vth = 1.7!
        hsMosfet(c).Vsp = 2.5!
        hsMosfet(c).Ciss = 3610
        hsMosfet(c).Coss = 740
        hsMosfet(c).Qgs = 9.7
        hsMosfet(c).Qg = 59
        hsMosfet(c).Qrr = 18

        cboLsMosfet.Items.Add("IRFH8316_30V")
        lsMosfet(c).PartNo = "IRFH8316"
        lsMosfet(c).Rds = 3.4!
        lsMosfet(c).Rds10v = 2.4!
        lsMosfet(c).Rg = 1.1!
        lsMosfet(c).Vth = 1.7!
        lsMosfet(c).Vsp = 2.5!
        lsMosfet(c).Ciss = 3610
        lsMosfet(c).Coss = 740
        lsMosfet(c).Qgs = 9.7
        lsMosfet(c).Qg = 59
        lsMosfet(c).Qrr = 18

        ' IRFH8318_30V
        c += 1
        cboHsMosfet.Items.Add("IRFH8318_30V")
        hsMosfet(c).PartNo = "IRFH8318"
        hsMosfet(c).Rds = 4.6!
        hsMosfet(c).Rds10v = 3.1!
        hsMosfet(c).Rg = 1.7!
        hsMosfet(c).Vth = 1.8!
        hsMosfet(c).Vsp = 3!
        hsMosfet(c).Ciss = 3180
        hsMosfet(c).Coss = 700
        hsMosfet(c).Qgs = 8.1
        hsMosfet(c).Qg = 19
        hsMosfet(c).Qrr = 35

        cboLsMosfet.Items.Add("IRFH8318_30V")
        lsMosfet(c).PartNo = "IRFH8318"
        lsMosfet(c).Rds = 4.6!
        lsMosfet(c).Rds10v = 3.1!
        lsMosfet(c).Rg = 1.7!
        lsMosfet(c).Vth = 1.8!
        lsMosfet(c).Vsp = 3!
        lsMosfet(c).Ciss = 3180
        lsMosfet(c).Coss = 700
        lsMosfet(c).Qgs = 8.1
        lsMosfet(c).Qg = 19
        lsMosfet(c).Qrr = 35

        ' IRFH8321_30V
        c += 1
        cboHsMosfet.Items.Add("IRFH8321_30V")
        hsMosfet(c).PartNo = "IRFH8321"
        hsMosfet(c).Rds = 6.8!
        hsMosfet(c).Rds10v = 4.9!
        hsMosfet(c).Rg = 0.9!
        hsMosfet(c).Vth = 1.7!
        hsMosfet(c).Vsp = 2.5!
        hsMosfet(c).Ciss = 2600
        hsMosfet(c).Coss = 530
        hsMosfet(c).Qgs = 6.9
        hsMosfet(c).Qg = 19.4
        hsMosfet(c).Qrr = 20

        cboLsMosfet.Items.Add("IRFH8321_30V")
        lsMosfet(c).PartNo = "IRFH8321"
        lsMosfet(c).Rds = 6.8!
        lsMosfet(c).Rds10v = 4.9!
        lsMosfet(c).Rg = 0.9!
        lsMosfet(c).Vth = 1.7!
        lsMosfet(c).Vsp = 2.5!
        lsMosfet(c).Ciss = 2600
        lsMosfet(c).Coss = 530
        lsMosfet(c).Qgs = 6.9
        lsMosfet(c).Qg = 19.4
        lsMosfet(c).Qrr = 20

        ' IRFH8330_30V
        c += 1
        cboHsMosfet.Items.Add("IRFH8330_30V")
        hsMosfet(c).PartNo = "IRFH8330"
        hsMosfet(c).Rds = 9.9!
        hsMosfet(c).Rds10v = 6.6!
        hsMosfet(c).Rg = 1.8!
        hsMosfet(c).Vth = 1.8!
        hsMosfet(c).Vsp = 3.1!
        hsMosfet(c).Ciss = 1450
        hsMosfet(c).Coss = 250
        hsMosfet(c).Qgs = 4.3
        hsMosfet(c).Qg = 9.3
        hsMosfet(c).Qrr = 23

        cboLsMosfet.Items.Add("IRFH8330_30V")
        lsMosfet(c).PartNo = "IRFH8330"
        lsMosfet(c).Rds = 9.9!
        lsMosfet(c).Rds10v = 6.6!
        lsMosfet(c).Rg = 1.8!
        lsMosfet(c).Vth = 1.8!
        lsMosfet(c).Vsp = 3.1!
        lsMosfet(c).Ciss = 1450
        lsMosfet(c).Coss = 250
        lsMosfet(c).Qgs = 4.3
        lsMosfet(c).Qg = 9.3
        lsMosfet(c).Qrr = 23

        'IR3548
        c += 1
        ' From index 7 on, one name covers a pair whose sides differ, for example Rds 4.04 on the
        ' high side against 1.72 on the low side here, so the same index must be used on both
        ' sides to get a consistent pair.
        cboHsMosfet.Items.Add("IR3548")
        hsMosfet(c).PartNo = "IR3548"
        hsMosfet(c).Rds = 4.04!
        hsMosfet(c).Rds10v = 3.46!
        hsMosfet(c).Rg = 0.5!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1360
        hsMosfet(c).Coss = 400
        hsMosfet(c).Qgs = 2.9
        hsMosfet(c).Qg = 9.7
        hsMosfet(c).Qrr = 10

        cboLsMosfet.Items.Add("IR3548")
        lsMosfet(c).PartNo = "IR3548"
        ' The low-side record differs from the high-side one from here on, so a stage entry cannot
        ' be rebuilt from hsMosfet alone.
        lsMosfet(c).Rds = 1.72!
        lsMosfet(c).Rds10v = 1.41!
        lsMosfet(c).Rg = 0.5!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 3120
        lsMosfet(c).Coss = 970
        lsMosfet(c).Qgs = 7.0
        lsMosfet(c).Qg = 22
        lsMosfet(c).Qrr = 46

        ' Only entries 7 to 19 reach powIRstages, each as its high-side PartNo. That name equals
        ' the low-side PartNo in every pair, so it does not matter which table it is read from.
        powIRstages.add(hsMosfet(c).PartNo)

        'IR3550 60A
        c += 1
        cboHsMosfet.Items.Add("IR3550_60A")
        hsMosfet(c).PartNo = "IR3550"
        hsMosfet(c).Rds = 3.02!
        hsMosfet(c).Rds10v = 2.57!
        hsMosfet(c).Rg = 0.5!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1723
        hsMosfet(c).Coss = 486
        hsMosfet(c).Qgs = 12
        hsMosfet(c).Qg = 12
        hsMosfet(c).Qrr = 14

        cboLsMosfet.Items.Add("IR3550_60A")
        lsMosfet(c).PartNo = "IR3550"
        lsMosfet(c).Rds = 1.17!
        lsMosfet(c).Rds10v = 0.98!
        lsMosfet(c).Rg = 0.5!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 4855
        lsMosfet(c).Coss = 1513
        lsMosfet(c).Qgs = 32
        lsMosfet(c).Qg = 32
        lsMosfet(c).Qrr = 37

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3551 50A 
        c += 1
        cboHsMosfet.Items.Add("IR3551_50A")
        hsMosfet(c).PartNo = "IR3551"
        hsMosfet(c).Rds = 4.04!
        hsMosfet(c).Rds10v = 3.46!
        hsMosfet(c).Rg = 0.5!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1360
        hsMosfet(c).Coss = 400
        hsMosfet(c).Qgs = 9.7
        hsMosfet(c).Qg = 9.7
        hsMosfet(c).Qrr = 10

        cboLsMosfet.Items.Add("IR3551_50A")
        lsMosfet(c).PartNo = "IR3551"
        lsMosfet(c).Rds = 1.33!
        lsMosfet(c).Rds10v = 1.12!
        lsMosfet(c).Rg = 0.5!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 3957
        lsMosfet(c).Coss = 1250
        lsMosfet(c).Qgs = 28
        lsMosfet(c).Qg = 28
        lsMosfet(c).Qrr = 36

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3553 40A
        c += 1
        cboHsMosfet.Items.Add("IR3553_40A")
        hsMosfet(c).PartNo = "IR3553"
        hsMosfet(c).Rds = 7.33!
        hsMosfet(c).Rds10v = 7.0!
        hsMosfet(c).Rg = 0.5!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 633
        hsMosfet(c).Coss = 185
        hsMosfet(c).Qgs = 4.3
        hsMosfet(c).Qg = 4.3
        hsMosfet(c).Qrr = 5.6
        cboLsMosfet.Items.Add("IR3553_40A")
        lsMosfet(c).PartNo = "IR3553"
        lsMosfet(c).Rds = 1.82!
        lsMosfet(c).Rds10v = 1.49!
        lsMosfet(c).Rg = 0.5!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 3120
        lsMosfet(c).Coss = 970
        lsMosfet(c).Qgs = 22
        lsMosfet(c).Qg = 22
        lsMosfet(c).Qrr = 46

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3555 60A
        c += 1
        cboHsMosfet.Items.Add("IR3555_60A")
        ' At indexes 11 to 14 and 16 to 19 PartNo keeps the drop-down suffix and matches the item
        ' text exactly, while at 7 to 10 and 15 the suffix is dropped. Code comparing powIRstages
        ' names with drop-down text has to allow for both forms.
        hsMosfet(c).PartNo = "IR3555_60A"
        hsMosfet(c).Rds = 2.83!
        hsMosfet(c).Rds10v = 2.38!
        hsMosfet(c).Rg = 0.6!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1690
        hsMosfet(c).Coss = 485
        hsMosfet(c).Qgs = 3.5
        hsMosfet(c).Qg = 12
        hsMosfet(c).Qrr = 14

        cboLsMosfet.Items.Add("IR3555_60A")
        lsMosfet(c).PartNo = "IR3555_60A"
        lsMosfet(c).Rds = 0.87!
        lsMosfet(c).Rds10v = 0.75!
        lsMosfet(c).Rg = 0.6!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 5140
        lsMosfet(c).Coss = 1570
        lsMosfet(c).Qgs = 11.5
        lsMosfet(c).Qg = 38
        lsMosfet(c).Qrr = 43

        powIRstages.add(hsMosfet(c).PartNo)

        ' IR3555A
        c += 1
        ' Index 12 repeats every figure of index 11 on both sides, so picking either gives
        ' identical results and only the name differs.
        cboHsMosfet.Items.Add("IR3555A_60A")
        hsMosfet(c).PartNo = "IR3555A_60A"
        hsMosfet(c).Rds = 2.83!
        hsMosfet(c).Rds10v = 2.38!
        hsMosfet(c).Rg = 0.6!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1690
        hsMosfet(c).Coss = 485
        hsMosfet(c).Qgs = 3.5
        hsMosfet(c).Qg = 12
        hsMosfet(c).Qrr = 14

        cboLsMosfet.Items.Add("IR3555A_60A")
        lsMosfet(c).PartNo = "IR3555A_60A"
        lsMosfet(c).Rds = 0.87!
        lsMosfet(c).Rds10v = 0.75!
        lsMosfet(c).Rg = 0.6!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 5140
        lsMosfet(c).Coss = 1570
        lsMosfet(c).Qgs = 11.5
        lsMosfet(c).Qg = 38
        lsMosfet(c).Qrr = 43

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3556
        c += 1
        cboHsMosfet.Items.Add("IR3556_60A")
        hsMosfet(c).PartNo = "IR3556_60A"
        hsMosfet(c).Rds = 3.6!
        hsMosfet(c).Rds10v = 3.0!
        hsMosfet(c).Rg = 0.6!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1375
        hsMosfet(c).Coss = 392
        hsMosfet(c).Qgs = 3.9
        hsMosfet(c).Qg = 11
        hsMosfet(c).Qrr = 6.5

        cboLsMosfet.Items.Add("IR3556_60A")
        lsMosfet(c).PartNo = "IR3556_60A"
        lsMosfet(c).Rds = 1.01!
        lsMosfet(c).Rds10v = 0.9!
        lsMosfet(c).Rg = 0.6!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 4031
        lsMosfet(c).Coss = 1248
        lsMosfet(c).Qgs = 9.3
        lsMosfet(c).Qg = 29
        lsMosfet(c).Qrr = 27

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3557
        c += 1
        cboHsMosfet.Items.Add("IR3557_60A")
        hsMosfet(c).PartNo = "IR3557_60A"
        hsMosfet(c).Rds = 3.6!
        hsMosfet(c).Rds10v = 3.0!
        hsMosfet(c).Rg = 0.6!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1375
        hsMosfet(c).Coss = 392
        hsMosfet(c).Qgs = 3.9
        hsMosfet(c).Qg = 11
        hsMosfet(c).Qrr = 6.5

        cboLsMosfet.Items.Add("IR3557_60A")
        lsMosfet(c).PartNo = "IR3557_60A"
        lsMosfet(c).Rds = 1.35!
        lsMosfet(c).Rds10v = 1.2!
        lsMosfet(c).Rg = 0.43!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 3140
        lsMosfet(c).Coss = 990
        lsMosfet(c).Qgs = 7.7
        lsMosfet(c).Qg = 25
        lsMosfet(c).Qrr = 21

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3558 45A
        c += 1
        cboHsMosfet.Items.Add("IR3558_45A")
        hsMosfet(c).PartNo = "IR3558"
        hsMosfet(c).Rds = 4.04!
        hsMosfet(c).Rds10v = 3.46!
        hsMosfet(c).Rg = 0.5!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1360
        hsMosfet(c).Coss = 400
        hsMosfet(c).Qgs = 9.7
        hsMosfet(c).Qg = 9.7
        hsMosfet(c).Qrr = 10

        cboLsMosfet.Items.Add("IR3558_45A")
        lsMosfet(c).PartNo = "IR3558"
        lsMosfet(c).Rds = 1.82!
        lsMosfet(c).Rds10v = 1.49!
        lsMosfet(c).Rg = 0.5!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 3120
        lsMosfet(c).Coss = 970
        lsMosfet(c).Qgs = 22
        lsMosfet(c).Qg = 22
        lsMosfet(c).Qrr = 46

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3575 60A
        c += 1
        ' Index 16 repeats the figures of index 8 on both sides, but its PartNo keeps the suffix
        ' where index 8's does not.
        cboHsMosfet.Items.Add("IR3575_60A")
        hsMosfet(c).PartNo = "IR3575_60A"
        hsMosfet(c).Rds = 3.02!
        hsMosfet(c).Rds10v = 2.57!
        hsMosfet(c).Rg = 0.5!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1723
        hsMosfet(c).Coss = 486
        hsMosfet(c).Qgs = 12
        hsMosfet(c).Qg = 12
        hsMosfet(c).Qrr = 14

        cboLsMosfet.Items.Add("IR3575_60A")
        lsMosfet(c).PartNo = "IR3575_60A"
        lsMosfet(c).Rds = 1.17!
        lsMosfet(c).Rds10v = 0.98!
        lsMosfet(c).Rg = 0.5!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 4855
        lsMosfet(c).Coss = 1513
        lsMosfet(c).Qgs = 32
        lsMosfet(c).Qg = 32
        lsMosfet(c).Qrr = 37

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3578
        c += 1
        cboHsMosfet.Items.Add("IR3578_60A")
        hsMosfet(c).PartNo = "IR3578_60A"
        hsMosfet(c).Rds = 3.4!
        hsMosfet(c).Rds10v = 2.9!
        hsMosfet(c).Rg = 0.6!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1377
        hsMosfet(c).Coss = 400
        hsMosfet(c).Qgs = 3.2
        hsMosfet(c).Qg = 11
        hsMosfet(c).Qrr = 9.2

        cboLsMosfet.Items.Add("IR3578_60A")
        lsMosfet(c).PartNo = "IR3578_60A"
        lsMosfet(c).Rds = 0.99!
        lsMosfet(c).Rds10v = 0.86!
        lsMosfet(c).Rg = 0.6!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 3932
        lsMosfet(c).Coss = 1248
        lsMosfet(c).Qgs = 8.1
        lsMosfet(c).Qg = 30
        lsMosfet(c).Qrr = 27

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3579
        c += 1
        cboHsMosfet.Items.Add("IR3579_60A")
        hsMosfet(c).PartNo = "IR3579_60A"
        hsMosfet(c).Rds = 2.83!
        hsMosfet(c).Rds10v = 2.38!
        hsMosfet(c).Rg = 0.6!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1710
        hsMosfet(c).Coss = 490
        hsMosfet(c).Qgs = 4.4
        hsMosfet(c).Qg = 14
        hsMosfet(c).Qrr = 15

        cboLsMosfet.Items.Add("IR3579_60A")
        lsMosfet(c).PartNo = "IR3579_60A"
        lsMosfet(c).Rds = 0.87!
        lsMosfet(c).Rds10v = 0.75!
        lsMosfet(c).Rg = 0.7!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 4770
        lsMosfet(c).Coss = 1490
        lsMosfet(c).Qgs = 11.8
        lsMosfet(c).Qg = 37
        lsMosfet(c).Qrr = 40

        powIRstages.add(hsMosfet(c).PartNo)

        'IR3579A
        c += 1
        ' Index 19 repeats index 18 on both sides in the same way that index 12 repeats index 11.
        cboHsMosfet.Items.Add("IR3579A_60A")
        hsMosfet(c).PartNo = "IR3579A_60A"
        hsMosfet(c).Rds = 2.83!
        hsMosfet(c).Rds10v = 2.38!
        hsMosfet(c).Rg = 0.6!
        hsMosfet(c).Vth = 1.6!
        hsMosfet(c).Vsp = 3.7!
        hsMosfet(c).Ciss = 1710
        hsMosfet(c).Coss = 490
        hsMosfet(c).Qgs = 4.4
        hsMosfet(c).Qg = 14
        hsMosfet(c).Qrr = 15

        cboLsMosfet.Items.Add("IR3579A_60A")
        lsMosfet(c).PartNo = "IR3579A_60A"
        lsMosfet(c).Rds = 0.87!
        lsMosfet(c).Rds10v = 0.75!
        lsMosfet(c).Rg = 0.7!
        lsMosfet(c).Vth = 1.6!
        lsMosfet(c).Vsp = 3.7!
        lsMosfet(c).Ciss = 4770
        lsMosfet(c).Coss = 1490
        lsMosfet(c).Qgs = 11.8
        lsMosfet(c).Qg = 37
        lsMosfet(c).Qrr = 40

        powIRstages.add(hsMosfet(c).PartNo)

        ' c ends on the last index written, so the count is c + 1: with entries 0 to 19 this
        ' returns 20.
        Return c + 1
    End Function

#End Region

    ''' <summary>
    ''' Draws on the Graphics supplied for the picture box each time it repaints, so every layer is
    ''' redrawn from scratch from whatever values the draw routines read at that moment.
    ''' </summary>
    Private Sub picZoutPlot_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picZoutPlot.Paint

        ' Make base call
        MyBase.OnPaint(e)

        ' Anti-aliasing is set before any layer draws so it covers the grid and both curves. The
        ' setting lives only on this paint call's Graphics object and is applied again on every
        ' paint.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Draw the plot layers
        DrawZoutGridLines(e.Graphics)                   ' Draw the grid lines
        ' Each layer paints over the one before, so the grid goes first and stays behind both
        ' curves, and the LC curve, drawn last, sits on top wherever it crosses the phase gain
        ' curve.
        DrawZoutPhaseGainCurve(e.Graphics)              ' Draw the phase gain curve
        DrawZoutLCCurve(e.Graphics)                     ' Draw the Zout LC curve

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only for a change the user makes, so setting
    ''' cboLsMosfet.SelectedIndex below does not run the low-side handler and the two handlers
    ''' cannot trigger each other. Positions below mosfetCount count as discrete parts and the rest
    ''' as combined stages. A SelectedIndex of -1 is below any non-negative count and so takes the
    ''' discrete branch.
    ''' </summary>
    Private Sub cboHsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHsMosfet.SelectionChangeCommitted

        'If selected hs mosfet is within list of mosfet
        If (cboHsMosfet.SelectedIndex < mosfetCount) Then
            ' Restores the discrete label in case the high side was showing a stage before this
            ' choice.
            lblHsMosfet.Text = "HS MOSFET"

            'If selected ls mosfet is not within list of mosfet
            If (cboLsMosfet.SelectedIndex < mosfetCount) Then
            Else
                ' The low side is moved only when it currently shows a stage. It jumps to the high
                ' side's index and gets its discrete label back. If it already shows a discrete
                ' part, that choice is kept, which is how two different discrete parts can be
                ' paired.
                cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
                lblLsMosfet.Text = "LS MOSFET"
            End If

            'If selected hs mosfet is within list of powir (no need to separate hs and ls)
        Else
            ' A stage entry supplies both halves under one name, so both labels switch to the
            ' stage text whatever the other side showed before.
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"

            ' Mirroring the index keeps both sides on one stage entry. If index 12 is a stage,
            ' picking it here sets the low side to 12 as well, so hsMosfet(12) and lsMosfet(12)
            ' are read as one pair.
            cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
        End If

    End Sub


    ''' <summary>
    ''' Mirror image of the high-side handler with the two drop-downs swapped. A rule changed in one
    ''' handler has to change in the other, or the outcome depends on which side the user picked
    ''' last. Programmatic index changes made here do not re-enter the high-side handler either.
    ''' </summary>
    Private Sub cboLsMosfet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLsMosfet.SelectionChangeCommitted

        'If selected ls mosfet is within list of mosfet
        If (cboLsMosfet.SelectedIndex < mosfetCount) Then
            lblLsMosfet.Text = "LS MOSFET"

            'If selected hs mosfet is not within list of mosfet
            If (cboHsMosfet.SelectedIndex < mosfetCount) Then
            Else
                ' Only a high side left on a stage is pulled to the low side's index and
                ' relabelled. A discrete high-side choice is kept.
                cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
                lblHsMosfet.Text = "HS MOSFET"
            End If

            'If selected ls mosfet is within list of powir (no need to separate hs and ls)
        Else
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"

            ' Both sides end on the same stage index, so a stage is never paired with a different
            ' entry on the other side by a choice made here.
            cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
        End If

    End Sub
End Class
