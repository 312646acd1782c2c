Option Explicit On

Partial Module PMBusStatusModule

    ''' <summary>
    ''' Names of the bits of the standard PMBus status registers, most significant bit first, so
    ''' entry i belongs to character i of an eight-character bit string (entry 0 is bit 7).
    ''' </summary>
    Public STATUS_REG_VOUT As String() = {
        "VOUT_OV_FAULT",
        "VOUT_OV_WARNING",
        "VOUT_UV_WARNING",
        "VOUT_UV_FAULT",
        "VOUT_MAX_MIN_WARNING",
        "TON_MAX_FAULT",
        "TOFF_MAX_WARNING",
        "VOUT_TRACKING_ERROR"}
    ''' <summary>
    ''' IOUT_OC_FAULT is entry 0 and so names bit 7 of STATUS_IOUT; POUT_OP_WARNING, at entry 7,
    ''' names bit 0.
    ''' </summary>
    Public STATUS_REG_IOUT As String() = {
        "IOUT_OC_FAULT",
        "IOUT_OC_LV_FAULT",
        "IOUT_OC_WARNING",
        "IOUT_UC_FAULT",
        "CURRENT_SHARE_FAULT",
        "POWER_LIMITING",
        "POUT_OP_FAULT",
        "POUT_OP_WARNING"}
    ''' <summary>
    ''' "Off due to VIN_UV" sits at entry 4, so it names bit 3 of STATUS_INPUT. It reads as a state
    ''' rather than a fault name, so text built from this array will not all follow the *_FAULT or
    ''' *_WARNING pattern.
    ''' </summary>
    Public STATUS_REG_INPUT As String() = {
        "VIN_OV_FAULT",
        "VIN_OV_WARNING",
        "VIN_UV_WARNING",
        "VIN_UV_FAULT",
        "Off due to VIN_UV",
        "IIN_OC_FAULT",
        "IIN_OC_WARNING",
        "PIN_OP_WARNING"}
    ''' <summary>
    ''' Only the upper four bits carry names. The "Reserved" entries keep the array at eight items,
    ''' so every character position of an eight-character bit string still has an entry.
    ''' </summary>
    Public STATUS_REG_TEMP As String() = {
        "OT_FAULT",
        "OT_WARNING",
        "UT_WARNING",
        "UT_FAULT",
        "Reserved",
        "Reserved",
        "Reserved",
        "Reserved"}
    ''' <summary>
    ''' The single "Reserved" entry is at index 5, which is bit 2 of STATUS_CML.
    ''' </summary>
    Public STATUS_REG_CML As String() = {
        "Invalid/Unsupported Command",
        "Invalid/Unsupported Data",
        "PEC Check Failed",
        "Memory Fault",
        "Processor Fault",
        "Reserved",
        "Other Communication Errors",
        "Other Memory or Logic Fault"}
    ''' <summary>
    ''' Each name spells out its own bit number, so entry 0 reads "bit 7", which makes the
    ''' most-significant-first order visible in the output.
    ''' </summary>
    Public STATUS_REG_MFR_SPECIFIC As String() = {
        "MFR_SPECIFIC bit 7",
        "MFR_SPECIFIC bit 6",
        "MFR_SPECIFIC bit 5",
        "MFR_SPECIFIC bit 4",
        "MFR_SPECIFIC bit 3",
        "MFR_SPECIFIC bit 2",
        "MFR_SPECIFIC bit 1",
        "MFR_SPECIFIC bit 0"}

End Module
