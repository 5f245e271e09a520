Imports System.Diagnostics
Imports Microsoft.Win32

''' <summary>
''' Jeder Job läuft einmal durch JobThreads, wie der Dienst ihn startet; geprüft werden Archiv
''' und Status in Jobs.xml.
''' </summary>
Public Class EngineTests
    Implements IDisposable

    ''' <summary>
    ''' Created before any test changes the data files; Dispose restores them before the temp tree
    ''' is deleted.
    ''' </summary>
    Private m_oSicherung As New DatenSicherung
    ''' <summary>
    ''' A unique root for sources, archives, scripts and extracted files, deleted in Dispose.
    ''' </summary>
    Private m_sWurzel As String = Path.Combine(Path.GetTempPath, "bbtest-" & Guid.NewGuid.ToString("N"))
    Private m_sQuelle As String = Path.Combine(m_sWurzel, "quelle")
    Private m_sArchiv As String = Path.Combine(m_sWurzel, "archiv")

    Public Sub New()
        ' Creating sub also creates the source folder itself.
        Directory.CreateDirectory(Path.Combine(m_sQuelle, "sub"))
        File.WriteAllText(Path.Combine(m_sQuelle, "a.txt"), "Inhalt A")
        File.WriteAllText(Path.Combine(m_sQuelle, "sub", "b.txt"), "Inhalt B")
        ' c.tmp is the excluded file in the 7z test and an unchanged file in the mirror test.
        File.WriteAllText(Path.Combine(m_sQuelle, "c.tmp"), "weg")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_oSicherung.Dispose()
        Directory.Delete(m_sWurzel, True)
    End Sub

    Private Function NeuerJob(ByVal sName As String, ByVal Format As ArchivFormat) As Job
        ' Every job archives the whole source folder into m_sArchiv; the bundled script set as
        ' program is replaced by Skript in tests that need another exit code or duration.
        Dim oJob As New Job(sName) With {.FormatArchiv = Format, .sArchivPfad = m_sArchiv, .sProgramm = "BB_Bak.cmd"}
        oJob.DateiHinzufuegen(m_sQuelle)
        Return oJob
    End Function

    ''' <summary>
    ''' Führt den Job einmal aus, wartet auf das Ende des Threads und liefert den neuesten
    ''' Status des Jobs aus Jobs.xml.
    ''' </summary>
    Private Function Ausfuehren(ByVal oJob As Job, Optional ByVal dtAusfuehrung As Date = Nothing) As JobStatus
        ' The shared controller is used, so status goes to the same Jobs.xml that DatenSicherung
        ' restores.
        Dim oController As Controller = BBAnwendung.GetInstance.oController
        Dim oThreads As New JobThreads(oController)
        ' An omitted date is Date's default value, which is replaced by Now;
        ' NurDieNeuestenArchiveBleiben passes past times to get distinct archive names.
        oThreads.NeuenThreadErzeugen(oJob, If(dtAusfuehrung = Nothing, Now, dtAusfuehrung), True)
        Dim dtEnde As Date = Now.AddSeconds(60)
        ' Polls every 100 ms for up to 60 seconds until no thread is left; the assertion after the
        ' loop fails if the job did not end in time.
        While oThreads.Count > 0 AndAlso Now < dtEnde
            Threading.Thread.Sleep(100)
        End While
        Assert.Equal(0, oThreads.Count)
        Dim oListe As New JobStatusListe
        oController.JobStatusListeLesen(oListe)
        ' The first status entry with the job's name is returned; First throws if the job wrote
        ' none.
        Return oListe.Cast(Of JobStatus).First(Function(o) o.sName = oJob.sName)
    End Function

    ''' <summary>
    ''' Success means the finished state together with result 0.
    ''' </summary>
    Private Shared Sub AssertErfolg(ByVal oStatus As JobStatus)
        Assert.Equal(JobStatusZustand.Beendet, oStatus.Zustand)
        Assert.Equal(0L, oStatus.iErgebnis)
    End Sub

    ''' <summary>
    ''' Writes a shell script with a shebang and waits for chmod, so the script can be run right
    ''' away.
    ''' </summary>
    Private Function Skript(ByVal sName As String, ByVal sInhalt As String) As String
        Dim sDatei As String = Path.Combine(m_sWurzel, sName)
        File.WriteAllText(sDatei, "#!/bin/sh" & vbLf & sInhalt & vbLf)
        Process.Start("chmod", "+x " & sDatei).WaitForExit()
        Return sDatei
    End Function

    ''' <summary>
    ''' Entpackt ein Zip- oder 7z-Archiv mit 7z und liefert den Zielordner.
    ''' </summary>
    Private Function Entpacken(ByVal sArchivDatei As String) As String
        ' A separate folder per archive keeps files from several extractions in one test apart.
        Dim sZiel As String = Path.Combine(m_sWurzel, "entpackt-" & Path.GetFileName(sArchivDatei))
        ' -y answers prompts and -o takes the target without a space; stdout is redirected and
        ' read to the end before WaitForExit so a full pipe cannot block 7z.
        Dim oInfo As New ProcessStartInfo("/usr/bin/7z", "x -y -o""" & sZiel & """ """ & sArchivDatei & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using oProzess As Process = Process.Start(oInfo)
            oProzess.StandardOutput.ReadToEnd()
            oProzess.WaitForExit()
            Assert.Equal(0, oProzess.ExitCode)
        End Using
        Return sZiel
    End Function

    ''' <summary>
    ''' Searches recursively, because the archives keep the full source path.
    ''' </summary>
    Private Shared Function Gefunden(ByVal sOrdner As String, ByVal sName As String) As String()
        Return Directory.GetFiles(sOrdner, sName, SearchOption.AllDirectories)
    End Function

    <Fact>
    Public Sub ZipJobMitRegistryPaketUndProgrammenVorherUndNachher()
        ' A string and a DWORD value under the current user; the Finally block removes the whole
        ' test key.
        Using oKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\BakBotTest\Unter")
            oKey.SetValue("Text", "Wert A")
            oKey.SetValue("Zahl", 42, RegistryValueKind.DWord)
        End Using
        Try
            Dim sProtokoll As String = Path.Combine(m_sWurzel, "kontext.txt")
            ' Each call appends one line with the two environment variables, joined by a colon.
            Dim sProgramm As String = Skript("prog.sh", "echo ""$BB_CONTEXT:$BB_JOB_RESULT"" >> " & sProtokoll)
            With BBAnwendung.GetInstance.oConfig
                ' The same script serves as pre-program, pre-transfer program and post-program, so
                ' three lines are expected.
                .bExternesProgrammStartenVor = True : .sExternesProgrammNameVor = sProgramm
                .bExternesProgrammVorTransferStarten = True : .bExternesProgrammStarten = True : .sExternesProgrammName = sProgramm
            End With
            Dim oJob As Job = NeuerJob("ZipJob", ArchivFormat.Zip)
            oJob.oBackupPaket.RegistryPaketHinzufuegen(New RegistryPaket("HKEY_CURRENT_USER\Software\BakBotTest"))

            AssertErfolg(Ausfuehren(oJob))
            ' The calls arrive in order with contexts 0, 1 and 2; the first has an empty result
            ' and the later two have result 0.
            Assert.Equal({"0:", "1:0", "2:0"}, File.ReadAllLines(sProtokoll))
            Dim sZiel As String = Entpacken(Directory.GetFiles(m_sArchiv, "*.zip").Single)
            Assert.Equal("Inhalt A", File.ReadAllText(Gefunden(sZiel, "a.txt").Single))
            Assert.Single(Gefunden(sZiel, "b.txt"))
            ' Exactly one .reg file is expected at the root of the extracted archive.
            Dim sReg As String = File.ReadAllText(Directory.GetFiles(sZiel, "*.reg").Single)
            ' Monos Registry liefert Unterschlüssel klein geschrieben
            Assert.Contains("[HKEY_CURRENT_USER\Software\BakBotTest\Unter]", sReg, StringComparison.OrdinalIgnoreCase)
            Assert.Contains("""Text""=""Wert A""", sReg)
            ' The DWORD 42 is written as eight hex digits, 0000002a.
            Assert.Contains("""Zahl""=dword:0000002a", sReg)
            ' The job's log is written next to the archive.
            Assert.Single(Directory.GetFiles(m_sArchiv, "*.log"))
            ' Ein Vorlagen-Eintrag mit Registry-Wert als Platzhalter
            Assert.Equal("Wert A/x", BakBotVariable.EintragAufloesen("[HKEY_CURRENT_USER\Software\BakBotTest\Unter\Text]/x"))
            ' Eine nie geschlossene Klammer bleibt mit dem Rest des Eintrags stehen
            Assert.Equal("/daten[alt/x", BakBotVariable.EintragAufloesen("/daten[alt/x"))
        Finally
            ' False means no exception if the key is already gone.
            Registry.CurrentUser.DeleteSubKeyTree("Software\BakBotTest", False)
        End Try
    End Sub

    <Fact>
    Public Sub SiebenZipJobPacktOhneAusschluesse()
        Dim oJob As Job = NeuerJob("SiebenZipJob", ArchivFormat.SevenZip)
        ' The exclusion is given as a full path; the extracted 7z archive must not contain c.tmp.
        oJob.AusschlussDateiHinzufuegen(Path.Combine(m_sQuelle, "c.tmp"))

        AssertErfolg(Ausfuehren(oJob))
        Dim sZiel As String = Entpacken(Directory.GetFiles(m_sArchiv, "*.7z").Single)
        Assert.Equal("Inhalt A", File.ReadAllText(Gefunden(sZiel, "a.txt").Single))
        Assert.Single(Gefunden(sZiel, "b.txt"))
        Assert.Empty(Gefunden(sZiel, "c.tmp"))
    End Sub

    ''' <summary>
    ''' Das mitgelieferte BB_Bak.cmd kopiert die Quellen in den Archivordner; der Exit-Code
    ''' eines Programms ist das Ergebnis des Jobs.
    ''' </summary>
    <Fact>
    Public Sub ExternesProgrammBestimmtArchivUndErgebnis()
        ' For an Extern job the archive is a folder whose name starts with the job name and an
        ' opening parenthesis.
        AssertErfolg(Ausfuehren(NeuerJob("ExternJob", ArchivFormat.Extern)))
        Dim sOrdner As String = Directory.GetDirectories(m_sArchiv, "ExternJob(*").Single
        ' The source folder is copied under its own name into the archive folder, subfolders
        ' included.
        Assert.Equal("Inhalt A", File.ReadAllText(Path.Combine(sOrdner, "quelle", "a.txt")))
        Assert.True(File.Exists(Path.Combine(sOrdner, "quelle", "sub", "b.txt")))

        Dim oFehler As Job = NeuerJob("FehlerJob", ArchivFormat.Extern)
        ' Exit code 3 becomes result 3 while the state stays Beendet, so a failing program does
        ' not change the state.
        oFehler.sProgramm = Skript("fehler.sh", "exit 3")
        Dim oStatus As JobStatus = Ausfuehren(oFehler)
        Assert.Equal(JobStatusZustand.Beendet, oStatus.Zustand)
        Assert.Equal(3L, oStatus.iErgebnis)

        ' Wird der Job beim Beenden nicht binnen 2 Sekunden fertig, steht er als abgebrochen im Status
        Dim oLang As Job = NeuerJob("LangerJob", ArchivFormat.Extern)
        ' A five-second script outlasts the wait before and during AlleBeenden, so the status must
        ' read aborted.
        oLang.sProgramm = Skript("lang.sh", "sleep 5")
        Dim oController As Controller = BBAnwendung.GetInstance.oController
        Dim oThreads As New JobThreads(oController)
        oThreads.NeuenThreadErzeugen(oLang, Now, True)
        ' One second gives the thread time to start the program before shutdown.
        Threading.Thread.Sleep(1000)
        oThreads.AlleBeenden()
        Dim oListe As New JobStatusListe
        oController.JobStatusListeLesen(oListe)
        Assert.Equal(JobStatusZustand.Abgebrochen, oListe.Cast(Of JobStatus).First(Function(o) o.sName = "LangerJob").Zustand)
        ' Der Job läuft weiter, bis das Programm endet
        Dim dtEnde As Date = Now.AddSeconds(30)
        ' The loop makes no assertion; it waits up to 30 seconds for the status to reach Beendet,
        ' so the program and thread end before the test finishes.
        Do
            Threading.Thread.Sleep(100)
            oController.JobStatusListeLesen(oListe)
        Loop Until Now > dtEnde OrElse oListe.Cast(Of JobStatus).First(Function(o) o.sName = "LangerJob").Zustand = JobStatusZustand.Beendet
    End Sub

    <Fact>
    Public Sub NurDieNeuestenArchiveBleiben()
        ' The dot in the name checks that retention still matches the full job name.
        Dim oJob As Job = NeuerJob("Behalten.Tag", ArchivFormat.Zip)
        ' Three runs with a limit of 2 must leave only the two newest zips.
        oJob.nAnzahlArchive = 2
        ' Runs 10 minutes apart give distinct minute-stamped names in yyyy_MM_dd-HH_mm form.
        Dim dtLaeufe() As Date = {Now.AddMinutes(-30), Now.AddMinutes(-20), Now.AddMinutes(-10)}
        For Each dt As Date In dtLaeufe
            AssertErfolg(Ausfuehren(oJob, dt))
        Next
        Dim sDateien() As String = Directory.GetFiles(m_sArchiv).Select(Function(s) Path.GetFileName(s)).ToArray
        Assert.Equal(2, sDateien.Count(Function(s) s.EndsWith(".zip")))
        ' No file may carry the first run's stamp, so its log must be gone as well.
        Assert.DoesNotContain(sDateien, Function(s) s.Contains(dtLaeufe(0).ToString("yyyy_MM_dd-HH_mm")))
        Assert.Contains("Behalten.Tag(" & dtLaeufe(2).ToString("yyyy_MM_dd-HH_mm") & ").zip", sDateien)
    End Sub

    ''' <summary>
    ''' Ein verschlüsselter Job hinterlässt nur die .bbt; BakBotCrypt entschlüsselt sie mit dem
    ''' richtigen Passwort und weist ein falsches ab.
    ''' </summary>
    <Fact>
    Public Sub VerschluesseltesArchivLaesstSichEntschluesseln()
        Dim oJob As Job = NeuerJob("Geheim", ArchivFormat.Zip)
        ' Encryption with a password; the decryption attempts below use a wrong and then the
        ' matching password.
        oJob.bVerschluesselung = True : oJob.sPasswortVerschluesselung = "geheim"

        AssertErfolg(Ausfuehren(oJob))
        Dim sBbt As String = Directory.GetFiles(m_sArchiv, "*.bbt").Single
        ' ChangeExtension with Nothing strips .bbt and yields the .zip name that decryption
        ' restores.
        Dim sZip As String = Path.ChangeExtension(sBbt, Nothing)
        Assert.EndsWith(".zip", sZip)
        ' Only the encrypted file remains; the plain zip must not exist.
        Assert.False(File.Exists(sZip))
        Assert.Single(Directory.GetFiles(m_sArchiv, "*.log"))

        Dim oCodes As New List(Of BakBotCrypt.BakBotCryptCode)
        For Each sPasswort As String In {"falsch", "geheim"}
            Dim oCrypt As New BakBotCrypt
            ' The callback records every reported code; both attempts share one list.
            oCrypt.Init(sPasswort, sPasswort, Sub(c, s) oCodes.Add(c), True)
            ' No folders and one file are passed for decryption.
            oCrypt.OrdnerUndDateienEntschluesseln(New String() {}, {sBbt})
            ' The zip appears only with the right password; after the wrong one it is still
            ' missing.
            Assert.Equal(sPasswort = "geheim", File.Exists(sZip))
        Next
        ' The first recorded code comes from the wrong password and must be a warning.
        Assert.Equal(BakBotCrypt.BakBotCryptCode.Warnung, oCodes(0))
        ' A successful decryption removes the .bbt file.
        Assert.False(File.Exists(sBbt))
        Assert.Equal("Inhalt A", File.ReadAllText(Gefunden(Entpacken(sZip), "a.txt").Single))
    End Sub

    ''' <summary>
    ''' SpiegelungThread spiegelt auf Anforderung: neue Dateien kopiert, geänderte
    ''' aktualisiert, überzählige gelöscht, Stand in Mirrors.xml und Mirrors.log. Mit
    ''' "Zieldateien belassen" bleiben überzählige Dateien.
    ''' </summary>
    <Fact>
    Public Sub SpiegelungKopiertAktualisiertUndLoescht()
        Dim sZiel As String = Path.Combine(m_sWurzel, "ziel")
        ' The target is pre-filled with a stale a.txt, an extra file and an extra folder missing
        ' from the source, and a copy of c.tmp.
        Directory.CreateDirectory(Path.Combine(sZiel, "extraOrdner"))
        File.WriteAllText(Path.Combine(sZiel, "a.txt"), "alt")
        File.WriteAllText(Path.Combine(sZiel, "extra.txt"), "x")
        File.WriteAllText(Path.Combine(sZiel, "extraOrdner", "x.txt"), "x")
        File.Copy(Path.Combine(m_sQuelle, "c.tmp"), Path.Combine(sZiel, "c.tmp"))
        ' With the same content and the same UTC write time, c.tmp matches its source.
        File.SetLastWriteTimeUtc(Path.Combine(sZiel, "c.tmp"), File.GetLastWriteTimeUtc(Path.Combine(m_sQuelle, "c.tmp")))

        Dim oController As Controller = BBAnwendung.GetInstance.oController
        ' Removing the status file makes the loop below see only status from this pass.
        File.Delete(oController.sSpiegelungenStatusDatei)
        ' With no cyclic mirroring, only the explicit request below triggers a pass.
        Dim oSpiegelungen As New Spiegelungen With {.bZyklisch = False}
        Dim oSpiegelung As New Spiegelung With {.sQuellverzeichnis = m_sQuelle}
        oSpiegelung.SpiegelOrdnerHinzufuegen(sZiel)
        oSpiegelungen.Add(oSpiegelung)
        Dim oThread As New SpiegelungThread(oController, oSpiegelungen)
        oThread.Start()
        ' One pass is requested right after the thread is started.
        oThread.SpiegelungJetztDurchfuehren()
        Dim oStand As New SpiegelOrdnerListe
        Dim dtEnde As Date = Now.AddSeconds(30)
        Do
            Threading.Thread.Sleep(100)
            oController.SpiegelungenStatusDateiLesen(oStand)
        Loop Until Now > dtEnde OrElse oStand.Cast(Of SpiegelOrdner).Any(Function(o) o.LetzterStatus = SpiegelungStatus.Erfolgreich)
        ' Stops the thread once the status shows success or 30 seconds have passed.
        oThread.Beenden()

        ' The expected text is built from the same resource with 2 and 2, so the check does not
        ' depend on its wording.
        Assert.Equal(String.Format(ResString("MirStatusSuccess"), 2, 2), oStand.Cast(Of SpiegelOrdner).Single.sBeschreibung)
        Assert.Equal("Inhalt A", File.ReadAllText(Path.Combine(sZiel, "a.txt")))
        Assert.True(File.Exists(Path.Combine(sZiel, "sub", "b.txt")))
        Assert.False(File.Exists(Path.Combine(sZiel, "extra.txt")))
        Assert.False(Directory.Exists(Path.Combine(sZiel, "extraOrdner")))
        ' The mirror log names the deleted extra file.
        Assert.Contains("extra.txt", File.ReadAllText(oController.sSpiegelungenLogDatei))

        File.WriteAllText(Path.Combine(sZiel, "bleibt.txt"), "x")
        ' A direct pass with True must return False and leave the extra file bleibt.txt in place.
        Assert.False(New OrdnerSpiegelung(m_sQuelle, sZiel, Nothing).Durchfuehren(True))
        Assert.True(File.Exists(Path.Combine(sZiel, "bleibt.txt")))
    End Sub

End Class
