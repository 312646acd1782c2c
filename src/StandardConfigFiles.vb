''' <summary>
''' Declares module-wide two-dimensional String arrays, one for each named standard configuration,
''' for the program to fill and read. None of them has bounds or an initializer, so each is Nothing
''' until something assigns it. As Public fields of a Module they are shared across the whole
''' program and can be reached without qualification.
''' </summary>
Module StandardConfigFiles

    ''' <summary>
    ''' (,) makes each field a rank-2 array with no size yet. The bounds come from the array that is
    ''' assigned, so read them with GetLength(0) and GetLength(1) rather than with fixed counts.
    ''' </summary>
    Public ASP1405I_IMVP8_7PLUS1_BRIVERIA(,) As String

    Public CHL8225G_4PLUS1_1V_1DOT5V_GPU_DESKTOP(,) As String

    Public CHL8228G_5PLUS1_1V0_1V5_GPU_DESKTOP(,) As String

    Public IR35201_AMD_6PLUS2(,) As String

    Public IR35201_IMVP8_3PLUS2_SLINE_95W(,) As String

    Public IR35202_IMVP8_7PLUS1_BRIVERIA(,) As String

    Public IR35203_VR13_6PLUS1(,) As String

    Public IR35204_IMVP8_3PLUS1_GREENLOW(,) As String

    Public IR35204_IMVP8_3PLUS1_VDD_VPP(,) As String

    Public IR35204_IMVP8_MPOL_3PLUS1_VDD_VTT(,) As String

    Public IR35204_PMBUS_3PLUS1(,) As String

    Public IR3563B_AMD_SVI2_8PLUS0_33A_PER_PHASE(,) As String

    Public IR3564B_2BIT_PVID_4PLUS0_33A_PER_PHASE(,) As String

    Public IR3564B_AMD_SVI2_4PLUS1_33A_PER_PHASE(,) As String

    Public IR3565B_AMD_SVI2_4PLUS2_33A_PER_PHASE(,) As String

    Public IR3566B_AMD_SVI2_6PLUS1_33A_PER_PHASE(,) As String

    Public IR3567B_AMD_SVI2_6PLUS2_33A_PER_PHASE(,) As String

    Public IR3570B_AMD_SVI2_3PLUS2_33A_PER_PHASE(,) As String

    Public IR3580_VR12DOT5_8PLUS0_GRANTLEY_145W_SKU_IR3550(,) As String

    Public IR3581_VR12DOT5_6PLUS0_BRICKLAND_165W_HAS_IR3555(,) As String

    Public IR3581_VR12DOT5_6PLUS0_GRANTLEY_145W_SKU_IR3555(,) As String

    Public IR3581_VR12_6PLUS1_BRICKLAND_155W_IVB_IR3555(,) As String

    Public IR3584_GPU_3PLUS1_IR3550(,) As String

    Public IR3584_VR12DOT5_3PLUS0_DENLOW_95W_SKU_IR3550(,) As String

    Public IR3584_VR12DOT5_3PLUS1_DDR4PLUSVPP_IR3550(,) As String

    Public IR3584_VR12_MPOL_3PLUS1_DDRPLUSVTT_IR3550(,) As String
    ''' <summary>
    ''' Assigning one of these fields to another copies the reference, so both names would then
    ''' share one table and see each other's edits.
    ''' </summary>
    Public IR3588_STD_2PH_VCORE_REG_TRISTATE(,) As String
    Public IR3590A_1PHASE_3DOT3V_30A_NOLL_TOUT_TSENSE(,) As String

    Public IR3590A_3PHASE_1DOT35V_100A_NOLL_TOUT_TSENSE(,) As String

    Public IR3590A_6PHASE_200A_0DOT5MLL_TOUT_TSENSE(,) As String

    Public IR3591_PMBUS_SYNC_4PLUS1_IR3555(,) As String

    Public IR3595A_6PLUS2_1V_200A_0DOT5MLL_1DOT35V_60A_NOLL(,) As String

    Public IR3595A_GPU2BIT_PVID_6PLUS2_1V_200A_0DOT5MLL_1DOT35V_60A_NOLL(,) As String

    Public IR3595A_GPUPWM_INTERFACE_6PLUS2_1V_200A_0DOT5MLL_1DOT35V_60A_NOLL(,) As String

    Public IR3595A_MEM2BIT_PVID_4PLUS0_132A_NOLL(,) As String

    Public IR3595B_6PHASE_200A_0DOT5MLL_TOUT_TSENSE_VBOOT_TO_PVID(,) As String
    Public IR3595B_6PHASE_200A_0DOT5MLL_TOUT_TSENSE_VRRDY_ON_PVID(,) As String

    Public IR3595B_8PHASE_280A_0DOT5MLL_TOUT_TSENSE_VRRDY_ON_PVID(,) As String

    Public IR3596_STD_3PH_VDDQ_REG_TRISTATE(,) As String

    ''' <summary>
    ''' Indexing a field that is still Nothing throws NullReferenceException, so test it with Is
    ''' Nothing before reading it.
    ''' </summary>
    Public IR38060_1P2V_607KHZ(,) As String
    Public IR38062_1P2V_607KHZ(,) As String
    Public IR38063_1P2V_607KHZ(,) As String
    Public IR38064_1P2V_607KHZ(,) As String
    ''' <summary>
    ''' The fields are Public and writable, so any code can replace a whole table.
    ''' </summary>
    Public ROCKY_INT_PS_EXT_ADDRESS_OFFSET(,) As String
    Public ROCKYR2_12VIN_A1V_B1DOT1V_C1DOT8V_0DOT5SCALE_D2DOT5V_0DOT5SCALE_800K_LOOPA_EXT_LDO_TRACKING(,) As String
    Public ROCKYR2_12VIN_A1V_B1DOT1V_C1DOT8V_0DOT5SCALE_D2DOT5V_0DOT5SCALE_800K_LOOPA_INT_LDO_TRACKING(,) As String
    Public ROCKYR2_12VIN_A1V_B1DOT1V_CD1DOT8V_0DOT5SCALE_800K_LOOPA_EXT_CPLUSD_LDO_TRACKING(,) As String
    Public ROCKYR2_12VIN_A1V_B1DOT1V_CD1DOT8V_0DOT5SCALE_800K_LOOPA_INT_CPLUSD_LDO_TRACKING(,) As String
    Public ROCKYR2_5VIN_A1V_B1DOT1V_C1DOT8V_0DOT5SCALE_D2DOT5V_0DOT5SCALE_800K_LOOPA_INT_EXT_VCC_LDO_TRACKING(,) As String
End Module
