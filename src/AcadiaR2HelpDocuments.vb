''' <summary>
''' Builds the full paths of the AcadiaR2 PDF help files, all inside a Help\AcadiaR2 folder next to
''' the running assembly. A root path is derived once from the assembly location, and each public
''' field adds one file name to it. Callers only receive path strings; nothing here checks that a
''' file exists.
''' </summary>
Module AcadiaR2HelpDocumentsModule
    ''' <summary>
    ''' Has only Shared fields, so it is used through the type name and an instance would carry no
    ''' data; the shared initializers run once, before the first shared field is read.
    ''' </summary>
    Public Structure AcadiaR2HelpDocuments
        ''' <summary>
        ''' This is the path of the assembly that contains this code, not of the host process, so
        ''' the Help folder must sit beside that file.
        ''' </summary>
        Private Shared assemblyLocation As String = Reflection.Assembly.GetExecutingAssembly.Location
        ''' <summary>
        ''' Must stay below assemblyLocation and above every path field, because shared initializers
        ''' run in declaration order. For example, C:\Tool\x.dll gives C:\Tool\Help\AcadiaR2\.
        ''' </summary>
        Private Shared AcadiaR2RootAddress As String = IO.Path.GetDirectoryName(assemblyLocation) + "\Help\AcadiaR2\"
        '=================================================================================================
        'Pi sense network 
        Public Shared PiSenseNetwork As String = AcadiaR2RootAddress + "PiSenseNetwork.pdf"
        ''' <summary>
        ''' These fields are public and not ReadOnly, so any code can repoint a help entry at run
        ''' time.
        ''' </summary>
        Public Shared LoadlineNTC As String = AcadiaR2RootAddress + "LoadlineNTC.pdf"
        Public Shared Offset As String = AcadiaR2RootAddress + "Offset.pdf"
        Public Shared ATA As String = AcadiaR2RootAddress + "ATA.pdf"
        Public Shared DVID As String = AcadiaR2RootAddress + "DVID.pdf"
        Public Shared SystemSettingsTemperatureSensing As String = AcadiaR2RootAddress + "SystemSettings_TemperatureSensing.pdf"
        Public Shared SystemSettingsLoopAddress As String = AcadiaR2RootAddress + "SystemSettings_LoopAddress.pdf"
        ''' <summary>
        ''' The file name uses the plural LoopsConfiguration while the field name is singular; the
        ''' string must match the file on disk.
        ''' </summary>
        Public Shared SystemSettingsLoopConfiguration As String = AcadiaR2RootAddress + "SystemSettings_LoopsConfiguration.pdf"
        Public Shared PowerSavingPowerState As String = AcadiaR2RootAddress + "PowerSaving_PowerState.pdf"
        Public Shared ProtectionSummary As String = AcadiaR2RootAddress + "Protection_Summary.pdf"
        Public Shared ProtectionOTP As String = AcadiaR2RootAddress + "Protection_OTP.pdf"
        Public Shared ProtectionOCP As String = AcadiaR2RootAddress + "Protection_OCP.pdf"
        Public Shared ProtectionVoutUVPOVP As String = AcadiaR2RootAddress + "Protection_VoutUVPOVP.pdf"
        Public Shared ProtectionVaux As String = AcadiaR2RootAddress + "Protection_Vaux.pdf"
        Public Shared ProtectionVinOVPUVP As String = AcadiaR2RootAddress + "Protection_VinOVPUVP.pdf"
        'PID: LOAD MODEL + Bode PLOT
        Public Shared PIDLoadModel As String = AcadiaR2RootAddress + "PID_LoadModel.pdf"
        Public Shared PIDBodePlot As String = AcadiaR2RootAddress + "PID_BodePlot.pdf"
        'Power saving: dynamic phase control + DEM
        Public Shared PowerSavingDynamicPhaseControl As String = AcadiaR2RootAddress + "PowerSaving_DynamicPhaseControls.pdf"
        Public Shared PowerSavingDiodeEmulation As String = AcadiaR2RootAddress + "PowerSaving_DiodeEmulation.pdf"
        '==================================================================================================
        Public Shared DeviceMode As String = AcadiaR2RootAddress + "DeviceMode.pdf"
        '==================================================================================================
        Public Shared Security As String = AcadiaR2RootAddress
    End Structure


End Module
