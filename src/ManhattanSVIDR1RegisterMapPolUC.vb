''' <summary>
''' Restricted register-map page of the ManhattanSVIDR1 PMBus parts, shown without a licence: the
''' page of ManhattanSVIDR1RegMapNonPMBusUC.
''' </summary>
Public Class ManhattanSVIDR1RegisterMapPolUC
    Inherits ManhattanSVIDR1RegMapNonPMBusUC

End Class
