Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Das Anwendungsobjekt (eines je Prozess): Einstellungen, Jobs, Spiegelungen, Controller,
''' Trace-Datei und Lizenz. Fenster und Dienst teilen sich den Datenordner.
''' </summary>
Public Class BBAnwendung

    Private Shared m_oInstanz As BBAnwendung

    ' Gemeinsamer Datenordner von Fenster und Dienst
    Private Shared ReadOnly m_sDatenPfad As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "BakBot")
    Private Shared ReadOnly m_sEinstellungsdatei As String = Path.Combine(m_sDatenPfad, "Settings.xml")

    ' Lizenz: Probezeit ab dem ersten Start; Schlüssel = "Name|Signatur" (RSA/SHA-256 über den
    ' Namen, Base64). Nur der öffentliche Schlüssel steht hier.
    Private Const LIZENZ_TAGE As Integer = 30
    Private Const REGISTRY_SCHLUESSEL As String = "Software\BakBot"
    Private Const OEFFENTLICHER_SCHLUESSEL As String = "<RSAKeyValue><Modulus>kRxIkvQwLfiZcymJcFpBk9K31N4eVTsNvqSqtDEvoVq8F8R5eiulqHOJCQikvTo5rixp+PCdPxuKCKvhY50QU8mMFdOzmAV3L+sTaaA8QVaJEa9CmBSgArppbvXTQsP8POkFLw+c7HQkmX4RAM409PxVK4EQC+nelSTYJEfFwTVHML/lkzfLqZ8WGp51sqFPPUS39kNhw4fO3HrRct5o6KUvbYiRyzDP3zhT5rHeIvBHaYssRHCZ3iGW4fa2oY3WdIc5FdGffgvV3KQcBrB3ebqysirx504h7tv45cw7azgaSAeaI8cNv8by3Pz6mw37TzF3XHaH6NK0xlvwPpmLOw==</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"

    Private m_oEinstellungen As New Config

    Public oConfig As BakBotConfig
    Public oJobs As Jobs
    Public oSpiegelungen As Spiegelungen
    Public oController As Controller

    Public ReadOnly TempPfad As String = Path.Combine(Path.GetTempPath, "BakBot")
    Public ReadOnly sName As String
    Public ReadOnly sVersion As String
    Public ReadOnly sVorlagendatei As String = Path.Combine(m_sDatenPfad, "Templates.xml")
    Public ReadOnly sHilfedatei As String = Path.Combine(Path.GetDirectoryName(GetType(BBAnwendung).Assembly.Location), "BakBot.chm")

    Public ReadOnly Property bErsterAufruf As Boolean
    Public ReadOnly Property bRegistriert As Boolean
    Public ReadOnly Property bAbgelaufen As Boolean
    Public ReadOnly Property nAnzahlTageUebrig As Integer
    Public ReadOnly Property sBenutzer As String

    Public Event JobListeGeaendert()
    Public Event AusschlussFilterGeaendert()

    Public Shared Function GetInstance() As BBAnwendung
        SyncLock GetType(BBAnwendung)
            If m_oInstanz Is Nothing Then m_oInstanz = New BBAnwendung
        End SyncLock
        Return m_oInstanz
    End Function

    Private Sub New()
        Dim oInfo As New AssemblyInfo
        sName = oInfo.Product
        sVersion = oInfo.Version

        Directory.CreateDirectory(m_sDatenPfad)
        oController = New Controller
        oController.oAnwendung = Me
        oController.m_sJobsStatusDatei = Path.Combine(m_sDatenPfad, "Jobs.xml")
        oController.m_sTracedatei = Path.Combine(m_sDatenPfad, "BakBot.log")
        oController.m_sSpiegelungenStatusDatei = Path.Combine(m_sDatenPfad, "Mirrors.xml")
        oController.m_sSpiegelungenLogDatei = Path.Combine(m_sDatenPfad, "Mirrors.log")
        Trace.Listeners.Add(New TraceDateiListener(oController.sTracedatei))

        _bErsterAufruf = Not File.Exists(m_sEinstellungsdatei)
        EinstellungenLaden()

        LizenzPruefen()
    End Sub

    ''' <summary>
    ''' Liest die Einstellungsdatei (falls vorhanden) neu; der Dienst ruft dies bei SettingsChanged.
    ''' </summary>
    Public Sub EinstellungenLaden()
        m_oEinstellungen = New Config
        If File.Exists(m_sEinstellungsdatei) Then m_oEinstellungen.Lesen(m_sEinstellungsdatei)
        oConfig = m_oEinstellungen.oConfig
        oJobs = m_oEinstellungen.oJobs
        oSpiegelungen = m_oEinstellungen.oSpiegelungen
        oController.MailServerInitialisieren(oConfig)
    End Sub

    Public Sub EinstellungenSpeichern()
        m_oEinstellungen.Speichern(m_sEinstellungsdatei)
        oController.MailServerInitialisieren(oConfig)
    End Sub

    Public Function JobAnlegen(ByVal sName As String) As Job
        JobAnlegen = oJobs.Add(New Job(sName))
        RaiseEvent JobListeGeaendert()
    End Function

    Public Sub JobLoeschen(ByVal oJob As Job)
        oJobs.Remove(oJob)
        RaiseEvent JobListeGeaendert()
    End Sub

    ''' <summary>
    ''' Legt "&lt;Job-Id&gt;.kick" (Inhalt: Job-Name) im Datenordner an; der Dienst führt bei
    ''' StartBackup die so benannten Jobs aus und löscht die Dateien.
    ''' </summary>
    Public Sub KickDateiErzeugen(ByVal oJob As Job)
        File.WriteAllText(Path.Combine(m_sDatenPfad, oJob.Id & ".kick"), oJob.sName)
    End Sub

    ''' <summary>
    ''' Leere und schon vorhandene Masken werden übergangen.
    ''' </summary>
    Public Sub AusschlussFilterHinzufuegen(ByVal sFilter As String)
        If sFilter.Length = 0 OrElse IstStringInArray(oConfig.sFilterAusschluss, sFilter) Then Return
        StringHinzufuegen(oConfig.sFilterAusschluss, sFilter)
        RaiseEvent AusschlussFilterGeaendert()
    End Sub

    Public Sub LizenzschluesselEingeben(ByVal sKey As String)
        If LizenzschluesselPruefen(sKey) Then
            Using oSchluessel As RegistryKey = Registry.CurrentUser.CreateSubKey(REGISTRY_SCHLUESSEL)
                oSchluessel.SetValue("Key", sKey)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Liest Beginn der Probezeit (beim ersten Start gesetzt, "yyyy-MM-dd") und gespeicherten
    ''' Schlüssel aus HKCU\Software\BakBot. Ein unlesbares oder künftiges Datum gilt als abgelaufen.
    ''' </summary>
    Private Sub LizenzPruefen()
        Dim dStart As Date
        Dim nTage As Integer

        Using oSchluessel As RegistryKey = Registry.CurrentUser.CreateSubKey(REGISTRY_SCHLUESSEL)
            If oSchluessel.GetValue("TrialStart") Is Nothing Then
                oSchluessel.SetValue("TrialStart", Date.Today.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture))
            End If
            If Not Date.TryParseExact(CStr(oSchluessel.GetValue("TrialStart")), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dStart) Then
                dStart = Date.MinValue
            End If
            nTage = (Date.Today - dStart).Days
            _bAbgelaufen = nTage >= LIZENZ_TAGE OrElse nTage < 0
            _nAnzahlTageUebrig = If(_bAbgelaufen, 0, LIZENZ_TAGE - nTage)
            _sBenutzer = Environment.UserName
            LizenzschluesselPruefen(CStr(oSchluessel.GetValue("Key", "")))
        End Using
    End Sub

    ''' <summary>
    ''' Prüft die Signatur hinter dem letzten "|" gegen den Namen davor; bei Erfolg gilt die
    ''' Anwendung als registriert auf diesen Namen.
    ''' </summary>
    Private Function LizenzschluesselPruefen(ByVal sKey As String) As Boolean
        Dim nPos As Integer = sKey.LastIndexOf("|"c)
        Dim sName As String

        If nPos < 0 Then Return False
        sName = sKey.Substring(0, nPos).Trim
        If sName.Length = 0 Then Return False
        Try
            Using oRsa As New Security.Cryptography.RSACryptoServiceProvider
                oRsa.FromXmlString(OEFFENTLICHER_SCHLUESSEL)
                If Not oRsa.VerifyData(Text.Encoding.UTF8.GetBytes(sName), "SHA256", Convert.FromBase64String(sKey.Substring(nPos + 1).Trim)) Then Return False
            End Using
        Catch
            Return False
        End Try
        _bRegistriert = True
        _sBenutzer = sName
        Return True
    End Function

    ''' <summary>
    ''' Hängt jede Trace-Zeile an die Datei an. Die Datei wird je Zeile geöffnet (FileShare.ReadWrite),
    ''' so lesen, leeren und schreiben andere Prozesse (Fenster, Dienst) sie gleichzeitig.
    ''' </summary>
    Private Class TraceDateiListener
        Inherits TraceListener

        Private m_sDatei As String

        Public Sub New(ByVal sDatei As String)
            m_sDatei = sDatei
        End Sub

        Public Overrides Sub Write(ByVal sText As String)
            SyncLock Me
                Using oStream As New FileStream(m_sDatei, FileMode.Append, FileAccess.Write, FileShare.ReadWrite), oWriter As New StreamWriter(oStream)
                    oWriter.Write(sText)
                End Using
            End SyncLock
        End Sub

        Public Overrides Sub WriteLine(ByVal sText As String)
            Write(sText & Environment.NewLine)
        End Sub
    End Class

End Class
