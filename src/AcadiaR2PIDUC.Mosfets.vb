Imports System.Drawing.Drawing2D


Partial Public Class AcadiaR2PIDUC
    Inherits System.Windows.Forms.UserControl


#Region "Variables/Constants"

    ' MOSFET parameters

#End Region


#Region "Form Load Function"

    ''' <summary>
    ''' Fills both pick lists and both parameter arrays in lockstep, so list index c, hsMosfet(c)
    ''' and lsMosfet(c) always describe the same entry. Discrete transistors must come before all
    ''' integrated power stages. The selection handlers treat every index at or above mosfetCount as
    ''' a power stage, so inserting a discrete part after the power stages would make it act as one.
    ''' </summary>
    Private Function InitializeMosfet() As Integer

        ' Only the pick lists are cleared here. The arrays are overwritten in place by index, and
        ' each block assigns every field it sets again.
        cboHsMosfet.Items.Clear()
        cboLsMosfet.Items.Clear()

        ' This single counter indexes the high-side list, the low-side list and both arrays. Each
        ' block must add exactly one item to each list and fill both records at c, or every later
        ' entry shifts out of step with its data.
        Dim c As Integer = 0
        '------------------------------------------------- IRF6810_25V ---------------------------------------------------------------
        cboHsMosfet.Items.Add("IRF6810_25V")
        hsMosfet(c).PartNo = "IRF6810"
        hsMosfet(c).Rds = 5.6  'updated from design guide on 11/17/2014
        hsMosfet(c).Rds10v = 4.0  'updated from design guide on 11/17/2014
        hsMosfet(c).Rg = 0.4  'updated from design guide on 03/26/2015
        hsMosfet(c).Vth = 1.6  'updated from design guide on 03/26/2015
        hsMosfet(c).Vsp = 2.4  'updated from design guide on 03/26/2015
        hsMosfet(c).Ciss = 1038.0
        hsMosfet(c).Coss = 325.0
        hsMosfet(c).Qgs = 2.58
        hsMosfet(c).Qg = 7.4  'updated from design guide on 03/26/2015
        hsMosfet(c).Qrr = 12.0

        ' For a discrete part the low-side record repeats the high-side values, so the part gives
        ' the same data on either side. When changing one of these values, edit both records.
        cboLsMosfet.Items.Add("IRF6810_25V")
        lsMosfet(c).PartNo = "IRF6810"
        lsMosfet(c).Rds = 5.6  'updated from design guide on 11/17/2014
        lsMosfet(c).Rds10v = 4.0  'updated from design guide on 11/17/2014
        lsMosfet(c).Rg = 0.4  'updated from design guide on 03/26/2015
        lsMosfet(c).Vth = 1.6  'updated from design guide on 03/26/2015
        lsMosfet(c).Vsp = 2.4  'updated from design guide on 03/26/2015
        lsMosfet(c).Ciss = 1038.0
        lsMosfet(c).Coss = 325.0
        lsMosfet(c).Qgs = 2.58
        lsMosfet(c).Qg = 7.4  'updated from design guide on 06/21/2013
        lsMosfet(c).Qrr = 12.0

        '------------------------------------------------- IRF6811_25V ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IRF6811_25V")
        hsMosfet(c).PartNo = "IRF6811"
        hsMosfet(c).Rds = 4.1  'updated from design guide on 11/17/2014
        hsMosfet(c).Rds10v = 2.8  'updated from design guide on 11/17/2014
        hsMosfet(c).Rg = 0.4  'updated from design guide on 03/26/2015
        hsMosfet(c).Vth = 1.6  'updated from design guide on 03/26/2015
        hsMosfet(c).Vsp = 2.6  'updated from design guide on 03/26/2015
        hsMosfet(c).Ciss = 1590.0
        hsMosfet(c).Coss = 460.0
        hsMosfet(c).Qgs = 3.6
        hsMosfet(c).Qg = 11.0  'updated from design guide on 03/26/2015
        hsMosfet(c).Qrr = 23.0  'updated from design guide on 06/24/2014

        cboLsMosfet.Items.Add("IRF6811_25V")
        lsMosfet(c).PartNo = "IRF6811"
        lsMosfet(c).Rds = 4.1  'updated from design guide on 11/17/2014
        lsMosfet(c).Rds10v = 2.8  'updated from design guide on 11/17/2014
        lsMosfet(c).Rg = 0.4  'updated from design guide on 03/26/2015
        lsMosfet(c).Vth = 1.6  'updated from design guide on 03/26/2015
        lsMosfet(c).Vsp = 2.6  'updated from design guide on 03/26/2015
        lsMosfet(c).Ciss = 1590.0
        lsMosfet(c).Coss = 460.0
        lsMosfet(c).Qgs = 3.6
        lsMosfet(c).Qg = 11.0  'updated from design guide on 03/26/2015
        lsMosfet(c).Qrr = 23.0 'updated from design guide on 06/21/2013

        '------------------------------------------------- IRFH8311_30V ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IRFH8311_30V")
        hsMosfet(c).PartNo = "IRFH8311"
        hsMosfet(c).Rds = 3.2  'updated from design guide on 06/13/2014
        hsMosfet(c).Rds10v = 2.1  'updated from design guide on 06/13/2014
        hsMosfet(c).Rg = 0.6
        hsMosfet(c).Vth = 1.8  'updated from design guide on 11/05/2014
        hsMosfet(c).Vsp = 3.0  'updated from design guide on 11/05/2014
        hsMosfet(c).Ciss = 4960.0
        hsMosfet(c).Coss = 1065.0
        hsMosfet(c).Qgs = 13.6
        hsMosfet(c).Qg = 30.0  'updated from design guide on 11/05/2014
        hsMosfet(c).Qrr = 47.0  'updated from design guide on 06/06/2014

        cboLsMosfet.Items.Add("IRFH8311_30V")
        lsMosfet(c).PartNo = "IRFH8311"
        lsMosfet(c).Rds = 3.2  'updated from design guide on 06/13/2014
        lsMosfet(c).Rds10v = 2.1  'updated from design guide on 06/13/2014
        lsMosfet(c).Rg = 0.6
        lsMosfet(c).Vth = 1.8  'updated from design guide on 11/05/2014
        lsMosfet(c).Vsp = 3.0  'updated from design guide on 11/05/2014
        lsMosfet(c).Ciss = 4960.0
        lsMosfet(c).Coss = 1065.0
        lsMosfet(c).Qgs = 13.6
        lsMosfet(c).Qg = 30.0  'updated from design guide on 11/05/2014
        lsMosfet(c).Qrr = 47.0 'updated from design guide on 06/06/2014

        '------------------------------------------------- IRFH8316_30V ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IRFH8316_30V")
        hsMosfet(c).PartNo = "IRFH8316"
        hsMosfet(c).Rds = 3.4  'updated from design guide on 08/26/2013
        hsMosfet(c).Rds10v = 2.4  'updated from design guide on 08/26/2013
        hsMosfet(c).Rg = 1.1  'updated from design guide on 08/26/2013
        hsMosfet(c).Vth = 1.7  'updated from design guide on 08/26/2013
        hsMosfet(c).Vsp = 2.5  'updated from design guide on 08/26/2013
        hsMosfet(c).Ciss = 3610.0
        hsMosfet(c).Coss = 740.0
        hsMosfet(c).Qgs = 9.7
        hsMosfet(c).Qg = 59.0  'updated from design guide on 08/26/2013
        hsMosfet(c).Qrr = 18.0  'updated from design guide on 08/26/2013

        cboLsMosfet.Items.Add("IRFH8316_30V")
        lsMosfet(c).PartNo = "IRFH8316"
        lsMosfet(c).Rds = 3.4  'updated from design guide on 08/26/2013
        lsMosfet(c).Rds10v = 2.4  'updated from design guide on 08/26/2013
        lsMosfet(c).Rg = 1.1  'updated from design guide on 08/26/2013
        lsMosfet(c).Vth = 1.7  'updated from design guide on 08/26/2013
        lsMosfet(c).Vsp = 2.5  'updated from design guide on 08/26/2013
        lsMosfet(c).Ciss = 3610.0
        lsMosfet(c).Coss = 740.0
        lsMosfet(c).Qgs = 9.7
        lsMosfet(c).Qg = 59.0  'updated from design guide on 08/26/2013
        lsMosfet(c).Qrr = 18.0  'updated from design guide on 08/26/2013

        '------------------------------------------------- IRFH8318_30V ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IRFH8318_30V")
        hsMosfet(c).PartNo = "IRFH8318"
        hsMosfet(c).Rds = 4.6
        hsMosfet(c).Rds10v = 3.1
        hsMosfet(c).Rg = 1.7
        hsMosfet(c).Vth = 1.8
        hsMosfet(c).Vsp = 3.0
        hsMosfet(c).Ciss = 3180.0
        hsMosfet(c).Coss = 700.0
        hsMosfet(c).Qgs = 8.1
        hsMosfet(c).Qg = 19.0  'updated from design guide on 02/26/2014
        hsMosfet(c).Qrr = 35.0  'updated from design guide on 08/10/2013

        cboLsMosfet.Items.Add("IRFH8318_30V")
        lsMosfet(c).PartNo = "IRFH8318"
        lsMosfet(c).Rds = 4.6  'updated from design guide on 02/26/2014
        lsMosfet(c).Rds10v = 3.1  'updated from design guide on 02/26/2014
        lsMosfet(c).Rg = 1.7
        lsMosfet(c).Vth = 1.8
        lsMosfet(c).Vsp = 3.0
        lsMosfet(c).Ciss = 3180.0
        lsMosfet(c).Coss = 700.0
        lsMosfet(c).Qgs = 8.1
        lsMosfet(c).Qg = 19.0  'updated from design guide on 02/26/2014
        lsMosfet(c).Qrr = 35.0  'updated from design guide on 08/10/2013

        '------------------------------------------------- IRFH8321_30V ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IRFH8321_30V")
        hsMosfet(c).PartNo = "IRFH8321"
        hsMosfet(c).Rds = 6.8  'updated from design guide on 06/07/2013
        hsMosfet(c).Rds10v = 4.9  'updated from design guide on 06/07/2013
        hsMosfet(c).Rg = 0.9  'updated from design guide on 06/07/2013
        hsMosfet(c).Vth = 1.7  'updated from design guide on 06/07/2013
        hsMosfet(c).Vsp = 2.5  'updated from design guide on 06/07/2013
        hsMosfet(c).Ciss = 2600.0
        hsMosfet(c).Coss = 530.0
        hsMosfet(c).Qgs = 6.9
        hsMosfet(c).Qg = 19.4  'updated from design guide on 06/07/2013
        hsMosfet(c).Qrr = 20.0  'updated from design guide on 06/07/2013

        cboLsMosfet.Items.Add("IRFH8321_30V")
        lsMosfet(c).PartNo = "IRFH8321"
        lsMosfet(c).Rds = 6.8  'updated from design guide on 06/07/2013
        lsMosfet(c).Rds10v = 4.9  'updated from design guide on 06/07/2013
        lsMosfet(c).Rg = 0.9  'updated from design guide on 06/07/2013
        lsMosfet(c).Vth = 1.7  'updated from design guide on 06/07/2013
        lsMosfet(c).Vsp = 2.5  'updated from design guide on 06/07/2013
        lsMosfet(c).Ciss = 2600.0
        lsMosfet(c).Coss = 530.0
        lsMosfet(c).Qgs = 6.9
        lsMosfet(c).Qg = 19.4  'updated from design guide on 06/07/2013
        lsMosfet(c).Qrr = 20.0  'updated from design guide on 06/07/2013

        '------------------------------------------------- IRFH8330_30V ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IRFH8330_30V")
        hsMosfet(c).PartNo = "IRFH8330"
        hsMosfet(c).Rds = 9.9
        hsMosfet(c).Rds10v = 6.6
        hsMosfet(c).Rg = 1.8
        hsMosfet(c).Vth = 1.8
        hsMosfet(c).Vsp = 3.1
        hsMosfet(c).Ciss = 1450.0
        hsMosfet(c).Coss = 250.0
        hsMosfet(c).Qgs = 4.3
        hsMosfet(c).Qg = 9.3
        hsMosfet(c).Qrr = 23.0

        cboLsMosfet.Items.Add("IRFH8330_30V")
        lsMosfet(c).PartNo = "IRFH8330"
        lsMosfet(c).Rds = 9.9
        lsMosfet(c).Rds10v = 6.6
        lsMosfet(c).Rg = 1.8
        lsMosfet(c).Vth = 1.8
        lsMosfet(c).Vsp = 3.1
        lsMosfet(c).Ciss = 1450.0
        lsMosfet(c).Coss = 250.0
        lsMosfet(c).Qgs = 4.3
        lsMosfet(c).Qg = 9.3
        lsMosfet(c).Qrr = 23.0

        '------------------------------------------------- IR3548 ---------------------------------------------------------------
        c += 1
        ' From here on every block is a power stage whose high-side and low-side records hold
        ' different values. They differ because one stage supplies both switches, and the
        ' selection handlers take both sides from the same index. Every block below this point
        ' also registers its PartNo in powIRstages.
        cboHsMosfet.Items.Add("IR3548")
        hsMosfet(c).PartNo = "IR3548"
        hsMosfet(c).Rds = 4.04  'updated from design guide on 02/18/2014
        hsMosfet(c).Rds10v = 3.46  'updated from design guide on 02/18/2014
        hsMosfet(c).Rg = 0.5 'updated from design guide on 04/12/2020
        hsMosfet(c).Vth = 1.6 'updated from design guide on 04/12/2020
        hsMosfet(c).Vsp = 3.7 'updated from design guide on 04/12/2020
        hsMosfet(c).Ciss = 1360.0
        hsMosfet(c).Coss = 400.0
        hsMosfet(c).Qgs = 2.9 'updated from design guide on 04/12/2020
        hsMosfet(c).Qg = 9.7 'updated from design guide on 04/12/2020
        hsMosfet(c).Qrr = 10.0 'updated from design guide on 04/12/2020

        cboLsMosfet.Items.Add("IR3548")
        lsMosfet(c).PartNo = "IR3548"
        lsMosfet(c).Rds = 1.72 ' updated from design guide on 04/07/2015
        lsMosfet(c).Rds10v = 1.41  'updated from design guide on 02/18/2014
        lsMosfet(c).Rg = 0.5  'updated 04/21/2020
        lsMosfet(c).Vth = 1.6 'updated from design guide on 04/12/2020
        lsMosfet(c).Vsp = 3.7 'updated from design guide on 04/12/2020
        lsMosfet(c).Ciss = 3120.0
        lsMosfet(c).Coss = 970.0
        lsMosfet(c).Qgs = 7.0  'updated 04/21/2020
        lsMosfet(c).Qg = 22.0  'updated 04/21/2020
        lsMosfet(c).Qrr = 46.0  'updated 04/21/2020
        ' Registration uses the high-side PartNo. Here that is the bare part number, not the
        ' "_60A"-style text shown in the list.
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3550_60A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3550_60A")
        hsMosfet(c).PartNo = "IR3550"
        hsMosfet(c).Rds = 3.02  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 2.57  'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.5  'updated from design guide on 04/12/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/12/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/12/2020
        hsMosfet(c).Ciss = 1723.0
        hsMosfet(c).Coss = 486.0
        hsMosfet(c).Qgs = 12.0  'updated from design guide on 04/12/2020
        hsMosfet(c).Qg = 12.0  'updated from design guide on 04/12/2020
        hsMosfet(c).Qrr = 14.0 'updated from design guide on 11/28/2017

        cboLsMosfet.Items.Add("IR3550_60A")
        lsMosfet(c).PartNo = "IR3550"
        lsMosfet(c).Rds = 1.17  'updated from design guide on 04/12/2020
        lsMosfet(c).Rds10v = 0.98  'updated from design guide on 04/12/2020
        lsMosfet(c).Rg = 0.5  'updated from design guide on 04/12/2020
        lsMosfet(c).Vth = 1.6  'updated from design guide on 04/12/2020
        lsMosfet(c).Vsp = 3.7  'updated from design guide on 04/12/2020
        lsMosfet(c).Ciss = 4855.0
        lsMosfet(c).Coss = 1513.0
        lsMosfet(c).Qgs = 32.0  'updated from design guide on 04/12/2020
        lsMosfet(c).Qg = 32.0  'updated from design guide on 04/12/2020
        lsMosfet(c).Qrr = 37.0 'updated from design guide on 11/28/2017
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3551_50A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3551_50A")
        hsMosfet(c).PartNo = "IR3551"
        hsMosfet(c).Rds = 4.04  'updated from design guide on 02/18/2014
        hsMosfet(c).Rds10v = 3.46
        hsMosfet(c).Rg = 0.5  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1360.0
        hsMosfet(c).Coss = 400.0
        hsMosfet(c).Qgs = 9.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 9.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 10.0  'updated from design guide on 04/21/2020

        cboLsMosfet.Items.Add("IR3551_50A")
        lsMosfet(c).PartNo = "IR3551"
        lsMosfet(c).Rds = 1.33  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 1.12  'updated from design guide on 04/21/2020
        lsMosfet(c).Rg = 0.5  'updated from design guide on 04/21/2020
        lsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        lsMosfet(c).Ciss = 3957.0
        lsMosfet(c).Coss = 1250.0
        lsMosfet(c).Qgs = 28.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qg = 28.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qrr = 36.0  'updated from design guide on 04/21/2020
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3553_40A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3553_40A")
        hsMosfet(c).PartNo = "IR3553"
        hsMosfet(c).Rds = 7.33  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 7.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.5  'updated from design guide on 02/27/2014
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 633.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Coss = 185.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Qgs = 4.3
        hsMosfet(c).Qg = 4.3
        hsMosfet(c).Qrr = 5.6
        cboLsMosfet.Items.Add("IR3553_40A")
        lsMosfet(c).PartNo = "IR3553"
        lsMosfet(c).Rds = 1.82  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 1.49
        lsMosfet(c).Rg = 0.5
        lsMosfet(c).Vth = 1.6
        lsMosfet(c).Vsp = 3.7
        lsMosfet(c).Ciss = 3120.0 'updated from design guide on 04/21/2020
        lsMosfet(c).Coss = 970.0 'updated from design guide on 04/21/2020
        lsMosfet(c).Qgs = 22.0
        lsMosfet(c).Qg = 22.0
        lsMosfet(c).Qrr = 46.0
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3555_60A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3555_60A")
        ' Starting with this block, PartNo is the full list text including the suffix. In the
        ' earlier power-stage blocks it is only the part number.
        hsMosfet(c).PartNo = "IR3555_60A"
        hsMosfet(c).Rds = 2.83  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 2.38  'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1690.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Coss = 485.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qgs = 3.5  'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 12.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 14.0  'updated from design guide on 04/21/2020
        cboLsMosfet.Items.Add("IR3555_60A")
        lsMosfet(c).PartNo = "IR3555_60A"
        lsMosfet(c).Rds = 0.87  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 0.75  'updated from design guide on 04/21/2020
        lsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        lsMosfet(c).Ciss = 5140.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Coss = 1570.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qgs = 11.5  'updated from design guide on 04/21/2020
        lsMosfet(c).Qg = 38.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qrr = 43.0  'updated from design guide on 04/21/2020
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3555A_60A ---------------------------------------------------------------
        c += 1
        ' The values repeat the previous block, but this is a separate list item with its own
        ' index. Both must stay in the same relative position in both lists.
        cboHsMosfet.Items.Add("IR3555A_60A")
        hsMosfet(c).PartNo = "IR3555A_60A"
        hsMosfet(c).Rds = 2.83  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 2.38  'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1690.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Coss = 485.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qgs = 3.5  'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 12.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 14.0  'updated from design guide on 04/21/2020
        cboLsMosfet.Items.Add("IR3555A_60A")
        lsMosfet(c).PartNo = "IR3555A_60A"
        lsMosfet(c).Rds = 0.87  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 0.75  'updated from design guide on 04/21/2020
        lsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        lsMosfet(c).Ciss = 5140.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Coss = 1570.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qgs = 11.5  'updated from design guide on 04/21/2020
        lsMosfet(c).Qg = 38.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qrr = 43.0  'updated from design guide on 04/21/2020
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3556_60A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3556_60A")
        hsMosfet(c).PartNo = "IR3556_60A"
        hsMosfet(c).Rds = 3.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 3.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1375.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Coss = 392.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Qgs = 3.9 'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 11.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 6.5 'updated from design guide on 04/21/2020
        cboLsMosfet.Items.Add("IR3556_60A")
        lsMosfet(c).PartNo = "IR3556_60A"
        lsMosfet(c).Rds = 1.01 'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 0.9
        lsMosfet(c).Rg = 0.6 'updated from design guide on 04/21/2020
        lsMosfet(c).Vth = 1.6 'updated from design guide on 04/21/2020
        lsMosfet(c).Vsp = 3.7 'updated from design guide on 04/21/2020
        lsMosfet(c).Ciss = 4031.0 'updated from design guide on 04/21/2020
        lsMosfet(c).Coss = 1248.0 'updated from design guide on 04/21/2020
        lsMosfet(c).Qgs = 9.3 'updated from design guide on 04/21/2020
        lsMosfet(c).Qg = 29.0 'updated from design guide on 04/21/2020
        lsMosfet(c).Qrr = 27.0 'updated from design guide on 04/21/2020
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3557_60A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3557_60A")
        hsMosfet(c).PartNo = "IR3557_60A"
        hsMosfet(c).Rds = 3.6
        hsMosfet(c).Rds10v = 3.0
        hsMosfet(c).Rg = 0.6
        hsMosfet(c).Vth = 1.6
        hsMosfet(c).Vsp = 3.7
        hsMosfet(c).Ciss = 1375.0
        hsMosfet(c).Coss = 392.0
        hsMosfet(c).Qgs = 3.9
        hsMosfet(c).Qg = 11.0
        hsMosfet(c).Qrr = 6.5
        cboLsMosfet.Items.Add("IR3557_60A")
        lsMosfet(c).PartNo = "IR3557_60A"
        lsMosfet(c).Rds = 1.35
        lsMosfet(c).Rds10v = 1.2
        lsMosfet(c).Rg = 0.43
        lsMosfet(c).Vth = 1.6
        lsMosfet(c).Vsp = 3.7
        lsMosfet(c).Ciss = 3140.0
        lsMosfet(c).Coss = 990.0
        lsMosfet(c).Qgs = 7.7
        lsMosfet(c).Qg = 25.0
        lsMosfet(c).Qrr = 21.0
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3558_45A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3558_45A")
        hsMosfet(c).PartNo = "IR3558"
        hsMosfet(c).Rds = 4.04  'updated from design guide on 02/18/2014
        hsMosfet(c).Rds10v = 3.46
        hsMosfet(c).Rg = 0.5  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1360.0
        hsMosfet(c).Coss = 400.0
        hsMosfet(c).Qgs = 9.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 9.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 10.0  'updated from design guide on 04/21/2020
        cboLsMosfet.Items.Add("IR3558_45A")
        lsMosfet(c).PartNo = "IR3558"
        lsMosfet(c).Rds = 1.82  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 1.49
        lsMosfet(c).Rg = 0.5  'updated from design guide on 04/21/2020
        lsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        lsMosfet(c).Ciss = 3120.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Coss = 970.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qgs = 22.0
        lsMosfet(c).Qg = 22.0
        lsMosfet(c).Qrr = 46.0
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3575_60A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3575_60A")
        hsMosfet(c).PartNo = "IR3575_60A"
        hsMosfet(c).Rds = 3.02  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 2.57  'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.5  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1723.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Coss = 486.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qgs = 12.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 12.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 14.0  'updated from design guide on 04/21/2020
        cboLsMosfet.Items.Add("IR3575_60A")
        lsMosfet(c).PartNo = "IR3575_60A"
        lsMosfet(c).Rds = 1.17  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 0.98  'updated from design guide on 04/21/2020
        lsMosfet(c).Rg = 0.5  'updated from design guide on 04/21/2020
        lsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        lsMosfet(c).Ciss = 4855.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Coss = 1513.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qgs = 32.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qg = 32.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qrr = 37.0  'updated from design guide on 04/21/2020
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3578_60A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3578_60A")
        hsMosfet(c).PartNo = "IR3578_60A"
        hsMosfet(c).Rds = 3.4  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 2.9  'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1377.0 'updated from design guide on 04/21/2020
        hsMosfet(c).Coss = 400.0
        hsMosfet(c).Qgs = 3.2 'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 11.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 9.2  'updated from design guide on 04/21/2020
        cboLsMosfet.Items.Add("IR3578_60A")
        lsMosfet(c).PartNo = "IR3578_60A"
        lsMosfet(c).Rds = 0.99  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 0.86  'updated from design guide on 04/21/2020
        lsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        lsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        lsMosfet(c).Ciss = 3932.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Coss = 1248.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qgs = 8.1  'updated from design guide on 04/21/2020
        lsMosfet(c).Qg = 30.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qrr = 27.0  'updated from design guide on 04/21/2020
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3579_60A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3579_60A")
        hsMosfet(c).PartNo = "IR3579_60A"
        hsMosfet(c).Rds = 2.83  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 2.38  'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1710.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Coss = 490.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qgs = 4.4  'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 14.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 15.0  'updated from design guide on 04/21/2020
        cboLsMosfet.Items.Add("IR3579_60A")
        lsMosfet(c).PartNo = "IR3579_60A"
        lsMosfet(c).Rds = 0.87  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 0.75  'updated from design guide on 04/21/2020
        lsMosfet(c).Rg = 0.7
        lsMosfet(c).Vth = 1.6
        lsMosfet(c).Vsp = 3.7
        lsMosfet(c).Ciss = 4770.0
        lsMosfet(c).Coss = 1490.0
        lsMosfet(c).Qgs = 11.8  'updated from design guide on 04/21/2020
        lsMosfet(c).Qg = 37.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qrr = 40.0  'updated from design guide on 04/21/2020
        powIRstages.Add(hsMosfet(c).PartNo)

        '------------------------------------------------- IR3579A_60A ---------------------------------------------------------------
        c += 1
        cboHsMosfet.Items.Add("IR3579A_60A")
        hsMosfet(c).PartNo = "IR3579A_60A"
        hsMosfet(c).Rds = 2.83  'updated from design guide on 04/21/2020
        hsMosfet(c).Rds10v = 2.38  'updated from design guide on 04/21/2020
        hsMosfet(c).Rg = 0.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vth = 1.6  'updated from design guide on 04/21/2020
        hsMosfet(c).Vsp = 3.7  'updated from design guide on 04/21/2020
        hsMosfet(c).Ciss = 1710.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Coss = 490.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qgs = 4.4  'updated from design guide on 04/21/2020
        hsMosfet(c).Qg = 14.0  'updated from design guide on 04/21/2020
        hsMosfet(c).Qrr = 15.0  'updated from design guide on 04/21/2020
        cboLsMosfet.Items.Add("IR3579A_60A")
        lsMosfet(c).PartNo = "IR3579A_60A"
        lsMosfet(c).Rds = 0.87  'updated from design guide on 04/21/2020
        lsMosfet(c).Rds10v = 0.75  'updated from design guide on 04/21/2020
        lsMosfet(c).Rg = 0.7
        lsMosfet(c).Vth = 1.6
        lsMosfet(c).Vsp = 3.7
        lsMosfet(c).Ciss = 4770.0
        lsMosfet(c).Coss = 1490.0
        lsMosfet(c).Qgs = 11.8  'updated from design guide on 04/21/2020
        lsMosfet(c).Qg = 37.0  'updated from design guide on 04/21/2020
        lsMosfet(c).Qrr = 40.0  'updated from design guide on 04/21/2020
        powIRstages.Add(hsMosfet(c).PartNo)

        '-----------------------------------------------------------------------------------------------------------------------------------
        c = c + 1

        ' The final increment before this turns the last used index into a count. For example,
        ' with 20 blocks the last index is 19 and 20 is returned.
        Return c

    End Function
#End Region


#Region "User Control Events"

    ''' <summary>
    ''' This runs on SelectionChangeCommitted, which fires only for a user choice. Setting
    ''' cboLsMosfet.SelectedIndex from code below therefore does not run the low-side handler, and
    ''' the two handlers cannot trigger each other.
    ''' </summary>
    Private Sub cboHsMosfet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHsMosfet.SelectionChangeCommitted

        ' A SelectedIndex of -1 (nothing chosen) also falls into this branch, because it is below
        ' any non-negative mosfetCount.
        If cboHsMosfet.SelectedIndex < mosfetCount Then
            lblHsMosfet.Text = "HS MOSFET"
            ' A discrete high side cannot be paired with half of a power stage. If the low side
            ' still points at a stage, it is moved to the same index, which is the same discrete
            ' part on the low-side list. This only works because both lists hold the same items in
            ' the same order.
            If cboLsMosfet.SelectedIndex >= mosfetCount Then
                cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
                ' The low-side label is only reset when the low side was actually moved. A low
                ' side that was already discrete keeps its current selection and label.
                lblLsMosfet.Text = "LS MOSFET"
            End If
        Else
            ' A power stage supplies both switches, so both labels change and the low side is
            ' forced to the same index. Any earlier low-side choice is discarded.
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            cboLsMosfet.SelectedIndex = cboHsMosfet.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' This mirrors the high-side handler with the roles swapped. Setting cboHsMosfet.SelectedIndex
    ''' from code does not raise SelectionChangeCommitted, so the high-side handler does not run in
    ''' response.
    ''' </summary>
    Private Sub cboLsMosfet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLsMosfet.SelectionChangeCommitted

        If cboLsMosfet.SelectedIndex < mosfetCount Then
            lblLsMosfet.Text = "LS MOSFET"
            ' If the high side still points at a power stage, it moves to the same index as the
            ' new discrete low side. Both sides then name the same discrete part until the user
            ' changes one of them.
            If cboHsMosfet.SelectedIndex >= mosfetCount Then
                cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
                lblHsMosfet.Text = "HS MOSFET"
            End If
        Else
            ' Choosing a power stage on the low side overrides the high side in the same way, so
            ' both lists always show the same stage.
            lblHsMosfet.Text = "PowIRstage"
            lblLsMosfet.Text = "PowIRstage"
            cboHsMosfet.SelectedIndex = cboLsMosfet.SelectedIndex
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Drawing happens on every repaint of the plot box. Nothing here caches the image, so any data
    ''' the drawing routines read must be ready before the box is shown or invalidated.
    ''' </summary>
    Private Sub picZoutPlot_Paint(sender As Object, e As PaintEventArgs) Handles picZoutPlot.Paint
        MyBase.OnPaint(e)

        ' Set before any drawing call so the grid and both curves are all antialiased.
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' The grid is drawn first because each later call paints over the earlier ones. Drawing it
        ' last would cover the curves.
        DrawZoutGridLines(e.Graphics)
        DrawZoutPhaseGainCurve(e.Graphics)
        ' The LC curve is drawn last, so where it crosses the phase and gain curve it stays
        ' visible on top.
        DrawZoutLCCurve(e.Graphics)
    End Sub

End Class
