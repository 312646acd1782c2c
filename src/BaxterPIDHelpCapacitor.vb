''' <summary>
''' Capacitor picker of the Baxter PID panel: the capacitor list whose rows are copied into the
''' caller's capacitor banks, as for the Katahdin PID form.
''' </summary>
Public Class BaxterPIDHelpCapacitor
    Inherits KatahdinHelpCapacitor

End Class
