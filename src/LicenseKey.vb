Imports System.IO

''' <summary>
''' Where an activated license file is kept: a file in a folder of the user's application data.
''' Activation copies the chosen file there; reading and checking it is not done here.
''' </summary>
Module LicenseKey
    Public ReadOnly Property LicenseStorageLocation As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ElviNex")
        End Get
    End Property

    Public ReadOnly Property LicenseFullPath As String
        Get
            Return Path.Combine(LicenseStorageLocation, "License.txt")
        End Get
    End Property
End Module
