''' <summary>
''' Named values of the device status bytes and silicon revisions that the forms compare against.
''' A device's i2cOK and a loop's PMBusOK hold 2 when the part answered on the bus.
''' </summary>
Public Module Enumerations

    ''' <summary>
    ''' Silicon revision held in DeviceClass.SiliconVersion: R0 uses the Acadia register list and R1
    ''' the AcadiaR1 list.
    ''' </summary>
    Public Enum EnumFirmwareVersion As Integer
        R0 = 0
        R1 = 1
    End Enum

    ''' <summary>
    ''' The same silicon revisions under their revision letters: revD is R0 and revE is R1.
    ''' </summary>
    Public Enum silVer As Integer
        revD = 0
        revE = 1
    End Enum

    ''' <summary>
    ''' i2cOK value of an Acadia-type part that answered on I2C.
    ''' </summary>
    Public Enum EnumI2COK As Byte
        Acadia = 2
    End Enum

    ''' <summary>
    ''' i2cOK value of an active (answering) device.
    ''' </summary>
    Public Enum enuActiveStatus As Byte
        Active = 2
    End Enum

    ''' <summary>
    ''' i2cOK value of a device without errors.
    ''' </summary>
    Public Enum DeviceErrosEnum As Byte
        OK = 2
    End Enum

    ''' <summary>
    ''' i2cOK value when the I2C link to the device is working.
    ''' </summary>
    Public Enum I2C_COMM_STATUS_ENUM As Byte
        COMM_OK = 2
    End Enum

    ''' <summary>
    ''' PMBusOK value when the PMBus link to the loop is working.
    ''' </summary>
    Public Enum PMBUS_COMM_STATUS_ENUM As Byte
        COMM_OK = 2
    End Enum

    ''' <summary>
    ''' Result of i2cWriteAcadiaDevice: 0 when the write went through and -1 when the USB link
    ''' failed; any other value is an I2C failure.
    ''' </summary>
    Public Enum enuI2cAdressResult As Integer
        No_Error = 0
        USB_Error = -1
    End Enum

    ''' <summary>
    ''' UsbError value of a transfer that went through.
    ''' </summary>
    Public Enum PlatformError As Integer
        NoError = 0
    End Enum

    ''' <summary>
    ''' PMBus command code read and written by the FREQUENCY_SWITCH panel.
    ''' </summary>
    Public Enum C33X_CMD As Byte
        FREQUENCY_SWITCH = &H33
    End Enum

    ''' <summary>
    ''' Index of a buck loop in DeviceClass.LoopNumber.
    ''' </summary>
    Public Enum BuckLoopIndex As Integer
        Loop2 = 1
    End Enum

End Module
