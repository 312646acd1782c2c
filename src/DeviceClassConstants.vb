' Holds the string and integer constants the program uses to name device families, supported part
' numbers, communication driver modes, VR versions, power-on loop readings and operating modes.
' Each member is a Public Const in a Public Module, so callers in the same namespace can use each
' name without qualifying it. The compiler copies each value into the code that uses it. Several
' values are prefixes of others, such as "Rocky" of "RockyR2" or "IR35207" of "IR35207R2", so any
' lookup that matches by prefix or substring must test the longer value first.
Option Strict Off
Option Explicit On

Partial Public Module DeviceClassConstants
#Region "Devices"

    ' Device Constants.
    Public Const DEVICE_ACADIA As String = "Acadia"
    ''' <summary>
    ''' Acadia is a prefix of AcadiaR1 and AcadiaR2, so a prefix match on a device name returns
    ''' Acadia for both revisions unless the revision strings are tried first.
    ''' </summary>
    Public Const DEVICE_ACADIAR1 As String = "AcadiaR1"
    Public Const DEVICE_ACADIAR2 As String = "AcadiaR2"
    Public Const DEVICE_ACADIER0 As String = "AcadieR0"
    Public Const DEVICE_BAXTER As String = "Baxter"
    Public Const DEVICE_COMANCHE As String = "Comanche"
    Public Const DEVICE_KATAHDIN As String = "Katahdin"
    Public Const DEVICE_MELDARA As String = "Meldara"
    ''' <summary>
    ''' "Meldara" is a prefix of "MeldaraB", so a partial match has to try MeldaraB first.
    ''' </summary>
    Public Const DEVICE_LUCASB As String = "MeldaraB"
    ''' <summary>
    ''' Each value here extends the one before it: Manhattan, ManhattanSVID, ManhattanSVIDR1. A
    ''' partial match has to test ManhattanSVIDR1, then ManhattanSVID, then Manhattan.
    ''' </summary>
    Public Const DEVICE_MANHATTAN As String = "Manhattan"
    Public Const DEVICE_MANHATTANSVID As String = "ManhattanSVID"
    Public Const DEVICE_MANHATTANSVIDR1 As String = "ManhattanSVIDR1"

    Public Const DEVICE_M2 As String = "M2"
    Public Const DEVICE_EVSANOR As String = "Evsanor"
    Public Const DEVICE_ROCKY As String = "Rocky"
    Public Const DEVICE_ROCKYR2 As String = "RockyR2"
    Public Const DEVICE_SALEM As String = "Salem"
    Public Const DEVICE_TERMINATORR0 As String = "TerminatorR0"

    ' Supported Device Parts
    'Manhattan
    Public Const PN_IR35207 As String = "IR35207"
    ''' <summary>
    ''' Each base part number in this group is a prefix of its R1 and R2 forms below, so comparing
    ''' with StartsWith or Contains would match the base for all three.
    ''' </summary>
    Public Const PN_IR35209 As String = "IR35209"
    Public Const PN_IR35210 As String = "IR35210"
    Public Const PN_IR35212 As String = "IR35212"
    Public Const PN_IR35215 As String = "IR35215"

    'Manhattan R1
    Public Const PN_IR35207R1 As String = "IR35207R1"
    ''' <summary>
    ''' IR35208 appears only with the R1 and R2 suffixes; this module has no unsuffixed IR35208
    ''' constant.
    ''' </summary>
    Public Const PN_IR35208R1 As String = "IR35208R1"
    Public Const PN_IR35209R1 As String = "IR35209R1"
    Public Const PN_IR35210R1 As String = "IR35210R1"
    Public Const PN_IR35212R1 As String = "IR35212R1"
    Public Const PN_IR35215R1 As String = "IR35215R1"

    'Chain
    Public Const PN_IR35207R2 As String = "IR35207R2"
    Public Const PN_IR35208R2 As String = "IR35208R2"
    Public Const PN_IR35209R2 As String = "IR35209R2"
    Public Const PN_IR35210R2 As String = "IR35210R2"
    Public Const PN_IR35212R2 As String = "IR35212R2"

    Public Const PN_IR35215R2 As String = "IR35215R2"

    'Geminilake
    Public Const PN_XDPE11280AR0 As String = "XDPE11280AR0"

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'Rocky
    Public Const PN_IR3580 As String = "IR3580"

    'Rocky R2.
    Public Const PN_IR3581 As String = "IR3581"
    Public Const PN_ASP1257 As String = "ASP1257"

    'Baxter
    Public Const PN_IR3584 As String = "IR3584"
    Public Const PN_IR3594 As String = "IR3594"
    Public Const PN_IR3591 As String = "IR3591"
    Public Const PN_IR3592 As String = "IR3592"
    Public Const PN_IR36021 As String = "IR36021"
    '++IXLAVO-14031.00204 Code change to support IR3585A PID
    Public Const PN_IR3585A As String = "IR3585A"

    'Acadia Entries.
    Public Const PN_IR3563B As String = "IR3563B"
    ''' <summary>
    ''' IR3570B here and IR3570A below differ only in their last letter, as do IR3585B and Baxter's
    ''' IR3585A, so neither is a prefix of the other and an exact comparison keeps them apart.
    ''' </summary>
    Public Const PN_IR3564B As String = "IR3564B"
    Public Const PN_IR3565B As String = "IR3565B"
    Public Const PN_IR3566B As String = "IR3566B"
    Public Const PN_IR3567B As String = "IR3567B"
    Public Const PN_IR3570B As String = "IR3570B"
    Public Const PN_IR3585B As String = "IR3585B"
    Public Const PN_IR35211 As String = "IR35211"
    Public Const PN_IR35218 As String = "IR35218"
    Public Const PN_IR3570A As String = "IR3570A"

    'Acadia R2. 
    Public Const PN_IR3588 As String = "IR3588"
    Public Const PN_IR3596 As String = "IR3596"
    Public Const PN_IR3590 As String = "IR3590"
    Public Const PN_IR3595 As String = "IR3595"

    '// R-11_0.10174.001
    Public Const PN_IR3590B As String = "IR3590B"
    ''' <summary>
    ''' IR3590B and IR3595B are the Acadia R2 numbers IR3590 and IR3595 with a B appended, so the
    ''' shorter values are prefixes of these.
    ''' </summary>
    Public Const PN_IR3595B As String = "IR3595B"

    'Katahdin Entries.
    Public Const PN_IR38060 As String = "IR38060"
    ''' <summary>
    ''' IR38060, IR38062, IR38063 and IR38064 each gain an R3 form below, and IR38163 through
    ''' IR38365 each gain an R1 form; each unsuffixed value is a prefix of its suffixed one.
    ''' </summary>
    Public Const PN_IR38062 As String = "IR38062"
    Public Const PN_IR38063 As String = "IR38063"
    Public Const PN_IR38064 As String = "IR38064"
    Public Const PN_IR38163 As String = "IR38163"
    Public Const PN_IR38165 As String = "IR38165"
    Public Const PN_IR38263 As String = "IR38263"
    Public Const PN_IR38265 As String = "IR38265"
    Public Const PN_IR38363 As String = "IR38363"
    Public Const PN_IR38365 As String = "IR38365"

    ' Katahdin R1 part entries
    Public Const PN_IR38163R1 As String = "IR38163R1"
    Public Const PN_IR38165R1 As String = "IR38165R1"
    Public Const PN_IR38263R1 As String = "IR38263R1"
    Public Const PN_IR38265R1 As String = "IR38265R1"
    Public Const PN_IR38363R1 As String = "IR38363R1"
    Public Const PN_IR38365R1 As String = "IR38365R1"

    'Katahdin R2 part entry
    Public Const PN_IR38164 As String = "IR38164"

    'Katahdin R3 part entry
    ' PCF 3.16-3.23 changes for Leopard key
    Public Const PN_IR38060R3 As String = "IR38060R3"
    Public Const PN_IR38062R3 As String = "IR38062R3"
    Public Const PN_IR38063R3 As String = "IR38063R3"
    Public Const PN_IR38064R3 As String = "IR38064R3"

    'Evsanor
    Public Const PN_IR3541 As String = "IR3541"
    Public Const PN_CHL8225G As String = "CHL8225G"

    'Comanche
    Public Const PN_CHL8228G As String = "CHL8228G"

    'Meldara
    Public Const PN_IR3536 As String = "IR3536"

    'Salem
    Public Const PN_IR35221 As String = "IR35221"

    'Terminator
    Public Const PN_IRPS5401 As String = "IRPS5401"

    'Terminator R2
    Public Const PN_IRPS5401R2 As String = "IRPS5401R2"

    'Meldara
    Public Const PN_IR35201 As String = "IR35201"

    'Carrizo
    Public Const PN_IR35203 As String = "IR35203"

    'MeldaraB
    Public Const PN_IR35204 As String = "IR35204"

    'Komodo
    Public Const PN_IR35217 As String = "IR35217"

    'PCPX
    Public Const PN_ASP1405I As String = "ASP1405I"

    'Terminator FPGA
    Public Const PN_TERMINATOR As String = "TERMINATORFPGA"

    'Unique Device IDs (temp solution)
    Public Const PI_IR38163 As Integer = 99
    ''' <summary>
    ''' These are consecutive integers 99 through 104, one per Katahdin part from IR38163 to
    ''' IR38365, in the same order as the PN_ constants. The pairing is by name only, since nothing
    ''' here links a PI_ value to its PN_ string.
    ''' </summary>
    Public Const PI_IR38165 As Integer = 100
    Public Const PI_IR38263 As Integer = 101
    Public Const PI_IR38265 As Integer = 102
    Public Const PI_IR38363 As Integer = 103
    Public Const PI_IR38365 As Integer = 104

    'Irps 5402
    Public Const PN_IRPS5402 As String = "IRPS5402"
#End Region

#Region "DriverModes"
    ' Driver Modes; The driver modes define the means for communicating with a device.
    Public Const DM_INTEL As String = "Intel"
    ''' <summary>
    ''' Every driver mode value in this region is distinct, so a mode string identifies exactly one
    ''' DM_ constant.
    ''' </summary>
    Public Const DM_MPOL As String = "MPOL"
    Public Const DM_AMD As String = "AMD"
    Public Const DM_GPU As String = "GPU"
    Public Const DM_NVIDIA As String = "NVIDIA"
    Public Const DM_IBM As String = "IBM"

    Public Const DM_PMBUS As String = "PMBus"
    Public Const DM_INVALID As String = "Invalid"

    ''#######TGL Changes#####Dakota#######################################
    Public Const DM_SVID As String = "SVID"
    Public Const DM_PVID As String = "PVID"
    ''' <summary>
    ''' The casing "Pmbus" in these two values differs from the "PMBus" of DM_PMBUS, so a
    ''' case-sensitive search for DM_PMBUS inside them fails, while a case-insensitive one succeeds.
    ''' </summary>
    Public Const DM_SVIDPMBUS As String = "SVIDPmbus"
    Public Const DM_PVIDPMBUS As String = "PVIDPmbus"
#End Region

#Region "VRVersion"
    ' VR version of the PPC.
    Public Const VR_VR120 As String = "VR12.0"
    Public Const VR_VR121 As String = "VR12.1"
    '//R-11_0.11172.001  VR12.5 Support
    Public Const VR_VR125 As String = "VR12.5"
    Public Const VR_VR126 As String = "VR12.6"
    Public Const VR_VR130 As String = "VR13.0"
    '/// <summary> @IR35372.005.001 </summary>
    Public Const VR_VR13HC As String = "VR13HC" ' Added for VR13HC device styx

    ''' <summary>
    ''' IMVP9 is a prefix of IMVP9PSYS, so a prefix match must try the PSYS value first.
    ''' </summary>
    Public Const VR_IMVP8 As String = "IMVP8"
    Public Const VR_IMVP9 As String = "IMVP9"
    Public Const VR_IMVP9_PSYS As String = "IMVP9PSYS"

    ''' <summary>
    ''' VR14.0 is a prefix of both VR14.0PSYS and VR14.0CUSTOM, so the longer values have to be
    ''' tested before it in any partial match.
    ''' </summary>
    Public Const VR_VR140 As String = "VR14.0"
    Public Const VR_VR140_PSYS As String = "VR14.0PSYS"

    'PVID implementaiton
    Public Const VR_VR140_CUSTOM As String = "VR14.0CUSTOM"
    ''' <summary>
    ''' This has the same text as DM_INVALID, so a bare "Invalid" string cannot tell which of the
    ''' two sets it came from, and comparing a driver mode to VR_INVALID succeeds.
    ''' </summary>
    Public Const VR_INVALID As String = "Invalid"

    Public Const VR_SVI10 As String = "SVI1"
    Public Const VR_SVI20 As String = "SVI2"
#End Region

#Region "Poweron Screen Constants"
    ' Power On Screen Constants
    Public Const LOOPSTATUS_VIN As Integer = 0
    ''' <summary>
    ''' These are dense indexes 0 to 5, so an array of six elements indexed by these constants has
    ''' one slot per loop reading with none unused.
    ''' </summary>
    Public Const LOOPSTATUS_IIN As Integer = 1
    Public Const LOOPSTATUS_VOUT As Integer = 2
    Public Const LOOPSTATUS_IOUT As Integer = 3
    Public Const LOOPSTATUS_TEMP As Integer = 4
    Public Const LOOPSTATUS_VCC As Integer = 5
#End Region

#Region "HP Mode"
    ''' <summary>
    ''' The four mode strings are all upper case, each different from the others and from every DM_
    ''' and VR_ value in this module.
    ''' </summary>
    Public Const CONST_HP_MODE As String = "HP"
    Public Const CONST_TORRITIX_MODE As String = "TORRITIX"
    Public Const CONST_STANDARD_MODE As String = "STANDARD"
    Public Const CONST_LENOVO As String = "LENOVO"
#End Region

End Module
