''' <summary>
''' Declares RockyR2DataLogger with an empty body that adds no state or behavior.
''' </summary>
Public Class RockyR2DataLogger
End Class
