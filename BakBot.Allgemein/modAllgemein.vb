''' <summary>
''' Allgemeine Funktionen der Bibliothek: Texte aus der Ressource Texte.resx, Zeitstempel, Ids.
''' </summary>
Public Module modAllgemein

    Private ReadOnly m_oTexte As New Resources.ResourceManager("BakBot.Allgemein.Texte", GetType(modAllgemein).Assembly)
    Private m_nLetzteId As Long = 0

    ''' <summary>
    ''' Liefert den Text zum Schlüssel aus Texte.resx
    ''' </summary>
    Public Function ResString(ByVal sKey As String) As String
        Return m_oTexte.GetString(sKey)
    End Function

    ''' <summary>
    ''' Datum und Uhrzeit für Anzeige und Protokolle, zB. "24.12.2024 18:30:00"
    ''' </summary>
    Public Function DatumZeitString(ByVal dtDatum As Date) As String
        Return dtDatum.ToString("dd.MM.yyyy HH:mm:ss")
    End Function

    ''' <summary>
    ''' Eine im laufenden Programm eindeutige Id
    ''' </summary>
    Public Function GeneriereId() As Long
        Return Threading.Interlocked.Increment(m_nLetzteId)
    End Function

End Module
