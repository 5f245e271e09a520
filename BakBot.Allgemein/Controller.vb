' Supports a backup service: it keeps job and mirror status in XML files next to the executable,
' writes to the event log, sends notification mail with retries, uploads archives to FTP servers
' and prunes old ones there, and checks, creates or deletes local files and folders. The status
' readers clear their target list first and swallow every error, so a missing or damaged file
' yields an empty or partial list. The writers also swallow errors. BenachrichtigungDurchfuehren
' uses whatever SMTP settings the shared mail manager already holds, for example from an earlier
' MailServerInitialisieren call. FTP uploads retry only on FtpException, pause between attempts,
' and finally rethrow one wrapped exception.
Imports System.IO
Imports System.Xml
Imports Xceed.Ftp

''' <summary>
''' Instance members share the mail manager, the lock on Me and the status file paths. The Shared
''' members are standalone helpers for exception text and file-system work.
''' </summary>
Public Class Controller

    ''' <summary>
    ''' Error IDs are grouped by area: 0 for information, 100–104 for service and job errors, 110
    ''' for mirroring, 120 for notification, 130 for the status server, 140/141 for FTP and 150 for
    ''' external programs. The number is written as the event ID, so changing one changes the ID
    ''' recorded for that kind of entry.
    ''' </summary>
    Public Enum EVENT_LOG_ID As Integer 'Konstanten; entsprechend in Setup verwenden!
        InfoAllgemein = 0
        FehlerAllgemein = 100
        FehlerServiceStart = 101
        FehlerServiceStop = 102
        FehlerJobErzeugen = 103
        FehlerJobAusfuehren = 104
        FehlerSpiegelungThread = 110
        FehlerBenachrichtigung = 120
        FehlerStatusServer = 130
        FehlerFTP = 140
        FehlerFTPLesen = 141
        FehlerExternesProgramm = 150
    End Enum

    ''' <summary>
    ''' Its oConfig supplies every mail setting. The notification methods dereference it, so it must
    ''' be assigned before they run.
    ''' </summary>
    Public oAnwendung As BBAnwendung

    ''' <summary>
    ''' TraceEventLog does nothing while this is still Nothing.
    ''' </summary>
    Public oEventLog As Diagnostics.EventLog = Nothing
    ''' <summary>
    ''' This must stay declared before the path fields below, because field initializers run in
    ''' order and each of them combines this folder with a file name.
    ''' </summary>
    Public sApplikationsverzeichnis As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
    ''' <summary>
    ''' These fields are Friend, so code in the same assembly can change them; the read-only
    ''' properties below expose them publicly.
    ''' </summary>
    Friend m_sJobsStatusDatei As String = Path.Combine(sApplikationsverzeichnis, "Jobs.xml")
    Friend m_sTracedatei As String = Path.Combine(sApplikationsverzeichnis, "BakBot.log")
    Friend m_sSpiegelungenStatusDatei As String = Path.Combine(sApplikationsverzeichnis, "Mirrors.xml")
    Friend m_sSpiegelungenLogDatei As String = Path.Combine(sApplikationsverzeichnis, "Mirrors.log")

    Public ReadOnly Property sJobsStatusDatei As String
        Get
            Return m_sJobsStatusDatei
        End Get
    End Property
    Public ReadOnly Property sTracedatei As String
        Get
            Return m_sTracedatei
        End Get
    End Property
    Public ReadOnly Property sSpiegelungenStatusDatei As String
        Get
            Return m_sSpiegelungenStatusDatei
        End Get
    End Property
    Public ReadOnly Property sSpiegelungenLogDatei As String
        Get
            Return m_sSpiegelungenLogDatei
        End Get
    End Property

    Private oJobLogStreamWriter As StreamWriter
    ''' <summary>
    ''' There is one mail manager per Controller, reused for every send. SMTP settings set on it
    ''' persist between calls.
    ''' </summary>
    Private oMailManager As New Chilkat.MailMan

    Public Sub New()
        ' The mail component is unlocked once at construction; every later send goes through this
        ' same manager.
        oMailManager.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
    End Sub

    ''' <summary>
    ''' Returns multi-line text: "Details:", then the messages of the exception and of its whole
    ''' inner chain, one per line, then a blank line, then "Exception &lt;type&gt; (&lt;inner
    ''' type&gt;) (&lt;inner-inner type&gt;) in &lt;source&gt;". Type names go at most two levels
    ''' deep, while the messages cover the whole chain. Example: an IOException wrapping an
    ''' UnauthorizedAccessException gives "Details:", "outer message", "inner message", "",
    ''' "Exception System.IO.IOException (System.UnauthorizedAccessException) in &lt;source&gt;".
    ''' </summary>
    Public Shared Function ExceptionInBeschreibung(ByVal Exp As System.Exception) As String
        Dim sText, sInfo, sQuelle, sStack, sMeldung, sGrund, sExpText As String
        Dim oInnereException As System.Exception

        sExpText = Exp.GetType.ToString
        If Not Exp.InnerException Is Nothing Then
            sExpText &= " (" & Exp.InnerException.GetType.ToString & ")"
            sInfo = Exp.InnerException.Message
            If Not Exp.InnerException.InnerException Is Nothing Then
                sExpText &= " (" & Exp.InnerException.InnerException.GetType.ToString & ")"
                sInfo &= " " & Exp.InnerException.InnerException.Message
            End If
        End If
        sMeldung = Exp.Message
        sQuelle = Exp.Source
        If Not Exp.TargetSite Is Nothing Then sGrund = Exp.TargetSite.Name
        Try
            sStack = Exp.StackTrace
        Catch ExpStack As Exception
            sStack = ResString("ErrorNoStackTrace")
        End Try

        If TypeOf Exp Is ApplicationException Then
            'erwarteter Fehler
        ElseIf TypeOf Exp Is SystemException Then
            'unerwarteter Fehler
        End If

        oInnereException = Exp.InnerException
        sText = Exp.Message
        ' This walks the inner chain until it ends, putting each message on its own line.
        Do While Not oInnereException Is Nothing
            sText &= ControlChars.NewLine & oInnereException.Message
            oInnereException = oInnereException.InnerException
        Loop
        Return String.Format("Details:{1}{0}{1}{1}Exception {2} in {3}", sText, ControlChars.NewLine, sExpText, sQuelle)
    End Function

    ''' <summary>
    ''' This is the single-line variant used for logs. A BakBotException returns only its own
    ''' formatted message, with no type or source suffix and no inner messages. Any other exception
    ''' gives all chain messages joined by spaces, followed by the type names and source in
    ''' brackets. Example: "Login failed" wrapping "Connection refused" gives "Login failed
    ''' Connection refused (Exception &lt;outer type&gt; (&lt;inner type&gt;) in &lt;source&gt;)".
    ''' </summary>
    Public Shared Function ExceptionInKurzBeschreibung(ByVal Exp As System.Exception) As String
        Dim sText, sInfo, sQuelle, sStack, sMeldung, sGrund, sExpText As String
        Dim oInnereException As System.Exception

        If TypeOf Exp Is BakBotException Then
            Return TraceX.FormattedMessage(Exp.Message)
        End If

        sInfo = ""
        sExpText = Exp.GetType.ToString
        If Not Exp.InnerException Is Nothing Then
            sExpText &= " (" & Exp.InnerException.GetType.ToString & ")"
            sInfo = Exp.InnerException.Message
            If Not Exp.InnerException.InnerException Is Nothing Then
                sExpText &= " (" & Exp.InnerException.InnerException.GetType.ToString & ")"
                sInfo &= " " & Exp.InnerException.InnerException.Message
            End If
        End If
        sMeldung = Exp.Message
        sQuelle = Exp.Source
        If Not Exp.TargetSite Is Nothing Then sGrund = Exp.TargetSite.Name
        Try
            sStack = Exp.StackTrace
        Catch ExpStack As Exception
            sStack = ResString("ErrorNoStackTrace")
        End Try

        If TypeOf Exp Is ApplicationException Then
            'erwarteter Fehler
        ElseIf TypeOf Exp Is SystemException Then
            'unerwarteter Fehler
        End If

        ExceptionInKurzBeschreibung = "Exception " & sExpText & " in " & sQuelle & ". "
        ExceptionInKurzBeschreibung &= sMeldung
        If sInfo <> "" Then ExceptionInKurzBeschreibung &= " " & sInfo

        oInnereException = Exp.InnerException
        sText = Exp.Message
        ' Messages are joined with single spaces, so the result stays on one line unless a message
        ' itself contains a line break.
        Do While Not oInnereException Is Nothing
            sText &= " " & oInnereException.Message
            oInnereException = oInnereException.InnerException
        Loop
        ExceptionInKurzBeschreibung = String.Format("{0} (Exception {1} in {2})", sText, sExpText, sQuelle)

        Return TraceX.FormattedMessage(ExceptionInKurzBeschreibung)
    End Function

    ''' <summary>
    ''' This does nothing while oEventLog is Nothing. Without arguments it logs an Information entry
    ''' with ID 0.
    ''' </summary>
    Public Sub TraceEventLog(ByVal sText As String, Optional ByVal EventLogType As EventLogEntryType = EventLogEntryType.Information, Optional ByVal iEventId As EVENT_LOG_ID = EVENT_LOG_ID.InfoAllgemein)
        If Not oEventLog Is Nothing Then
            oEventLog.WriteEntry(sText, EventLogType, iEventId)
        End If
    End Sub

    ''' <summary>
    ''' Does a read-modify-write of Jobs.xml. It loads the file and, if the file is missing,
    ''' unreadable, or lacks a Status root with a Jobs child, starts a new document. Otherwise it
    ''' removes the entries whose ThreadId matches this status. It then appends a Job element with
    ''' nine child values and saves. The caller is never told about a failure.
    ''' </summary>
    Public Sub LogJobStatus(ByRef oJobStatus As JobStatus)
        Dim bNeueXmlDatei As Boolean
        Dim oStatusNode As XmlNode
        Dim oStatusXmlDocument As XmlDocument
        Dim oJobsNode As XmlNode
        Dim ex As Exception
        Dim oPI As XmlProcessingInstruction
        Dim StatusElement As XmlElement

        Try
            ' The lock on this instance is held for the whole load, modify and save, so two jobs
            ' finishing at once cannot overwrite each other's entry. Finally releases it even when
            ' an exception escapes.
            Threading.Monitor.Enter(Me)
            bNeueXmlDatei = True 'nur gesetzt, wenn die XML-Status-Datei noch nicht existiert

            oStatusXmlDocument = New XmlDocument
            oJobsNode = Nothing
            Try
                ' With no resolver, Load does not fetch external resources such as DTDs referenced
                ' by the file.
                oStatusXmlDocument.XmlResolver = Nothing
                oStatusXmlDocument.Load(sJobsStatusDatei)
                oStatusNode = oStatusXmlDocument.DocumentElement
                If Not oStatusNode Is Nothing AndAlso oStatusNode.Name = "Status" Then
                    oJobsNode = oStatusNode.SelectSingleNode("Jobs")
                    If Not oJobsNode Is Nothing Then
                        bNeueXmlDatei = False
                    End If
                End If
            Catch ex
                ' Any load failure, such as a missing file or malformed XML, rebuilds the file
                ' from scratch, so the entries of an unreadable file are lost at the next save.
                bNeueXmlDatei = True
            End Try

            ' Errors in building or saving are swallowed here, so a status that failed to save
            ' leaves no trace for the caller.
            Try 'innererer Try-Block zum Schreiben
                If bNeueXmlDatei Then
                    oStatusXmlDocument = New XmlDocument
                    ' This writes the XML declaration as a processing instruction, so it is the
                    ' first node before the Status root.
                    oPI = oStatusXmlDocument.CreateProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8""")
                    oStatusXmlDocument.AppendChild(oPI)
                    StatusElement = oStatusXmlDocument.CreateElement("Status")
                    oStatusXmlDocument.AppendChild(StatusElement)
                    oJobsNode = oStatusXmlDocument.CreateElement("Jobs")
                    StatusElement.AppendChild(oJobsNode)
                Else
                    Dim oJobNode As XmlNode
                    Dim oThreadId As XmlNode
                    ' ThreadId values are compared case-insensitively, and matching Job entries
                    ' are removed before the new one is appended.
                    For Each oJobNode In oJobsNode
                        If oJobNode.Name = "Job" Then
                            oThreadId = oJobNode.SelectSingleNode("ThreadId")
                            If Not oThreadId Is Nothing Then
                                If oThreadId.InnerText.ToUpper = oJobStatus.sThreadId.ToUpper Then
                                    oJobsNode.RemoveChild(oJobNode)
                                End If
                            End If
                        End If
                    Next
                End If
                Dim oNewJobNode As XmlElement
                Dim oNewSubNode As XmlElement
                oNewJobNode = oStatusXmlDocument.CreateElement("Job")

                oNewSubNode = oStatusXmlDocument.CreateElement("Name")
                oNewSubNode.InnerText = oJobStatus.sName
                oNewJobNode.AppendChild(oNewSubNode)

                oNewSubNode = oStatusXmlDocument.CreateElement("ThreadId")
                oNewSubNode.InnerText = oJobStatus.sThreadId
                oNewJobNode.AppendChild(oNewSubNode)

                oNewSubNode = oStatusXmlDocument.CreateElement("State")
                ' The enum is stored as its number, for example "2" for a state whose value is 2.
                ' JobStatusListeLesen converts that text back with CType.
                oNewSubNode.InnerText = CLng(oJobStatus.Zustand).ToString
                oNewJobNode.AppendChild(oNewSubNode)

                oNewSubNode = oStatusXmlDocument.CreateElement("StartTime")
                oNewSubNode.InnerText = oJobStatus.sStartZeit
                oNewJobNode.AppendChild(oNewSubNode)

                oNewSubNode = oStatusXmlDocument.CreateElement("EndTime")
                oNewSubNode.InnerText = oJobStatus.sEndeZeit
                oNewJobNode.AppendChild(oNewSubNode)

                oNewSubNode = oStatusXmlDocument.CreateElement("Duration")
                oNewSubNode.InnerText = oJobStatus.sDauer
                oNewJobNode.AppendChild(oNewSubNode)

                oNewSubNode = oStatusXmlDocument.CreateElement("Result")
                ' This is stored as plain number text; JobStatusListeLesen parses it back with
                ' CLng, which throws on non-numeric text.
                oNewSubNode.InnerText = oJobStatus.iErgebnis.ToString
                oNewJobNode.AppendChild(oNewSubNode)

                oNewSubNode = oStatusXmlDocument.CreateElement("Description")
                oNewSubNode.InnerText = oJobStatus.sBeschreibung
                oNewJobNode.AppendChild(oNewSubNode)

                oNewSubNode = oStatusXmlDocument.CreateElement("StartTimeExact")
                oNewSubNode.InnerText = oJobStatus.sStartZeitExact
                oNewJobNode.AppendChild(oNewSubNode)

                ' The new entry always goes at the end, so the file order follows the last update.
                ' JobStatusListeLesen sorts after reading anyway.
                oJobsNode.AppendChild(oNewJobNode)
                oStatusXmlDocument.Save(sJobsStatusDatei)
            Catch ex
            End Try
        Finally
            Threading.Monitor.Exit(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the list from Jobs.xml, turning each Job element into a JobStatus. Unknown child
    ''' elements are ignored, and missing ones leave the JobStatus field at its default. Any error,
    ''' such as a missing file, a non-numeric State or Result, or bad XML, ends reading silently.
    ''' The jobs read up to that point stay in the list unsorted, because Sortieren is never
    ''' reached.
    ''' </summary>
    Public Sub JobStatusListeLesen(ByRef oJobStatusListe As JobStatusListe)
        Dim oStatusXmlDocument As XmlDocument
        Dim oStatusNode As XmlNode
        Dim oJobsNode As XmlNode
        Dim oJobNode As XmlNode
        Dim ex As Exception
        Dim oJobStatus As JobStatus
        Dim oNewNode As XmlNode

        Try
            ' The list is cleared before loading, so a failed load leaves it empty rather than
            ' holding stale entries.
            oJobStatusListe.Clear()

            oStatusXmlDocument = New XmlDocument
            oStatusXmlDocument.XmlResolver = Nothing
            oStatusXmlDocument.Load(sJobsStatusDatei)

            oStatusNode = oStatusXmlDocument.DocumentElement
            If Not oStatusNode Is Nothing AndAlso oStatusNode.Name = "Status" Then
                oJobsNode = oStatusNode.SelectSingleNode("Jobs")
                If Not oJobsNode Is Nothing Then
                    For Each oJobNode In oJobsNode
                        If oJobNode.Name = "Job" Then
                            oJobStatus = New JobStatus
                            For Each oNewNode In oJobNode
                                Select Case oNewNode.Name
                                    Case "Name"
                                        oJobStatus.sName = oNewNode.InnerText
                                    Case "ThreadId"
                                        oJobStatus.sThreadId = oNewNode.InnerText
                                    Case "State"
                                        ' CType turns the number text into the enum; non-numeric
                                        ' text throws and aborts the whole read.
                                        oJobStatus.Zustand = CType(oNewNode.InnerText, JobStatusZustand)
                                    Case "StartTime"
                                        oJobStatus.sStartZeit = oNewNode.InnerText
                                    Case "EndTime"
                                        oJobStatus.sEndeZeit = oNewNode.InnerText
                                    Case "Duration"
                                        oJobStatus.sDauer = oNewNode.InnerText
                                    Case "Result"
                                        oJobStatus.iErgebnis = CLng(oNewNode.InnerText)
                                    Case "Description"
                                        oJobStatus.sBeschreibung = oNewNode.InnerText
                                    Case "StartTimeExact"
                                        oJobStatus.sStartZeitExact = oNewNode.InnerText
                                End Select
                            Next
                            oJobStatusListe.Add(oJobStatus)
                        End If
                    Next
                End If
            End If
            ' Sorting happens only after every entry has been parsed without error.
            oJobStatusListe.Sortieren()
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Refills the list from Mirrors.xml. The root must be named Mirrors; each Mirror child becomes
    ''' one SpiegelOrdner. Status codes map back as the writer stores them: "0" is success, "2" is
    ''' error, and anything else is unknown. Errors are swallowed, leaving the entries read so far.
    ''' </summary>
    Public Sub SpiegelungenStatusDateiLesen(ByVal oSpiegelOrdnerListe As SpiegelOrdnerListe)
        Dim oSpiegelOrdner As SpiegelOrdner
        Dim oStatusXmlDocument As XmlDocument
        Dim oMirrorsNode As XmlNode
        Dim oMirrorNode, oNewNode As XmlNode
        Dim ex As Exception

        Try
            oSpiegelOrdnerListe.Clear()

            oStatusXmlDocument = New XmlDocument
            oStatusXmlDocument.XmlResolver = Nothing
            oStatusXmlDocument.Load(sSpiegelungenStatusDatei)
            oMirrorsNode = oStatusXmlDocument.DocumentElement
            ' Both exits leave the list empty: one when there is no root element, the other when
            ' the root has the wrong name.
            If oMirrorsNode Is Nothing Then Exit Sub
            If Not oMirrorsNode.Name = "Mirrors" Then GoTo exitpoint

            For Each oMirrorNode In oMirrorsNode
                If oMirrorNode.Name = "Mirror" Then
                    oSpiegelOrdner = New SpiegelOrdner
                    For Each oNewNode In oMirrorNode
                        Select Case oNewNode.Name
                            Case "Source"
                                oSpiegelOrdner.sQuellverzeichnis = oNewNode.InnerText
                            Case "Destination"
                                oSpiegelOrdner.sVerzeichnis = oNewNode.InnerText
                            Case "LastSuccess"
                                oSpiegelOrdner.sZuletztErfolgreich = oNewNode.InnerText
                            Case "LastAccess"
                                oSpiegelOrdner.sLetzterVersuch = oNewNode.InnerText
                            Case "LastStatus"
                                ' Any text other than "0" or "2" falls back to Unbekannt. A
                                ' missing LastStatus element leaves the SpiegelOrdner default.
                                Select Case oNewNode.InnerText
                                    Case "0"
                                        oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Erfolgreich
                                    Case "2"
                                        oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Fehler
                                    Case Else '1
                                        oSpiegelOrdner.LetzterStatus = SpiegelungStatus.Unbekannt
                                End Select
                            Case "Description"
                                oSpiegelOrdner.sBeschreibung = oNewNode.InnerText
                        End Select
                    Next
                    oSpiegelOrdnerListe.Add(oSpiegelOrdner)
                End If
            Next
        Catch ex
        End Try

exitpoint:
    End Sub

    ''' <summary>
    ''' Rebuilds Mirrors.xml from scratch out of every folder of every mirroring and overwrites the
    ''' old file, with no merge. The grouping by Spiegelung is not stored, so
    ''' SpiegelungenStatusDateiLesen returns one flat list. Errors are swallowed.
    ''' </summary>
    Public Sub SpiegelungenStatusDateiSchreiben(ByVal oSpiegelungen As Spiegelungen)
        Dim oSpiegelOrdner As SpiegelOrdner
        Dim oSpiegelung As Spiegelung
        Dim oStatusXmlDocument As XmlDocument
        Dim oMirrorsNode As XmlNode
        Dim ex As Exception
        Dim oPI As XmlProcessingInstruction
        Dim oMirrorElement As XmlElement
        Dim oNewElement As XmlElement
        Dim sStatusCode As String

        Try
            oStatusXmlDocument = New XmlDocument
            oStatusXmlDocument = New XmlDocument
            oPI = oStatusXmlDocument.CreateProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8""")
            oStatusXmlDocument.AppendChild(oPI)
            oMirrorsNode = oStatusXmlDocument.CreateElement("Mirrors")
            oStatusXmlDocument.AppendChild(oMirrorsNode)

            For Each oSpiegelung In oSpiegelungen
                For Each oSpiegelOrdner In oSpiegelung.oSpiegelOrdnerListe
                    oMirrorElement = oStatusXmlDocument.CreateElement("Mirror")
                    oNewElement = oStatusXmlDocument.CreateElement("Source")
                    oNewElement.InnerText = oSpiegelOrdner.sQuellverzeichnis
                    oMirrorElement.AppendChild(oNewElement)
                    oNewElement = oStatusXmlDocument.CreateElement("Destination")
                    oNewElement.InnerText = oSpiegelOrdner.sVerzeichnis
                    oMirrorElement.AppendChild(oNewElement)
                    oNewElement = oStatusXmlDocument.CreateElement("LastSuccess")
                    oNewElement.InnerText = oSpiegelOrdner.sZuletztErfolgreich
                    oMirrorElement.AppendChild(oNewElement)
                    oNewElement = oStatusXmlDocument.CreateElement("LastAccess")
                    oNewElement.InnerText = oSpiegelOrdner.sLetzterVersuch
                    oMirrorElement.AppendChild(oNewElement)
                    oNewElement = oStatusXmlDocument.CreateElement("LastStatus")
                    ' These codes are the inverse of the reader's mapping; for example, Fehler is
                    ' written as "2" and any status other than Erfolgreich or Fehler as "1".
                    Select Case oSpiegelOrdner.LetzterStatus
                        Case SpiegelungStatus.Erfolgreich
                            sStatusCode = "0"
                        Case SpiegelungStatus.Fehler
                            sStatusCode = "2"
                        Case Else
                            sStatusCode = "1"
                    End Select
                    oNewElement.InnerText = sStatusCode
                    oMirrorElement.AppendChild(oNewElement)
                    oNewElement = oStatusXmlDocument.CreateElement("Description")
                    oNewElement.InnerText = oSpiegelOrdner.sBeschreibung
                    oMirrorElement.AppendChild(oNewElement)
                    oMirrorsNode.AppendChild(oMirrorElement)
                Next
            Next

            oStatusXmlDocument.Save(sSpiegelungenStatusDatei)
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies the SMTP settings into the shared mail manager. They remain in effect for all later
    ''' sends, including BenachrichtigungDurchfuehren.
    ''' </summary>
    Public Sub MailServerInitialisieren(ByVal oConfig As BakBotConfig)
        oMailManager.SmtpHost = oConfig.sBenachrichtigungServer
        oMailManager.SmtpUsername = oConfig.sBenachrichtigungKonto
        oMailManager.SmtpPassword = oConfig.sBenachrichtigungPasswort
        oMailManager.SmtpPort = oConfig.nBenachrichtigungPort
    End Sub

    ''' <summary>
    ''' Configures the mail manager from the current settings and sends one message whose subject
    ''' and body are the resource text NotifyTestText. On failure it throws a BakBotException
    ''' carrying the library's LastErrorText. Unlike BenachrichtigungDurchfuehren it makes no
    ''' retries and logs nothing.
    ''' </summary>
    Public Sub BenachrichtigungstestDurchfuehren()
        MailServerInitialisieren(oAnwendung.oConfig)

        Dim oEmail As New Chilkat.Email

        oEmail.From = oAnwendung.oConfig.sBenachrichtigungAbsender
        oEmail.AddMultipleTo(oAnwendung.oConfig.sBenachrichtigungEmpfaenger)
        oEmail.Subject = ResString("NotifyTestText")
        oEmail.Body = oEmail.Subject

        If Not oMailManager.SendEmail(oEmail) Then
            Throw New BakBotException(oMailManager.LastErrorText)
        End If
    End Sub

    ''' <summary>
    ''' Checks an FTP server by connecting, logging in and changing to the start folder, with no
    ''' transfer. Any exception reaches the caller unchanged, which is how a failed test is
    ''' reported. Once Connect has succeeded, Finally disconnects and swallows disconnect errors so
    ''' they cannot replace the original exception.
    ''' </summary>
    Public Sub FTPTestDurchfuehren(ByVal oFTPServer As FTPServer)
        Dim oFTPClient As New Xceed.Ftp.FtpClient
        oFTPClient.PassiveTransfer = oFTPServer.bPassiv
        oFTPClient.Connect(oFTPServer.sAdresse, oFTPServer.nPort)
        Try
            ' An empty user name calls Login without arguments instead of sending credentials.
            If oFTPServer.sBenutzer = "" Then
                oFTPClient.Login()
            Else
                oFTPClient.Login(oFTPServer.sBenutzer, oFTPServer.sPasswort)
            End If
            If oFTPServer.sStartVerzeichnis.Trim <> "" Then
                oFTPClient.ChangeCurrentFolder(oFTPServer.sStartVerzeichnis)
            End If
        Finally
            Try
                If Not oFTPClient Is Nothing Then
                    If oFTPClient.Connected Then
                        oFTPClient.Disconnect()
                    End If
                    oFTPClient = Nothing
                End If
            Catch ex As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Fills the NotifyFailed resource text with the job, sender, recipients and error text, in
    ''' that argument order. It writes the result to both the event log (ID 120) and the trace log.
    ''' </summary>
    Private Sub LogBenachrichtigungsFehler(sJob As String, sText As String)
        Dim sTextFehler As String = ResString("NotifyFailed")
        Dim sTotal As String = String.Format(sTextFehler, sJob, oAnwendung.oConfig.sBenachrichtigungAbsender, oAnwendung.oConfig.sBenachrichtigungEmpfaenger, sText)

        TraceEventLog(sTotal, EventLogEntryType.Error, EVENT_LOG_ID.FehlerBenachrichtigung)
        TraceX.WriteLine(sTotal, LogEintrag.LogEintragTyp.Fehler)
    End Sub

    ''' <summary>
    ''' Appends by growing the array by one. For an empty array, GetUpperBound(0) is -1, so the
    ''' count is 0 and ReDim creates slot 0. ByRef is required because ReDim Preserve creates a new
    ''' array that the caller must receive.
    ''' </summary>
    Private Sub NachrichtHinzufuegen(ByRef oNachrichtArray As Chilkat.Email(), oNachricht As Chilkat.Email)
        Dim iAnzVorhanden As Integer = oNachrichtArray.GetUpperBound(0) + 1
        ReDim Preserve oNachrichtArray(iAnzVorhanden)
        oNachrichtArray(iAnzVorhanden) = oNachricht
    End Sub

    ''' <summary>
    ''' Builds the first message with the text and, if enabled, the log file. Each file matching
    ''' sAnhang goes on a message of its own, the first on the first message. With several messages
    ''' the subjects get "i/n". Each is sent with retries, and sending stops at the first message
    ''' that fails for good. Returns True only if every message was sent. Any other error is logged
    ''' and gives False instead of propagating. It relies on the mail manager already holding SMTP
    ''' settings.
    ''' </summary>
    Public Function BenachrichtigungDurchfuehren(ByVal sArchivDatei As String, ByVal sJob As String, ByVal sThema As String, ByVal sText As String, Optional ByVal sAnhang As String = "") As Boolean
        Dim bSuccess As Boolean = True
        Dim nNachrichten As Integer
        Dim oEmail As Chilkat.Email
        Dim oNachrichtenArray As Chilkat.Email()
        Dim sLogDatei, sHilfe As String
        Dim nPartNumber As Integer
        Dim sPartnummer As String

        Try
            oNachrichtenArray = New Chilkat.Email() {}

            'Nachrichten zusammenstellen, mit Textanhang (inkl. Logdatei, falls vorhanden):
            oEmail = New Chilkat.Email()
            oEmail.From = oAnwendung.oConfig.sBenachrichtigungAbsender
            oEmail.AddMultipleTo(oAnwendung.oConfig.sBenachrichtigungEmpfaenger)
            oEmail.Subject = sThema
            sLogDatei = ""
            If oAnwendung.oConfig.bBenachrichtigungLogfiles Then
                ' Example: "D:\Bak\Job(Tue).zip" gives "D:\Bak\Job(Tue).log", and if that is
                ' absent it tries "D:\Bak\Job(Tue).log.bbt". If neither exists, sLogDatei keeps
                ' the .bbt path, which is used only for the comparison further down.
                sLogDatei = System.IO.Path.ChangeExtension(sArchivDatei, "log")
                If System.IO.File.Exists(sLogDatei) Then
                    oEmail.AddFileAttachment(sLogDatei)
                Else
                    sLogDatei &= ".bbt"
                    If System.IO.File.Exists(sLogDatei) Then
                        oEmail.AddFileAttachment(sLogDatei)
                    End If
                End If
            End If
            oEmail.Body = sText
            NachrichtHinzufuegen(oNachrichtenArray, oEmail)

            ' A file or pattern becomes a directory plus the name without extension followed by
            ' "*.*". For example, "D:\Bak\Job(Tue).zip" matches "Job(Tue).zip.001",
            ' "Job(Tue).zip.002" and also "Job(Tue).log". The log is skipped only when its path
            ' equals sLogDatei exactly. With log attachments disabled, sLogDatei is empty, so the
            ' log is attached like any other file.
            If sAnhang <> "" Then
                If System.IO.Directory.Exists(sAnhang) Then
                    'Verzeichnis als Anhang ist noch nicht unterstützt
                Else
                    'sAnhang ist eine Datei oder ein Muster
                    Dim sDateien() As String = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(sAnhang), System.IO.Path.GetFileNameWithoutExtension(sAnhang) & "*.*")
                    Dim nDateien As Integer = 0
                    If sDateien.Length > 0 Then
                        ' The parameter is reused as the loop variable; its original value is no
                        ' longer needed after GetFiles.
                        For Each sAnhang In sDateien
                            If sAnhang <> sLogDatei Then
                                ' The first file rides on the message that already has the text
                                ' and log. Each further file gets a new message with the same
                                ' subject and body, so three parts give three messages.
                                If nDateien > 0 Then
                                    oEmail = New Chilkat.Email()
                                    oEmail.From = oAnwendung.oConfig.sBenachrichtigungAbsender
                                    oEmail.AddMultipleTo(oAnwendung.oConfig.sBenachrichtigungEmpfaenger)
                                    oEmail.Subject = sThema
                                    oEmail.Body = sText
                                    NachrichtHinzufuegen(oNachrichtenArray, oEmail)
                                End If
                                oEmail.AddFileAttachment(sAnhang)
                                nDateien += 1
                            End If
                        Next
                    End If
                End If
            End If


            nNachrichten = oNachrichtenArray.GetLength(0)
            ' Example: three messages get the subjects "Thema 1/3", "Thema 2/3" and "Thema 3/3". A
            ' single message keeps its subject unchanged.
            If nNachrichten > 1 Then
                nPartNumber = 1
                For Each oEmail In oNachrichtenArray
                    sPartnummer = String.Format(" {0}/{1}", nPartNumber, nNachrichten)
                    oEmail.Subject &= sPartnummer
                    nPartNumber += 1
                Next
            End If

            ' Each failed attempt is logged. A limit of 0 retries forever; otherwise sending stops
            ' after that many failures, pausing the configured seconds in between. Example: a
            ' limit of 3 with a 10-second pause gives at most three attempts and two 10-second
            ' waits.
            Dim iVersuche As Integer
            For Each oEmail In oNachrichtenArray
                iVersuche = 0
                Do
                    Try
                        If Not oMailManager.SendEmail(oEmail) Then
                            Throw New BakBotException(oMailManager.LastErrorText)
                        End If
                        bSuccess = True
                    Catch ex As Exception
                        LogBenachrichtigungsFehler(sJob, ExceptionInKurzBeschreibung(ex))
                        bSuccess = False
                        iVersuche += 1
                    End Try
                    If bSuccess Then
                        Exit Do
                    Else
                        If Not oAnwendung.oConfig.nBenachrichtigungVersuche = 0 And iVersuche >= oAnwendung.oConfig.nBenachrichtigungVersuche Then
                            Exit Do
                        Else
                            System.Threading.Thread.Sleep(oAnwendung.oConfig.nBenachrichtigungPause * 1000)
                        End If
                    End If
                Loop
                ' The first message that exhausts its retries ends sending. The remaining parts
                ' are not sent, and the function returns False.
                If Not bSuccess Then
                    Exit For
                End If
            Next

            ' Success is logged only when every message has gone out.
            If bSuccess Then
                sHilfe = String.Format(ResString("LogNotification"), sJob, oAnwendung.oConfig.sBenachrichtigungAbsender, oAnwendung.oConfig.sBenachrichtigungEmpfaenger)
                TraceX.WriteLine(sHilfe, LogEintrag.LogEintragTyp.Info)
            End If
        Catch ExpMain As Exception
            ' Errors while composing the messages, such as a missing attachment directory making
            ' GetFiles throw, or oAnwendung not being set, end up here and give False.
            LogBenachrichtigungsFehler(sJob, ExceptionInKurzBeschreibung(ExpMain))
            bSuccess = False
        End Try

        Return bSuccess
    End Function

    ''' <summary>
    ''' A rooted path is returned unchanged. A relative one is resolved against the program folder
    ''' only if the file exists there; otherwise it is returned as given and later resolves against
    ''' the current directory. Example: "cfg.xml" becomes "&lt;program folder&gt;\cfg.xml" if that
    ''' file exists.
    ''' </summary>
    Public Function DateiMitPfad(ByVal sDatei As String) As String
        If Path.IsPathRooted(sDatei) Then
            Return sDatei
        Else
            Dim sProgrammordnerDatei As String = Path.Combine(sApplikationsverzeichnis, sDatei)
            If File.Exists(sProgrammordnerDatei) Then
                Return sProgrammordnerDatei
            Else
                Return sDatei
            End If
        End If
    End Function

    ''' <summary>
    ''' The error text gets the job prefix and goes to the trace log and to the event log with ID
    ''' 140.
    ''' </summary>
    Private Sub LogFTPFehler(sJobName As String, oException As Exception)
        Dim sText As String = FTPLogText(sJobName, ExceptionInKurzBeschreibung(oException))
        TraceX.WriteLine(sText, LogEintrag.LogEintragTyp.Fehler)
        TraceEventLog(sText, EventLogEntryType.Error, EVENT_LOG_ID.FehlerFTP)
    End Sub

    ''' <summary>
    ''' Example: ("Daily", "done") gives "Job 'Daily': done".
    ''' </summary>
    Public Shared Function FTPLogText(sJobName As String, sText As String) As String
        Return String.Format("Job '{0}': {1}", sJobName, sText)
    End Function

    ''' <summary>
    ''' Fills the LogFTPError resource with the server name and the single-line exception text, in
    ''' that argument order.
    ''' </summary>
    Private Function FTPFehlerText(sFTPServer As String, oException As Exception) As String
        Return String.Format(ResString("LogFTPError"), sFTPServer, ExceptionInKurzBeschreibung(oException))
    End Function

    ''' <summary>
    ''' Drops everything after the last closing bracket, the timestamp's. Example:
    ''' "BakBot.Tag(Tue).zip.001" gives "BakBot.Tag(Tue)".
    ''' </summary>
    Private Function ArchivNameVonDatei(sDatei As String) As String
        ' The directory is removed first, so a bracket in a folder name is not taken as the
        ' timestamp's. A name with no ")" is returned whole.
        sDatei = Path.GetFileName(sDatei)
        Dim p As Integer = sDatei.LastIndexOf(")"c)
        If p >= 0 Then
            Return sDatei.Substring(0, p + 1)
        Else
            Return sDatei
        End If
    End Function

    ''' <summary>
    ''' Compares the upper-cased item name with the prefix as given, so matching is case-insensitive
    ''' only for an upper-case prefix, which both callers pass. Files and folders are both returned.
    ''' </summary>
    Private Function FTPDateienMitPraefix(ByRef oDateien As FtpItemInfoList, ByVal sPraefix As String) As List(Of FtpItemInfo)
        Dim oDateiBer As New List(Of FtpItemInfo)
        Dim oDatei As FtpItemInfo

        For Each oDatei In oDateien
            If oDatei.Name.ToUpper.StartsWith(sPraefix) Then
                oDateiBer.Add(oDatei)
            End If
        Next

        Return oDateiBer
    End Function

    ''' <summary>
    ''' Works in the current remote folder. It collects the distinct archive names (the text up to
    ''' the last ")", upper-cased) of items starting with "&lt;job&gt;(" and deletes every item
    ''' belonging to the alphabetically first names until only nAnzahlArchive remain. Example: with
    ''' JOB(A), JOB(B) and JOB(C) and a limit of 2, everything starting with "JOB(A)" is deleted.
    ''' </summary>
    Private Sub FTPArchivanzahlAnpassen(ByRef oFTPClient As Xceed.Ftp.FtpClient, sJobName As String, nAnzahlArchive As Integer)
        Dim aArchive As String() = {}
        Dim oDateien As Xceed.Ftp.FtpItemInfoList = oFTPClient.GetFolderContents

        Dim oDateienBer As List(Of FtpItemInfo) = FTPDateienMitPraefix(oDateien, (sJobName & "(").ToUpper)

        Dim sDatei As String
        Dim nAnz, n As Integer
        For Each oDatei As FtpItemInfo In oDateienBer
            sDatei = oDatei.Name
            ' .log files do not count as archives, but they are still deleted with their archive
            ' below, because deletion matches by prefix.
            If Path.GetExtension(sDatei).ToUpper <> ".LOG" Then 'Dateierweiterung .log in Archivtermen wie BakBot(Tue).zip.001 ist möglich
                sDatei = ArchivNameVonDatei(sDatei)
                sDatei = sDatei.ToUpper
                ' BinarySearch needs a sorted array; sorting after each insert keeps it sorted so
                ' duplicates are found. Example: "BAKBOT.TAG(TUE).ZIP.001" and ".002" both reduce
                ' to "BAKBOT.TAG(TUE)" and count once.
                If Array.BinarySearch(aArchive, sDatei) < 0 Then
                    nAnz = aArchive.GetUpperBound(0) + 1
                    ReDim Preserve aArchive(nAnz)
                    aArchive(nAnz) = sDatei
                    Array.Sort(aArchive)
                End If
            End If
        Next

        nAnz = aArchive.GetUpperBound(0) + 1
        If nAnz > nAnzahlArchive Then
            ' Example: five archives with a limit of three give n = 0 to 1, deleting the first two
            ' names in sorted order.
            For n = 0 To nAnz - nAnzahlArchive - 1
                oDateienBer = FTPDateienMitPraefix(oDateien, aArchive(n))
                For Each oDatei As FtpItemInfo In oDateienBer
                    If oDatei.Type = FtpItemType.Folder Then
                        ' Folder items, which directory archives are uploaded as, are removed with
                        ' DeleteFolder; everything else is removed with DeleteFile.
                        oFTPClient.DeleteFolder(oDatei.Name, True)
                    Else
                        oFTPClient.DeleteFile(oDatei.Name)
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Uploads one archive, either a folder or the files sharing its base name, into the server's
    ''' start folder, then optionally prunes old archives. Only FtpException triggers another
    ''' attempt with a fresh client. Login failures and other exceptions end at once. Every failure
    ''' is logged when it happens, and after the connection is closed the last one is rethrown as a
    ''' BakBotException.
    ''' </summary>
    Public Sub ArchivAnFTPServerUebertragen(sArchiv As String, sJobName As String, oFTPServer As FTPServer, nAnzahlArchive As Integer)
        Dim sDateien() As String
        Dim oException As BakBotException
        Dim oFTPClient As Xceed.Ftp.FtpClient = Nothing
        Dim nVersuch As Integer = 0

        Do 'Ausnahme Weitermachen nicht möglich
            ' This is reset on each attempt, so a failure in an earlier attempt cannot make a
            ' later successful one throw.
            oException = Nothing
            Try
                'Verbindung öffnen (per FTP)
                oFTPClient = New Xceed.Ftp.FtpClient
                oFTPClient.PassiveTransfer = oFTPServer.bPassiv
                Dim bReuseConnection As Boolean = False
                oFTPClient.Connect(oFTPServer.sAdresse, oFTPServer.nPort)
                Try
                    If oFTPServer.sBenutzer = "" Then
                        oFTPClient.Login()
                    Else
                        oFTPClient.Login(oFTPServer.sBenutzer, oFTPServer.sPasswort)
                    End If
                Catch oExceptionLogin As Exception
                    ' This catch takes every login exception, FtpException included, so login
                    ' failures are never retried. Exit Do leaves with oException set, and the
                    ' connection is closed after the loop.
                    oException = New BakBotException(FTPFehlerText(oFTPServer.Bezeichnung, oExceptionLogin), oExceptionLogin)
                    LogFTPFehler(sJobName, oException)
                    Exit Do
                End Try
                If oFTPServer.sStartVerzeichnis.Trim <> "" Then
                    oFTPClient.ChangeCurrentFolder(oFTPServer.sStartVerzeichnis)
                End If

                'Archiv(e) übertragen
                If Directory.Exists(sArchiv) Then
                    Dim sOrdnerName As String = Path.GetFileName(sArchiv)
                    Try
                        ' Any earlier remote copy of the folder is removed first; a failure, such
                        ' as the folder not existing yet, is ignored.
                        oFTPClient.DeleteFolder(sOrdnerName, True)
                    Catch ex As Exception
                    End Try
                    oFTPClient.CreateFolder(sOrdnerName)
                    oFTPClient.ChangeCurrentFolder(sOrdnerName)
                    ' Uploads everything under the local folder into the new remote folder.
                    ' Returning to the parent afterwards matters, because pruning below lists the
                    ' current folder.
                    oFTPClient.SendMultipleFiles(sArchiv & "\*", True, True)
                    oFTPClient.ChangeToParentFolder()
                Else
                    ' Example: "D:\Bak\Job(Tue).zip" uploads every local file matching
                    ' "Job(Tue)*.*", such as "Job(Tue).zip.001", "Job(Tue).zip.002" and
                    ' "Job(Tue).log".
                    sDateien = Directory.GetFiles(Path.GetDirectoryName(sArchiv), Path.GetFileNameWithoutExtension(sArchiv) & "*.*")
                    If sDateien.Length > 0 Then
                        For Each sDatei As String In sDateien
                            oFTPClient.SendFile(sDatei)
                        Next
                    End If
                End If
                ' Success is logged before pruning, so a pruning error is only logged and does not
                ' make the upload count as failed.
                TraceX.WriteLine(FTPLogText(sJobName, String.Format(ResString("LogFTPSuccess"), oFTPServer.Bezeichnung)), LogEintrag.LogEintragTyp.Info)

                'Anzahl der Archive auf FTP-Server anpassen
                If nAnzahlArchive > 0 Then
                    Try
                        FTPArchivanzahlAnpassen(oFTPClient, sJobName, nAnzahlArchive)
                    Catch oExceptionAnpassen As Exception
                        LogFTPFehler(sJobName, oExceptionAnpassen)
                    End Try
                End If
            Catch oFTPException As Xceed.Ftp.FtpException
                ' A limit of 0 retries forever. Example: a limit of 2 with a 30-second pause means
                ' the first failure waits 30 seconds, and the second leaves the loop and is
                ' rethrown.
                nVersuch += 1
                oException = New BakBotException(FTPFehlerText(oFTPServer.Bezeichnung, oFTPException), oFTPException)
                LogFTPFehler(sJobName, oException)
                If Not oFTPServer.nVersuche = 0 And nVersuch >= oFTPServer.nVersuche Then
                    Exit Do
                Else
                    System.Threading.Thread.Sleep(oFTPServer.nPause * 1000)
                End If
                ' The failed client is closed after the pause, and Continue Do starts the next
                ' attempt with a new client.
                Try
                    If Not oFTPClient Is Nothing Then
                        If oFTPClient.Connected Then
                            oFTPClient.Disconnect()
                        End If
                        oFTPClient = Nothing
                    End If
                Catch
                End Try
                Continue Do
            Catch oExceptionMain As Exception
                ' Any other exception, such as a local file error, is logged but not retried.
                oException = New BakBotException(FTPFehlerText(oFTPServer.Bezeichnung, oExceptionMain), oExceptionMain)
                LogFTPFehler(sJobName, oException)
            End Try
            ' The loop is left after a success or a non-FTP error; only the FtpException branch
            ' continues.
            Exit Do
        Loop


        ' Disconnect errors are swallowed so they cannot replace the exception that is rethrown
        ' below.
        Try
            If Not oFTPClient Is Nothing Then
                If oFTPClient.Connected Then
                    oFTPClient.Disconnect()
                End If
                oFTPClient = Nothing
            End If
        Catch ex As Exception
        End Try

        ' The caller receives a BakBotException whose message comes from FTPFehlerText and whose
        ' inner exception is the original. It has already been logged.
        If Not oException Is Nothing Then
            Throw oException
        End If
    End Sub

    ''' <summary>
    ''' Deletes a file or, recursively, a folder. A path that does not exist does nothing, and every
    ''' error is swallowed.
    ''' </summary>
    Public Shared Sub DateiOderOrdnerEntfernen(ByVal sDatei As String)
        Try
            If File.Exists(sDatei) Then
                'Datei soll als schreibgeschützt vorliegende Datei gelöscht werden können
                SchreibschutzEntfernen(sDatei)
                File.Delete(sDatei)
            ElseIf Directory.Exists(sDatei) Then
                OrdnerLoeschen(sDatei)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes each file or folder in sPfad whose name starts with sName, except those whose
    ''' extension matches sErweiterungBelassen. Example: with sName "Job(Tue)" and ".snp",
    ''' "Job(Tue).zip" is deleted and "Job(Tue).snp" is kept. An empty extension keeps nothing. A
    ''' Nothing extension throws at ToUpper, which is caught, so nothing is deleted.
    ''' </summary>
    Public Shared Sub DateienOderOrdnerEntfernen(ByVal sPfad As String, ByVal sName As String, ByVal sErweiterungBelassen As String)
        Dim bDateiEntfernen As Boolean
        Dim sDateien() As String
        Dim sDatei As String
        Dim ex As Exception

        Try
            sErweiterungBelassen = sErweiterungBelassen.ToUpper
            sDateien = Directory.GetFileSystemEntries(sPfad, sName & "*")
            For Each sDatei In sDateien
                bDateiEntfernen = True
                If sErweiterungBelassen <> "" Then 'spezielle Dateien bleiben erhalten, z.B. die .snp-Datei
                    ' The extension must include its dot, because GetExtension returns for example
                    ' ".snp". Case is ignored because both sides are upper-cased.
                    If Path.GetExtension(sDatei).ToUpper = sErweiterungBelassen Then
                        bDateiEntfernen = False
                    End If
                End If
                If bDateiEntfernen Then
                    DateiOderOrdnerEntfernen(sDatei)
                End If
            Next
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes depth-first: subfolders first through recursion, files after clearing their
    ''' read-only flag, and finally the folder itself. Errors propagate, so a failure can leave the
    ''' tree partly deleted.
    ''' </summary>
    Public Shared Sub OrdnerLoeschen(ByVal sOrdner As String)
        Dim aFiles() As String = IO.Directory.GetFileSystemEntries(sOrdner)
        Dim sDatei As String
        Dim fdrAttr As FileAttributes

        For Each sDatei In aFiles
            fdrAttr = File.GetAttributes(sDatei)
            ' This tests the Directory bit, because the attribute value can combine several flags.
            If (fdrAttr And FileAttributes.Directory) = FileAttributes.Directory Then
                OrdnerLoeschen(sDatei)
            Else
                'Datei soll als schreibgeschützt vorliegende Datei gelöscht werden können
                SchreibschutzEntfernen(sDatei)
                File.Delete(sDatei)
            End If
        Next

        SchreibschutzEntfernen(sOrdner)
        IO.Directory.Delete(sOrdner)
    End Sub

    ''' <summary>
    ''' Clears only the ReadOnly bit and keeps the other attributes. File.GetAttributes also works
    ''' on folders. A path that does not exist throws.
    ''' </summary>
    Public Shared Sub SchreibschutzEntfernen(ByVal sPfad As String)
        Dim fdrAttr As FileAttributes = File.GetAttributes(sPfad)
        fdrAttr = fdrAttr And Not FileAttributes.ReadOnly
        File.SetAttributes(sPfad, fdrAttr)
    End Sub

    ''' <summary>
    ''' Accepts an existing file or folder. Otherwise it accepts a path whose last part is empty or
    ''' contains * or ?, provided the parent folder exists. Example: "D:\Daten\*.doc" passes if
    ''' D:\Daten exists, while a missing "D:\Daten\fehlt.doc" is rejected. An error during the check
    ''' also rejects it. Rejection throws a BakBotException with the ErrSrcNotExisting text.
    ''' </summary>
    Public Shared Sub QuelleUeberpruefen(ByVal sQuelle As String)
        Dim bQuelleOK As Boolean = False
        Try
            If System.IO.File.Exists(sQuelle) Or System.IO.Directory.Exists(sQuelle) Then
                bQuelleOK = True
            Else
                Dim sWildcards As String = "*?"
                Dim aWildcards() As Char = sWildcards.ToCharArray
                Dim sNeuesVerzeichnis As String = System.IO.Path.GetDirectoryName(sQuelle)
                Dim sNeueDatei As String = System.IO.Path.GetFileName(sQuelle)
                Dim bNeueDateiEnthaeltWildcards As Boolean = (sNeueDatei.IndexOfAny(aWildcards) <> -1)
                If sNeueDatei = "" Or bNeueDateiEnthaeltWildcards Then
                    If System.IO.Directory.Exists(sNeuesVerzeichnis) Then bQuelleOK = True
                Else
                    bQuelleOK = False
                End If
            End If
        Catch ex As Exception
            bQuelleOK = False
        End Try
        If Not bQuelleOK Then
            Throw New BakBotException(String.Format(ResString("ErrSrcNotExisting"), sQuelle))
        End If
    End Sub

    ''' <summary>
    ''' Directory.CreateDirectory also creates missing parent folders. An existing folder is left
    ''' alone, and errors propagate to the caller.
    ''' </summary>
    Public Shared Sub OrdnerErstellen(ByVal sOrdner As String)
        If Not Directory.Exists(sOrdner) Then
            Directory.CreateDirectory(sOrdner)
        End If
    End Sub

End Class
