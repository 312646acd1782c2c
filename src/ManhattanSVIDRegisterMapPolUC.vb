''' <summary>
''' Restricted register-map page of the ManhattanSVID PMBus parts, shown without a licence: the
''' page of ManhattanSVIDRegMapNonPMBusUC (config file save/load/compare, read/write all, Design
''' Wizard tile).
''' </summary>
Public Class ManhattanSVIDRegisterMapPolUC
    Inherits ManhattanSVIDRegMapNonPMBusUC

End Class
