' Runs one scheduled backup of a job on its own thread. The constructor fixes the run time, the
' thread name (which later becomes the archive name) and a per-run temp folder; Start launches
' ThreadHandler, which polls every 30 seconds until the run time is reached or the end event is
' set. When the job is due, the handler takes oSyncRoot, asks JobThreads to schedule the next
' interval run and dispatches on the archive format to the Zip, 7-Zip or external-program path.
' Each path uses the same order: ArchivverzeichnisErzeugen, JobGestartet, packing, JobBeendet,
' pruning, encryption, the post-program before transfer, notification with FTP upload, then the
' final post-program, with errors going to ExceptionBeiAusfuehrung. DatenAendern lets other
' threads swap job data only while oSyncRoot is free, that is, while the run is still waiting.
Option Strict On
Option Explicit On 

Imports System.Io
Imports System.Collections.Specialized
Imports System.Diagnostics
Imports System.Threading
Imports BakBot.Util

''' <summary>
''' Each instance handles a single run. The owning JobThreads list creates the follow-up instance,
''' and the thread removes itself from that list when it finishes.
''' </summary>
Public Class JobThread

    ' Thread zum Starten einer Backup-Sicherung
    Private m_oThread As Thread

    ' Jobdaten
    Private m_sId As String
    Private m_oJob As Job
    ''' <summary>
    ''' Owning collection. It is used to schedule the follow-up run and to remove this instance once
    ''' the handler is done.
    ''' </summary>
    Private m_oJobThreads As JobThreads
    ''' <summary>
    ''' Manual-reset event, set by Beenden or by DatenAendern when the job is no longer executable.
    ''' Once it is set, every later wait returns at once.
    ''' </summary>
    Private m_oEndeEvent As ManualResetEvent
    ''' <summary>
    ''' Scheduled run time. It is read and written under a lock on Me through AusfuehrungsDatum,
    ''' because DatenAendern may change it from another thread.
    ''' </summary>
    Private m_dtNaechsteAusfuehrung As Date
    ''' <summary>
    ''' Interval copied at construction. DatenAendern compares a new job's interval against it to
    ''' decide whether the schedule changed.
    ''' </summary>
    Private m_nIntervall As Integer

    ' Pfade und Listen
    Private m_sArchivdatei As String
    ''' <summary>
    ''' The three list-file paths point into the per-run temp folder and are set by
    ''' ArchivverzeichnisErzeugen.
    ''' </summary>
    Private m_sBackupListeDatei As String
    Private m_sExcludeListeDatei As String
    Private m_sFTPListeDatei As String
    ''' <summary>
    ''' Only the external-program path fills these two. Elsewhere they stay Nothing, and
    ''' String.Replace with a null value removes the placeholder.
    ''' </summary>
    Private m_sBackupDateien As String
    Private m_sExcludeDateien As String
    ''' <summary>
    ''' Starts as an empty array (ReDim -1), so GetLength(0) and For Each work before any registry
    ''' export has happened.
    ''' </summary>
    Private m_sRegDateien() As String
    ''' <summary>
    ''' Empty unless the job includes an FTP backup; in that case it is the FTP subfolder of the
    ''' temp path.
    ''' </summary>
    Private m_sFtpTempOrdner As String
    ''' <summary>
    ''' Per-run temp folder named after m_sId below the application temp path. It is created when
    ''' the thread starts and deleted in the handler's Finally.
    ''' </summary>
    Private m_sTempPfad As String

    ' Umgebungsvariablen
    Private m_oEnvironmentVariablen As New StringDictionary
    ''' <summary>
    ''' When True, the handler starts immediately without looking at the run time and schedules no
    ''' follow-up run.
    ''' </summary>
    Private m_bNurEinmalAusfuehren As Boolean               ' Nur einmalig ausführen 

    Private m_oController As Controller                     ' Controller-Klasse
    Private m_oJobStatus As New JobStatus                   ' Job-Status 
    Private m_dtStartTime As DateTime                       ' Start der Sicherung
    Private m_tsDauer As TimeSpan                           ' Dauer der Sicherung
    Private m_sEventLog As String                           ' Eventlog-Text, falls nötig
    ''' <summary>
    ''' 0 means success and -1 is set by ExceptionBeiAusfuehrung. Other values come from the exit
    ''' code of the external program or of 7-Zip.
    ''' </summary>
    Private m_iErgebnis As Long                             ' Ergebnis der Sicherung
    ''' <summary>
    ''' Starts True, so encryption and upload are not skipped unless JobBeendet finds no entry
    ''' carrying the archive name.
    ''' </summary>
    Private m_bArchivVorhanden As Boolean                   ' Archiv vorhanden?
    ''' <summary>
    ''' Becomes True only after the handler has entered oSyncRoot. The Finally uses it to decide
    ''' whether a Monitor.Exit is owed.
    ''' </summary>
    Private m_bJobWirdAusgefuehrt As Boolean                ' Flag, ob der Job gerade ausgeführt wird

    Private m_oCrypt As BakBotCrypt                         ' Objekt zum Verschlüsseln

    ''' <summary>
    ''' Held for the whole execution. DatenAendern only calls TryEnter on it, so edits are refused
    ''' while a backup is running.
    ''' </summary>
    Public oSyncRoot As New Object                          ' Objekt zur Thread-Synchronisierung

    ''' <summary>
    ''' Must be called once after construction; the thread then runs ThreadHandler.
    ''' </summary>
    Public Sub Start()
        ' Thread starten
        m_oThread.Start()
    End Sub

    ''' <summary>
    ''' Signals the end event and gives the thread two seconds. The handler checks the event only
    ''' between its 30-second polls, so a backup that is already executing is not interrupted; if
    ''' the thread has not ended within the timeout, the status is logged as aborted.
    ''' </summary>
    Public Sub Beenden()
        ' Thread beenden
        m_oEndeEvent.Set()
        If Tool.WaitForThreadToEnd(m_oThread, 2000) = False Then
            ' Thread konnte nicht beendet werden
            ' In Job-Log als abgebrochen eintragen
            m_oJobStatus.Zustand = JobStatusZustand.Abgebrochen
            m_oController.LogJobStatus(m_oJobStatus)
        End If
    End Sub

    ''' <summary>
    ''' The outer Try/Finally removes the temp folder and releases the lock even when the inner
    ''' Catch itself throws.
    ''' </summary>
    Private Sub ThreadHandler()
        ' Handler des Threads

        Try
            Dim bEnde As Boolean
            Try
                bEnde = False

                ' Temp-Ordner erstellen
                Controller.OrdnerErstellen(m_sTempPfad)

                ' Jobstart vormerken
                TraceJobWartet()

                ' Job starten
                Do
                    ' Reads AusfuehrungsDatum rather than the field, so a date changed by
                    ' DatenAendern while waiting takes effect at the next poll.
                    If m_bNurEinmalAusfuehren = True Or Now.CompareTo(AusfuehrungsDatum) >= 0 Then

                        ' The lock taken here is released only in the outer Finally, so
                        ' DatenAendern's TryEnter fails for the rest of the run.
                        System.Threading.Monitor.Enter(oSyncRoot)

                        m_bJobWirdAusgefuehrt = True
                        Trace(ResString("LogJobStarting"), LogEintrag.LogEintragTyp.Info)

                        ' Nächsten Job starten (falls Intervall-Sicherung)
                        If m_bNurEinmalAusfuehren = False Then
                            ' The follow-up instance is created before the backup runs. It has its
                            ' own oSyncRoot and waits on its own date, so a long backup does not
                            ' hold it back.
                            m_oJobThreads.NeuenThreadErzeugen(m_oJob, m_oJob.NaechsteAusfuehrungErmitteln, False)
                        End If

                        ' Any format not listed falls back to Zip. Each format method catches its
                        ' own exceptions through ExceptionBeiAusfuehrung.
                        Select Case m_oJob.FormatArchiv
                            Case ArchivFormat.Zip
                                JobAusfuehrenZip()
                            Case ArchivFormat.SevenZip
                                JobAusfuehren7Zip()
                            Case ArchivFormat.Extern
                                JobAusfuehrenExtern()
                            Case Else
                                JobAusfuehrenZip()
                        End Select
                        Trace(ResString("LogJobEnded"), LogEintrag.LogEintragTyp.Info)
                        ' An instance runs at most once; the loop is left right after the run.
                        Exit Do

                    Else
                        ' Waits up to 30 seconds and returns True only when the end event is set,
                        ' which ends the loop. Example: a run due at 10:00 and checked at 09:59:45
                        ' starts at the next poll, about 10:00:15.
                        bEnde = m_oEndeEvent.WaitOne(30000, True)
                    End If

                Loop Until bEnde

                ' bEnde is True only when the event ended the wait, so a normal run does not log a
                ' shutdown.
                If bEnde = True Then
                    Trace(ResString("LogJobShutdown"), LogEintrag.LogEintragTyp.Info)
                End If

                ' Thread aus Liste entfernen
                m_oJobThreads.Remove(Me)

            Catch Exp As Exception
                ' Reached for errors outside the format methods, such as creating the temp folder
                ' or scheduling the follow-up run.
                Trace(String.Format(ResString("ErrorThreadCreate"), Controller.ExceptionInKurzBeschreibung(Exp)), LogEintrag.LogEintragTyp.Fehler)
                m_oController.TraceEventLog( _
                    String.Format( _
                    ResString("ErrorThreadCreate"), _
                    Controller.ExceptionInKurzBeschreibung(Exp) _
                    ), _
                    EventLogEntryType.Error, _
                    Controller.EVENT_LOG_ID.FehlerJobErzeugen)

                ' In Job-Log als fehlgeschlagen eintragen
                m_oJobStatus.Zustand = JobStatusZustand.Fehlgeschlagen
                m_oJobStatus.sBeschreibung = Controller.ExceptionInKurzBeschreibung(Exp)
                m_oController.LogJobStatus(m_oJobStatus)
            End Try
        Finally
            ' Temp-Ordner löschen
            Controller.DateiOderOrdnerEntfernen(m_sTempPfad)
            ' Without this check, Monitor.Exit would throw SynchronizationLockException for a
            ' thread that ended while still waiting and never owned the lock.
            If m_bJobWirdAusgefuehrt = True Then
                System.Threading.Monitor.Exit(Me.oSyncRoot)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the caller's thread; nothing runs in the background until Start is called.
    ''' </summary>
    Public Sub New(ByVal oController As Controller, _
        ByVal oJobThreads As JobThreads, ByVal oJob As Job, _
        ByVal dtAusfuehrungsdatum As DateTime, ByVal bNurEinmalAusfuehren As Boolean)

        m_oController = oController
        m_oJobThreads = oJobThreads
        m_oJob = oJob
        ' The run time also forms the thread name, for example "Daily(yyyy_MM_dd-HH_mm)", and that
        ' name becomes the archive file name.
        m_dtNaechsteAusfuehrung = dtAusfuehrungsdatum
        m_bNurEinmalAusfuehren = bNurEinmalAusfuehren
        ' Interval stored to serve as the baseline for change detection in DatenAendern.
        m_nIntervall = oJob.oAusfuehrung.nIntervall
        m_bJobWirdAusgefuehrt = False
        ' An empty array rather than Nothing, so later loops and DateienListeNachString can handle
        ' it without a check.
        ReDim m_sRegDateien(-1)

        ' Event erzeugt
        m_oEndeEvent = New ManualResetEvent(False)

        ' Thread erzeugen
        m_oThread = New Thread(AddressOf ThreadHandler)

        ' Name des Threads festlegen
        m_oThread.Name = oJob.sName & "(" & _
            m_dtNaechsteAusfuehrung.ToString("yyyy_MM_dd-HH_mm") & ")"

        ' Log-Daten füllen
        m_oJobStatus.sName = oJob.sName

        ' kurz warten, damit nicht 2 Mal die gleiche Zeit bestimmt wird...
        Thread.Sleep(100)

        ' Id erzeugen
        m_sId = oJob.sName & Now.ToString("yyyyMMddHHmmssffff")
        ' The id (job name plus the time to ten-thousandths of a second) is also the name of the
        ' temp folder and identifies the thread in the job log.
        m_oJobStatus.sThreadId = m_sId

        ' Job-Start vormerken
        m_oJobStatus.sStartZeit = DatumZeitString(m_dtNaechsteAusfuehrung)

        m_iErgebnis = 0
        ' Assumed present until JobBeendet checks the archive folder.
        m_bArchivVorhanden = True

        ' The temp folder is unique per run because m_sId is, so parallel runs of the same job do
        ' not share list files.
        m_sTempPfad = System.IO.Path.Combine(m_oController.oAnwendung.TempPfad, m_sId)
        ' An empty value means no FTP folder; it is still passed on as BB_FTP_FOLDER.
        m_sFtpTempOrdner = ""
    End Sub

    ''' <summary>
    ''' Swallows every exception so that a failure in logging can never abort a run.
    ''' </summary>
    Private Sub Trace(ByVal sText As String, Optional ByVal EintragTyp As LogEintrag.LogEintragTyp = LogEintrag.LogEintragTyp.Info)
        Try
            TraceX.WriteLine(String.Format("Job '{0}': {1}", m_oJob.sName, sText), EintragTyp)
        Catch Exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Must run before JobGestartet, which deletes m_sArchivdatei, and before any list file is
    ''' written into the temp folder.
    ''' </summary>
    Private Sub ArchivverzeichnisErzeugen()

        ' Archiv-Name
        ' * Verzeichnis sicherstellen
        ' * Archiv-Listen-Datei setzen

        If Directory.Exists(m_oJob.sArchivPfadAbsolut) = False Then
            ' CreateDirectory also creates missing parent folders.
            Directory.CreateDirectory(m_oJob.sArchivPfadAbsolut)
        End If

        ' Archivname ist der Threadname
        m_sArchivdatei = m_oThread.Name
        ' The base name has no extension yet. The Zip and 7-Zip paths append theirs, while the
        ' external path leaves naming to the program through BB_ARCHIVE.
        m_sArchivdatei = System.IO.Path.Combine(m_oJob.sArchivPfadAbsolut, m_sArchivdatei)
        m_sBackupListeDatei = System.IO.Path.Combine(m_sTempPfad, "Files.txt")
        m_sExcludeListeDatei = System.IO.Path.Combine(m_sTempPfad, "Excludes.txt")
        m_sFTPListeDatei = System.IO.Path.Combine(m_sTempPfad, "FTP.txt")
    End Sub

    ''' <summary>
    ''' Runs in this order: delete any leftover archive, log Gestartet, run the pre-program, export
    ''' registry packages, fetch FTP content. Anything that throws here aborts the run in the
    ''' caller's Catch.
    ''' </summary>
    Private Sub JobGestartet()

        ' alle Dateien entfernen
        Controller.DateiOderOrdnerEntfernen(m_sArchivdatei)

        ' This start time is the reference for the duration computed in JobBeendet.
        m_dtStartTime = DateTime.Now
        m_oJobStatus.sStartZeitExact = m_dtStartTime.ToString("yyyyMMddHHmmssffff")
        m_oJobStatus.Zustand = JobStatusZustand.Gestartet
        m_oController.LogJobStatus(m_oJobStatus)

        ' ExternesProgrammVorherStarten rethrows its failures, so a failing pre-program stops the
        ' run before anything is exported or packed.
        ExternesProgrammVorherStarten()

        ' Registry-Pakete exportieren
        If m_oJob.oBackupPaket.oRegistryPakete.GetLength(0) > 0 Then
            ' Each export writes into the temp folder; an empty return means nothing was written,
            ' and such entries are not kept.
            For Each oReg As RegistryPaket In m_oJob.oBackupPaket.oRegistryPakete
                Dim sDatei As String = oReg.Export(m_sTempPfad)
                If sDatei.Length > 0 Then
                    Tool.StringHinzufuegen(m_sRegDateien, sDatei)
                End If
            Next
        End If

        ' FTP-Ordner erstellen und zu sichernde Dateien übertragen
        If m_oJob.oBackupPaket.FtpSicherung = True Then
            ' The folder is set only here, so BB_FTP_FOLDER and the 7-Zip FTP step see it only for
            ' jobs with an FTP backup.
            m_sFtpTempOrdner = System.IO.Path.Combine(m_sTempPfad, "FTP")
            Dim oFTP As New FTPArchivierung(m_oJob)
            oFTP.Durchfuehren(m_sFtpTempOrdner)
        End If
    End Sub

    ''' <summary>
    ''' Computes the duration, logs Beendet with the result, builds the event-log text that
    ''' notification reuses as its mail body, and finally checks whether anything carrying the
    ''' archive name exists.
    ''' </summary>
    Private Sub JobBeendet(ByVal iErgebnis As Long)

        Dim dtETime As DateTime = DateTime.Now
        ' Example: a start at 10:00:00 and an end at 10:01:15 give 75 seconds, which DauerInText
        ' renders as minutes and seconds.
        m_tsDauer = dtETime.Subtract(m_dtStartTime)
        Dim sDauer As String = DauerInText(m_tsDauer)

        m_oJobStatus.sEndeZeit = DatumZeitString(dtETime)
        m_oJobStatus.sDauer = sDauer
        m_oJobStatus.iErgebnis = iErgebnis
        m_oJobStatus.Zustand = JobStatusZustand.Beendet
        m_oController.LogJobStatus(m_oJobStatus)

        m_sEventLog = String.Format( _
            ResString("LogJobEventLog"), _
            m_oJob.sName, _
            m_dtNaechsteAusfuehrung.ToShortDateString(), _
            m_dtNaechsteAusfuehrung.ToString("HH:mm"), _
            sDauer, _
            iErgebnis)

        ' Wenn eine Beschreibung vorhanden ist, dann ins Eventlog eintragen
        If m_oJobStatus.sBeschreibung.Length > 0 Then
            ' The description comes from the Zip step or from a 7-Zip error and is appended after
            ' a heading.
            m_sEventLog = String.Format( _
                "{0} {1}: {2}", _
                m_sEventLog, _
                ResString("HeadingLogDescription"), _
                m_oJobStatus.sBeschreibung)
        End If

        m_oController.TraceEventLog(m_sEventLog, EventLogEntryType.Information, Controller.EVENT_LOG_ID.InfoAllgemein)
        ' Only a zero result clears bErsteAusfuehrung on the shared Job object; failures are
        ' traced as errors.
        If m_oJobStatus.iErgebnis = 0 Then
            TraceX.WriteLine(m_sEventLog, LogEintrag.LogEintragTyp.Info)

            ' Dieser Job wurde jetzt das erste Mal ausgeführt...
            m_oJob.bErsteAusfuehrung = False
        Else
            TraceX.WriteLine(m_sEventLog, LogEintrag.LogEintragTyp.Fehler)
        End If

        ' Prüfen, ob das Archiv vorhanden ist oder nicht
        m_bArchivVorhanden = JobArchivVorhanden()
    End Sub

    ''' <summary>
    ''' Hands the whole backup to a configured program. The program receives the file lists, archive
    ''' path and options both as environment variables and as placeholders expanded in its argument
    ''' template.
    ''' </summary>
    Private Sub JobAusfuehrenExtern()
        ' Job mit externes Programm ausführen

        Dim oProcess As Process
        Dim oProcessInfo As ProcessStartInfo
        Dim sBakProgramm, sParameter, sKey As String
        Dim sStart As String

        Try
            ArchivverzeichnisErzeugen()
            JobGestartet()

            ' Process-Info erzeugen
            oProcessInfo = New ProcessStartInfo
            ' UseShellExecute must be False, or EnvironmentVariables would not reach the child
            ' process.
            oProcessInfo.UseShellExecute = False

            ' Umgebungsvariablen
            For Each sKey In m_oJob.EnvironmentVariablen.Keys
                ' Job variables are added first; StringDictionary.Add throws on a key that already
                ' exists.
                m_oEnvironmentVariablen.Add(sKey, m_oJob.EnvironmentVariablen(sKey))
            Next

            ' Standard Environment
            ListeDateiErzeugen(m_sBackupListeDatei, m_oJob.oBackupPaket.sDateien)
            ' The list file is written before its path is exported, so the program can read it at
            ' once.
            m_oEnvironmentVariablen.Add("BB_FILES_LISTFILE", EnvironmentPfad(m_sBackupListeDatei))

            m_sBackupDateien = DateienListeNachString(m_oJob.oBackupPaket.sDateien, True)
            m_oEnvironmentVariablen.Add("BB_FILES", m_sBackupDateien)

            ListeDateiErzeugen(m_sExcludeListeDatei, m_oJob.oBackupPaket.sAusschlussDateien)
            m_oEnvironmentVariablen.Add("BB_EXCLUDES_LISTFILE", EnvironmentPfad(m_sExcludeListeDatei))

            m_sExcludeDateien = DateienListeNachString(m_oJob.oBackupPaket.sAusschlussDateien, True)
            m_oEnvironmentVariablen.Add("BB_EXCLUDES", m_sExcludeDateien)
            ' Registry exports are passed as a space-separated list, with any path containing a
            ' space put in quotes.
            m_oEnvironmentVariablen.Add("BB_REGFILES", DateienListeNachString(m_sRegDateien, True))
            m_oEnvironmentVariablen.Add("BB_FTP_FOLDER", EnvironmentPfad(m_sFtpTempOrdner))
            ' Directory of the external backup program itself, quoted if it contains a space.
            m_oEnvironmentVariablen.Add("BB_PROGRAM_PATH", EnvironmentPfad(Path.GetDirectoryName(m_oJob.sProgrammMitPfad)))

            m_oEnvironmentVariablen.Add("BB_ARCHIVE", EnvironmentPfad(m_sArchivdatei))
            m_oEnvironmentVariablen.Add("BB_ARCHIVE_PATH", EnvironmentPfad(m_oJob.sArchivPfadAbsolut))
            ' Bare archive name without folder or extension, identical to the thread name.
            m_oEnvironmentVariablen.Add("BB_ARCHIVE_NAME", m_oThread.Name)

            ' Option-Parameter hinzufügen
            m_oEnvironmentVariablen.Add("BB_OPT_RECURSE", CType(IIf(m_oJob.bMitUnterverzeichnissen, "1", "0"), String))

            ' Test-Aufruf hinzufügen
            sStart = ""
            ' Copies every collected variable into the child's environment.
            For Each sKey In m_oEnvironmentVariablen.Keys
                sStart &= sKey & "=" & m_oEnvironmentVariablen(sKey) & vbCrLf
                ' StringDictionary liefert die Schlüssel klein; außerhalb von Windows zählt die Schreibweise
                oProcessInfo.EnvironmentVariables.Add(sKey.ToUpper, m_oEnvironmentVariablen(sKey))
            Next

            ' Programm-Parameter hinzufügen
            sBakProgramm = m_oJob.sProgrammMitPfad
            ' Example: the template "backup BB_FILES_LISTFILE BB_ARCHIVE" becomes "backup"
            ' followed by the temp list-file path and the archive path.
            sParameter = ParameterEinfuegen(m_oJob.sProgrammParameter)

            ' Externe Prozess starten
            oProcessInfo.FileName = sBakProgramm
            oProcessInfo.Arguments = sParameter

            Dim sStartmeldung As String = sBakProgramm
            If sParameter <> "" Then
                sStartmeldung += " " + sParameter
            End If

            oProcessInfo.RedirectStandardOutput = False

            Trace(String.Format(ResString("LogExtBakPrgStarted"), sStartmeldung), LogEintrag.LogEintragTyp.Info)

            oProcessInfo.RedirectStandardOutput = False
            ' WaitForExit has no timeout; a program that hangs keeps this thread and oSyncRoot
            ' busy.
            oProcess = Process.Start(oProcessInfo)
            oProcess.WaitForExit()

            ' The program's exit code is taken unchanged as the job result, so any non-zero value
            ' counts as failure.
            m_iErgebnis = oProcess.ExitCode

            JobBeendet(m_iErgebnis)

            ' Old archives are pruned only after success, so a failed run never removes working
            ' older archives.
            If m_iErgebnis = 0 Then
                ArchivanzahlAnpassen()
            End If

            ' Verschluesseln and the upload in BenachrichtigungDurchfuehren check the result
            ' themselves, so these calls also run after a non-zero exit code.
            Verschluesseln()
            ExternesProgrammStarten(True)
            BenachrichtigungDurchfuehren()
            ExternesProgrammStarten()

        Catch Exp As Exception
            Me.ExceptionBeiAusfuehrung(Exp)
        End Try
    End Sub

    ''' <summary>
    ''' Packs with the built-in ZipArchivierung. Failures reach this method only as exceptions, so
    ''' the result of a completed run is always 0.
    ''' </summary>
    Private Sub JobAusfuehrenZip()
        ' Job mit Zip ausführen

        Try
            ArchivverzeichnisErzeugen()

            ' Archiv-Name
            m_sArchivdatei &= ".zip"

            Dim bNurMitArchivBit As Boolean
            Dim bArchivBitLoeschen As Boolean
            ' The Zip object also reports the description and the count of saved files used below.
            Dim oZip As New ZipArchivierung

            JobGestartet()

            ' Einstellungen festlegen
            bNurMitArchivBit = False
            bArchivBitLoeschen = False
            ' Mapping: a full backup is not incremental, and bArchivBitLoeschen follows
            ' the job's bArchivBitLoeschen. Inkrementell sets both to True. Any other type is
            ' incremental with bArchivBitLoeschen False.
            If m_oJob.TypSicherung = SicherungsTyp.Vollstaendig Then
                bArchivBitLoeschen = m_oJob.bArchivBitLoeschen
            Else
                bNurMitArchivBit = True
                If m_oJob.TypSicherung = SicherungsTyp.Inkrementell Then
                    bArchivBitLoeschen = True
                End If
            End If

            ' Sicherung durchführen
            oZip.Durchfuehren(m_oJob, _
                m_sArchivdatei, _
                m_sFtpTempOrdner, _
                m_sRegDateien, _
                bNurMitArchivBit, _
                bArchivBitLoeschen)

            ' Informationen festlegen
            m_iErgebnis = 0
            ' The Zip step's description ends up in the job log and in the event-log text.
            m_oJobStatus.sBeschreibung = oZip.sBeschreibung

            ' Wenn keine Dateien gesichert wurden, dann die erzeugte Log-Datei wieder löschen
            If oZip.AnzahlGesicherteDateien = 0 Then
                ' Path.ChangeExtension replaces ".zip" with ".log", so the log beside the archive
                ' is removed when no file was saved.
                Controller.DateiOderOrdnerEntfernen(Path.ChangeExtension(m_sArchivdatei, "log"))
            End If

            ' The remaining steps run in the same order as in the other format paths.
            JobBeendet(m_iErgebnis)
            ArchivanzahlAnpassen()
            Verschluesseln()
            ExternesProgrammStarten(True)
            BenachrichtigungDurchfuehren()
            ExternesProgrammStarten()

        Catch Exp As Exception

            Me.ExceptionBeiAusfuehrung(Exp)

        End Try

    End Sub

    ''' <summary>
    ''' Exit codes 0 and 1 pass. Every other code stores a description and throws, and the caller's
    ''' Catch turns that into a failed run. Example: code 5 stores the disk-write text, and code 3
    ''' falls to Case Else.
    ''' </summary>
    Private Sub SevenZipRueckgabeBehandlen(ByVal nExitCode As Integer)

        If nExitCode > 1 Then
            Select Case nExitCode
                Case 2 : m_oJobStatus.sBeschreibung = ResString("7ZErrFatal")
                Case 4 : m_oJobStatus.sBeschreibung = ResString("7ZErrArchiveLocked")
                Case 5 : m_oJobStatus.sBeschreibung = ResString("7ZErrDiskWrite")
                Case 6 : m_oJobStatus.sBeschreibung = ResString("7ZErrFileOpen")
                Case 8 : m_oJobStatus.sBeschreibung = ResString("7ZErrMemory")
                Case Else : m_oJobStatus.sBeschreibung = ResString("7ZErrFatal")
            End Select

            ' The description set above is also the exception message, so ExceptionBeiAusfuehrung
            ' logs the same text.
            Throw New BakBotException(m_oJobStatus.sBeschreibung)
        End If
    End Sub

    Private Sub JobAusfuehren7Zip()
        ' Job mit 7Z ausführen

        ' Status CurrentDirectory sichern
        Dim sCurrenDir As String = System.IO.Directory.GetCurrentDirectory

        ' Calls 7z.exe separately for registry files, the FTP folder and then each drive, all
        ' adding to the same archive.
        Try
            ArchivverzeichnisErzeugen()

            ' Archiv-Name immer als 7-Zip-Datei!
            m_sArchivdatei &= ".7z"

            Dim oProcessInfo As New ProcessStartInfo
            oProcessInfo.UseShellExecute = False
            Dim oProcess As Process = Nothing

            Dim oProcess7Zip As Process
            Dim oProcess7ZipInfo As ProcessStartInfo

            Dim sCommand As String
            Dim s7ZipExe As String

            ' 7Z mit Startoptionen aufrufen
            s7ZipExe = Path.Combine(m_oJob.sApplikationsverzeichnis, "7z.exe")
            ' -i@ and -x@ make 7-Zip read the include and exclude lists from files, whose
            ' placeholders ParameterEinfuegen resolves.
            sCommand = "a -t7z BB_ARCHIVE -i@BB_FILES_LISTFILE -x@BB_EXCLUDES_LISTFILE"
            ' The compression option from the job settings is inserted as given.
            sCommand &= " " & m_oJob.oOptionen7Zip.sKompressionsLevel
            ' -r makes the include patterns recurse into subfolders.
            If m_oJob.bMitUnterverzeichnissen = True Then
                sCommand &= " -r"
            End If
            ' The password is passed as -p followed directly by the value.
            If m_oJob.sPasswort <> "" Then
                sCommand &= " -p" & m_oJob.sPasswort
            End If

            ' Resolved once: the same argument string is reused for every drive, while the list
            ' files it names are rewritten before each call.
            sCommand = ParameterEinfuegen(sCommand)
            oProcessInfo.FileName = s7ZipExe
            oProcessInfo.Arguments = sCommand
            oProcessInfo.RedirectStandardOutput = False

            Dim o7Zip As New SevenZip

            oProcessInfo.RedirectStandardOutput = False

            ' JobGestartet runs after the command is built but before any 7z call, so registry
            ' exports and FTP content exist by then.
            JobGestartet()

            ' Pakete in Dateiliste ausgeben
            o7Zip.Initialisieren(m_oJob)

            ' Registry-Pakete packen
            If m_sRegDateien.GetLength(0) > 0 Then
                ' Registry exports are added by file name only, relying on the working directory
                ' set below.
                oProcess7ZipInfo = New ProcessStartInfo
                oProcess7ZipInfo.UseShellExecute = False
                oProcess7ZipInfo.RedirectStandardOutput = False
                oProcess7ZipInfo.FileName = s7ZipExe
                ' DateienListeNachString with False keeps just the file names, quoting those that
                ' contain a space.
                oProcess7ZipInfo.Arguments = "a -t7z BB_ARCHIVE " & DateienListeNachString(m_sRegDateien, False)
                oProcess7ZipInfo.Arguments &= " " & m_oJob.oOptionen7Zip.sKompressionsLevel
                If m_oJob.sPasswort <> "" Then
                    oProcess7ZipInfo.Arguments &= " -p" & m_oJob.sPasswort
                End If

                oProcess7ZipInfo.Arguments = ParameterEinfuegen(oProcess7ZipInfo.Arguments)

                ' Root-Verzeichnis ermitteln und als Arbeitsordner setzen
                oProcess7ZipInfo.WorkingDirectory = Path.GetDirectoryName(m_sRegDateien(0))
                ' Each 7z call blocks until it exits; codes above 1 throw in
                ' SevenZipRueckgabeBehandlen.
                oProcess7Zip = Process.Start(oProcess7ZipInfo)
                oProcess7Zip.WaitForExit()

                SevenZipRueckgabeBehandlen(oProcess7Zip.ExitCode)
            End If

            ' FTP-Ordner packen
            If m_oJob.oBackupPaket.FtpSicherung = True Then
                oProcess7ZipInfo = New ProcessStartInfo
                oProcess7ZipInfo.UseShellExecute = False
                oProcess7ZipInfo.RedirectStandardOutput = False
                oProcess7ZipInfo.FileName = s7ZipExe
                ' Example: a folder "<temp>\FTP" gives the pattern "FTP\*" with working directory
                ' "<temp>", so the archived entries keep the FTP prefix.
                Dim sOrdner As String = Path.GetFileName(m_sFtpTempOrdner)
                sOrdner = Path.Combine(sOrdner, "*")
                Dim sWorkingDir As String = Path.GetDirectoryName(m_sFtpTempOrdner)

                oProcess7ZipInfo.Arguments = "a -t7z BB_ARCHIVE " & sOrdner
                ' -r is always added here so that the whole downloaded tree is packed.
                oProcess7ZipInfo.Arguments &= " " & m_oJob.oOptionen7Zip.sKompressionsLevel & " -r"
                If m_oJob.sPasswort <> "" Then
                    oProcess7ZipInfo.Arguments &= " -p" & m_oJob.sPasswort
                End If

                oProcess7ZipInfo.Arguments = ParameterEinfuegen(oProcess7ZipInfo.Arguments)

                oProcess7ZipInfo.WorkingDirectory = sWorkingDir
                oProcess7Zip = Process.Start(oProcess7ZipInfo)
                oProcess7Zip.WaitForExit()

                SevenZipRueckgabeBehandlen(oProcess7Zip.ExitCode)
            End If

            ' One 7z call per drive, with the working directory set to that drive's root.
            For Each oJobsLaufwerk As JobLaufwerk In o7Zip.oJobsLaufwerk
                ' Datei-Listen erzeugen
                ListeDateiErzeugen(m_sBackupListeDatei, oJobsLaufwerk.sDateien)
                ' The list files are overwritten for each drive, and the prepared arguments
                ' already point at them.
                ListeDateiErzeugen(m_sExcludeListeDatei, oJobsLaufwerk.sAusschlussDateien)
                oProcessInfo.WorkingDirectory = oJobsLaufwerk.sRoot

                ' 7Z ausführen
                oProcess = Process.Start(oProcessInfo)
                oProcess.WaitForExit()
                SevenZipRueckgabeBehandlen(oProcess.ExitCode)
            Next

            ' The last drive's exit code becomes the result; earlier codes above 1 have already
            ' thrown.
            m_iErgebnis = oProcess.ExitCode
            ' Exit code 1 from 7-Zip is a non-fatal warning, so it is mapped to success.
            If m_iErgebnis = 1 Then
                ' Wir haben aber ein funktionierendes Archiv!
                m_iErgebnis = 0
            End If
            JobBeendet(m_iErgebnis)
            ArchivanzahlAnpassen()
            Verschluesseln()
            ExternesProgrammStarten(True)
            BenachrichtigungDurchfuehren()
            ExternesProgrammStarten()

        Catch Exp As Exception

            Me.ExceptionBeiAusfuehrung(Exp)

        End Try

        ' Placed outside the Try, so the saved current directory is restored after both success
        ' and failure.
        System.IO.Directory.SetCurrentDirectory(sCurrenDir)
    End Sub

    ''' <summary>
    ''' Uploads the archive to FTP when the run succeeded, then decides whether to send mail. The
    ''' error path passes False to skip the upload.
    ''' </summary>
    Private Sub BenachrichtigungDurchfuehren(Optional ByVal bMitFTP As Boolean = True)
        ' Email versenden, falls erforderlich

        Dim bBenachrichtigungAktiv As Boolean
        Dim bFTPVersuch As Boolean
        Dim bFTPErfolg As Boolean
        Dim bEmailVersenden As Boolean
        Dim sFTPMeldung As String = ""

        ' Email versenden, falls konfiguriert
        bFTPVersuch = False
        ' The upload needs all three conditions; m_bArchivVorhanden is then checked separately so
        ' the trace can report the missing files.
        If (m_oJob.bArchivAnFTPServerUebertragen And m_iErgebnis = 0 And bMitFTP) Then
            ' Job wurde erfolgreich ausgeführt, Archive auf den FTP-Server verschieben

            If m_bArchivVorhanden = True Then
                bFTPVersuch = True
                bFTPErfolg = False
                Dim oFTP As FTPServer
                ' Chooses between the application-wide FTP server and the job's own server.
                If m_oJob.bStandardFTPServerBenutzen = True Then
                    ' Standard-FTP-Server benutzen
                    oFTP = m_oController.oAnwendung.oConfig.oFTPServer
                Else
                    ' Eigenen FTP-Server benutzen
                    oFTP = m_oJob.oFTPServer
                End If
                Try
                    ' nAnzahlArchive is handed over as well. A failed upload is caught and only
                    ' recorded, so notification still runs and the result stays unchanged.
                    m_oController.ArchivAnFTPServerUebertragen(m_sArchivdatei, m_oJob.sName, oFTP, m_oJob.nAnzahlArchive)
                    bFTPErfolg = True
                Catch Exp As Exception
                    sFTPMeldung = Controller.ExceptionInKurzBeschreibung(Exp)
                End Try
            Else
                Trace(ResString("LogFTPNoFiles"), LogEintrag.LogEintragTyp.Info)
            End If
        End If

        ' Without any of the three notification flags, no mail is sent regardless of the result or
        ' the upload.
        bBenachrichtigungAktiv = (m_oJob.bBenachrichtigungBeiErfolg _
            Or m_oJob.bBenachrichtigungMitArchiv _
            Or m_oJob.bBenachrichtigungBeiFehler)

        ' Email versenden? (Einstellungen analysieren)
        If bBenachrichtigungAktiv = True Then
            ' Example: success with only BeiFehler set sends no mail, but the same success with a
            ' failed upload does send one.
            If m_oJob.bBenachrichtigungBeiErfolg = True Then
                If m_iErgebnis = 0 Then bEmailVersenden = True
            End If
            If m_oJob.bBenachrichtigungMitArchiv = True Then
                If m_iErgebnis = 0 Then bEmailVersenden = True
            End If
            If m_oJob.bBenachrichtigungBeiFehler = True Then
                If m_iErgebnis <> 0 Then bEmailVersenden = True
            End If
            If bFTPVersuch = True And bFTPErfolg = False Then
                If m_oJob.bBenachrichtigungBeiFehler = True Then bEmailVersenden = True
            End If
        Else
            ' Keine Einstellung mit Vorgabe gefunden, dann auf keinen Fall weitermachen
            bEmailVersenden = False
        End If

        ' Email versenden, falls erforderlich
        If bEmailVersenden = True Then
            Dim sArchiv As String = ""
            Dim sHeading As String
            Dim sResult As String
            ' A copy, so the FTP error appended below does not change m_sEventLog.
            Dim sEventLog As String = m_sEventLog

            ' Email-Text erzeugen
            If m_iErgebnis = 0 Then
                sResult = ResString("NotifySubjectSuccess")
                ' The archive path is passed as an attachment only on success and only if the job
                ' asks for it.
                If m_oJob.bBenachrichtigungMitArchiv = True Then
                    sArchiv = m_sArchivdatei
                Else
                    sArchiv = ""
                End If
            Else
                sResult = ResString("NotifySubjectFailed")
            End If
            sHeading = String.Format(ResString("NotifySubject"), m_oJob.sName, sResult)
            ' The subject gets a suffix for the failed upload, and the mail text gets the error
            ' after a blank line.
            If bFTPVersuch = True And bFTPErfolg = False Then
                sHeading &= " " & ResString("NotifySubjectFTPFailed")
                sEventLog &= String.Format("{0}{0}{1}", vbNewLine, sFTPMeldung)
            End If

            ' Email versenden
            m_oController.BenachrichtigungDurchfuehren( _
                m_sArchivdatei, _
                m_oJob.sName, _
                sHeading, _
                sEventLog, _
                sArchiv)
        End If
    End Sub

    ''' <summary>
    ''' The shared error path of all three format methods: record -1, log to the event log and
    ''' trace, mark the run Fehlgeschlagen, notify without upload, clean up files and run the
    ''' post-program.
    ''' </summary>
    Private Sub ExceptionBeiAusfuehrung(ByVal Exp As Exception)
        ' With -1, the notification sends the failure text and skips the FTP upload.
        m_iErgebnis = -1
        m_sEventLog = String.Format( _
            ResString("ErrorThreadExecute"), _
            m_oJob.sName, _
            m_dtNaechsteAusfuehrung.ToShortDateString(), _
            m_dtNaechsteAusfuehrung.ToString("HH:mm"), _
            Controller.ExceptionInKurzBeschreibung(Exp) _
            )
        m_oController.TraceEventLog(m_sEventLog, EventLogEntryType.Error, Controller.EVENT_LOG_ID.FehlerJobAusfuehren)
        TraceX.WriteLine(m_sEventLog, LogEintrag.LogEintragTyp.Fehler)

        ' In Job-Log als fehlgeschlagen eintragen
        m_oJobStatus.Zustand = JobStatusZustand.Fehlgeschlagen
        ' The short exception text becomes the description, which the post-program receives as
        ' BB_JOB_DESCRIPTION.
        m_oJobStatus.sBeschreibung = Controller.ExceptionInKurzBeschreibung(Exp)
        m_oController.LogJobStatus(m_oJobStatus)

        ' Email benachrichtigen!
        BenachrichtigungDurchfuehren(False)

        ' Alle Dateien des Jobs löschen, die eine bestimmte Erweiterung haben
        AlleDateienDesJobsLoeschen(".log")

        ' Externes Programm vorm Übertrag starten, falls angegeben
        If m_oController.oAnwendung.oConfig.bExternesProgrammStarten = True Or m_oController.oAnwendung.oConfig.bExternesProgrammVorTransferStarten = True Then
            ' bForce skips the per-flag check, so one set flag is enough. The program runs once,
            ' with BB_CONTEXT 2 and BB_JOB_STATUS 0, because the status is no longer Beendet.
            ExternesProgrammStarten(False, True)
        End If
    End Sub

    ''' <summary>
    ''' Example: 75 seconds give TotalMinutes 1.25, so the result is the singular minute text for 1
    ''' and the plural seconds text for 15. Below 60 seconds only seconds are shown; at 3725 seconds
    ''' hours, minutes and seconds are all shown.
    ''' </summary>
    Private Function DauerInText(ByVal tsDauer As TimeSpan) As String
        ' Gibt die Zeitdauer in lesbarer Form wieder
        Dim sZeit As String
        Dim sHoursString As String
        Dim sMinutesString As String
        Dim sSecondsString As String

        ' Zeitdauer als String formatieren
        If tsDauer.Hours = 1 Then
            ' The singular resource is used only for exactly 1; 0 and 2 or more use the plural
            ' one.
            sHoursString = String.Format(ResString("Hour"), 1)
        Else
            sHoursString = String.Format(ResString("Hours"), tsDauer.Hours)
        End If
        If tsDauer.Minutes = 1 Then
            sMinutesString = String.Format(ResString("Minute"), 1)
        Else
            sMinutesString = String.Format(ResString("Minutes"), tsDauer.Minutes)
        End If
        If tsDauer.Seconds = 1 Then
            sSecondsString = String.Format(ResString("Second"), 1)
        Else
            sSecondsString = String.Format(ResString("Seconds"), tsDauer.Seconds)
        End If
        If tsDauer.TotalSeconds < 60 Then
            ' Sekunden
            sZeit = sSecondsString
        ElseIf tsDauer.TotalMinutes < 60 Then
            ' Minuten
            sZeit = sMinutesString & ", " & sSecondsString
        Else
            ' Stunden
            sZeit = sHoursString & ", " & sMinutesString & ", " & sSecondsString
        End If

        Return sZeit
    End Function

    Private Sub ListeDateiErzeugen(ByVal sDatei As String, ByVal sListe() As String)
        ' Dateiliste erzeugen

        ' UTF-8 ohne BOM: Monos Encoding.Default schreibt ein BOM, das Skripte als Teil des ersten Namens lesen
        Dim oStream As New StreamWriter(sDatei, False, New System.Text.UTF8Encoding(False))

        ' Overwrites any earlier list and writes UTF-8, one
        ' entry per line. An entry is quoted when it contains a space; an empty list gives an
        ' empty file.
        For Each s As String In sListe
            ' Each entry goes through EnvironmentPfad, so a name containing a space is written in
            ' quotes.
            oStream.WriteLine(EnvironmentPfad(s))
        Next

        ' Close flushes the file, which must happen before the external tool reads it.
        oStream.Close()
    End Sub

    ''' <summary>
    ''' Example: {"C:\a b\x.txt", "D:\y"} gives "\"C:\a b\x.txt\" D:\y"; with bMitPfad False it
    ''' gives "x.txt y". An empty list gives an empty string.
    ''' </summary>
    Private Function DateienListeNachString(ByVal sListe() As String, Optional ByVal bMitPfad As Boolean = True) As String
        ' Formatiert einen Dateinamen als String für die Parameter

        Dim sString As String = ""
        Dim nFile As Integer = 0

        For Each sDateiMitPfad As String In sListe
            nFile += 1
            If nFile > 1 Then sString &= " "
            If bMitPfad = True Then
                sString &= EnvironmentPfad(sDateiMitPfad)
            Else
                sString &= EnvironmentPfad(System.IO.Path.GetFileName(sDateiMitPfad))
            End If
        Next

        Return sString
    End Function

    ''' <summary>
    ''' Longer placeholders are replaced before the names they start with: BB_FILES_LISTFILE before
    ''' BB_FILES, and BB_ARCHIVE_NAME and _PATH before BB_ARCHIVE. Otherwise "BB_ARCHIVE_NAME" would
    ''' turn into the archive path followed by "_NAME".
    ''' </summary>
    Private Function ParameterEinfuegen(ByVal sProgramm As String) As String
        'Musterparameter ersetzen und formatieren

        Dim sParameter As String

        sParameter = sProgramm
        sParameter = sParameter.Replace("BB_FILES_LISTFILE", EnvironmentPfad(m_sBackupListeDatei))
        sParameter = sParameter.Replace("BB_FILES", m_sBackupDateien)
        sParameter = sParameter.Replace("BB_EXCLUDES_LISTFILE", EnvironmentPfad(m_sExcludeListeDatei))
        sParameter = sParameter.Replace("BB_EXCLUDES", m_sExcludeDateien)
        sParameter = sParameter.Replace("BB_ARCHIVE_NAME", m_oThread.Name)
        sParameter = sParameter.Replace("BB_ARCHIVE_PATH", EnvironmentPfad(m_oJob.sArchivPfadAbsolut))
        sParameter = sParameter.Replace("BB_ARCHIVE", EnvironmentPfad(m_sArchivdatei))
        ' Registry files are inserted with full paths, each quoted if it contains a space.
        sParameter = sParameter.Replace("BB_REGFILES", DateienListeNachString(m_sRegDateien, True))
        sParameter = sParameter.Replace("BB_FTP_FOLDER", EnvironmentPfad(m_sFtpTempOrdner))
        sParameter = sParameter.Replace("BB_PROGRAM_PATH", EnvironmentPfad(Path.GetDirectoryName(m_oJob.sProgrammMitPfad)))

        ' The recursion option is inserted as "1" or "0".
        sParameter = sParameter.Replace("BB_OPT_RECURSE", CType(IIf(m_oJob.bMitUnterverzeichnissen, "1", "0"), String))

        Return sParameter
    End Function

    ''' <summary>
    ''' Without a ")" the plain file name is returned unchanged.
    ''' </summary>
    Private Function ArchivNameVonDatei(ByVal sDatei As String) As String

        sDatei = Path.GetFileName(sDatei)
        Dim pos As Integer = sDatei.LastIndexOf(")"c)
        If pos >= 0 Then
            Return sDatei.Substring(0, pos + 1)
        End If
        Return sDatei

    End Function

    ''' <summary>
    ''' Keeps at most nAnzahlArchive runs in the archive folder; 0 or less disables pruning.
    ''' </summary>
    Private Sub ArchivanzahlAnpassen()
        ' Archiv-Anzahl anpassen

        If m_oJob.nAnzahlArchive > 0 Then
            Dim sDateiListe() As String
            Dim sVorhanden() As String
            Dim iVorhanden As Integer
            Dim nAnzahlVorhanden As Integer
            Dim iIdx As Integer
            Dim sGefunden As String
            Dim sDatei As String
            Dim DateiAttribute As FileAttributes

            ' Anzahl ermitteln
            ReDim sVorhanden(-1)
            ' The pattern "Name(*.*" matches every entry that starts with the job name and an
            ' opening bracket.
            sDateiListe = Directory.GetFileSystemEntries( _
                m_oJob.sArchivPfadAbsolut, m_oJob.sName & "(*.*")
            For Each sDatei In sDateiListe
                ' Log files are skipped when counting, but the delete pattern below still removes
                ' them together with their run.
                If Path.GetExtension(sDatei).ToUpper <> ".LOG" Then
                    ' All files of one run reduce to one key. Example: "Name(stamp).7z.001"
                    ' becomes "Name(stamp)". The key ends at the timestamp's closing bracket,
                    ' so a dot or a bracket in the job name stays in it.
                    sGefunden = ArchivNameVonDatei(sDatei)
                    ' sVorhanden is re-sorted after every insert so that BinarySearch stays
                    ' valid. The name keeps its case: it is the deletion pattern below, and
                    ' file names are case-sensitive off Windows.
                    If System.Array.BinarySearch(sVorhanden, sGefunden) < 0 Then
                        ' Angabe bisher nicht gefunden
                        iVorhanden = sVorhanden.GetUpperBound(0) + 1
                        ReDim Preserve sVorhanden(iVorhanden)
                        sVorhanden(iVorhanden) = sGefunden
                        System.Array.Sort(sVorhanden)
                    End If
                End If
            Next

            ' Count of distinct runs; an empty array gives 0.
            nAnzahlVorhanden = sVorhanden.GetUpperBound(0) + 1
            ' Sorting puts the oldest first, because all keys share the job name and the
            ' zero-padded timestamp. Example: 5 runs with 3 allowed delete indexes 0 and 1.
            If nAnzahlVorhanden > m_oJob.nAnzahlArchive Then
                ' vorhandene Anzahl überschritten
                For iIdx = 0 To (nAnzahlVorhanden - m_oJob.nAnzahlArchive) - 1
                    ' The key plus "*.*" matches the archive, its volumes and the log of that run.
                    sDateiListe = Directory.GetFileSystemEntries( _
                        m_oJob.sArchivPfadAbsolut, sVorhanden(iIdx) & "*.*")
                    For Each sDatei In sDateiListe
                        DateiAttribute = File.GetAttributes(sDatei)
                        ' Read-only is cleared first, because File.Delete fails on read-only
                        ' files.
                        File.SetAttributes(sDatei, DateiAttribute And Not FileAttributes.ReadOnly)
                        ' Folders carrying the run's name are removed through
                        ' Controller.OrdnerLoeschen.
                        If (DateiAttribute And FileAttributes.Directory) = FileAttributes.Directory Then
                            Controller.OrdnerLoeschen(sDatei)
                        Else
                            File.Delete(sDatei)
                        End If
                    Next
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Example: "C:\My Files" becomes "\"C:\My Files\"", while "C:\Data" and an empty string are
    ''' returned unchanged.
    ''' </summary>
    Private Function EnvironmentPfad(ByVal sPfad As String) As String
        ' Leerzeichen umschließen

        Dim iPos As Integer
        iPos = sPfad.IndexOf(" "c)

        If iPos >= 0 Then
            Return """" + sPfad + """"
        Else
            Return sPfad
        End If
    End Function

    ''' <summary>
    ''' bVorTransferStarten chooses which config flag allows the run, and bForce overrides both.
    ''' Failures are logged and not rethrown, so a failing post-program never fails the backup.
    ''' </summary>
    Private Sub ExternesProgrammStarten(Optional ByVal bVorTransferStarten As Boolean = False, _
        Optional ByVal bForce As Boolean = False)
        ' Backup-Programm starten und auf Beendigung warten

        Dim sProgramm, sParameter, sEbene, sExitcode, sKey, sDauer, sStatus As String
        Dim oEnvironment As StringDictionary
        Dim sStart As String, oProcess As Process
        Dim iEndCode As Integer
        Dim oProcessInfo As ProcessStartInfo

        If (m_oController.oAnwendung.oConfig.bExternesProgrammStarten = True And bVorTransferStarten = False) _
            Or (m_oController.oAnwendung.oConfig.bExternesProgrammVorTransferStarten = True And bVorTransferStarten = True) _
            Or bForce = True _
            Then

            ' Empty at first, so the Catch can still name the program if DateiMitPfad throws.
            sProgramm = ""

            ' Process-Info erzeugen
            oProcessInfo = New ProcessStartInfo()
            Try

                ' Externes Programm vorm Übertrag starten, falls angegeben
                sProgramm = m_oController.DateiMitPfad(m_oController.oAnwendung.oConfig.sExternesProgrammName)
                sParameter = m_oController.oAnwendung.oConfig.sExternesProgrammParameter
                oProcessInfo.UseShellExecute = False
                oProcessInfo.FileName = sProgramm
                oEnvironment = New StringDictionary

                ' Parameter festlegen
                VariableSetzen("BB_ARCHIVE_NAME", m_oThread.Name, sParameter, oEnvironment)
                VariableSetzen("BB_ARCHIVE_PATH", EnvironmentPfad(m_oJob.sArchivPfadAbsolut), sParameter, oEnvironment)
                VariableSetzen("BB_ARCHIVE", EnvironmentPfad(m_sArchivdatei), sParameter, oEnvironment)
                VariableSetzen("BB_JOB_NAME", m_oJob.sName, sParameter, oEnvironment)
                VariableSetzen("BB_PROGRAM_PATH", EnvironmentPfad(Path.GetDirectoryName(sProgramm)), sParameter, oEnvironment)
                ' The status is Beendet only after JobBeendet. On the error path the program gets
                ' status 0 and an empty result and duration.
                If m_oJobStatus.Zustand = JobStatusZustand.Beendet Then
                    sStatus = "1"
                    sExitcode = m_iErgebnis.ToString
                    ' CLng rounds, for example 12.6 seconds to 13.
                    sDauer = CLng(m_tsDauer.TotalSeconds).ToString
                Else
                    sStatus = "0"
                    sExitcode = ""
                    sDauer = ""
                End If
                VariableSetzen("BB_JOB_STATUS", sStatus, sParameter, oEnvironment)
                VariableSetzen("BB_JOB_RESULT", sExitcode, sParameter, oEnvironment)
                VariableSetzen("BB_JOB_STARTTIME", m_oJobStatus.sStartZeit, sParameter, oEnvironment)
                VariableSetzen("BB_JOB_ENDTIME", m_oJobStatus.sEndeZeit, sParameter, oEnvironment)
                VariableSetzen("BB_JOB_DURATION", sDauer, sParameter, oEnvironment)
                VariableSetzen("BB_JOB_DESCRIPTION", m_oJobStatus.sBeschreibung, sParameter, oEnvironment)
                ' BB_CONTEXT is 1 before the transfer and 2 after it; the pre-program uses 0.
                If bVorTransferStarten = True Then
                    sEbene = "1"
                Else
                    sEbene = "2"
                End If
                VariableSetzen("BB_CONTEXT", sEbene, sParameter, oEnvironment)
                oProcessInfo.Arguments = sParameter
                ' Keys are upper-cased, because StringDictionary returns them in lower case.
                For Each sKey In oEnvironment.Keys
                    oProcessInfo.EnvironmentVariables.Add(sKey.ToUpper, oEnvironment(sKey))
                Next

                oProcessInfo.RedirectStandardOutput = False
                sStart = sProgramm
                If sParameter <> "" Then
                    sStart &= " " & sParameter
                End If
                Trace(String.Format(ResString("LogExternalProgramStarted"), sStart), LogEintrag.LogEintragTyp.Info)
                oProcess = Process.Start(oProcessInfo)
                oProcess.WaitForExit()
                iEndCode = oProcess.ExitCode
                ' A non-zero exit code becomes an exception so that it takes the same logging path
                ' as a failed start.
                If iEndCode <> 0 Then
                    Throw New BakBotException(String.Format(ResString("LogReturnCode"), iEndCode))
                End If
                Trace(ResString("LogExternalProgramEnded"), LogEintrag.LogEintragTyp.Info)


            Catch Exp As Exception
                Dim sExitText As String = String.Format( _
                    ResString("LogExternalProgramError"), _
                    sProgramm, _
                    Controller.ExceptionInKurzBeschreibung(Exp))
                Trace(sExitText, LogEintrag.LogEintragTyp.Fehler)
                m_oController.TraceEventLog(sExitText, EventLogEntryType.Error, Controller.EVENT_LOG_ID.FehlerExternesProgramm)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets one placeholder and one variable per call. The callers set BB_ARCHIVE_NAME and
    ''' BB_ARCHIVE_PATH before BB_ARCHIVE, for the same prefix reason as in ParameterEinfuegen.
    ''' </summary>
    Private Sub VariableSetzen(ByVal sName As String, ByVal sWert As String, ByRef sParameter As String, ByRef oEnvironment As StringDictionary)
        ' Parameter und Umgebungsvariable setzen

        If sWert = "" Then
            ' An empty value becomes "?" in the arguments, keeping later positional arguments in
            ' place; the environment variable stays empty.
            sParameter = sParameter.Replace(sName, "?")
        Else
            sParameter = sParameter.Replace(sName, sWert)
        End If
        ' Add throws if the same name is set twice in one dictionary.
        oEnvironment.Add(sName, sWert)
    End Sub

    ''' <summary>
    ''' Joins the entries as "key=value" separated by single spaces; the keys come out in lower
    ''' case.
    ''' </summary>
    Private Function EnvironmentString(ByRef oEnvironment As StringDictionary) As String
        Dim sText As String = ""
        For Each sKey As String In oEnvironment.Keys
            If sText <> "" Then sText &= " "
            sText &= sKey & "=" & oEnvironment(sKey)
        Next

        Return sText

    End Function

    ''' <summary>
    ''' Runs before the backup with BB_CONTEXT 0 and also passes the include, exclude and registry
    ''' lists. Unlike the post-program, it rethrows failures.
    ''' </summary>
    Private Sub ExternesProgrammVorherStarten()
        ' Backup-Programm starten und auf Beendigung warten

        Dim sProgramm, sParameter, sKey As String
        Dim oEnvironment As StringDictionary
        Dim sStart As String, oProcess As Process
        Dim iEndCode As Integer

        Dim oProcessInfo As ProcessStartInfo

        If m_oController.oAnwendung.oConfig.bExternesProgrammStartenVor = True Then

            sProgramm = ""
            iEndCode = 0
            oProcessInfo = New ProcessStartInfo()
            Try

                ' Externes Programm vor der Sicherung starten, falls angegeben
                sProgramm = m_oController.DateiMitPfad(m_oController.oAnwendung.oConfig.sExternesProgrammNameVor)
                sParameter = m_oController.oAnwendung.oConfig.sExternesProgrammParameterVor
                oProcessInfo.UseShellExecute = False
                oProcessInfo.FileName = sProgramm
                oEnvironment = New StringDictionary

                ' Parameter festlegen
                VariableSetzen("BB_ARCHIVE_NAME", m_oThread.Name, sParameter, oEnvironment)
                VariableSetzen("BB_ARCHIVE_PATH", EnvironmentPfad(m_oJob.sArchivPfadAbsolut), sParameter, oEnvironment)
                VariableSetzen("BB_ARCHIVE", EnvironmentPfad(m_sArchivdatei), sParameter, oEnvironment)
                VariableSetzen("BB_JOB_NAME", m_oJob.sName, sParameter, oEnvironment)
                VariableSetzen("BB_PROGRAM_PATH", EnvironmentPfad(Path.GetDirectoryName(sProgramm)), sParameter, oEnvironment)
                ' The lists come straight from the job settings, because the list files do not
                ' exist yet at this point.
                VariableSetzen("BB_FILES", DateienListeNachString(m_oJob.oBackupPaket.sDateien, True), sParameter, oEnvironment)
                VariableSetzen("BB_EXCLUDES", DateienListeNachString(m_oJob.oBackupPaket.sAusschlussDateien, True), sParameter, oEnvironment)
                ' Registry exports happen after this program, so BB_REGFILES is still empty here
                ' and becomes "?" in the arguments.
                VariableSetzen("BB_REGFILES", DateienListeNachString(m_sRegDateien, True), sParameter, oEnvironment)
                VariableSetzen("BB_CONTEXT", "0", sParameter, oEnvironment)
                oProcessInfo.Arguments = sParameter
                For Each sKey In oEnvironment.Keys
                    oProcessInfo.EnvironmentVariables.Add(sKey.ToUpper, oEnvironment(sKey))
                Next

                oProcessInfo.RedirectStandardOutput = False
                sStart = sProgramm
                If sParameter <> "" Then
                    sStart &= " " & sParameter
                End If
                Trace(String.Format(ResString("LogExternalProgramStarted"), sStart), LogEintrag.LogEintragTyp.Info)
                oProcess = Process.Start(oProcessInfo)
                oProcess.WaitForExit()
                iEndCode = oProcess.ExitCode
                If iEndCode <> 0 Then
                    Throw New BakBotException(String.Format(ResString("LogReturnCode"), iEndCode))
                End If
                Trace(ResString("LogExternalProgramEnded"), LogEintrag.LogEintragTyp.Info)


            Catch Exp As Exception
                Dim sExitText As String = String.Format( _
                    ResString("LogExternalProgramError"), _
                    sProgramm, _
                    Controller.ExceptionInKurzBeschreibung(Exp))
                Trace(sExitText, LogEintrag.LogEintragTyp.Fehler)
                m_oController.TraceEventLog(sExitText, EventLogEntryType.Error, Controller.EVENT_LOG_ID.FehlerExternesProgramm)
                ' Rethrowing makes JobGestartet fail, and the format method's Catch then marks the
                ' whole run as failed.
                Throw Exp
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Encrypts only a finished run with result 0 and the option enabled, and only when archive
    ''' files exist.
    ''' </summary>
    Private Sub Verschluesseln()
        ' Archiv verschlüsseln, falls keine Fehler aufgetreten sind.
        If Not (m_oJobStatus.Zustand = JobStatusZustand.Beendet And m_oJobStatus.iErgebnis = 0) Then
            Exit Sub
        End If
        If Not m_oJob.bVerschluesselung Then
            Exit Sub
        End If

        If m_bArchivVorhanden Then
            Trace(ResString("CryptStart"), LogEintrag.LogEintragTyp.Info)

            m_oCrypt = New BakBotCrypt
            ' The callback routes warnings and errors from encryption into the job trace.
            m_oCrypt.Init( _
                m_oJob.sPasswortVerschluesselung, _
                m_oJob.sPasswortVerschluesselung, _
                AddressOf BakBotCryptCallback, _
                True, 256, 128 _
                )
            ' bLogdateienVerschluesseln decides whether log files of the run are encrypted as
            ' well.
            m_oCrypt.ArchivVerschluesseln(m_sArchivdatei, m_oJob.bLogdateienVerschluesseln)

            Trace(ResString("CryptEnd"), LogEintrag.LogEintragTyp.Info)

        Else
            Trace(ResString("CryptNoFiles"), LogEintrag.LogEintragTyp.Info)
        End If
    End Sub

    ''' <summary>
    ''' Codes other than Warnung and Fehler are ignored.
    ''' </summary>
    Private Sub BakBotCryptCallback(ByVal Code As BakBotCrypt.BakBotCryptCode, ByVal sText As String)
        Select Case Code
            Case BakBotCrypt.BakBotCryptCode.Warnung
                Trace(sText, LogEintrag.LogEintragTyp.Warnung)
            Case BakBotCrypt.BakBotCryptCode.Fehler
                Trace(sText, LogEintrag.LogEintragTyp.Fehler)
        End Select
    End Sub

    ''' <summary>
    ''' Acts on entries in the archive folder that carry this run's thread name; the extension
    ''' argument is passed on unchanged.
    ''' </summary>
    Private Sub AlleDateienDesJobsLoeschen(ByVal sErweiterungBelassen As String)
        ' Alle Dateien des Jobs entfernen, die eine bestimmte Erweiterung haben

        ' Alle Dateien des Jobs löschen
        Controller.DateienOderOrdnerEntfernen(m_oJob.sArchivPfadAbsolut, Me.m_oThread.Name, sErweiterungBelassen)
    End Sub

    ''' <summary>
    ''' Any file or folder whose name starts with the thread name counts as an archive. If listing
    ''' the folder throws, the archive is treated as present.
    ''' </summary>
    Private Function JobArchivVorhanden() As Boolean
        ' Prüft, ob das Archiv des Jobs vorhanden ist oder nicht
        Dim bVorhanden As Boolean = True
        Try
            Dim sDateiListe() As String = Directory.GetFileSystemEntries( _
                m_oJob.sArchivPfadAbsolut, m_oThread.Name & "*")
            If sDateiListe.Length = 0 Then
                bVorhanden = False
            End If
        Catch
        End Try
        Return bVorhanden
    End Function

    ''' <summary>
    ''' True from the moment the run has taken oSyncRoot; it is never reset to False.
    ''' </summary>
    Public ReadOnly Property JobWirdAusgefuehrt() As Boolean
        Get
            Return m_bJobWirdAusgefuehrt
        End Get
    End Property

    Public ReadOnly Property oJob() As Job
        Get
            Return m_oJob
        End Get
    End Property

    ''' <summary>
    ''' Locks on Me, not on oSyncRoot, so the waiting loop can still read the date while
    ''' DatenAendern holds oSyncRoot.
    ''' </summary>
    Public Property AusfuehrungsDatum() As Date
        Get
            System.Threading.Monitor.Enter(Me)
            AusfuehrungsDatum = m_dtNaechsteAusfuehrung
            System.Threading.Monitor.Exit(Me)
        End Get
        Set(ByVal value As Date)
            System.Threading.Monitor.Enter(Me)
            m_dtNaechsteAusfuehrung = value
            System.Threading.Monitor.Exit(Me)
        End Set
    End Property

    ''' <summary>
    ''' Returns False without change when the run holds oSyncRoot. If the new job is no longer
    ''' executable, the end event is set and the waiting thread stops within one poll.
    ''' </summary>
    Public Function DatenAendern(ByVal oJob As Job) As Boolean
        ' Daten geändet

        Dim bGeaendert As Boolean

        bGeaendert = False
        ' Nur ändern, wenn man neu updaten darf
        If System.Threading.Monitor.TryEnter(oSyncRoot) Then
            Try
                ' Daten übertragen (prüfen, ob neue Daten vorhanden)
                If oJob.bAusfuehrbar = True Then
                    Dim bTerminGeaendert As Boolean = False
                    ' For interval jobs only a changed interval counts; for other types the
                    ' recomputed next date is compared.
                    If oJob.oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.Intervall Then
                        If oJob.oAusfuehrung.nIntervall <> m_nIntervall Then
                            bTerminGeaendert = True
                            m_nIntervall = oJob.oAusfuehrung.nIntervall
                        End If
                    Else
                        Dim sAlterTermin As String
                        ' Minute precision: 10:00:00 and 10:00:45 compare as equal and cause no
                        ' reschedule.
                        Dim sTimeFmt As String = "yyyyMMddHHmm"
                        Dim sNeuerTermin As String = oJob.NaechsteAusfuehrungErmitteln.ToString(sTimeFmt)
                        sAlterTermin = AusfuehrungsDatum.ToString(sTimeFmt)
                        bTerminGeaendert = (sAlterTermin <> sNeuerTermin)
                    End If
                    If bTerminGeaendert = True Then
                        ' Ausführungsdatum geändert, neu ermitteln
                        AusfuehrungsDatum = oJob.NaechsteAusfuehrungErmitteln
                        ' In Job-Log als gestartet eintragen
                        m_oJobStatus.sStartZeit = DatumZeitString(AusfuehrungsDatum)
                        ' Start vormerken
                        TraceJobWartet()
                    End If
                    ' The job is replaced even when the schedule is unchanged, so other settings
                    ' take effect when the run starts.
                    m_oJob = oJob
                Else
                    m_oEndeEvent.Set()
                End If
                ' True also when the job was stopped, because the change was still accepted.
                bGeaendert = True
            Finally
                System.Threading.Monitor.Exit(oSyncRoot)
            End Try
        End If
        Return bGeaendert
    End Function

    ''' <summary>
    ''' Locks on Me like AusfuehrungsDatum, so the date is not changed halfway through formatting.
    ''' </summary>
    Private Sub TraceJobWartet()
        ' Status "Wartend" in TraceFiles loggen
        Try
            System.Threading.Monitor.Enter(Me)
            Trace( _
                String.Format( _
                    ResString("LogJobWaiting"), _
                    m_dtNaechsteAusfuehrung.ToShortDateString(), _
                    m_dtNaechsteAusfuehrung.ToString("HH:mm")), _
                LogEintrag.LogEintragTyp.Info)
        Finally
            System.Threading.Monitor.Exit(Me)
        End Try
    End Sub

End Class
