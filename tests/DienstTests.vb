Imports System.Net
Imports System.Net.Sockets
Imports System.ServiceProcess

''' <summary>
''' Der Dienst BakBot, registriert mit stubs/scm/scm-register in einem eigenen Registerordner und gesteuert
''' über den ServiceController, wie AppController es tut. Datenordner und Umgebung werden danach zurückgesetzt.
''' </summary>
Public Class DienstTests
    Implements IDisposable

    ''' <summary>
    ''' The parent of the test binary folder, from which both the stub scripts and the service
    ''' executable are located.
    ''' </summary>
    Private ReadOnly m_sWurzel As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ".."))
    ''' <summary>
    ''' A unique temp folder holding the stub's service data, the sources, archives and mirror
    ''' folders of this test.
    ''' </summary>
    Private ReadOnly m_sTemp As String = Path.Combine(Path.GetTempPath(), "bakbot-dienst-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Saved so Dispose can put back the value other tests see, including null when it was unset.
    ''' </summary>
    Private ReadOnly m_sAlterScmOrdner As String = Environment.GetEnvironmentVariable("BAKBOT_SCM_DIR")
    Private ReadOnly m_oAnwendung As BBAnwendung = BBAnwendung.GetInstance
    ''' <summary>
    ''' The data folder is the folder of the jobs status file; settings, logs and kick files of the
    ''' service are read from it.
    ''' </summary>
    Private ReadOnly m_sDaten As String = Path.GetDirectoryName(m_oAnwendung.oController.sJobsStatusDatei)
    ''' <summary>
    ''' The raw bytes of every file in the data folder at construction; Dispose writes them back and
    ''' deletes any file added since.
    ''' </summary>
    Private ReadOnly m_oGesichert As New Dictionary(Of String, Byte())
    Private ReadOnly m_oDienst As New ServiceController("BakBot")

    Public Sub New()
        ' The backup is taken before the service is registered or started, so it holds the state
        ' before this test.
        For Each sDatei As String In Directory.GetFiles(m_sDaten)
            m_oGesichert(sDatei) = File.ReadAllBytes(sDatei)
        Next
        ' Set before scm-register runs, so the child process inherits it and the registration
        ' lands in this test's own folder.
        Environment.SetEnvironmentVariable("BAKBOT_SCM_DIR", Path.Combine(m_sTemp, "scm"))
        ' The stub is run through sh with the service name and the full path of the service
        ' executable, each quoted so paths with spaces survive.
        Dim oRegistrieren As Process = Process.Start("sh", String.Format("""{0}"" BakBot ""{1}""", Path.Combine(m_sWurzel, "stubs", "scm", "scm-register"), Path.Combine(m_sWurzel, "bin", "BakBotDienst.exe")))
        oRegistrieren.WaitForExit()
        ' A non-zero exit fails the constructor, and with it every test of this class.
        Assert.Equal(0, oRegistrieren.ExitCode)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The test asserts this run file is gone after a clean stop, so its presence here means
        ' the service may still be running.
        Dim sLauf As String = Path.Combine(m_sTemp, "scm", "BakBot.run")
        ' A failing stop is swallowed so the rest of the cleanup still runs.
        Try
            If File.Exists(sLauf) Then
                m_oDienst.Stop()
                m_oDienst.WaitForStatus(ServiceControllerStatus.Stopped, New TimeSpan(0, 0, 30))
            End If
        Catch
        End Try
        ' If the run file survives the stop, the process is killed by the id read from its first
        ' line after the first four characters.
        If File.Exists(sLauf) Then
            Try
                Process.GetProcessById(CInt(File.ReadAllLines(sLauf)(0).Substring(4))).Kill()
            Catch
            End Try
        End If
        ' Files created during the test, such as kick files or new logs, are deleted before the
        ' saved ones are written back.
        For Each sDatei As String In Directory.GetFiles(m_sDaten)
            If Not m_oGesichert.ContainsKey(sDatei) Then File.Delete(sDatei)
        Next
        For Each oEintrag In m_oGesichert
            File.WriteAllBytes(oEintrag.Key, oEintrag.Value)
        Next
        ' Reloads the restored files into the shared instance, so later tests start from the old
        ' settings.
        m_oAnwendung.EinstellungenLaden()
        Environment.SetEnvironmentVariable("BAKBOT_SCM_DIR", m_sAlterScmOrdner)
        ' Deleted last, after the service is stopped or killed, so no process still writes there.
        Directory.Delete(m_sTemp, True)
    End Sub

    ''' <summary>
    ''' Checks the condition first, then every 200 ms for up to 60 seconds, failing with a timeout
    ''' message once that time has passed.
    ''' </summary>
    Private Shared Sub Warten(ByVal fBedingung As Func(Of Boolean))
        Dim dEnde As Date = Now.AddSeconds(60)
        Do Until fBedingung()
            Assert.True(Now < dEnde, "Zeitüberschreitung")
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>
    ''' Counts the lines containing the text; a missing file counts as 0, so waits can start before
    ''' the service writes its log.
    ''' </summary>
    Private Function AnzahlZeilen(ByVal sDatei As String, ByVal sText As String) As Integer
        If Not File.Exists(sDatei) Then Return 0
        ' FileShare.ReadWrite lets the log be read while the running service holds it open for
        ' writing.
        Using oLeser As New StreamReader(New FileStream(sDatei, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            ' Splits on LF only; a trailing CR left on a line does not affect Contains.
            Return oLeser.ReadToEnd().Split(ControlChars.Lf).Count(Function(s) s.Contains(sText))
        End Using
    End Function

    ''' <summary>
    ''' Start, Status, Befehl und Stop wie AppController: ein Zip-Job, fällig beim Start, schreibt Archiv,
    ''' Jobs.xml und BakBot.log; StartBackup mit Kick-Datei führt ihn erneut aus; die Statusseite antwortet,
    ''' sobald SettingsChanged sie einschaltet; der Stop beendet wartenden Job und Spiegelung, dann den Prozess.
    ''' </summary>
    <Fact>
    Public Sub DienstFuehrtJobsAusUndNimmtBefehleAn()
        Dim sQuelle As String = Path.Combine(m_sTemp, "Quelle"), sArchiv As String = Path.Combine(m_sTemp, "Archiv")
        Directory.CreateDirectory(sQuelle)
        File.WriteAllText(Path.Combine(sQuelle, "daten.txt"), "Inhalt")
        ' Loads the current settings first, so the job and mirror are added to what the data
        ' folder already holds.
        m_oAnwendung.EinstellungenLaden()
        ' The GUID makes the job name unique, so log lines counted by name come only from this
        ' run.
        Dim oJob As Job = m_oAnwendung.JobAnlegen("Diensttest" & Guid.NewGuid().ToString("N"))
        oJob.FormatArchiv = ArchivFormat.Zip
        oJob.sArchivPfad = sArchiv
        oJob.DateiHinzufuegen(sQuelle)
        ' Cyclic execution makes the job due at service start, so its first run needs no command.
        oJob.oAusfuehrung.bZyklisch = True
        ' Port 0 lets the system choose a free port; the listener is stopped again so the service
        ' can bind to that port later.
        Dim oFrei As New TcpListener(IPAddress.Loopback, 0)
        oFrei.Start()
        m_oAnwendung.oConfig.nStatusServerPort = CType(oFrei.LocalEndpoint, IPEndPoint).Port
        oFrei.Stop()
        Dim sSpiegelQuelle As String = Path.Combine(m_sTemp, "SpiegelQuelle"), sSpiegelZiel As String = Path.Combine(m_sTemp, "SpiegelZiel")
        Directory.CreateDirectory(sSpiegelQuelle) : Directory.CreateDirectory(sSpiegelZiel)
        File.WriteAllText(Path.Combine(sSpiegelQuelle, "erste.txt"), "1")
        Dim oSpiegelung As New Spiegelung With {.sQuellverzeichnis = sSpiegelQuelle}
        oSpiegelung.SpiegelOrdnerHinzufuegen(sSpiegelZiel)
        m_oAnwendung.oSpiegelungen.Add(oSpiegelung)
        ' A cyclic mirror runs at start; interval 60 keeps a second scheduled pass from
        ' interfering with the CopyNow check.
        m_oAnwendung.oSpiegelungen.bZyklisch = True : m_oAnwendung.oSpiegelungen.nIntervall = 60
        ' The service reads its settings from the data folder, so everything must be saved before
        ' Start.
        m_oAnwendung.EinstellungenSpeichern()
        Dim sLog As String = m_oAnwendung.oController.sTracedatei
        ' The end line of this job's run; its count tells the first and second runs apart.
        Dim sJobEnde As String = String.Format("Job '{0}': {1}", oJob.sName, modAllgemein.ResString("LogJobEnded"))

        ' ServiceController caches the status, so Refresh is needed before reading it.
        m_oDienst.Refresh()
        Assert.Equal(ServiceControllerStatus.Stopped, m_oDienst.Status)
        ' Nur ein OnStop ohne Ausnahme lässt den Dienst seinen Eintrag BakBot.run entfernen
        Assert.False(File.Exists(Path.Combine(m_sTemp, "scm", "BakBot.run")))
        m_oDienst.Start()
        m_oDienst.WaitForStatus(ServiceControllerStatus.Running, New TimeSpan(0, 0, 30))
        Assert.Equal(ServiceControllerStatus.Running, m_oDienst.Status)
        ' Exactly one end line means the run triggered by the start has finished.
        Warten(Function() AnzahlZeilen(sLog, sJobEnde) = 1)
        Assert.Single(Directory.GetFiles(sArchiv, "*.zip"))
        Dim oStatus As New JobStatusListe
        m_oAnwendung.oController.JobStatusListeLesen(oStatus)
        ' Single also fails if the status list holds the job twice.
        Dim oEintrag As JobStatus = oStatus.Cast(Of JobStatus).Single(Function(o) o.sName = oJob.sName)
        Assert.Equal(JobStatusZustand.Beendet, oEintrag.Zustand)
        Assert.Equal(0L, oEintrag.iErgebnis)
        ' The stub keeps event log entries as files below scm/eventlog; at least one must name the
        ' job.
        Assert.Contains(Directory.GetFiles(Path.Combine(m_sTemp, "scm", "eventlog"), "*", SearchOption.AllDirectories), Function(s) File.ReadAllText(s).Contains(oJob.sName))

        ' Removing the archive folder lets the next assertion see only the second run's archive.
        Directory.Delete(sArchiv, True)
        ' The kick file marks the job StartBackup should run; afterwards no .kick file may remain
        ' in the data folder.
        m_oAnwendung.KickDateiErzeugen(oJob)
        m_oDienst.ExecuteCommand(modConsts.BakBotServiceBefehl.StartBackup)
        Warten(Function() AnzahlZeilen(sLog, sJobEnde) = 2)
        Assert.Single(Directory.GetFiles(sArchiv, "*.zip"))
        Assert.Empty(Directory.GetFiles(m_sDaten, "*.kick"))

        ' Der Statusserver, erst jetzt eingeschaltet, startet mit SettingsChanged
        m_oAnwendung.oConfig.bStatusServerStarten = True
        ' Saving alone does not reach the running service; the SettingsChanged command makes it
        ' pick up the change.
        m_oAnwendung.EinstellungenSpeichern()
        m_oDienst.ExecuteCommand(modConsts.BakBotServiceBefehl.SettingsChanged)
        ' Waits until something listens on the configured port, because connecting earlier would
        ' make the TcpClient constructor throw.
        Warten(Function() NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpListeners().Any(Function(o) o.Port = m_oAnwendung.oConfig.nStatusServerPort))
        Using oClient As New TcpClient("127.0.0.1", m_oAnwendung.oConfig.nStatusServerPort)
            Dim oStrom As NetworkStream = oClient.GetStream()
            ' A minimal HTTP/1.1 request: request line followed by an empty header block.
            Dim oAnfrage As Byte() = Text.Encoding.ASCII.GetBytes("GET / HTTP/1.1" & vbCrLf & vbCrLf)
            oStrom.Write(oAnfrage, 0, oAnfrage.Length)
            ' The read timeout makes a silent server fail the test instead of hanging it.
            oStrom.ReadTimeout = 30000
            Dim sAntwort As String = "", oPuffer(4095) As Byte
            ' The reply may arrive in several chunks, so reading continues until the closing html
            ' tag; a read of 0 bytes means the server closed early.
            Do Until sAntwort.Contains("</html>")
                Dim n As Integer = oStrom.Read(oPuffer, 0, oPuffer.Length)
                Assert.True(n > 0)
                sAntwort &= Text.Encoding.UTF8.GetString(oPuffer, 0, n)
            Loop
            Assert.StartsWith("HTTP/1.1 200 OK", sAntwort)
            Assert.Contains(oJob.sName, sAntwort)
        End Using

        ' Zyklische Spiegelung beim Start, dann "jetzt spiegeln" für eine neue Datei: ein Durchgang
        Warten(Function() File.Exists(Path.Combine(sSpiegelZiel, "erste.txt")))
        ' A file added after the first pass; CopyNow has to copy it without waiting for the
        ' interval.
        File.WriteAllText(Path.Combine(sSpiegelQuelle, "neu.txt"), "2")
        m_oDienst.ExecuteCommand(modConsts.BakBotServiceBefehl.CopyNow)
        Warten(Function() File.Exists(Path.Combine(sSpiegelZiel, "neu.txt")))

        ' Der Stop lässt den wartenden Job und die Spiegelung enden, danach endet der Prozess von selbst
        Dim sPid As String = File.ReadAllLines(Path.Combine(m_sTemp, "scm", "BakBot.run"))(0).Substring(4)
        ' The shutdown line counts are taken before the stop, so the later assertion measures
        ' exactly the lines this stop adds.
        Dim nJobEnden As Integer = AnzahlZeilen(sLog, modAllgemein.ResString("LogJobShutdown")), nSpiegelEnden As Integer = AnzahlZeilen(sLog, modAllgemein.ResString("LogMirrorShutdown"))
        m_oDienst.Stop()
        m_oDienst.WaitForStatus(ServiceControllerStatus.Stopped, New TimeSpan(0, 0, 30))
        Assert.Equal(ServiceControllerStatus.Stopped, m_oDienst.Status)
        ' The process has ended when its /proc entry disappears, which relies on a Linux proc file
        ' system.
        Warten(Function() Not Directory.Exists("/proc/" & sPid))
        ' The stop must add one job shutdown line and one mirror shutdown line.
        Assert.Equal({nJobEnden + 1, nSpiegelEnden + 1}, {AnzahlZeilen(sLog, modAllgemein.ResString("LogJobShutdown")), AnzahlZeilen(sLog, modAllgemein.ResString("LogMirrorShutdown"))})
        ' Nur ein OnStop ohne Ausnahme lässt den Dienst seinen Eintrag BakBot.run entfernen
        Assert.False(File.Exists(Path.Combine(m_sTemp, "scm", "BakBot.run")))
        Dim oSpiegelStand As New SpiegelOrdnerListe
        ' After the stop, the mirror status file holds the description of the last pass for each
        ' target.
        m_oAnwendung.oController.SpiegelungenStatusDateiLesen(oSpiegelStand)
        ' The expected text is built from the same resource with 1 and 0, so the check does not
        ' depend on the resource's wording or language.
        Assert.Equal(String.Format(modAllgemein.ResString("MirStatusSuccess"), 1, 0), oSpiegelStand.Cast(Of SpiegelOrdner).Single(Function(o) o.sVerzeichnis = sSpiegelZiel).sBeschreibung)
        ' Reading the status of a service the stub never registered throws
        ' InvalidOperationException.
        Assert.Throws(Of InvalidOperationException)(Function() New ServiceController("NichtRegistriert").Status)
    End Sub

    ''' <summary>
    ''' Die Dienstkonfiguration, gelesen und geändert über Win32Api mit den Puffern und Namen von AppController.
    ''' </summary>
    <Fact>
    Public Sub DienstKonfigurationLesenUndAendern()
        ' An account buffer of 255 spaces, as AppController passes it; GetServiceConfig writes the
        ' account into it.
        Dim nStartArt As Integer, sKonto As String = New String(" "c, 255), sName As String = "BakBot"
        Assert.Equal(ServiceConfig.ServiceConfigStatus.Success, CType(Win32Api.GetServiceConfig(sName, nStartArt, sKonto), ServiceConfig.ServiceConfigStatus))
        sKonto = sKonto.TrimEnd()
        ' After trimming the padding, the last remaining character is dropped before comparing.
        Assert.Equal(Win32Api.SERVICE_LOCAL_SYSTEM, sKonto.Substring(0, sKonto.Length - 1))
        ' A freshly registered service starts on demand under the local system account.
        Assert.Equal(Win32Api.SERVICE_DEMAND_START, nStartArt)

        Dim sBenutzer As String = Environment.UserName, sPasswort As String = "geheim"
        ' Switches to automatic start under the current user; the read-back below must show both
        ' changes.
        Assert.Equal(ServiceConfig.ServiceConfigStatus.Success, CType(Win32Api.ChangeServiceConfig(sName, Win32Api.SERVICE_AUTO_START, sBenutzer, sPasswort), ServiceConfig.ServiceConfigStatus))
        sKonto = New String(" "c, 255)
        Win32Api.GetServiceConfig(sName, nStartArt, sKonto)
        sKonto = sKonto.TrimEnd()
        Assert.Equal(sBenutzer, sKonto.Substring(0, sKonto.Length - 1))
        Assert.Equal(Win32Api.SERVICE_AUTO_START, nStartArt)
        ' frmService schreibt ein lokales Konto als ".\name"
        Assert.Equal(ServiceConfig.ServiceConfigStatus.Success, CType(Win32Api.ChangeServiceConfig(sName, Win32Api.SERVICE_AUTO_START, ".\" & sBenutzer, sPasswort), ServiceConfig.ServiceConfigStatus))

        Dim sFremd As String = "kein_solcher_benutzer"
        ' An unknown user yields BadAccount rather than a general system error.
        Assert.Equal(ServiceConfig.ServiceConfigStatus.BadAccount, CType(Win32Api.ChangeServiceConfig(sName, Win32Api.SERVICE_AUTO_START, sFremd, sPasswort), ServiceConfig.ServiceConfigStatus))
        Dim sFehlt As String = "NichtRegistriert"
        ' A service name that was never registered yields SystemError.
        Assert.Equal(ServiceConfig.ServiceConfigStatus.SystemError, CType(Win32Api.GetServiceConfig(sFehlt, nStartArt, New String(" "c, 255)), ServiceConfig.ServiceConfigStatus))
    End Sub

End Class
