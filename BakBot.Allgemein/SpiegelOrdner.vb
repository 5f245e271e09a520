''' <summary>
''' Ein Zielordner einer Spiegelung mit dem Stand der letzten Spiegelung
''' </summary>
Public Class SpiegelOrdner
    Public sVerzeichnis As String = ""
    Public sQuellverzeichnis As String = ""
    Public sLetzterVersuch As String = ""
    Public sZuletztErfolgreich As String = ""
    Public sBeschreibung As String = ""
    Public LetzterStatus As SpiegelungStatus = SpiegelungStatus.Unbekannt
End Class
