''' <summary>
''' Integer enumerations for weekdays, archive formats, Zip and 7-Zip compression levels, schedule
''' kinds, backup kinds, mirroring results and job states. Every member is numbered from 0, so a
''' stored integer maps straight back to its member.
''' </summary>
Public Enum Tage As Integer
    Montag = 0
    Dienstag = 1
    Mittwoch = 2
    Donnerstag = 3
    Freitag = 4
    Samstag = 5
    Sonntag = 6
End Enum
Public Enum ArchivFormat As Integer
    Zip = 0
    SevenZip = 1
    Extern = 2
    ''' <summary>
    ''' Both names share the value 2, so a stored 2 cannot tell them apart.
    ''' </summary>
    FolderTimestamps = Extern   ' Programm schreibt in einen Ordner mit Zeitstempel
End Enum
Public Enum KompressionsLevelZip As Integer
    Keine = 0
    Minimal = 1
    Normal = 2
    Maximal = 3
End Enum

Public Enum KompressionsLevel7Zip As Integer
    Keine = 0
    Schnell = 1
    Normal = 2
    Maximal = 3
    Ultra = 4
End Enum
Public Enum AusfuehrungsTyp As Integer
    Taeglich = 0
    Woechentlich = 1
    Monatlich = 2
    Intervall = 3
    ZeitPlan = 4    ' kein Typ, den das Fenster setzt: Intervall-Jobs zeigen ihren nächsten Lauf
End Enum
Public Enum SicherungsTyp As Integer
    Vollstaendig = 0
    Inkrementell = 1
    Differentiell = 2
End Enum

Public Enum SpiegelungStatus As Integer
    Erfolgreich = 0
    Unbekannt = 1
    Fehler = 2
End Enum
Public Enum JobStatusZustand As Integer
    Wartend = 0
    Gestartet = 1
    Beendet = 2
    Fehlgeschlagen = 3
    Abgebrochen = 4
End Enum
