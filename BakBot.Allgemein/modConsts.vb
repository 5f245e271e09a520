''' <summary>
''' Konstanten, die Anwendung und Dienst gemeinsam nutzen
''' </summary>
Public Module modConsts

    ''' <summary>
    ''' Zustand des BakBot-Dienstes. Die Anwendung setzt die Namen nach der Aktion, die möglich ist
    ''' (ReadyForPause: läuft), das Startfenster liest sie nach dem Zustand (Started).
    ''' </summary>
    Public Enum BakBotServiceStatus
        Unknown = 0
        Started = 1
        ReadyForPause = Started
        Stopped = 2
        ReadyForStart = Stopped
        NotInstalled = 3
        DbError = NotInstalled  ' Dienst nicht abfragbar: gilt als nicht installiert
    End Enum

    ''' <summary>
    ''' Befehle an den Dienst (ServiceController.ExecuteCommand: nur 128 bis 255)
    ''' </summary>
    Public Enum BakBotServiceBefehl
        SettingsChanged = 128
        CopyNow = 129
        StartBackup = 130
    End Enum

End Module
