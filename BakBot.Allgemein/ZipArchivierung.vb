' Builds one Zip backup archive for a job with the Xceed Zip library. Durchfuehren is the entry
' point: it opens an optional .log file beside the archive and turns the job's exclusion entries
' into token lists. It then sets compression, splitting and password, and adds registry files,
' each source path (folder, single file or wildcard pattern) and optionally an FTP folder. Archive
' folders mirror each source path below its drive root and are created on demand. Counters, the
' log writer and the list of files whose archive attribute is cleared after EndUpdate are instance
' state that is never reset, so each instance should serve one run.
Imports Xceed.Compression
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports BakBot.Allgemein.Tool
Imports System.io

Public Class ZipArchivierung

    ''' <summary>
    ''' Set first thing in Durchfuehren; every helper reads options from it, so none may run before.
    ''' </summary>
    Dim m_oJob As Job
    Dim m_oZipArchiv As Xceed.Zip.ZipArchive
    ''' <summary>
    ''' An upper bound of 65536 gives 65537 bytes; all file copies share this one buffer.
    ''' </summary>
    Dim m_Puffer(65536) As Byte
    ''' <summary>
    ''' Holds one String() token list per exclusion entry, built by SuchListeErstellen.
    ''' </summary>
    Dim m_sAusschlussListe As Object()
    Dim m_oLogStreamWriter As StreamWriter
    Dim m_nAnzahlDateien As Long = 0
    Dim m_nAnzahlUebersprungen As Long = 0
    Public sBeschreibung As String = ""
    Dim m_bNurMitArchivBit As Boolean = False
    Dim m_bArchivBitLoeschen As Boolean = False
    ''' <summary>
    ''' Files are queued here and only have their archive attribute cleared once the archive has
    ''' been written.
    ''' </summary>
    Dim m_oArchivBitDateien As New List(Of Xceed.FileSystem.AbstractFile)
    Dim m_sFtpOrdner As String

    ''' <summary>
    ''' Converts each exclusion entry into a token list, so IstDateiAusgeschlossen can match paths
    ''' without re-parsing the patterns.
    ''' </summary>
    Private Sub ListenVorbereiten()

        'Ausschlussliste in suchbare Arrays umwandeln
        If m_oJob.oBackupPaket.sAusschlussDateien.GetLength(0) = 0 Then
            ' An upper bound of -1 gives an empty array, so the loop below runs zero times.
            ReDim m_sAusschlussListe(-1)
        Else
            ReDim m_sAusschlussListe(m_oJob.oBackupPaket.sAusschlussDateien.GetUpperBound(0))
        End If
        Dim sDatei As String
        Dim i As Integer
        For i = 0 To m_oJob.oBackupPaket.sAusschlussDateien.GetUpperBound(0)
            sDatei = m_oJob.oBackupPaket.sAusschlussDateien(i)
            ' An entry naming an existing folder becomes a pattern for everything inside it, e.g.
            ' C:\Temp turns into C:\Temp\*.*.
            If Directory.Exists(sDatei) Then
                sDatei = Path.Combine(sDatei, "*.*")
            End If
            m_sAusschlussListe(i) = SuchListeErstellen(sDatei)
        Next i
    End Sub

    ''' <summary>
    ''' Writes only when the job asks for a log; the writer exists only in that case.
    ''' </summary>
    Private Sub LogSchreiben(ByVal sText As String, Optional ByVal bLine As Boolean = False)

        If m_oJob.bLogdateiSchreiben Then
            If bLine Then
                m_oLogStreamWriter.WriteLine(sText)
            Else
                m_oLogStreamWriter.Write(sText)
            End If
        End If
    End Sub

    Public Sub Durchfuehren(ByVal oJob As Job, ByVal sArchivDatei As String, ByVal sFtpOrdner As String, ByRef sRegDateien() As String, ByVal bNurMitArchivBit As Boolean, ByVal bArchivBitLoeschen As Boolean)

        Dim sQuellDatei As String
        Dim sQuellOrdner As String
        Dim sQuellFilter As String
        Dim sQuelle As String
        Dim bQuellOrdner As Boolean
        Dim oZipOrdner As Xceed.FileSystem.AbstractFolder
        Dim sArchivDateiLog As String
        Dim oStreamLog As FileStream
        Dim oArchivDatei As Xceed.FileSystem.DiskFile
        Dim sQuellDateiRoot As String
        m_oJob = oJob
        m_bNurMitArchivBit = bNurMitArchivBit
        m_bArchivBitLoeschen = bArchivBitLoeschen
        m_sFtpOrdner = sFtpOrdner
        Try
            If m_oJob.bLogdateiSchreiben Then
                ' The log sits next to the archive with its extension changed, e.g. D:\Bak\job.zip
                ' gives D:\Bak\job.log.
                sArchivDateiLog = System.IO.Path.ChangeExtension(sArchivDatei, "log")
                oStreamLog = New FileStream(sArchivDateiLog, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)
                m_oLogStreamWriter = New StreamWriter(oStreamLog)
                LogSchreiben(TraceX.GetLineHeader() & vbNewLine, True)
            End If
            'Vorbereitungen treffen
            ListenVorbereiten()
            'ZipArchiv anlegen
            oArchivDatei = New Xceed.FileSystem.DiskFile(sArchivDatei)
            oArchivDatei.Create()
            m_oZipArchiv = New Xceed.Zip.ZipArchive(oArchivDatei)
            ' Changes are collected from here until EndUpdate, which must run on both the success
            ' and the failure path.
            m_oZipArchiv.BeginUpdate()
            If oJob.oOptionenZip.bDeflate64 Then
                m_oZipArchiv.DefaultCompressionMethod = Xceed.Compression.CompressionMethod.Deflated64
            Else
                m_oZipArchiv.DefaultCompressionMethod = Xceed.Compression.CompressionMethod.Deflated
            End If
            ' Any value outside the enum falls back to Normal.
            Select Case oJob.oOptionenZip.KompressionsLevel
                Case KompressionsLevelZip.Keine
                    m_oZipArchiv.DefaultCompressionLevel = Xceed.Compression.CompressionLevel.None
                Case KompressionsLevelZip.Minimal
                    m_oZipArchiv.DefaultCompressionLevel = Xceed.Compression.CompressionLevel.Lowest
                Case KompressionsLevelZip.Normal
                    m_oZipArchiv.DefaultCompressionLevel = Xceed.Compression.CompressionLevel.Normal
                Case KompressionsLevelZip.Maximal
                    m_oZipArchiv.DefaultCompressionLevel = Xceed.Compression.CompressionLevel.Highest
                Case Else
                    m_oZipArchiv.DefaultCompressionLevel = Xceed.Compression.CompressionLevel.Normal
            End Select
            m_oZipArchiv.AllowSpanning = False
            ' A split size of 0 keeps a single file; any other size produces numerically named
            ' parts.
            If oJob.oOptionenZip.nSplitSize = 0 Then
                m_oZipArchiv.SplitNameFormat = Xceed.Zip.SplitNameFormat.None
                m_oZipArchiv.SplitSize = 0
            Else
                m_oZipArchiv.SplitNameFormat = Xceed.Zip.SplitNameFormat.Numeric
                m_oZipArchiv.SplitSize = oJob.oOptionenZip.nSplitSize
            End If
            ' The job password becomes the default for every entry added afterwards, so it must be
            ' set before any file is copied.
            m_oZipArchiv.DefaultEncryptionPassword = m_oJob.sPasswort

            'Ggf. Registrydateien kopieren
            For Each sQuelle In sRegDateien
                ' Registry files go into the archive root, because the archive object itself is
                ' passed as the target folder.
                DateiInArchivKopieren(sQuelle, m_oZipArchiv)
            Next sQuelle
            'Dateien kopieren
            For Each sQuelle In oJob.oBackupPaket.sDateien
                Controller.QuelleUeberpruefen(sQuelle)
                sQuellOrdner = ""
                sQuellFilter = ""
                bQuellOrdner = False
                sQuellDateiRoot = System.IO.Path.GetPathRoot(sQuelle)
                ' Wenn nur ein Datei- oder Pfadname angegeben wird, nimm dasjenige Laufwerk, auf dem der Job selbst installiert ist
                If sQuellDateiRoot = "" Then
                    sQuellDateiRoot = System.IO.Path.GetPathRoot(oJob.sApplikationsverzeichnis)
                    sQuelle = System.IO.Path.Combine(sQuellDateiRoot, sQuelle)
                End If
                ' An existing folder is copied whole, and an existing file is copied alone.
                ' Anything else is split into folder and filter, e.g. C:\Daten\*.doc gives folder
                ' C:\Daten and filter *.doc.
                If System.IO.Directory.Exists(sQuelle) Then
                    sQuellOrdner = sQuelle
                    sQuellFilter = ""
                    bQuellOrdner = True
                ElseIf System.IO.File.Exists(sQuelle) Then
                    sQuellOrdner = sQuelle
                    sQuellFilter = ""
                    bQuellOrdner = False
                Else
                    sQuellOrdner = IO.Path.GetDirectoryName(sQuelle)
                    sQuellFilter = System.IO.Path.GetFileName(sQuelle)
                    bQuellOrdner = True
                End If
                If bQuellOrdner Then
                    OrdnerInArchivKopieren(sQuellOrdner, sQuellFilter, m_oJob.bMitUnterverzeichnissen)
                Else
                    ' A single file is still checked against the exclusions and the archive-bit
                    ' rule, then placed in the archive folder that mirrors its directory.
                    If Not IstDateiAusgeschlossen(sQuellOrdner) Then
                        oZipOrdner = OrdnerErzeugen(Path.GetDirectoryName(sQuellOrdner))
                        DateiInArchivKopieren(sQuellOrdner, oZipOrdner)
                    End If
                End If
            Next
            'Ggf. Ftp-Sicherungsdateien kopieren
            If m_oJob.oBackupPaket.FtpSicherung Then
                FtpOrdnerInArchivKopieren(m_sFtpOrdner, "")
            End If
        Catch
            ' Ends the update so the archive is not left half-open, and swallows any error from
            ' EndUpdate so that the original exception is the one rethrown.
            Try
                If Not m_oZipArchiv Is Nothing Then
                    m_oZipArchiv.EndUpdate()
                End If
            Catch
            End Try
            Throw
        Finally
            ' Runs on failure too, so the summary and log footer show how far the run got.
            sBeschreibung = String.Format(modAllgemein.ResString("LogFiles"), m_nAnzahlDateien, m_nAnzahlUebersprungen)
            If Not m_oLogStreamWriter Is Nothing Then
                LogSchreiben(vbNewLine & TraceX.GetLineHeader, True)
                LogSchreiben(vbNewLine & sBeschreibung, True)
                m_oLogStreamWriter.Close()
            End If
        End Try
        ' Reached only when no exception occurred, so archive attributes are cleared only after a
        ' successful run.
        If Not m_oZipArchiv Is Nothing Then
            m_oZipArchiv.EndUpdate()
        End If
        For Each oDatei As Xceed.FileSystem.AbstractFile In m_oArchivBitDateien
            ArchivBitLoeschen(oDatei)
        Next
    End Sub
    ''' <summary>
    ''' Maps a disk folder to its archive folder path by stripping the drive root, e.g. C:\Daten\Sub
    ''' becomes Daten\Sub. A root-only path returns the archive root itself.
    ''' </summary>
    Private Function OrdnerErzeugen(ByVal sDateisystemOrdner As String) As Xceed.FileSystem.AbstractFolder
        Dim oZipOrdner As Xceed.FileSystem.AbstractFolder = Nothing      'Objekt pro Verzeichnis, in das hineinkopiert wird
        Dim oDateiSystemOrdner As Xceed.FileSystem.DiskFolder
        Dim sZipOrdner As String
        Dim sDateisystemAbsName As String
        Dim sDateisystemRoot As String
        Dim sDateisystemRel As String
        Dim sUnterverzeichnisse() As String
        Dim sUnterverzeichnis As String

        sDateisystemRoot = Path.GetPathRoot(sDateisystemOrdner)
        sDateisystemRel = sDateisystemOrdner.Substring(sDateisystemRoot.Length)
        If sDateisystemRel = "" Then
            Return m_oZipArchiv
        End If
        ' Drops a leading separator that is left when the root does not end in one.
        If sDateisystemRel.Substring(0, 1) = "\" Then sDateisystemRel = sDateisystemRel.Remove(0, 1)

        ' If GetFolder throws, the folder is treated as missing and the level-by-level walk below
        ' creates it.
        Try
            'Existiert der Directory-Eintrag schon im Archiv ?
            oZipOrdner = m_oZipArchiv.GetFolder(sDateisystemRel)
            If oZipOrdner.Exists Then Return oZipOrdner
        Catch ex As Exception
            'Ordner existiert noch nicht, alles klar!
        End Try

        'Directory anlegen
        sUnterverzeichnisse = sDateisystemRel.Split(Path.DirectorySeparatorChar)
        sDateisystemAbsName = sDateisystemRoot
        sZipOrdner = ""
        ' Walks the path one level at a time, e.g. Daten and then Daten\Sub, creating each missing
        ' level and copying the matching disk folder's properties onto it. The deepest folder is
        ' returned.
        For Each sUnterverzeichnis In sUnterverzeichnisse
            sDateisystemAbsName = Path.Combine(sDateisystemAbsName, sUnterverzeichnis)
            sZipOrdner = Path.Combine(sZipOrdner, sUnterverzeichnis)
            oZipOrdner = m_oZipArchiv.GetFolder(sZipOrdner)
            If Not oZipOrdner.Exists Then
                oZipOrdner = m_oZipArchiv.CreateFolder(sZipOrdner)
                oDateiSystemOrdner = New Xceed.FileSystem.DiskFolder(sDateisystemAbsName)
                AttributeKopieren(oDateiSystemOrdner, oZipOrdner)
            End If
        Next sUnterverzeichnis
        Return oZipOrdner
    End Function
    ''' <summary>
    ''' The first read happens inside the inner Try, so a locked file is detected before any archive
    ''' entry is created for it.
    ''' </summary>
    Private Sub DateiInArchivKopieren(ByVal sDatei As String, ByVal oZipOrdner As Xceed.FileSystem.AbstractFolder)
        Dim oStreamQuell As System.IO.Stream = Nothing
        Dim oStreamZiel As System.IO.Stream = Nothing
        Dim nBytes As Int32
        Dim oZipDatei As Xceed.FileSystem.AbstractFile
        Dim oDateiSystemDatei As Xceed.FileSystem.DiskFile = Nothing

        Try
            Dim bOK As Boolean = False
            Try
                oDateiSystemDatei = New Xceed.FileSystem.DiskFile(sDatei)
                If m_oJob.bDateienExklusivOeffnen Then
                    ' With exclusive opening, other processes may only read while the copy runs;
                    ' otherwise they may also write.
                    oStreamQuell = oDateiSystemDatei.OpenRead(FileShare.Read)
                Else
                    oStreamQuell = oDateiSystemDatei.OpenRead(FileShare.ReadWrite)
                End If
                nBytes = oStreamQuell.Read(m_Puffer, 0, m_Puffer.Length)
                bOK = True
            Catch
                ' Depending on the job, a file that cannot be opened or read is skipped and
                ' counted, or the error aborts the whole archive run.
                If m_oJob.bGesperrteDateienUeberspringen Then
                    bOK = False
                    LogSchreiben(sDatei & " " & ResString("LogSkipped"), True)
                    TraceX.WriteLine(String.Format("Job '{0}': {1}", m_oJob.sName, String.Format(ResString("LogLocked"), sDatei)), LogEintrag.LogEintragTyp.Warnung)
                    m_nAnzahlUebersprungen = m_nAnzahlUebersprungen + 1
                Else
                    Throw
                End If
            End Try
            If Not bOK Then
                ' Exit Sub still runs the outer Finally, which closes a stream that may have
                ' opened before the read failed.
                Exit Sub
            End If
            ' Written without a line break; the status is appended at the end, so a copy that
            ' throws leaves the line unfinished.
            LogSchreiben(sDatei)
            oZipDatei = oZipOrdner.CreateFile(System.IO.Path.GetFileName(sDatei), True)
            oStreamZiel = oZipDatei.OpenWrite(True)
            ' Properties are copied before the data is streamed in.
            AttributeKopieren(oDateiSystemDatei, oZipDatei)
            ' Continues until Read returns 0; the first chunk was already read above.
            While nBytes > 0
                oStreamZiel.Write(m_Puffer, 0, nBytes)
                nBytes = oStreamQuell.Read(m_Puffer, 0, m_Puffer.Length)
            End While
            Call oStreamZiel.Flush()
            ' The mark is cleared only after EndUpdate has written the archive, so a file that
            ' fails, or an archive that is never written, keeps its mark.
            If m_bArchivBitLoeschen Then
                m_oArchivBitDateien.Add(oDateiSystemDatei)
            End If
            LogSchreiben(" " & ResString("LogOk"), True)
            m_nAnzahlDateien = m_nAnzahlDateien + 1
        Finally
            ' Closing both streams here covers the success, skip and exception paths alike.
            If Not oStreamQuell Is Nothing Then oStreamQuell.Close()
            If Not oStreamZiel Is Nothing Then oStreamZiel.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The archive folder is created only when the first file that is not excluded turns up, so
    ''' folders with no kept files get no entry. The same filter applies at every depth of the
    ''' recursion.
    ''' </summary>
    Private Sub OrdnerInArchivKopieren(ByVal sOrdner As String, ByVal sFilter As String, ByVal bMitUnterverzeichnissen As Boolean)
        Dim nAnzahlDateien As Int32
        Dim oZipOrdner As Xceed.FileSystem.AbstractFolder = Nothing
        Dim sDatei As String
        Dim sUnterordner As String
        Dim sDateiListe() As String

        If sFilter = "" Then
            sDateiListe = Directory.GetFiles(sOrdner)
        Else
            sDateiListe = Directory.GetFiles(sOrdner, sFilter)
        End If
        nAnzahlDateien = 0
        For Each sDatei In sDateiListe
            If Not IstDateiAusgeschlossen(sDatei) Then
                If oZipOrdner Is Nothing Then
                    oZipOrdner = OrdnerErzeugen(sOrdner)
                End If
                DateiInArchivKopieren(sDatei, oZipOrdner)
                nAnzahlDateien = nAnzahlDateien + 1
            End If
        Next sDatei
        If bMitUnterverzeichnissen Then
            Dim sUnterordnerListe() As String = Directory.GetDirectories(sOrdner)
            For Each sUnterordner In sUnterordnerListe
                OrdnerInArchivKopieren(sUnterordner, sFilter, bMitUnterverzeichnissen)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Copies a folder tree under its own name: for C:\Ftp\Site with an empty path, files go to
    ''' Site and a subfolder Sub goes to Site\Sub. No exclusion or archive-bit checks apply here.
    ''' Folders without files get no entry, but their subfolders are still walked.
    ''' </summary>
    Private Sub FtpOrdnerInArchivKopieren(ByVal sOrdner As String, ByVal sPfad As String)
        Dim nAnzahlDateien As Int32
        Dim sZielOrdner As String
        Dim oZipOrdner As Xceed.FileSystem.AbstractFolder = Nothing
        Dim sDatei As String
        Dim sUnterordner As String
        Dim sDateiListe() As String
        Dim sUnterordnerListe() As String

        'Zielordner im Archiv bestimmen
        sZielOrdner = IO.Path.Combine(sPfad, IO.Path.GetFileName(sOrdner))

        sDateiListe = Directory.GetFiles(sOrdner)
        nAnzahlDateien = 0
        For Each sDatei In sDateiListe
            If oZipOrdner Is Nothing Then
                oZipOrdner = m_oZipArchiv.CreateFolder(sZielOrdner)
                Dim oDateiSystemOrdner As Xceed.FileSystem.DiskFolder = New Xceed.FileSystem.DiskFolder(sOrdner)
                AttributeKopieren(oDateiSystemOrdner, oZipOrdner)
            End If
            DateiInArchivKopieren(sDatei, oZipOrdner)
            nAnzahlDateien = nAnzahlDateien + 1
        Next sDatei
        sUnterordnerListe = Directory.GetDirectories(sOrdner)
        For Each sUnterordner In sUnterordnerListe
            FtpOrdnerInArchivKopieren(sUnterordner, sZielOrdner)
        Next
    End Sub
    ''' <summary>
    ''' Splits a pattern into upper-cased literals and separate "*" and "?" tokens. For example,
    ''' C:\Temp\*.* gives "C:\TEMP\", "*", ".", "*".
    ''' </summary>
    Private Function SuchListeErstellen(ByVal sMuster As String) As String()
        Dim aSuchListe(-1) As String
        Dim aZeichen() As Char
        Dim sTeilkette As String
        Dim cZeichen As Char

        aZeichen = sMuster.ToCharArray
        sTeilkette = ""
        For Each cZeichen In aZeichen
            If cZeichen = "*"c Then
                If sTeilkette <> "" Then StringHinzufuegen(aSuchListe, sTeilkette) : sTeilkette = ""
                StringHinzufuegen(aSuchListe, "*")
            ElseIf cZeichen = "?"c Then
                If sTeilkette <> "" Then StringHinzufuegen(aSuchListe, sTeilkette) : sTeilkette = ""
                StringHinzufuegen(aSuchListe, "?")
            Else
                sTeilkette = sTeilkette & [Char].ToUpper(cZeichen)
            End If
        Next
        If sTeilkette <> "" Then StringHinzufuegen(aSuchListe, sTeilkette) : sTeilkette = ""
        Return aSuchListe
    End Function
    ''' <summary>
    ''' Matches the upper-cased path against each token list in turn. A literal is searched anywhere
    ''' in the remaining text and consumed up to its end, and "?" drops one character. "*" consumes
    ''' nothing but excludes the file when it is the last token. The path is also excluded when
    ''' nothing remains after a token. For example, C:\TEMP\A.TXT leaves A.TXT, then TXT, and then
    ''' reaches the final "*", so it is excluded.
    ''' </summary>
    Private Function IstDateiAusgeschlossen(ByVal sDatei As String) As Boolean
        Dim bAusgeschlossen As Boolean = False
        Dim sRest As String
        Dim nPos As Int32
        Dim i As Int32
        Dim j As Int32
        Dim sSuchliste() As String
        Dim sSuchString As String

        sDatei = sDatei.ToUpper
        For Each sSuchliste In m_sAusschlussListe
            sRest = sDatei
            j = sSuchliste.GetUpperBound(0)
            For i = 0 To j
                sSuchString = sSuchliste(i)
                If sSuchString = "*" Then
                    If i = j Then bAusgeschlossen = True : Exit For
                ElseIf sSuchString = "?" Then
                    sRest = sRest.Substring(1)
                ElseIf sSuchString = "." Then
                    ' A "." that is not found leaves the rest unchanged instead of ending the
                    ' match.
                    nPos = sRest.IndexOf(sSuchString)
                    If nPos <> -1 Then sRest = sRest.Substring(nPos + 1)
                Else
                    nPos = sRest.IndexOf(sSuchString)
                    If nPos = -1 Then Exit For
                    sRest = sRest.Substring(nPos + sSuchString.Length)
                End If
                If sRest = "" Then bAusgeschlossen = True : Exit For
            Next i
            If bAusgeschlossen Then Exit For
        Next sSuchliste
        ' With this option, a file whose archive attribute is not set is excluded even if no
        ' pattern matched. If its attributes cannot be read, the file is kept.
        If m_bNurMitArchivBit Then
            Try
                Dim oFileAttribute As FileAttributes = File.GetAttributes(sDatei)
                If (oFileAttribute And FileAttributes.Archive) <> FileAttributes.Archive Then bAusgeschlossen = True
            Catch ex As Exception
                'If extended file attributes cannot be accessed, do not skip  
            End Try
        End If
        Return bAusgeschlossen
    End Function
    ''' <summary>
    ''' Property copy failures are ignored, so the entry is still added without the source's
    ''' properties.
    ''' </summary>
    Private Sub AttributeKopieren(ByVal oQuelle As Xceed.FileSystem.AbstractFile, ByVal oZiel As Xceed.FileSystem.AbstractFile)
        Try
            oQuelle.ApplyPropertiesTo(oZiel)
        Catch ex As Exception
            'Fehler beim Kopieren der Attribute ignorieren
        End Try
    End Sub
    ''' <summary>
    ''' Clears only the archive flag and keeps the other attributes; on failure the file simply
    ''' keeps its mark.
    ''' </summary>
    Private Sub ArchivBitLoeschen(ByVal oDatei As Xceed.FileSystem.AbstractFile)
        Try
            oDatei.Attributes = oDatei.Attributes And Not FileAttributes.Archive
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AttributeKopieren(ByVal oQuelle As Xceed.FileSystem.AbstractFolder, ByVal oZiel As Xceed.FileSystem.AbstractFolder)
        Try
            oQuelle.ApplyPropertiesTo(oZiel)
        Catch ex As Exception
            'Fehler beim Kopieren der Attribute ignorieren
        End Try
    End Sub
    ''' <summary>
    ''' Counts files actually written to the archive; skipped and excluded files are not included.
    ''' </summary>
    Public ReadOnly Property AnzahlGesicherteDateien() As Long
        Get
            Return m_nAnzahlDateien
        End Get
    End Property

End Class
