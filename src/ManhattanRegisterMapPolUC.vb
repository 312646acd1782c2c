''' <summary>
''' Restricted register-map page of the Manhattan family, shown without a licence: the page of
''' ManhattanSVIDRegMapNonPMBusUC (config file save/load/compare, read/write all, Design Wizard
''' tile), whose 256-byte layout Manhattan shares.
''' </summary>
Public Class ManhattanRegisterMapPolUC
    Inherits ManhattanSVIDRegMapNonPMBusUC

End Class
