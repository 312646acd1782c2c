''' <summary>
''' Register map of the RockyR2 family (IRPS5401R2): the Rocky register map over the RockyR2
''' register table.
''' </summary>
Public Class RockyR2RegisterMapUC
    Inherits RockyRegisterMapUC

    Public Sub New()
        MyBase.New(RockyR2Register.RockyR2Registers)
    End Sub

    ''' <summary>
    ''' Loads the config file chosen in fileDialog into the image of device deviceIndex and returns
    ''' the image; an empty list when the file can't be read.
    ''' </summary>
    Public Shared Function LoadRockyR2BRegisterMap(ByVal deviceIndex As Integer, ByVal fileDialog As FileDialog) As String()
        If Not LoadConfigFile(deviceIndex, fileDialog.FileName) Then Return New String() {}
        Return Device(deviceIndex).Buffer
    End Function

End Class
