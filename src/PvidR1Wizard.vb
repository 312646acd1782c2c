''' <summary>
''' Host form of the R1 PVID design wizard (IR38263R1/265R1): the SvidWizard host with the pages
''' PvidR1WizardExtendedUC and PvidR1WizardSummaryUC on the ManhattanSVIDR1 register list.
''' </summary>
Public Class PvidR1Wizard
    Inherits SvidWizard

    Public Sub New()
        MyBase.New(Function() New PvidR1WizardExtendedUC, Function() New PvidR1WizardSummaryUC, ManhattanSVIDR1RegisterList.ManhattanSVIDR1, ManhattanSVIDR1RegisterMapUC.SVIDR1Layout())
    End Sub

    Protected Overrides Sub StoreExtra(ByVal regs As Object)
        StorePvid(regs)
    End Sub

End Class
