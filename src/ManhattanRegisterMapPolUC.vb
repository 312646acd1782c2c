''' <summary>
''' Restricted register-map page of the Manhattan family, shown without a licence: the page of
''' ManhattanSVIDRegMapNonPMBusUC (config file save/load/compare, read/write all, Design Wizard
''' tile), whose 256-byte layout Manhattan shares; Write All sends the image alone, as the full
''' map does, since the Manhattan register list has no address fields.
''' </summary>
Public Class ManhattanRegisterMapPolUC
    Inherits ManhattanSVIDRegMapNonPMBusUC

End Class
