''' <summary>
''' Coordinates the desktop side of the backup application between its forms, the shared BBAnwendung
''' object and the Windows service named "BakBot". A single instance comes from GetInstance.
''' AnwendungStarten then checks the license, creates the service controller and the start form,
''' raises the initial list events, starts three polling timers and runs the message loop until
''' AnwendungBeenden calls Application.Exit. Most Anforderung methods save the current job or the
''' settings before they act, and the class raises events so views can refresh. The polled service
''' state in m_LetzterServiceStatus gates the service operations: most need ReadyForPause, while
''' starting needs ReadyForStart.
''' </summary>
Public Class AppController

	Public Event JobListeGeaendert(ByVal oJobs As Allgemein.Jobs)
	Public Event JobsGeaendert(ByVal oJobs As Allgemein.Jobs)
	Public Event AktuellerJobGewechselt(ByVal oJob As Allgemein.Job)
	Public Event JobGeaendert(ByVal oJob As Allgemein.Job)
	Public Event SpiegelungenListeGeaendert(ByVal oSpiegelungen As Allgemein.Spiegelungen)
	Public Event BakBotServiceStatusGeaendert(ByVal NeuerStatus As Allgemein.modConsts.BakBotServiceStatus)
	Public Event BakBotServiceConfigGeaendert(ByVal NeueConfig As Allgemein.ServiceConfig)
	Public Event EinstellungenGespeichert()

	''' <summary>
	''' Declared WithEvents so the JobListeGeaendert and AusschlussFilterGeaendert handlers below
	''' receive this object's events once the constructor assigns it.
	''' </summary>
	Public WithEvents oAnwendung As Allgemein.BBAnwendung

	Private m_oStartForm As frmStart
	''' <summary>
	''' Because this field is WithEvents, assigning a new job moves the Geaendert handler to that
	''' job, so only changes to the currently selected job are forwarded as JobGeaendert.
	''' </summary>
	Private WithEvents m_oAktuellerJob As Allgemein.Job
	Private WithEvents m_oServiceController As ServiceProcess.ServiceController

	''' <summary>
	''' The three timers are kept in fields because a Threading.Timer with no remaining reference
	''' can be garbage-collected and stop firing; their callbacks run on thread-pool threads, not
	''' the UI thread.
	''' </summary>
	Private m_oServiceStatusTimer As Threading.Timer
	Private m_oJobAnzeigeTimer As Threading.Timer
	Private m_oLogRefreshTimer As Threading.Timer
	''' <summary>
	''' Starts at Unknown, so the first status check raises BakBotServiceStatusGeaendert; afterwards
	''' it holds the last status mapped by ServiceStatusPruefen.
	''' </summary>
	Private m_LetzterServiceStatus As Allgemein.modConsts.BakBotServiceStatus = Allgemein.modConsts.BakBotServiceStatus.Unknown
	''' <summary>
	''' Last service configuration seen; it starts as a fresh ServiceConfig, so the first successful
	''' read raises BakBotServiceConfigGeaendert unless IstGleich finds it equal to those defaults.
	''' </summary>
	Private m_oBakBotServiceConfig As New Allgemein.ServiceConfig

	Private Shared m_oInstance As AppController = Nothing

	''' <summary>
	''' Creates the instance on the first call and returns that same object on every later call.
	''' </summary>
	Public Shared Function GetInstance() As AppController
		If m_oInstance Is Nothing Then
			m_oInstance = New AppController
		End If
		Return m_oInstance
	End Function

	Public ReadOnly Property oAktuellerJob() As Allgemein.Job
		Get
			Return m_oAktuellerJob
		End Get
	End Property

	Public ReadOnly Property LetzterServiceStatus() As Allgemein.modConsts.BakBotServiceStatus
		Get
			Return m_LetzterServiceStatus
		End Get
	End Property

	''' <summary>
	''' Handler wired in the constructor; it passes filters from the template dialog to oAnwendung,
	''' and it does nothing while oAnwendung is Nothing.
	''' </summary>
	Private Sub NeuerAusschlussFilter(ByVal sFilter As String)

		If Me.oAnwendung IsNot Nothing Then
			Me.oAnwendung.AusschlussFilterHinzufuegen(sFilter)
		End If

	End Sub

	Public Sub New()

		' Assigning the WithEvents field here hooks the event handlers before any other member
		' runs.
		Me.oAnwendung = Allgemein.BBAnwendung.GetInstance
		AddHandler frmBackupVorlagen.NeuerAusschlussFilter, AddressOf Me.NeuerAusschlussFilter

		m_oAktuellerJob = Nothing
		Allgemein.TraceX.Enabled = True
		Allgemein.TraceX.AutoFlush = True
		m_oStartForm = Nothing
	End Sub

	''' <summary>
	''' Signature matches Application.ThreadException; it reports whatever exception is passed in
	''' under the UnhandledException text.
	''' </summary>
	Friend Sub OnThreadException(ByVal sender As Object, ByVal t As System.Threading.ThreadExceptionEventArgs)
		Meldungen.Fehler(Allgemein.modAllgemein.ResString("UnhandledException"), t.Exception, True, MessageBoxButtons.OK, MessageBoxIcon.Stop)
	End Sub

	''' <summary>
	''' Does nothing before AnwendungStarten creates the form. When unregistered, the user is
	''' appended, e.g. name "X" and user "Y" give "X (Y)".
	''' </summary>
	Private Sub FenstertitelSetzen()

		If Me.m_oStartForm Is Nothing Then
			Exit Sub
		End If

		If Me.oAnwendung.bRegistriert Then
			m_oStartForm.Text = Me.oAnwendung.sName
		Else
			m_oStartForm.Text = String.Format("{0} ({1})", Me.oAnwendung.sName, Me.oAnwendung.sBenutzer)
		End If

	End Sub


	Public Sub AnwendungStarten()
		Dim sMsg As String
		Dim oAktuellerJob As Allgemein.Job

		' Unregistered copies show the license dialog first, with either the expired text or the
		' number of days left.
		If Not Me.oAnwendung.bRegistriert Then
			Dim oHinweis As New frmHinweis
			If Me.oAnwendung.bAbgelaufen Then
				oHinweis.sAnzahlTage = Allgemein.modAllgemein.ResString("LicExpired")
			Else
				oHinweis.sAnzahlTage = String.Format(Allgemein.modAllgemein.ResString("LicDaysLeft"), Me.oAnwendung.nAnzahlTageUebrig.ToString)
			End If
			oHinweis.ShowDialog()
		End If
		' An unregistered, expired copy ends here; End stops the process at once, so nothing below
		' runs.
		If Not Me.oAnwendung.bRegistriert And Me.oAnwendung.bAbgelaufen Then
			System.Windows.Forms.Application.Exit()
			End
		End If

		' Created before the form and before the first status check, because ServiceStatusPruefen
		' and every service command use this controller.
		Me.m_oServiceController = New ServiceProcess.ServiceController("BakBot")

		Me.m_oStartForm = New frmStart
		Me.m_oStartForm.Init(Me)

		Me.FenstertitelSetzen()

		' Raised after Init, so handlers attached by that point receive the initial job and mirror
		' lists.
		RaiseEvent JobListeGeaendert(Me.oAnwendung.oJobs)
		RaiseEvent SpiegelungenListeGeaendert(Me.oAnwendung.oSpiegelungen)

		' A synchronous first check sets m_LetzterServiceStatus before the form is shown and
		' before any service command can be requested.
		Me.ServiceStatusPruefen(Nothing)

		Me.m_oStartForm.Show()

		' Selects the first job when one exists, or none for an empty list.
		If Me.oAnwendung.oJobs.Count > 0 Then
			oAktuellerJob = Me.oAnwendung.oJobs.Item(0)
		Else
			oAktuellerJob = Nothing
		End If

		Me.AktuellenJobWechseln(oAktuellerJob)


		' Due time 0 makes each callback fire at once. Service state and logs are then polled
		' every 5 s and the job display every 60 s.
		Me.m_oServiceStatusTimer = New Threading.Timer(AddressOf Me.ServiceStatusPruefen, Nothing, 0, 5000)
		Me.m_oJobAnzeigeTimer = New Threading.Timer(AddressOf Me.JobAnzeigeAuffrischen, Nothing, 0, 60000)
		Me.m_oLogRefreshTimer = New Threading.Timer(AddressOf Me.LogAnzeigeAuffrischen, Nothing, 0, 5000)

		' On the first run a default job is created and the user is offered the service
		' configuration.
		If Me.oAnwendung.bErsterAufruf Then
			Me.AnforderungJobAnlegen()

			sMsg = Allgemein.modAllgemein.ResString("HelpService")
			sMsg = sMsg.Replace("\n", vbCrLf)
			If Meldungen.Frage(sMsg, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
				Me.AnforderungBakBotServiceKonfigurieren()
			End If

		End If

		' Application.Run without a form keeps the message loop running until Application.Exit is
		' called, so closing the start form alone does not end it.
		Application.Run()

	End Sub

	Public Sub AnwendungBeenden()
		Dim bSpeichern As Boolean
		Dim oJob As Allgemein.Job

		bSpeichern = False
		' Saves the current job and settings and notifies a running service; any error is reported
		' inside that call.
		If Me.AnforderungEinstellungenSpeichern(False, True) Then
			bSpeichern = True
		End If

		If Me.oAnwendung.oJobs.Count > 0 Then
			' Dienst starten?
			Dim bZyklischerJobVorhanden = False
			For Each oJob In Me.oAnwendung.oJobs
				If oJob.oAusfuehrung.bZyklisch Then
					bZyklischerJobVorhanden = True
					Exit For
				End If
			Next

			If m_LetzterServiceStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForPause Then
				bZyklischerJobVorhanden = False
			End If

			If bZyklischerJobVorhanden Then
				Dim sMsg = Allgemein.modAllgemein.ResString("ServiceWarning")
				sMsg = sMsg.Replace("\n", vbCrLf)
				If Meldungen.Frage(sMsg, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
					Me.AnforderungBakBotServiceStarten()
				End If
			End If
		End If

		' The application exits whether or not the save above succeeded.
		bSpeichern = True
		If bSpeichern Then
			System.Windows.Forms.Application.Exit()
		End If

	End Sub

	''' <summary>
	''' Switches without saving; callers that must keep edits go through
	''' AnforderungAktuellenJobWechseln.
	''' </summary>
	Private Sub AktuellenJobWechseln(ByVal oJob As Allgemein.Job)

		m_oAktuellerJob = oJob

		RaiseEvent AktuellerJobGewechselt(m_oAktuellerJob)

	End Sub

	''' <summary>
	''' Picking the job already selected does nothing. Otherwise the current job must save
	''' successfully first, so a failed form transfer or save leaves the old job selected.
	''' </summary>
	Public Sub AnforderungAktuellenJobWechseln(ByVal oJob As Allgemein.Job)
		If oJob IsNot Me.m_oAktuellerJob Then
			If Me.m_oAktuellerJob IsNot Nothing Then
				If Me.AktuellenJobSpeichern Then
					Me.AktuellenJobWechseln(oJob)
				End If
			Else
				Me.AktuellenJobWechseln(oJob)
			End If
		End If
	End Sub

	Public Sub AnforderungAktuellenJobSpeichern()

		If Not (Me.m_oAktuellerJob Is Nothing) Then
			Me.AktuellenJobSpeichern()
		End If

	End Sub

	''' <summary>
	''' Commands go out only while the service runs, and failures are swallowed so that a missed
	''' notification never stops a save.
	''' </summary>
	Private Sub BefehlAnDienstSenden(ByVal DienstBefehl As Allgemein.modConsts.BakBotServiceBefehl)

		Try
			If Me.m_LetzterServiceStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForPause Then
				Me.m_oServiceController.ExecuteCommand(DienstBefehl)
			End If
		Catch
		End Try
	End Sub

	''' <summary>
	''' The current job is written first so that its form edits are part of the saved settings. The
	''' method returns True once EinstellungenSpeichern succeeds; an exception after that point
	''' still shows the error message, but the result stays True.
	''' </summary>
	Public Function AnforderungEinstellungenSpeichern(ByVal bMitMeldung As Boolean, ByVal bDienstBenachrichtigen As Boolean) As Boolean
		Dim bReturn As Boolean = False

		Try
			Me.AnforderungAktuellenJobSpeichern()
			Me.oAnwendung.EinstellungenSpeichern()
			bReturn = True
			RaiseEvent EinstellungenGespeichert()
			If bDienstBenachrichtigen Then
				Me.BefehlAnDienstSenden(Allgemein.modConsts.BakBotServiceBefehl.SettingsChanged)
			End If

			If bMitMeldung Then Meldungen.Info(Allgemein.modAllgemein.ResString("SettingsSaved"), MessageBoxButtons.OK, MessageBoxIcon.Information)
		Catch ex As Exception
			Meldungen.Fehler(Allgemein.modAllgemein.ResString("ErrorSettingsSave"), ex, False, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End Try
		Return bReturn
	End Function

	''' <summary>
	''' Saves without a SettingsChanged notification, then sends CopyNow. Exceptions from
	''' ExecuteCommand are not caught here and go to the caller.
	''' </summary>
	Public Sub AnforderungSpiegelungDurchfuehren()

		If Me.m_LetzterServiceStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForPause Then
			Me.AnforderungEinstellungenSpeichern(False, False)

			Me.m_oServiceController.ExecuteCommand(Allgemein.modConsts.BakBotServiceBefehl.CopyNow)
			Meldungen.Info(Allgemein.modAllgemein.ResString("RequestSentToService"), MessageBoxButtons.OK, MessageBoxIcon.Information)

		Else
			Meldungen.Fehler(Allgemein.modAllgemein.ResString("ServiceNotStarted"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End If

	End Sub


	Public Sub AnforderungAktuellenJobAusfuehren()

		If Not (Me.m_oAktuellerJob Is Nothing) Then
			If Me.m_LetzterServiceStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForPause Then
				Me.AnforderungEinstellungenSpeichern(False, False)
				' The kick file for the job is written before StartBackup is sent, so it already
				' exists when the service gets the command.
				Me.oAnwendung.KickDateiErzeugen(Me.m_oAktuellerJob)
				Me.m_oServiceController.ExecuteCommand(Allgemein.modConsts.BakBotServiceBefehl.StartBackup)
				Meldungen.Info(Allgemein.modAllgemein.ResString("RequestSentToService"), MessageBoxButtons.OK, MessageBoxIcon.Information)
			Else
				Meldungen.Fehler(Allgemein.modAllgemein.ResString("ServiceNotStarted"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If
		End If

	End Sub

	Public Sub AnforderungBakBotServiceStarten()

		' Only a stopped or start-pending service can be started. Settings are saved first so the
		' service reads current data when it starts.
		If Me.m_LetzterServiceStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForStart Then
			Cursor.Current = Cursors.WaitCursor
			Me.AnforderungEinstellungenSpeichern(False, False)
			Try
				m_oServiceController.Start()
				' The wait is at most 30 000 ms, i.e. 30 s. A timeout throws and is reported by
				' the Catch below.
				m_oServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, New TimeSpan(0, 0, 0, 0, 30000))
				Me.ServiceStatusPruefen(Nothing)
				Meldungen.Info(Allgemein.modAllgemein.ResString("ServiceStarted"), MessageBoxButtons.OK, MessageBoxIcon.Information)
			Catch ex As Exception
				Meldungen.Fehler(Allgemein.modAllgemein.ResString("ErrorServiceStart"), ex, False, MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End Try
			Cursor.Current = Cursors.Default
		End If

	End Sub

	''' <summary>
	''' The selection dialog starts with all three logs ticked, and nothing is cleared unless the
	''' user confirms that selection and then the delete question.
	''' </summary>
	Public Sub AnforderungJobLogLoeschen()
		Dim bAnwendungLog As Boolean = True
		Dim bJobsStatus As Boolean = True
		Dim bSpiegelungenLog As Boolean = True

		If frmLogsAuswahl.HoleLogs(bAnwendungLog, bJobsStatus, bSpiegelungenLog) Then
			If Windows.Forms.DialogResult.Yes = Meldungen.Frage(Allgemein.modAllgemein.ResString("RequestJobLogDelete"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
				Me.LogsLoeschen(bAnwendungLog, bJobsStatus, bSpiegelungenLog)
			End If
		End If
	End Sub

	''' <summary>
	''' Stops only a running or stop-pending service and then re-reads the status so the display
	''' follows at once.
	''' </summary>
	Public Sub AnforderungBakBotServiceBeenden()

		If Me.m_LetzterServiceStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForPause Then
			Cursor.Current = Cursors.WaitCursor

			Try
				m_oServiceController.Stop()
				m_oServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, New TimeSpan(0, 0, 0, 0, 30000))
				Me.ServiceStatusPruefen(Nothing)

				Meldungen.Info(Allgemein.modAllgemein.ResString("ServiceStopped"), MessageBoxButtons.OK, MessageBoxIcon.Information)
			Catch ex As Exception
				Meldungen.Fehler(Allgemein.modAllgemein.ResString("ErrorServiceStop"), ex, False, MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End Try
			Cursor.Current = Cursors.Default
		End If

	End Sub

	''' <summary>
	''' ServiceNeuStarten reports its own errors and resets the cursor, so this Catch only handles
	''' exceptions raised outside it.
	''' </summary>
	Public Sub AnforderungBakBotServiceNeuStarten()

		If Me.m_LetzterServiceStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForPause Then
			Cursor.Current = Cursors.WaitCursor
			Me.AnforderungEinstellungenSpeichern(False, False)
			Try

				Me.ServiceNeuStarten()
			Catch ex As Exception
				Meldungen.Fehler(Allgemein.modAllgemein.ResString("ErrorServiceRestart"), ex, False, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Cursor.Current = Cursors.Default
			End Try

		End If

	End Sub

	''' <summary>
	''' Stop and start each wait up to 30 s, and the status is refreshed after each step so
	''' listeners also see the intermediate stopped state.
	''' </summary>
	Private Sub ServiceNeuStarten()

		Try
			m_oServiceController.Stop()
			m_oServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, New TimeSpan(0, 0, 0, 0, 30000))
			Me.ServiceStatusPruefen(Nothing)

			m_oServiceController.Start()
			m_oServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, New TimeSpan(0, 0, 0, 0, 30000))
			Me.ServiceStatusPruefen(Nothing)

			Meldungen.Info(Me.m_oStartForm, Allgemein.modAllgemein.ResString("ServiceRestarted"), MessageBoxButtons.OK, MessageBoxIcon.Information)
		Catch ex As Exception
			Meldungen.Fehler(Me.m_oStartForm, Allgemein.modAllgemein.ResString("ErrorServiceRestart"), ex, False, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End Try
		Cursor.Current = Cursors.Default
	End Sub

	''' <summary>
	''' Skipped when the last status check failed with DbError. The dialog opens only if the current
	''' configuration could be read.
	''' </summary>
	Public Sub AnforderungBakBotServiceKonfigurieren()

		If Me.m_LetzterServiceStatus <> Allgemein.modConsts.BakBotServiceStatus.DbError Then
			Dim oKonfig As New Allgemein.ServiceConfig
			If Me.BakBotServiceKonfigurationLesen(oKonfig) = Allgemein.ServiceConfig.ServiceConfigStatus.Success Then
				frmService.ServiceKonfigurieren(oKonfig)
			End If
		End If

	End Sub

	''' <summary>
	''' Fills the ByRef argument only on Success. Any other code from GetServiceConfig is returned
	''' as a status and leaves the argument unchanged.
	''' </summary>
	Public Function BakBotServiceKonfigurationLesen(ByRef oServiceConfig As Allgemein.ServiceConfig) As Allgemein.ServiceConfig.ServiceConfigStatus
		Try
			Dim rc As Integer = 0
			Dim pcStartArt As Integer = 0
			' A 255-character space buffer receives the account name. The padding is what TrimEnd
			' removes below.
			Dim sKontoPuffer As New String(" "c, 255)
			Dim sDienst As String = "BakBot"

			rc = Allgemein.Win32Api.GetServiceConfig(sDienst, pcStartArt, sKontoPuffer)

			Select Case rc
				Case Allgemein.ServiceConfig.ServiceConfigStatus.Success
					oServiceConfig.sKonto = sKontoPuffer.TrimEnd()
					' After TrimEnd, one more trailing character is dropped. If the buffer trims
					' to empty, Substring throws, and the Catch turns that into SystemError.
					oServiceConfig.sKonto = oServiceConfig.sKonto.Substring(0, oServiceConfig.sKonto.Length - 1)
					oServiceConfig.StartArt = pcStartArt
					' LocalSystem is stored as the flag with an empty account, which is the form
					' BakBotServiceKonfigurationAendern turns back into "LocalSystem".
					If oServiceConfig.sKonto = "LocalSystem" Then
						oServiceConfig.bBenutzerSystemLokal = True
						oServiceConfig.sKonto = ""
					Else
						oServiceConfig.bBenutzerSystemLokal = False
					End If
			End Select

			Return CType(rc, Allgemein.ServiceConfig.ServiceConfigStatus)

		Catch
			Return Allgemein.ServiceConfig.ServiceConfigStatus.SystemError
		End Try
	End Function

	Public Function BakBotServiceKonfigurationAendern(ByRef oServiceConfig As Allgemein.ServiceConfig) As Allgemein.ServiceConfig.ServiceConfigStatus
		Dim rc As New Integer
		Dim eStatus As Allgemein.ServiceConfig.ServiceConfigStatus
		Cursor.Current = Cursors.WaitCursor
		Try
			Dim sKonto As String
			Dim sPasswort As String
			Dim sMsg As String

			' LocalSystem goes with an empty password. For a named account, an empty password also
			' empties the account name passed to ChangeServiceConfig.
			If oServiceConfig.bBenutzerSystemLokal Then
				sKonto = "LocalSystem"
				sPasswort = ""
			Else
				sKonto = oServiceConfig.sKonto
				sPasswort = oServiceConfig.sPasswort
				If sPasswort = "" Then
					sKonto = ""
				End If
			End If

			Dim sDienst As String = "BakBot"
			rc = Allgemein.Win32Api.ChangeServiceConfig(sDienst, oServiceConfig.StartArt, sKonto, sPasswort)
			eStatus = CType(rc, Allgemein.ServiceConfig.ServiceConfigStatus)

			' Every result is shown to the user; codes other than the three listed errors get the
			' general change-error text.
			Select Case eStatus
				Case Allgemein.ServiceConfig.ServiceConfigStatus.Success
					Meldungen.Info(Allgemein.modAllgemein.ResString("SrvCfgChange"), MessageBoxButtons.OK, MessageBoxIcon.Information)
				Case Allgemein.ServiceConfig.ServiceConfigStatus.SystemError
					sMsg = Allgemein.modAllgemein.ResString("SrvCfgErrChange")
					Meldungen.Fehler(sMsg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Case Allgemein.ServiceConfig.ServiceConfigStatus.AccessDenied
					sMsg = Allgemein.modAllgemein.ResString("SrvCfgErrAccess")
					Meldungen.Fehler(sMsg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Case Allgemein.ServiceConfig.ServiceConfigStatus.BadAccount
					sMsg = Allgemein.modAllgemein.ResString("SrvCfgErrAccount")
					Meldungen.Fehler(sMsg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Case Else
					sMsg = Allgemein.modAllgemein.ResString("SrvCfgErrChange")
					Meldungen.Fehler(sMsg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End Select

		Catch
			eStatus = Allgemein.ServiceConfig.ServiceConfigStatus.SystemError
			Throw
		End Try
		Cursor.Current = Cursors.Default
		Return eStatus
	End Function

	Public Sub AnforderungAktuellenJobLoeschen()
		Dim oJob As Allgemein.Job

		' The next selection is worked out while the job is still in the list: the following job,
		' otherwise the previous one, otherwise Nothing when the last job is deleted. The deleted
		' job is not saved first.
		If Not (Me.m_oAktuellerJob Is Nothing) Then
			If Windows.Forms.DialogResult.Yes = Meldungen.Frage(String.Format(Allgemein.modAllgemein.ResString("RequestJobDelete"), Me.m_oAktuellerJob.sName), MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
				oJob = Me.m_oStartForm.JobNachfolgerErmitteln(Me.m_oAktuellerJob)
				If oJob Is Nothing Then
					oJob = Me.m_oStartForm.JobVorgaengerErmitteln(Me.m_oAktuellerJob)
				End If
				Me.oAnwendung.JobLoeschen(Me.m_oAktuellerJob)
				Me.AktuellenJobWechseln(oJob)
			End If
		End If

	End Sub

	Private Function AktuellenJobSpeichern() As Boolean
		Dim bReturn As Boolean = False

		' Nothing is saved, and False is returned, when the form cannot transfer its fields into
		' the job. Save exceptions are shown and also give False.
		If Me.m_oStartForm.Transfer(Me.m_oAktuellerJob, modConst.FormularTransferModus.FormularInSpeicher) Then
			Try
				Me.m_oAktuellerJob.Speichern()
				bReturn = True
			Catch ex As Exception
				Meldungen.Fehler(String.Format(Allgemein.modAllgemein.ResString("ErrorJobSave"), Me.m_oAktuellerJob.sName), ex, False, MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End Try
		End If
		Return bReturn
	End Function

	Public Sub AnforderungJobAnlegen()
		Dim oJob As Allgemein.Job

		' A new job gets fixed defaults: five archives, run at start, folder-timestamp archives
		' under MyDocuments, e.g. a Documents folder yields "Documents\Backup".
		oJob = Me.oAnwendung.JobAnlegen(Allgemein.modAllgemein.ResString("NewJobName"))
		oJob.sProgramm = "BB_Bak.cmd"
		oJob.nAnzahlArchive = 5
		oJob.oAusfuehrung.bBeimStarten = True
		oJob.FormatArchiv = Allgemein.ArchivFormat.FolderTimestamps
		oJob.sArchivPfad = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Backup")
		RaiseEvent JobGeaendert(oJob)
		If Not (oJob Is Nothing) Then
			' Switching saves the previous current job first; if that fails, the new job exists
			' but stays unselected.
			Me.AnforderungAktuellenJobWechseln(oJob)
		End If

	End Sub

	''' <summary>
	''' Forwards the list change together with the current collection so listeners do not need to
	''' query oAnwendung.
	''' </summary>
	Private Sub oAnwendung_JobListeGeaendert() Handles oAnwendung.JobListeGeaendert

		RaiseEvent JobListeGeaendert(Me.oAnwendung.oJobs)

	End Sub

	Private Sub m_oAktuellerJob_Geaendert() Handles m_oAktuellerJob.Geaendert

		RaiseEvent JobGeaendert(Me.m_oAktuellerJob)

	End Sub

	''' <summary>
	''' Runs on a timer thread and also synchronously after service commands. Running and
	''' StopPending map to ReadyForPause, Stopped and StartPending map to ReadyForStart, any other
	''' state maps to NotInstalled, and an InvalidOperationException from Status maps to DbError.
	''' </summary>
	Private Sub ServiceStatusPruefen(ByVal state As Object)
		Dim NeuerStatus As Allgemein.modConsts.BakBotServiceStatus

		Me.m_oServiceController.Refresh()

		Try
			Select Case Me.m_oServiceController.Status
				Case ServiceProcess.ServiceControllerStatus.Running
					NeuerStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForPause
				Case ServiceProcess.ServiceControllerStatus.StopPending
					NeuerStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForPause
				Case ServiceProcess.ServiceControllerStatus.Stopped
					NeuerStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForStart
				Case ServiceProcess.ServiceControllerStatus.StartPending
					NeuerStatus = Allgemein.modConsts.BakBotServiceStatus.ReadyForStart
				Case Else
					NeuerStatus = Allgemein.modConsts.BakBotServiceStatus.NotInstalled
			End Select
		Catch ex As InvalidOperationException
			NeuerStatus = Allgemein.modConsts.BakBotServiceStatus.DbError
		End Try

		' Konfiguration lesen falls vorhanden
		Dim oServiceConfig As New Allgemein.ServiceConfig
		' The configuration is compared on every poll, and the event fires only for a
		' configuration that differs from the last one stored.
		If Me.BakBotServiceKonfigurationLesen(oServiceConfig) = Allgemein.ServiceConfig.ServiceConfigStatus.Success Then

			If Not oServiceConfig.IstGleich(Me.m_oBakBotServiceConfig) Then
				Me.m_oBakBotServiceConfig = oServiceConfig
				RaiseEvent BakBotServiceConfigGeaendert(Me.m_oBakBotServiceConfig)
			End If

		End If

		' The event fires only when the mapped state changes. m_LetzterServiceStatus starts at
		' Unknown, so the first check raises it unless the mapped state is Unknown.
		If NeuerStatus <> Me.m_LetzterServiceStatus Then
			Me.m_LetzterServiceStatus = NeuerStatus
			RaiseEvent BakBotServiceStatusGeaendert(Me.m_LetzterServiceStatus)
		End If

	End Sub

	''' <summary>
	''' Every 60 s the whole job collection is raised, from a thread-pool thread.
	''' </summary>
	Private Sub JobAnzeigeAuffrischen(ByVal state As Object)

		RaiseEvent JobsGeaendert(Me.oAnwendung.oJobs)

	End Sub

	''' <summary>
	''' Every 5 s builds and refreshes FileInfo objects for the trace and mirror logs. These objects
	''' are neither kept nor passed on, and any exception, for example from an empty path, is
	''' swallowed.
	''' </summary>
	Private Sub LogAnzeigeAuffrischen(ByVal state As Object)
		Dim TraceDatei As IO.FileInfo
		Dim SpiegelungenDatei As IO.FileInfo

		Try
			TraceDatei = New IO.FileInfo(Me.oAnwendung.oController.sTracedatei)
			TraceDatei.Refresh()

			SpiegelungenDatei = New IO.FileInfo(Me.oAnwendung.oController.sSpiegelungenLogDatei)
			SpiegelungenDatei.Refresh()
		Catch
		End Try

	End Sub

	''' <summary>
	''' Re-runs the title logic so a new registration removes the user suffix at once.
	''' </summary>
	Public Sub LizenzGeaendert()
		Me.FenstertitelSetzen()
	End Sub

	Public Sub Verschluesseln()
		frmVerschluesselung.Verschluesseln()
	End Sub

	Public Sub Entschluesseln()
		frmVerschluesselung.Entschluesseln()
	End Sub

	Public Sub VorlagenVerwalten()
		Dim oVorlagen As New Allgemein.BackupVorlagen

		' Templates are written back only when the dialog returns a collection, so a Nothing
		' result leaves the file untouched.
		oVorlagen.Laden(Me.oAnwendung.sVorlagendatei, False)
		oVorlagen = frmBackupVorlagen.VorlagenVerwalten(oVorlagen)

		If oVorlagen IsNot Nothing Then
			oVorlagen.Speichern(Me.oAnwendung.sVorlagendatei)
		End If

	End Sub

	''' <summary>
	''' Has no effect before AnwendungStarten creates the start form.
	''' </summary>
	Private Sub oAnwendung_AusschlussFilterGeaendert() Handles oAnwendung.AusschlussFilterGeaendert

		If Me.m_oStartForm IsNot Nothing Then
			Me.m_oStartForm.AusschlussFilterAktualisieren()

		End If

	End Sub

	''' <summary>
	''' FileMode.Truncate empties an existing file in place, and FileShare.ReadWrite lets the open
	''' succeed while other handles share the file. A missing file is skipped, and an open failure
	''' is reported with the file name.
	''' </summary>
	Private Sub LogdateiSaeubern(ByVal sDatei As String)
		Dim oFs As System.IO.FileStream = Nothing

		Try
			If IO.File.Exists(sDatei) Then
				oFs = New System.IO.FileStream(sDatei, IO.FileMode.Truncate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
				oFs.Close()
			End If
		Catch ex As Exception
			Meldungen.Fehler(String.Format(Allgemein.modAllgemein.ResString("ErrClearLog"), sDatei), ex, False, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		Finally
			If oFs IsNot Nothing Then
				oFs.Close()
			End If
		End Try

	End Sub

	''' <summary>
	''' Each flag clears its own log independently, so any combination, including none, is allowed.
	''' </summary>
	Public Sub LogsLoeschen(ByVal bAnwendung As Boolean, ByVal bJobsStatus As Boolean, ByVal bSpiegelungenLog As Boolean)

		If bAnwendung Then
			Me.LogdateiSaeubern(Me.oAnwendung.oController.sTracedatei)
		End If

		If bJobsStatus Then
			Me.LogdateiSaeubern(Me.oAnwendung.oController.sJobsStatusDatei)
		End If

		If bSpiegelungenLog Then
			Me.LogdateiSaeubern(Me.oAnwendung.oController.sSpiegelungenLogDatei)
		End If

	End Sub

	''' <summary>
	''' On failure the messages of the whole exception chain are joined, e.g. outer "A" with inner
	''' "B" gives "A" CRLF "B". The result goes into the FTPTestFailed text after two line breaks.
	''' </summary>
	Public Sub FTPTestDurchfuehren(ByVal oFTPServer As Allgemein.FTPServer)
		Dim sMsg As String

		Cursor.Current = Cursors.WaitCursor
		Try
			Me.oAnwendung.oController.FTPTestDurchfuehren(oFTPServer)
			Meldungen.Info(Allgemein.modAllgemein.ResString("FTPTestSuccessful"), MessageBoxButtons.OK, MessageBoxIcon.Information)
		Catch ex As Exception
			Dim oInner As Exception
			sMsg = ex.Message
			oInner = ex.InnerException
			While Not (oInner Is Nothing)
				sMsg = sMsg & vbCrLf & oInner.Message
				oInner = oInner.InnerException
			End While

			Dim sError As String = String.Format(Allgemein.modAllgemein.ResString("FTPTestFailed"), vbCrLf & vbCrLf & sMsg)
			MessageBox.Show(sError, Meldungen.StandardTitel, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End Try
		Cursor.Current = Cursors.Default
	End Sub

End Class
