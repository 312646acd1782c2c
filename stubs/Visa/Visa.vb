' Stand-in for the VISA COM library (Ivi.Visa.Interop). The bench instruments (a GPIB power supply)
' are devices that are not on this machine: an opened resource is a plain session that keeps the
' settings last written to it ("VSET 3.3" keeps VSET = 3.3), one store per resource name, so a
' program that opens the same instrument again sees what it set.
Namespace Ivi.Visa.Interop

    Public Enum AccessMode
        NO_LOCK = 0
        EXCLUSIVE_LOCK = 1
        SHARED_LOCK = 2
    End Enum

    Public Class ResourceManager
        Private Shared ReadOnly instruments As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

        Public Function Open(ResourceName As String, Optional mode As AccessMode = AccessMode.NO_LOCK, Optional openTimeout As Integer = 2000, Optional OptionString As String = "") As IMessage
            ' "GPIB0::9" and "GPIB0::9::INSTR" name the same instrument
            Dim key = ResourceName.Trim()
            If key.EndsWith("::INSTR", StringComparison.OrdinalIgnoreCase) Then key = key.Substring(0, key.Length - 7)
            SyncLock instruments
                If Not instruments.ContainsKey(key) Then instruments(key) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Return New IMessage(key, instruments(key))
            End SyncLock
        End Function
    End Class

    ''' <summary>An open session to one instrument.</summary>
    Public Class IMessage
        Public ReadOnly ResourceName As String
        Public ReadOnly Settings As Dictionary(Of String, String)

        Friend Sub New(name As String, store As Dictionary(Of String, String))
            ResourceName = name
            Settings = store
        End Sub

        Private closed As Boolean

        ''' <summary>Ends the session; the instrument keeps its settings for the next one.</summary>
        Public Sub Close()
            closed = True
        End Sub

        ''' <summary>A command "NAME value" sets NAME; "NAME" alone sets it to "".</summary>
        Friend Sub Write(command As String)
            If closed Then Throw New InvalidOperationException("The session is closed.")
            Dim text = command.Trim()
            If text = "" Then Return
            Dim space = text.IndexOf(" "c)
            SyncLock Settings
                If space < 0 Then
                    Settings(text) = ""
                Else
                    Settings(text.Substring(0, space)) = text.Substring(space + 1).Trim()
                End If
            End SyncLock
        End Sub
    End Class

    Public Class FormattedIO488
        Public Property IO As IMessage

        Public Sub WriteString(data As String, Optional flushAndEND As Boolean = True)
            If IO Is Nothing Then Throw New InvalidOperationException("No instrument is open.")
            IO.Write(data)
        End Sub
    End Class

End Namespace
