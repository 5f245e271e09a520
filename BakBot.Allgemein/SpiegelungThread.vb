Option Explicit On

Imports System.IO
Imports System.Threading

''' <summary>
''' Runs all mirrorings on a thread of its own at lowest priority. The thread is driven by an end
''' event and a start event, and each mirror folder's state is reported through the controller's
''' status file.
''' </summary>
Public Class SpiegelungThread

    Private m_oThread As Thread
    ''' <summary>
    ''' The end event is manual-reset and stays set, so once Beenden sets it, every later wait
    ''' returns at once.
    ''' </summary>
    Private m_oEndeEvent As ManualResetEvent = Nothing
    ''' <summary>
    ''' The start event is auto-reset and releases a single wait, so several requests made during a
    ''' run merge into one further run.
    ''' </summary>
    Private m_oStartEvent As AutoResetEvent = Nothing
    Private m_oController As Controller
    Private m_oSpiegelungen As Spiegelungen
    ''' <summary>
    ''' Nothing while logging is off. Each OrdnerSpiegelung receives this writer.
    ''' </summary>
    Private m_oLogStreamWriter As StreamWriter

    ''' <summary>
    ''' Call this only once: a second Thread.Start throws ThreadStateException.
    ''' </summary>
    Public Sub Start()
        m_oThread.Start()
    End Sub

    Public Sub Beenden()
        m_oEndeEvent.Set()
        ' Waits up to 2000 ms, which is 20 polls of 100 ms. An abort during a mirroring is caught
        ' and reset in SpiegelungDurchfuehren; the loop then sees the end event and leaves
        ' normally.
        If Not WaitForThreadToEnd(m_oThread, 2000) Then
            Try
                m_oThread.Abort()
            Catch
            End Try
        End If
    End Sub

    Public Sub SpiegelungJetztDurchfuehren()
        ' Only signals the start event; the run starts when the thread's current wait returns with
        ' index 1.
        m_oStartEvent.Set()
    End Sub

    Public Sub New(ByVal oController As Controller, ByVal oSpiegelungen As Spiegelungen)
        m_oController = oController
        m_oSpiegelungen = oSpiegelungen
        m_oEndeEvent = New ManualResetEvent(False)
        m_oStartEvent = New AutoResetEvent(False)
        m_oThread = New Thread(AddressOf Me.ThreadHandler)
        m_oThread.Priority = ThreadPriority.Lowest
    End Sub

    Private Sub ThreadHandler()

        Try

            Dim bBeenden As Boolean = False

            Trace(ResString("LogMirrorStarted"))

            Dim oWaitHandles(1) As WaitHandle
            oWaitHandles(0) = m_oEndeEvent
            oWaitHandles(1) = m_oStartEvent
            Dim bSofortStart As Boolean = False
            Dim nWaitHandle As Integer

            Dim sLogdateiname As String = m_oController.sSpiegelungenLogDatei
            If m_oSpiegelungen.bLogdateiSchreiben = True Then
                ' FileMode.Create empties the log at every thread start, and FileShare.ReadWrite
                ' lets other readers open it while it is written.
                Dim fs As FileStream = New FileStream(sLogdateiname, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)
                m_oLogStreamWriter = New StreamWriter(fs)
                m_oLogStreamWriter.AutoFlush = True
            Else
                Controller.DateiOderOrdnerEntfernen(sLogdateiname)
                m_oLogStreamWriter = Nothing
            End If

            Do
                ' do the mirroring if either cyclic mode is on or an immediate start was requested
                If (m_oSpiegelungen.bZyklisch = True Or bSofortStart = True) Then
                    bSofortStart = False
                    SpiegelungenDurchfuehren()
                End If

                ' The interval is in minutes: 15 gives 900000 ms. On timeout WaitAny returns
                ' WaitHandle.WaitTimeout, which matches neither case, so the loop repeats.
                nWaitHandle = WaitHandle.WaitAny(oWaitHandles, m_oSpiegelungen.nIntervall * 60000, True)

                ' When both events are set, WaitAny reports the lowest index, so ending wins over
                ' starting.
                Select Case nWaitHandle
                    Case 0
                        bBeenden = True
                    Case 1
                        bSofortStart = True
                End Select

            Loop While bBeenden = False

            If bBeenden Then Trace(ResString("LogMirrorShutdown"))

        Catch oEX As Exception
            Trace(String.Format(ResString("ErrorMirrorThread"), Controller.ExceptionInKurzBeschreibung(oEX)), LogEintrag.LogEintragTyp.Fehler)
            m_oController.TraceEventLog(String.Format(ResString("ErrorMirrorThread"), Controller.ExceptionInKurzBeschreibung(oEX)), EventLogEntryType.Error, Controller.EVENT_LOG_ID.FehlerSpiegelungThread)
        Finally
            If Not m_oLogStreamWriter Is Nothing Then
                m_oLogStreamWriter.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Swallows every logging error, so a failed trace never ends the thread.
    ''' </summary>
    Private Sub Trace(ByVal sText As String, Optional ByVal EintragTyp As LogEintrag.LogEintragTyp = LogEintrag.LogEintragTyp.Info)
        Try
            TraceX.WriteLine(sText, EintragTyp)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SpiegelungenDurchfuehren()

        Dim oSpiegelung As Spiegelung
        For Each oSpiegelung In m_oSpiegelungen
            ' False means a mirroring was cancelled by an abort, so the remaining mirrorings are
            ' skipped.
            If Not SpiegelungDurchfuehren(oSpiegelung) Then
                Exit For
            End If
        Next

    End Sub

    Private Function SpiegelungDurchfuehren(ByVal oSpiegelung As Spiegelung) As Boolean

        Dim oSpiegelOrdner As SpiegelOrdner
        Dim oCompareDirs As OrdnerSpiegelung
        Dim sNow As String
        Dim bContinue As Boolean = True

        For Each oSpiegelOrdner In oSpiegelung.oSpiegelOrdnerListe

            oCompareDirs = New OrdnerSpiegelung(oSpiegelung.sQuellverzeichnis, oSpiegelOrdner.sVerzeichnis, m_oLogStreamWriter)

            Try
                sNow = DatumZeitString(Now)
                ' The attempt time is set before the folder check, so unreachable folders get it
                ' too.
                oSpiegelOrdner.sLetzterVersuch = sNow

                If Directory.Exists(oSpiegelOrdner.sVerzeichnis) Then
                    oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Unbekannt
                    oSpiegelOrdner.sBeschreibung = ResString("MirStatusInProgress")
                    ' Written before copying, so the "in progress" text is visible while the
                    ' mirroring runs.
                    m_oController.SpiegelungenStatusDateiSchreiben(m_oSpiegelungen)
                    If oCompareDirs.Durchfuehren(m_oSpiegelungen.bZielDateienBelassen) Then
                        ' Any locked file makes the result partial: the status stays Unbekannt and
                        ' the last success time is not updated.
                        If oCompareDirs.nAnzahlGesperrt = 0 Then
                            oSpiegelOrdner.sBeschreibung = String.Format(ResString("MirStatusSuccess"), oCompareDirs.nAnzahlKopiert, oCompareDirs.nAnzahlGeloescht)
                            oSpiegelOrdner.sZuletztErfolgreich = sNow
                            oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Erfolgreich
                        Else
                            oSpiegelOrdner.sBeschreibung = String.Format(ResString("MirStatusSuccessPartial"), oCompareDirs.nAnzahlKopiert, oCompareDirs.nAnzahlGeloescht, oCompareDirs.nAnzahlGesperrt)
                            oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Unbekannt
                        End If
                    Else
                        oSpiegelOrdner.sBeschreibung = ResString("MirStatusNoChanges")
                        oSpiegelOrdner.sZuletztErfolgreich = sNow
                        oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Erfolgreich
                    End If
                Else
                    oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Unbekannt
                    oSpiegelOrdner.sBeschreibung = ResString("MirStatusNotAvailable")
                End If

            Catch e As ThreadAbortException
                ' Cancels the pending abort, so the status can still be written and the loops are
                ' left normally; bContinue then stops all remaining folders and mirrorings.
                Thread.ResetAbort()
                oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Fehler
                oSpiegelOrdner.sBeschreibung = ResString("MirrorCanceled")
                bContinue = False
            Catch ex As Exception
                ' this mirror did not work, continue with the next mirror
                Trace(String.Format(ResString("LogMirrorError"), oSpiegelung.sQuellverzeichnis, Controller.ExceptionInKurzBeschreibung(ex)), LogEintrag.LogEintragTyp.Fehler)
                m_oController.TraceEventLog(String.Format(ResString("LogMirrorError"), oSpiegelung.sQuellverzeichnis, Controller.ExceptionInKurzBeschreibung(ex)), EventLogEntryType.Error, Controller.EVENT_LOG_ID.FehlerSpiegelungThread)
                ' A failure affects only this folder; the loop goes on with the next one.
                oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Fehler
                oSpiegelOrdner.sBeschreibung = Controller.ExceptionInKurzBeschreibung(ex)
            End Try
            ' Runs after success and after every caught error, so the status file always holds
            ' this folder's outcome.
            m_oController.SpiegelungenStatusDateiSchreiben(m_oSpiegelungen)
            If Not bContinue Then
                Exit For
            End If
        Next

        Return bContinue

    End Function

End Class
