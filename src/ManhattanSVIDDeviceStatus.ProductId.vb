Partial Public Class ManhattanSVIDDeviceStatus

    ''' <summary>
    ''' The product codes whose link health the status window takes from i2cOK rather than from
    ''' loop 0's PMBusOK (the same codes 100, 102 and 104 ManhattanSVIDR1DeviceStatus tests).
    ''' </summary>
    Public Enum PRODUCT_ID As Byte
        IRDC100 = 100
        IRDC102 = 102
        IRDC104 = 104
    End Enum

End Class
