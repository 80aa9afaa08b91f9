' Plain stand-in for two outside programs that can't be had: ActualizadorPuntoVenta.exe (the updater,
' started beside the exe at login and from "Actualización del Sistema") and Sync_Sucursal.exe (the
' branch sync program, started from C:\Program Files\InstaladorSync_Sucursal). instalar.sh copies it
' under both names. It records that it was started, with its command line and the time, as one line
' of arranques.txt in the working directory, and ends.
Module Arranque

    Sub Main()
        IO.File.AppendAllText("arranques.txt", Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & Environment.CommandLine & vbLf)
    End Sub

End Module
