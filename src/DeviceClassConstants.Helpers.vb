Option Explicit On

Partial Public Module DeviceClassConstants

#Region "Loop Types"
    ''' <summary>
    ''' Kind of output stage of a loop, held in LoopClass.SwitcherType.
    ''' </summary>
    Public Const CONST_SWITCHERTYPE_SWITCHER As String = "Switcher"
    Public Const CONST_SWITCHERTYPE_LDO As String = "LDO"
#End Region

#Region "Device Status Constants"
    ''' <summary>
    ''' An Acadia-type part reports eight phase fault bits and two loops.
    ''' </summary>
    Public Const MAX_NUMBEROFPHASES As Integer = 8
    Public Const MAX_NUMBEROFLOOPS As Integer = 2

    ''' <summary>
    ''' Positions in a loop's status values as the Acadia-type status poll fills them: 0 VIN,
    ''' 1 VAUX, 2 VOUT, 3 IIN, 4 IOUT, 5 the reference voltage.
    ''' </summary>
    Public Const LOOP_VIN_REGADDR As Integer = 0
    Public Const LOOP_VOSNS_CMPST_REGADDR As Integer = 2
    Public Const LOOP_UOUT_REGADDR As Integer = 4
#End Region

#Region "PMBus Command Codes"
    Public Const CONST_VIN_OV_FAULT_LIMIT As Byte = &H55
    Public Const READ_VOUT_PEAK As Byte = &HDB
#End Region

End Module
