''' <summary>
''' Pairs a file name with a two-dimensional string table, and ToString returns only the name, so
''' any string display shows the name.
''' </summary>
Public Class DefaultConfigurationFile
    Public FileName As String
    Public ConfigurationFile(,) As String

    Public Sub New(inputFileName As String, inputConfigurationFile(,) As String)
        FileName = inputFileName
        ConfigurationFile = inputConfigurationFile
    End Sub

    Public Overrides Function ToString() As String
        Return FileName
    End Function
End Class
