''' <summary>
''' Konfiguration des BakBot-Dienstes: Konto und Startart
''' </summary>
Public Class ServiceConfig

    ''' <summary>
    ''' Rückgabewerte von Win32Api.GetServiceConfig und ChangeServiceConfig
    ''' </summary>
    Public Enum ServiceConfigStatus
        Success = 0
        ''' <summary>
        ''' enuOk has the same value 0 as Success, so a result compared against either name matches.
        ''' </summary>
        enuOk = Success
        SystemError = 1
        AccessDenied = 2
        BadAccount = 3
    End Enum

    Public sKonto As String = ""
    Public sPasswort As String = ""
    ''' <summary>Startart als Win32Api.SERVICE_*_START-Wert</summary>
    Public StartArt As Integer
    Public bBenutzerSystemLokal As Boolean

    ''' <summary>
    ''' All four fields must match, including the password. A Nothing argument throws
    ''' NullReferenceException.
    ''' </summary>
    Public Function IstGleich(ByVal oConfig As ServiceConfig) As Boolean
        Return sKonto = oConfig.sKonto AndAlso sPasswort = oConfig.sPasswort AndAlso _
            StartArt = oConfig.StartArt AndAlso bBenutzerSystemLokal = oConfig.bBenutzerSystemLokal
    End Function

    ''' <summary>
    ''' Copies into an existing object instead of creating one, so every holder of the reference to
    ''' oZiel sees the new values.
    ''' </summary>
    Public Sub KopiereNach(ByVal oZiel As ServiceConfig)
        oZiel.sKonto = sKonto
        oZiel.sPasswort = sPasswort
        oZiel.StartArt = StartArt
        oZiel.bBenutzerSystemLokal = bBenutzerSystemLokal
    End Sub

End Class
