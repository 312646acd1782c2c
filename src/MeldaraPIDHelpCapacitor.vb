''' <summary>
''' Capacitor list of the Meldara PID panel: the Katahdin capacitor help, whose bank buttons fill
''' the capacitor banks of the MeldaraPIDUC set in myCaller.
''' </summary>
Public Class MeldaraPIDHelpCapacitor
    Inherits KatahdinHelpCapacitor
End Class
