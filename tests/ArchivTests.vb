Imports System.IO.Compression

''' <summary>
''' Zip-Archive und FTP (pyftpdlib auf 127.0.0.1), aufgerufen wie in JobThread.
''' </summary>
Public Class ArchivTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder in the temp directory, named with a fresh GUID, so
    ''' repeated or parallel runs never share files; Dispose deletes the whole tree.
    ''' </summary>
    Private ReadOnly m_sOrdner As String = Path.Combine(Path.GetTempPath, "bakbot-archiv-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' The FTP server's root lies inside the test folder, so deleting m_sOrdner also removes
    ''' everything uploaded or seeded there.
    ''' </summary>
    Private ReadOnly m_sServerOrdner As String = Path.Combine(m_sOrdner, "server")
    ''' <summary>
    ''' The port is fetched once per instance, so every FtpServerStarten and Server call in one test
    ''' uses the same number and client and server meet.
    ''' </summary>
    Private ReadOnly m_nPort As Integer = PythonServer.FreierPort

    Public Sub New()
        ' Creating the server folder also creates m_sOrdner, which Dispose then deletes
        ' recursively.
        Directory.CreateDirectory(m_sServerOrdner)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_sOrdner, True)
    End Sub

    ''' <summary>
    ''' Creates any missing parent folders, writes the text and returns the same path, so a call can
    ''' also serve as an assignment.
    ''' </summary>
    Private Function Datei(ByVal sPfad As String, Optional ByVal sInhalt As String = "x") As String
        Directory.CreateDirectory(Path.GetDirectoryName(sPfad))
        File.WriteAllText(sPfad, sInhalt)
        Return sPfad
    End Function

    Private Function FtpServerStarten() As PythonServer
        ' Runs pyftpdlib bound to loopback with write access (-w) and a single account whose user
        ' and password match the defaults of Server, so only a different password passed to Server
        ' is refused.
        Return New PythonServer(String.Format("-m pyftpdlib -i 127.0.0.1 -p {0} -d {1} -w -u bak -P geheim", m_nPort, m_sServerOrdner), m_nPort)
    End Function

    Private Function Server(Optional ByVal sPasswort As String = "geheim") As FTPServer
        ' One attempt and no pause make a connection or login failure surface at once instead of
        ' being retried.
        Return New FTPServer With {.sAdresse = "127.0.0.1", .nPort = m_nPort, .sBenutzer = "bak", .sPasswort = sPasswort, .nVersuche = 1, .nPause = 0}
    End Function

    Private Function ZipSichern(ByVal oJob As Job) As String
        ' The job name followed by a timestamp in parentheses is the pattern the split and
        ' retention assertions look for; parts and log are written beside this file.
        Dim sArchiv As String = Path.Combine(m_sOrdner, "ziel", "Job(2024_01_02-10_00).zip")
        Directory.CreateDirectory(Path.GetDirectoryName(sArchiv))
        ' An empty registry file list, so the archive holds only the job's own files.
        Dim sRegDateien(-1) As String
        Dim oZip As New ZipArchivierung
        oZip.Durchfuehren(oJob, sArchiv, "", sRegDateien, False, False)
        Return sArchiv
    End Function

    <Fact>
    Public Sub ZipEnthaeltGenauDieNichtAusgeschlossenenDateien()
        Dim sQuelle As String = Path.Combine(m_sOrdner, "quelle")
        Datei(Path.Combine(sQuelle, "a.txt"))
        Datei(Path.Combine(sQuelle, "b.tmp"))
        Datei(Path.Combine(sQuelle, "sub", "c.txt"))
        Datei(Path.Combine(sQuelle, "weg", "d.txt"))
        Dim oJob As New Job("Job")
        oJob.DateiHinzufuegen(sQuelle)
        oJob.AusschlussDateiHinzufuegen(Path.Combine(sQuelle, "*.tmp"))
        oJob.AusschlussDateiHinzufuegen(Path.Combine(sQuelle, "weg"))

        ' Zip entries carry the absolute source path without its leading slash; for example, a
        ' source of /tmp/x/quelle gives entries under tmp/x/quelle/.
        Dim sRel As String = sQuelle.TrimStart("/"c) & "/"
        Using oArchiv As ZipArchive = ZipFile.OpenRead(ZipSichern(oJob))
            ' Entries with an empty Name are folder entries and are skipped; sorting makes the
            ' comparison independent of the order inside the archive.
            Dim sDateien = oArchiv.Entries.Where(Function(e) e.Name <> "").Select(Function(e) e.FullName).OrderBy(Function(s) s)
            Assert.Equal({sRel & "a.txt", sRel & "sub/c.txt"}, sDateien)
        End Using
    End Sub

    <Fact>
    Public Sub GeteiltesZipHatSeineTeile()
        ' 200001 bytes of seeded random data barely compress, so the archive still needs several
        ' 64 KiB parts; seed 1 gives the same bytes on every run.
        Dim aDaten(200000) As Byte
        Call New Random(1).NextBytes(aDaten)
        Dim sQuelle As String = Path.Combine(m_sOrdner, "quelle")
        Directory.CreateDirectory(sQuelle)
        File.WriteAllBytes(Path.Combine(sQuelle, "gross.bin"), aDaten)
        Dim oJob As New Job("Job")
        oJob.DateiHinzufuegen(sQuelle)
        ' With a split size of 65536, the roughly 200 KB payload is expected to give parts .z01 to
        ' .z03 plus the final .zip, next to the job's .log.
        oJob.oOptionenZip.nSplitSize = 65536

        Dim sArchiv As String = ZipSichern(oJob)
        Dim sTeile As String() = Directory.GetFiles(Path.GetDirectoryName(sArchiv), "Job(2024_01_02-10_00).*").Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s).ToArray
        Assert.Equal({"Job(2024_01_02-10_00).log", "Job(2024_01_02-10_00).z01", "Job(2024_01_02-10_00).z02", "Job(2024_01_02-10_00).z03", "Job(2024_01_02-10_00).zip"}, sTeile)
        ' Every file in the target folder, the log included, must fit within the split size.
        Assert.True(Directory.GetFiles(Path.GetDirectoryName(sArchiv)).All(Function(s) New FileInfo(s).Length <= 65536))
    End Sub

    ''' <summary>
    ''' Einträge auf einer und zwei Ebenen, wie die FTP-Auswahl sie anlegt: jeder wird vom
    ''' Anmeldeordner aus gefunden und landet unter demselben Pfad im Paketordner, nirgends sonst.
    ''' </summary>
    <Fact>
    Public Sub FtpPaketWirdHeruntergeladen()
        Datei(Path.Combine(m_sServerOrdner, "daten", "a.txt"), "A")
        Datei(Path.Combine(m_sServerOrdner, "daten", "b.tmp"))
        Datei(Path.Combine(m_sServerOrdner, "daten", "sub", "c.txt"), "C")
        Datei(Path.Combine(m_sServerOrdner, "pub", "docs", "inner", "i.txt"))
        Datei(Path.Combine(m_sServerOrdner, "pub", "docs", "d1.txt"))
        Datei(Path.Combine(m_sServerOrdner, "other", "o.txt"))
        Dim oPaket As New FTPPaket With {.oFTPServer = Server()}
        ' Entries are relative to the login folder: a folder, a nested folder, a file already
        ' inside that nested folder, and a file in another folder; each file must still arrive
        ' exactly once.
        For Each sEintrag As String In {"daten", "pub/docs", "pub/docs/d1.txt", "other/o.txt"}
            oPaket.oDateien.DateiHinzufuegen(sEintrag)
        Next
        ' The pattern drops b.tmp from the downloaded daten folder.
        oPaket.oDateien.AusschlussdateiHinzufuegen("*.tmp")
        Dim oJob As New Job("Job")
        oJob.oBackupPaket.oFTPPakete.Add(oPaket)
        Dim sZiel As String = Path.Combine(m_sOrdner, "FTP")

        ' The server lives only for this block; the assertions afterwards read local files only.
        Using FtpServerStarten()
            Call New FTPArchivierung(oJob).Durchfuehren(sZiel)
        End Using
        ' Downloads are placed below a folder named after the server address, and paths are
        ' compared relative to it.
        Dim sPaket As String = Path.Combine(sZiel, "127.0.0.1")
        ' Ordinal ordering keeps the expected sequence fixed regardless of culture.
        Assert.Equal({"daten/a.txt", "daten/sub/c.txt", "other/o.txt", "pub/docs/d1.txt", "pub/docs/inner/i.txt"},
                     Directory.GetFiles(sZiel, "*", SearchOption.AllDirectories).Select(Function(s) s.Substring(sPaket.Length + 1)).OrderBy(Function(s) s, StringComparer.Ordinal))
        Assert.Equal("A", File.ReadAllText(Path.Combine(sPaket, "daten", "a.txt")))
    End Sub

    <Fact>
    Public Sub UploadBehaeltNArchiveAufDemServer()
        ' Two older Job zips, the log of the older one and a zip of another job; with a limit of
        ' 2, only the oldest Job zip and its log should go, and the other job stays untouched.
        Datei(Path.Combine(m_sServerOrdner, "Job(2024_01_01-10_00).zip"))
        Datei(Path.Combine(m_sServerOrdner, "Job(2024_01_01-10_00).log"))
        Datei(Path.Combine(m_sServerOrdner, "Job(2024_01_02-10_00).zip"))
        Datei(Path.Combine(m_sServerOrdner, "Anderer(2024_01_01-10_00).zip"))
        Dim sArchiv As String = Datei(Path.Combine(m_sOrdner, "ziel", "Job(2024_01_03-10_00).zip"), "NEU")
        Datei(Path.ChangeExtension(sArchiv, "log"))

        Using FtpServerStarten()
            ' Keeping 2 archives leaves the new upload with its log and the newest existing Job
            ' zip.
            Call New Controller().ArchivAnFTPServerUebertragen(sArchiv, "Job", Server(), 2)
        End Using
        Assert.Equal({"Anderer(2024_01_01-10_00).zip", "Job(2024_01_02-10_00).zip", "Job(2024_01_03-10_00).log", "Job(2024_01_03-10_00).zip"},
                     Directory.GetFiles(m_sServerOrdner).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s, StringComparer.Ordinal))
        Assert.Equal("NEU", File.ReadAllText(Path.Combine(m_sServerOrdner, "Job(2024_01_03-10_00).zip")))

        ' Ein Ordner-Archiv: gezählt und gelöscht wird neben dem neuen Ordner, nicht darin
        Dim sOrdnerArchiv As String = Path.Combine(m_sOrdner, "ziel", "Job(2024_01_04-10_00)")
        ' A folder archive is uploaded as a folder; with a limit of 1, every older Job archive on
        ' the server is removed, and only the new folder and the other job's zip remain.
        Datei(Path.Combine(sOrdnerArchiv, "a.txt"))
        Using FtpServerStarten()
            Call New Controller().ArchivAnFTPServerUebertragen(sOrdnerArchiv, "Job", Server(), 1)
        End Using
        Assert.Equal({"Anderer(2024_01_01-10_00).zip", "Job(2024_01_04-10_00)"},
                     Directory.GetFileSystemEntries(m_sServerOrdner).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s, StringComparer.Ordinal))
        Assert.True(File.Exists(Path.Combine(m_sServerOrdner, "Job(2024_01_04-10_00)", "a.txt")))

        ' Ein Punkt im Jobnamen bleibt Teil des Archivnamens
        Datei(Path.Combine(m_sServerOrdner, "Job.Tag(2024_01_01-10_00).zip"))
        ' The older Job.Tag archive must be found and removed with a limit of 1, so the name match
        ' has to keep the dot.
        Dim sPunktArchiv As String = Datei(Path.Combine(m_sOrdner, "ziel", "Job.Tag(2024_01_02-10_00).zip"))
        Using FtpServerStarten()
            Call New Controller().ArchivAnFTPServerUebertragen(sPunktArchiv, "Job.Tag", Server(), 1)
        End Using
        Assert.False(File.Exists(Path.Combine(m_sServerOrdner, "Job.Tag(2024_01_01-10_00).zip")))
        Assert.True(File.Exists(Path.Combine(m_sServerOrdner, "Job.Tag(2024_01_02-10_00).zip")))
    End Sub

    <Fact>
    Public Sub FtpTestMitFalschemPasswortScheitert()
        Using FtpServerStarten()
            Dim oController As New Controller
            ' The correct password must pass first, so a failure there points at the server setup
            ' rather than the password check.
            oController.FTPTestDurchfuehren(Server())
            ' Any exception type counts as the expected failure.
            Assert.ThrowsAny(Of Exception)(Sub() oController.FTPTestDurchfuehren(Server("falsch")))
        End Using
    End Sub

End Class
