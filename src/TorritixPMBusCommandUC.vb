''' <summary>
''' Class that TorritixPMBus instantiates and adds to its Controls on load.
''' </summary>
Public Class TorritixPMBusCommandUC

End Class
