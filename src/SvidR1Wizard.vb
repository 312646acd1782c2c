''' <summary>
''' Host form of the R1 SVID design wizard: the SvidWizard host with the pages
''' SvidR1WizardExtendedUC and SvidR1WizardSummaryUC on the ManhattanSVIDR1 register list.
''' </summary>
Public Class SvidR1Wizard
    Inherits SvidWizard

    Public Sub New()
        MyBase.New(Function() New SvidR1WizardExtendedUC, Function() New SvidR1WizardSummaryUC, ManhattanSVIDR1RegisterList.ManhattanSVIDR1, ManhattanSVIDR1RegisterMapUC.SVIDR1Layout())
    End Sub

End Class
