Imports Microsoft.Win32

''' <summary>
''' Sichert die gemeinsamen Dateien im Datenordner (Einstellungen, Status, Logs) und stellt sie
''' samt geladenen Einstellungen beim Dispose wieder her.
''' </summary>
Public Class DatenSicherung
    Implements IDisposable

    Private m_oInhalt As New Dictionary(Of String, Byte())

    Public Shared ReadOnly Property sDatenPfad As String
        Get
            Return Path.GetDirectoryName(BBAnwendung.GetInstance.oController.sJobsStatusDatei)
        End Get
    End Property

    Public Sub New()
        For Each sName As String In {"Settings.xml", "Jobs.xml", "BakBot.log", "Mirrors.xml", "Mirrors.log"}
            Dim sDatei As String = Path.Combine(sDatenPfad, sName)
            m_oInhalt(sDatei) = If(File.Exists(sDatei), File.ReadAllBytes(sDatei), Nothing)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each oEintrag In m_oInhalt
            If oEintrag.Value Is Nothing Then File.Delete(oEintrag.Key) Else File.WriteAllBytes(oEintrag.Key, oEintrag.Value)
        Next
        BBAnwendung.GetInstance.EinstellungenLaden()
    End Sub
End Class

Public Class AnwendungTests
    Implements IDisposable

    Private m_oSicherung As New DatenSicherung

    Public Sub Dispose() Implements IDisposable.Dispose
        m_oSicherung.Dispose()
    End Sub

    ''' <summary>
    ''' Gespeicherte und wieder geladene Einstellungen ergeben dieselben Jobs, dieselbe
    ''' Konfiguration und dieselben Spiegelungen.
    ''' </summary>
    <Fact>
    Public Sub EinstellungenKommenGleichZurueck()
        Dim oAnwendung As BBAnwendung = BBAnwendung.GetInstance
        With oAnwendung.oConfig
            .nStatusServerPort = 8123 : .bStatusServerStarten = True : .sBenachrichtigungServer = "127.0.0.1"
            .sBenachrichtigungPasswort = "mail-pw" : .sBenachrichtigungEmpfaenger = "a@x;b@x" : .nBenachrichtigungPort = 2525
            .bExternesProgrammStartenVor = True : .sExternesProgrammNameVor = "/bin/vor.sh" : .oFTPServer.sAdresse = "ftp.example"
        End With
        oAnwendung.AusschlussFilterHinzufuegen("*.tmp")
        Dim oJob As Job = oAnwendung.JobAnlegen("Einstellungsjob")
        oJob.DateiHinzufuegen("/home") : oJob.nAnzahlArchive = 7
        Dim oSpiegelung As New Spiegelung With {.sQuellverzeichnis = "/quelle"}
        oSpiegelung.SpiegelOrdnerHinzufuegen("/ziel1") : oSpiegelung.SpiegelOrdnerHinzufuegen("/ziel2")
        oAnwendung.oSpiegelungen.Add(oSpiegelung)
        oAnwendung.oSpiegelungen.bZielDateienBelassen = True : oAnwendung.oSpiegelungen.nIntervall = 17

        Dim sDatei As String = Path.Combine(DatenSicherung.sDatenPfad, "Settings.xml")
        oAnwendung.EinstellungenSpeichern()
        Dim sGespeichert As String = File.ReadAllText(sDatei)
        Dim oJobsVorher As Jobs = oAnwendung.oJobs
        oAnwendung.EinstellungenLaden()

        Assert.NotSame(oJobsVorher, oAnwendung.oJobs)
        Dim oGeladen As Job = oAnwendung.oJobs.Item(oAnwendung.oJobs.Count - 1)
        Assert.Equal(oJob.Id, oGeladen.Id)
        Assert.Equal(7, oGeladen.nAnzahlArchive)
        Assert.Equal(8123, oAnwendung.oConfig.nStatusServerPort)
        Assert.Equal("mail-pw", oAnwendung.oConfig.sBenachrichtigungPasswort)
        Assert.Contains("*.tmp", oAnwendung.oConfig.sFilterAusschluss)
        Dim oSpiegelungGeladen As Spiegelung = oAnwendung.oSpiegelungen.Item(oAnwendung.oSpiegelungen.Count - 1)
        Assert.Equal("/quelle", oSpiegelungGeladen.sQuellverzeichnis)
        Assert.Equal(2, oSpiegelungGeladen.oSpiegelOrdnerListe.Count)
        Assert.Equal(17, oAnwendung.oSpiegelungen.nIntervall)
        ' Nochmals gespeichert ergibt sich Zeichen für Zeichen dieselbe Datei
        oAnwendung.EinstellungenSpeichern()
        Assert.Equal(sGespeichert, File.ReadAllText(sDatei))
    End Sub

    ''' <summary>
    ''' Ein leerer und ein falscher Lizenzschlüssel werden abgewiesen.
    ''' </summary>
    <Fact>
    Public Sub LeererUndFalscherSchluesselWerdenAbgewiesen()
        Dim oAnwendung As BBAnwendung = BBAnwendung.GetInstance
        For Each sKey As String In {"", "Max Mustermann", "Max Mustermann|" & Convert.ToBase64String(New Byte(255) {}), "Max|kein-base64"}
            oAnwendung.LizenzschluesselEingeben(sKey)
            Assert.False(oAnwendung.bRegistriert, sKey)
        Next
        Using oSchluessel As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\BakBot")
            Assert.Null(oSchluessel.GetValue("Key"))
        End Using
    End Sub

    ''' <summary>
    ''' Eine Probezeit, die vor 31 Tagen begann, ist abgelaufen; eine von vor 29 Tagen hat noch
    ''' einen Tag.
    ''' </summary>
    <Fact>
    Public Sub ProbezeitLaeuftNach30TagenAb()
        ' Unter Mono macht das Schließen eines Schlüssels andere offene Handles darauf ungültig,
        ' daher wird er für jeden Zugriff neu geöffnet.
        BBAnwendung.GetInstance()
        Dim sPfad As String = "HKEY_CURRENT_USER\Software\BakBot"
        Dim oVorher As Object = Registry.GetValue(sPfad, "TrialStart", Nothing)
        Dim nListener As Integer = System.Diagnostics.Trace.Listeners.Count
        Try
            For Each nTage As Integer In {29, 31}
                Registry.SetValue(sPfad, "TrialStart", Date.Today.AddDays(-nTage).ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture))
                Dim oAnwendung As BBAnwendung = CType(Activator.CreateInstance(GetType(BBAnwendung), True), BBAnwendung)
                Assert.Equal(nTage > 30, oAnwendung.bAbgelaufen)
                Assert.Equal(If(nTage > 30, 0, 1), oAnwendung.nAnzahlTageUebrig)
                Assert.False(oAnwendung.bRegistriert)
            Next
        Finally
            ' Jede Instanz hängt ihren Trace-Listener an; nur der der ersten bleibt
            While System.Diagnostics.Trace.Listeners.Count > nListener
                System.Diagnostics.Trace.Listeners.RemoveAt(System.Diagnostics.Trace.Listeners.Count - 1)
            End While
            If oVorher Is Nothing Then
                Using oSchluessel As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\BakBot")
                    oSchluessel.DeleteValue("TrialStart", False)
                End Using
            Else
                Registry.SetValue(sPfad, "TrialStart", oVorher)
            End If
            ' Mono schreibt die Registry erst nach einigen Sekunden; der Dienst eines späteren Tests liest die Datei
            Using oSchluessel As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\BakBot")
                oSchluessel.Flush()
            End Using
        End Try
    End Sub

End Class
