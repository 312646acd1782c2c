''' <summary>
''' Host form of the PVID design wizard (IR38263/265): the SvidWizard host with the pages
''' PvidWizardExtendedUC and PvidWizardSummaryUC.
''' </summary>
Public Class PvidWizard
    Inherits SvidWizard

    Public Sub New()
        MyBase.New(Function() New PvidWizardExtendedUC, Function() New PvidWizardSummaryUC, ManhattanSVIDRegisterList.ManhattanSVID, ManhattanSVIDRegisterMapUC.SVIDLayout())
    End Sub

    Protected Overrides Sub StoreExtra(ByVal regs As Object)
        StorePvid(regs)
    End Sub

End Class
