' Loads the main window's settings and log views and keeps them filled from files on disk. Init
' runs first: it takes the controller from the AppController, prepares every list view, reads the
' job status, mirror status and both logs once, and points four FileSystemWatchers at files in the
' trace file's folder. The Load handler then wires the schedule, backup-type and archive-format
' controls to their change handlers, sets tooltips, copies the global configuration into the
' settings controls and fills the choice lists. The two log readers share a stored byte offset per
' file, so each refresh appends only the new lines unless the file has shrunk. Handlers for
' job-list and current-job changes from the AppController keep the job list, status bar and menus
' in step.
#Region "Imports"

Imports System.IO
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports BakBot.Allgemein.modSprache
Imports BakBot.Allgemein.modConsts
Imports System.Net.Dns
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Xml
Imports BakBot.Allgemein.modAllgemein
Imports BakBot.Allgemein

#End Region

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Event Handlers"

    ' ------------------------------------------------------------------------
    '  Name        : frmStart_Load()
    '  Beschreibung: wird geladen
    ' ------------------------------------------------------------------------
    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Every schedule control shares one handler, so a change to the mode or to any weekday box
        ' goes through the same path.
        AddHandler chkAusfZyklisch.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler rbnAusfTaeglich.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler rbnAusfWoche.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler rbnAusfMonat.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler rbnAusfIntervall.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler chkMontags.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler chkDienstags.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler chkMittwochs.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler chkDonnerstags.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler chkFreitags.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler chkSamstags.CheckedChanged, AddressOf AusfuehrungGeaendert
        AddHandler chkSonntags.CheckedChanged, AddressOf AusfuehrungGeaendert

        ' The three backup-type buttons share one handler, as do the three archive-format buttons
        ' below.
        AddHandler rbnSicherungsTypVollstaendig.CheckedChanged, AddressOf SicherungsTypGeaendert
        AddHandler rbnSicherungsTypInkrementell.CheckedChanged, AddressOf SicherungsTypGeaendert
        AddHandler rbnSicherungsTypDifferentiell.CheckedChanged, AddressOf SicherungsTypGeaendert

        AddHandler rbnArchivFormatZip.CheckedChanged, AddressOf ArchivFormatGeaendert
        AddHandler rbnArchivFormat7Zip.CheckedChanged, AddressOf ArchivFormatGeaendert
        AddHandler rbnArchivFormatExtern.CheckedChanged, AddressOf ArchivFormatGeaendert

        ' Sets the menus for the current state before any data is shown; the job-list and
        ' current-job handlers call it again whenever either changes.
        MenuesVerwalten()

        ' Alle Tabs verstecken, sonst gehen die Kontextmenüs nicht von den listviews
        tabJob.SelectedIndex = 0

        ' Tooltip vorbereiten
        Dim tt As New ToolTip()

        ' Job-Tooltips setzen
        tt.SetToolTip(txtArchivPfad, ResString("Tooltip01"))
        ' All tooltips come from one ToolTip instance, with text looked up by key in the
        ' resources; some keys are used twice, for example Tooltip06 for both mirror search
        ' buttons.
        tt.SetToolTip(btnArchivPfadVerwalten, ResString("Tooltip02"))
        tt.SetToolTip(btnProgrammVerwalten, ResString("Tooltip03"))
        tt.SetToolTip(txtProgramm, ResString("Tooltip04"))
        tt.SetToolTip(txtProgrammArgumente, ResString("Tooltip05"))

        tt.SetToolTip(btnDateiDatei, ResString("Tooltip09"))
        tt.SetToolTip(btnDateiOrdner, ResString("Tooltip10"))
        tt.SetToolTip(btnDateiSystem, ResString("Tooltip34"))
        tt.SetToolTip(btnDateiVorlage, ResString("Tooltip35"))

        tt.SetToolTip(btnAusschlussDatei, ResString("Tooltip12"))
        tt.SetToolTip(btnAusschlussOrdner, ResString("Tooltip13"))
        tt.SetToolTip(btnMaske, ResString("Tooltip14"))

        tt.SetToolTip(btnSpiegelQuelleSuchen, ResString("Tooltip06"))
        tt.SetToolTip(btnSpiegelOrdnerSuchen, ResString("Tooltip06"))
        tt.SetToolTip(cbxSpiegelQuelle, ResString("Tooltip15"))
        tt.SetToolTip(txtSpiegelOrdner, ResString("Tooltip15"))
        tt.SetToolTip(btnSpiegelungHinzufuegen, ResString("Tooltip16"))
        tt.SetToolTip(btnSpiegelOrdnerHinzufuegen, ResString("Tooltip16"))

        '  Brandneu - nicht Job-abhängig aber trotzdem (frmGrund)
        tt.SetToolTip(txtBenachrichtigungServer, ResString("Tooltip19"))
        tt.SetToolTip(txtBenachrichtigungAbsender, ResString("Tooltip20"))
        tt.SetToolTip(txtBenachrichtigungEmpfaenger, ResString("Tooltip21"))

        tt.SetToolTip(txtSMTPPort, ResString("Tooltip22"))
        tt.SetToolTip(txtSMTPKonto, ResString("Tooltip23"))
        tt.SetToolTip(txtSMTPPasswort, ResString("Tooltip24"))
        tt.SetToolTip(chkStatusServer, ResString("Tooltip25"))

        tt.SetToolTip(txtFTPServer, ResString("Tooltip26"))
        tt.SetToolTip(txtFTPPort, ResString("Tooltip27"))
        tt.SetToolTip(txtFTPBenutzer, ResString("Tooltip28"))
        tt.SetToolTip(txtFTPPasswort, ResString("Tooltip29"))
        tt.SetToolTip(txtFTPOrdner, ResString("Tooltip30"))
        tt.SetToolTip(chkArchivSenden, ResString("Tooltip31"))
        tt.SetToolTip(chkArchivAnFTP, ResString("Tooltip32"))

        tt.SetToolTip(chkMitUnterverzeichnissen, ResString("Tooltip33"))

        ' Benachrichtigung
        ' Wenig elegante Lösung, aber mir fällt gerade nichts besseres ein...
        ' Repository-Item wird während der Laufzeit nicht aktualisiert, sondern erst beim Programmende
        ' Mit Bordmitteln geht es aber wohl nicht anders...
        txtBenachrichtigungAbsender.Text = m_oAppController.oAnwendung.oConfig.sBenachrichtigungAbsender
        ' These settings are copied one way, from the configuration into the controls; nothing in
        ' this method writes them back.
        txtBenachrichtigungEmpfaenger.Text = m_oAppController.oAnwendung.oConfig.sBenachrichtigungEmpfaenger
        txtBenachrichtigungServer.Text = m_oAppController.oAnwendung.oConfig.sBenachrichtigungServer
        ' Numeric fields are set through Value, which throws ArgumentOutOfRangeException if the
        ' stored number lies outside the control's Minimum and Maximum.
        txtSMTPPort.Value = m_oAppController.oAnwendung.oConfig.nBenachrichtigungPort
        txtSMTPKonto.Text = m_oAppController.oAnwendung.oConfig.sBenachrichtigungKonto
        txtSMTPPasswort.Text = m_oAppController.oAnwendung.oConfig.sBenachrichtigungPasswort
        txtBenachrichtigungVersuche.Value = m_oAppController.oAnwendung.oConfig.nBenachrichtigungVersuche
        txtBenachrichtigungPause.Value = m_oAppController.oAnwendung.oConfig.nBenachrichtigungPause
        chkBenachrichtigungLogfiles.Checked = m_oAppController.oAnwendung.oConfig.bBenachrichtigungLogfiles
        ' FTP
        txtFTPServer.Text = m_oAppController.oAnwendung.oConfig.oFTPServer.sAdresse
        txtFTPBenutzer.Text = m_oAppController.oAnwendung.oConfig.oFTPServer.sBenutzer
        txtFTPPasswort.Text = m_oAppController.oAnwendung.oConfig.oFTPServer.sPasswort
        txtFTPOrdner.Text = m_oAppController.oAnwendung.oConfig.oFTPServer.sStartVerzeichnis
        txtFTPPort.Value = m_oAppController.oAnwendung.oConfig.oFTPServer.nPort
        txtFTPVersuche.Value = m_oAppController.oAnwendung.oConfig.oFTPServer.nVersuche
        txtFTPPause.Value = m_oAppController.oAnwendung.oConfig.oFTPServer.nPause
        chkFTPPassiv.Checked = m_oAppController.oAnwendung.oConfig.oFTPServer.bPassiv

        ' Webserver
        txtHttpPort.Value = m_oAppController.oAnwendung.oConfig.nStatusServerPort
        chkStatusServer.Checked = m_oAppController.oAnwendung.oConfig.bStatusServerStarten

        ' Externes Programm
        chkBenExtern.Checked = m_oAppController.oAnwendung.oConfig.bExternesProgrammStarten
        chkBenExternVorTransfer.Checked = m_oAppController.oAnwendung.oConfig.bExternesProgrammVorTransferStarten
        txtBenExtProgramm.Text = m_oAppController.oAnwendung.oConfig.sExternesProgrammName
        txtBenExtParameter.Text = m_oAppController.oAnwendung.oConfig.sExternesProgrammParameter
        chkBenExternVor.Checked = m_oAppController.oAnwendung.oConfig.bExternesProgrammStartenVor
        txtBenExtProgrammVor.Text = m_oAppController.oAnwendung.oConfig.sExternesProgrammNameVor
        txtBenExtParameterVor.Text = m_oAppController.oAnwendung.oConfig.sExternesProgrammParameterVor

        ' Aktualisieren
        txtAktIntervall.Value = m_oAppController.oAnwendung.oConfig.nAktualisierungsIntervall

        ' Liste für Komprimierungsgrad füllen - beide ComboBoxen

        ' WinZip
        cbxZipLevel.Items.Clear()
        ' Each entry pairs a resource text with a Long level; the values run 0 to 3 for Zip and 0
        ' to 4 for 7-Zip, so each entry's value equals its index in the list.
        cbxZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelNone"), 0L))
        cbxZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelMin"), 1L))
        cbxZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelNormal"), 2L))
        cbxZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelMax"), 3L))

        ' 7Zip
        cbx7ZipLevel.Items.Clear()
        cbx7ZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelNone"), 0L))
        cbx7ZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelFast"), 1L))
        cbx7ZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelNormal"), 2L))
        cbx7ZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelMax"), 3L))
        cbx7ZipLevel.Items.Add(New ListenEintrag(ResString("ComprLevelUltra"), 4L))

        ' Liste für Split-Größen füllen
        cbxSplitSize.Items.Clear()
        ' Each entry carries a size in bytes; for example the 650 MB CD entry holds 650 ×
        ' 1,048,576 = 681,574,400. The custom entry carries 0.
        cbxSplitSize.Items.Add(New ListenEintrag("1.44 MB 3,5''", 1457664L))
        cbxSplitSize.Items.Add(New ListenEintrag("100 MB ZIP", 100431872L))
        cbxSplitSize.Items.Add(New ListenEintrag("650 MB CD", 681574400L))
        cbxSplitSize.Items.Add(New ListenEintrag("700 MB CD", 734003200L))
        cbxSplitSize.Items.Add(New ListenEintrag(ResString("SplitSizeCustom"), 0L))

        ' Column 0 of each mirror list view must already exist when Load runs, because
        ' Columns.Item(0) throws ArgumentOutOfRangeException on an empty column collection.
        grpMirrorsLeft.Text = oSpiegelQuellenListView.Columns.Item(0).Text
        grpMirrorsRight.Text = oSpiegelOrdnerListView.Columns.Item(0).Text

        ' Removing the page takes it out of the tab control only; its controls keep the values set
        ' above.
        tabJob.TabPages.Remove(tabPageFTP)

        ' Cleared last, after every control has been filled, so the form starts out unchanged
        ' whatever the assignments above triggered.
        bDatenGeaendert = False

    End Sub

    ' ------------------------------------------------------------------------
    '  Name        : mnuDateiBeenden_Click()
    '  Beschreibung: Option Datei-Beenden
    ' ------------------------------------------------------------------------
    Private Sub mnuDateiBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiBeenden.Click
        ' Closes the form, which raises the usual closing events.
        Close()
    End Sub

#End Region

#Region "Methoden"

    ''' <summary>
    ''' Watches one file, named by sDatei, in the folder of the controller's trace file. Changed,
    ''' Created and Deleted share one handler, and Renamed has its own. m_oController must be set
    ''' before the call, because the folder comes from it.
    ''' </summary>
    Private Sub InitFileSystemWatcher(ByVal oFileSystemWatcher As FileSystemWatcher, ByVal sDatei As String)
        oFileSystemWatcher.Path = Path.GetDirectoryName(m_oController.sTracedatei)
        oFileSystemWatcher.Filter = sDatei
        ' Size and LastWrite report appended data, while FileName and CreationTime report files
        ' that are deleted, created again or renamed.
        oFileSystemWatcher.NotifyFilter = NotifyFilters.FileName Or NotifyFilters.Size _
                                Or NotifyFilters.LastWrite Or NotifyFilters.CreationTime
        AddHandler oFileSystemWatcher.Changed, AddressOf Me.HandleFileChangedCreatedDeleted
        AddHandler oFileSystemWatcher.Created, AddressOf Me.HandleFileChangedCreatedDeleted
        AddHandler oFileSystemWatcher.Deleted, AddressOf Me.HandleFileChangedCreatedDeleted
        AddHandler oFileSystemWatcher.Renamed, AddressOf Me.HandleFileRenamed
        ' Events start as soon as this is set, so the handlers are attached before it.
        oFileSystemWatcher.EnableRaisingEvents = True
    End Sub


    ' ------------------------------------------------------------------------
    '  Name        : Init()
    '  Beschreibung: Dialoginitialisierung
    '  Übergaben   : - AppController
    ' ------------------------------------------------------------------------
    Public Sub Init(ByVal oAppController As AppController)

        ' Pointer holen
        m_oAppController = oAppController
        ' The controller is needed by every refresh below, so it is stored before any list view is
        ' filled.
        m_oController = m_oAppController.oAnwendung.oController

        Me.m_AktuellerBakBotServiceStatus = BakBot.Allgemein.modConsts.BakBotServiceStatus.Unknown

        ' ListViews initialisieren
        oJobsListView.Init()

        ' Both file list views use the same class in different modes, and each is given a
        ' zero-length array so it starts empty.
        oSicherungsdateienLV.Init(DateienListView.DateienListViewModus.Sicherungsdateien)
        oAusschlussdateienLV.Init(DateienListView.DateienListViewModus.Ausschlussdateien)

        Dim sListe(-1) As String
        oSicherungsdateienLV.Anzeigen(sListe)
        oAusschlussdateienLV.Anzeigen(sListe)

        oJobStatusListView.Init()
        oSpiegelungenStatusListView.Init()
        oSpiegelQuellenListView.Init()
        oSpiegelOrdnerListView.Init()
        oLogListView.Init(True)
        oMirrorLogListView.Init(True)
        ' Runs after all list views are set up, since it may work on them.
        Initialisieren()

        oJobStatusListView.Items.Clear()
        AnzeigeJobsLogAktualisieren()

        ' Setting the stored offset to 0 makes the next read start from the beginning of the file
        ' and clear the list first, whatever was shown before.
        m_iTracedateiLaenge = 0
        oLogListView.Items.Clear()
        AnzeigeLogAktualisieren()

        m_iSpiegelungenTracedateiLaenge = 0
        oMirrorLogListView.Items.Clear()
        AnzeigeSpiegelungenLogAktualisieren()

        ' Job status and mirror status are read in full each time into a new list, with no stored
        ' offset; only the two logs are read in increments.
        AnzeigeSpiegelungStatusAktualisieren()

        ' Logdatei überwachen
        oTraceFileWatcher.Path = m_oController.sApplikationsverzeichnis
        ' This watcher is given the application folder and a *.txt filter, but raising events is
        ' set to off here.
        oTraceFileWatcher.Filter = "*.txt"
        oTraceFileWatcher.NotifyFilter = NotifyFilters.FileName Or NotifyFilters.Size _
                                Or NotifyFilters.LastWrite Or NotifyFilters.CreationTime
        oTraceFileWatcher.EnableRaisingEvents = False

        ' All four watchers share one folder, the trace file's folder, and differ only in the file
        ' name they filter for.
        InitFileSystemWatcher(m_oBakBotLogFileSystemWatcher, "BakBot.log")

        InitFileSystemWatcher(m_oJobsStatusFileSystemWatcher, "Jobs.xml")
        InitFileSystemWatcher(m_oMirrorLogFileSystemWatcher, "Mirrors.log")
        InitFileSystemWatcher(m_oMirrorStatusFileSystemWatcher, "Mirrors.xml")

        ' Hilfe
        oHelpProvider.HelpNamespace = m_oAppController.oAnwendung.sHilfedatei
        ' Startseite
        oHelpProvider.SetHelpNavigator(Me, HelpNavigator.Topic)
        oHelpProvider.SetHelpKeyword(Me, "Struktur\Start\Start.htm")
        oHelpProvider.SetShowHelp(Me, True)
        ' Jobliste
        oHelpProvider.SetHelpNavigator(oJobsListView, HelpNavigator.Topic)
        oHelpProvider.SetHelpKeyword(oJobsListView, "Struktur\Arbeiten\Arbeiten.htm")
        oHelpProvider.SetShowHelp(oJobsListView, True)
        ' Tab
        oHelpProvider.SetHelpNavigator(tabJob, HelpNavigator.Topic)
        oHelpProvider.SetShowHelp(tabJob, True)
        ' Tab
        oHelpProvider.SetHelpNavigator(tabModus, HelpNavigator.Topic)
        oHelpProvider.SetShowHelp(tabModus, True)

        ' Sets the keywords for the two tab controls to match the tabs selected now.
        HilfeVerwalten()

    End Sub

    ''' <summary>
    ''' Picks the help topic from the selected tabs: on the jobs page the inner tab chooses the job
    ''' topic, the mirror and settings pages have topics of their own, and anything else falls back
    ''' to the general work topic.
    ''' </summary>
    Private Sub HilfeVerwalten()
        If tabModus.SelectedTab Is tabPageModusJobs Then
            oHelpProvider.SetHelpKeyword(Me.tabModus, "Struktur\Arbeiten\Arbeiten.htm")
            If tabJob.SelectedTab Is tabPageJobDaten Then
                oHelpProvider.SetHelpKeyword(Me.tabJob, "Struktur\Arbeiten\JobKonfigurieren.htm")
            ElseIf tabJob.SelectedTab Is tabPageJobAusfuehrung Then
                oHelpProvider.SetHelpKeyword(Me.tabJob, "Struktur\Arbeiten\JobPlanen.htm")
            ElseIf tabJob.SelectedTab Is tabPageJobSicherung Then
                oHelpProvider.SetHelpKeyword(Me.tabJob, "Struktur\Arbeiten\Dateiauswahl.htm")
            ElseIf tabJob.SelectedTab Is tabPageRegistry Then
                oHelpProvider.SetHelpKeyword(Me.tabJob, "Struktur\Arbeiten\Registry.htm")
            ElseIf tabJob.SelectedTab Is tabPageJobOptionen Then
                oHelpProvider.SetHelpKeyword(Me.tabJob, "Struktur\Arbeiten\JobOptionen.htm")
            Else
                ' Reserve
                oHelpProvider.SetHelpKeyword(Me.tabJob, "Struktur\Arbeiten\Arbeiten.htm")
            End If
        ElseIf tabModus.SelectedTab Is tabPageModusSpiegel Then
            oHelpProvider.SetHelpKeyword(Me.tabModus, "Struktur\Arbeiten\Spiegelungen.htm")
        ElseIf tabModus.SelectedTab Is tabPageModusBenachrichtigung Then
            oHelpProvider.SetHelpKeyword(Me.tabModus, "Struktur\Arbeiten\Einstellungen.htm")
        Else
            oHelpProvider.SetHelpKeyword(Me.tabModus, "Struktur\Arbeiten\Arbeiten.htm")
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole job status list through the controller into a new list and shows it; earlier
    ''' entries are not kept.
    ''' </summary>
    Private Sub AnzeigeJobsLogAktualisieren()

        Dim oListe As New JobStatusListe()
        m_oController.JobStatusListeLesen(oListe)
        oJobStatusListView.Anzeigen(oListe)

    End Sub

    Private Sub AnzeigeSpiegelungStatusAktualisieren()

        Dim oListe As New SpiegelOrdnerListe()
        m_oController.SpiegelungenStatusDateiLesen(oListe)
        oSpiegelungenStatusListView.Anzeigen(oListe)

    End Sub

    ''' <summary>
    ''' Can be called from any thread. Off the UI thread, Invoke runs the worker on the form's
    ''' thread and waits for it to finish, because list views may only be changed on that thread.
    ''' </summary>
    Private Sub AnzeigeLogAktualisieren()
        If InvokeRequired Then
            Invoke(New MethodInvoker(AddressOf _AnzeigeLogAktualisieren))
        Else
            _AnzeigeLogAktualisieren()
        End If
    End Sub

    ''' <summary>
    ''' Adds new trace-file lines to the log view. If the stored offset is non-zero and the file is
    ''' at least that long, it seeks there and appends; otherwise it clears the view and reads from
    ''' the start. Example: with 500 stored, a file of 800 bytes is read from byte 500, and a file
    ''' of 200 bytes is read again from byte 0.
    ''' </summary>
    Private Sub _AnzeigeLogAktualisieren()

        Dim fsTextDatei As FileStream = Nothing
        Dim frTextDatei As StreamReader = Nothing
        Dim bUpdate As Boolean = False
        Dim sTraceZeile As String
        Dim sZeilenParts() As String
        Dim oTracedateiInfo As FileInfo

        Try
            oTracedateiInfo = New FileInfo(m_oController.sTracedatei)
            ' FileShare.ReadWrite lets the file be opened while another process still has it open
            ' for writing.
            fsTextDatei = New FileStream(m_oController.sTracedatei, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
            frTextDatei = New StreamReader(fsTextDatei)
            If oTracedateiInfo.Length >= m_iTracedateiLaenge And m_iTracedateiLaenge <> 0 Then
                ' Datei ist gewachsen, neuer Output angehängt
                frTextDatei.BaseStream.Seek(m_iTracedateiLaenge, SeekOrigin.Begin)
            Else
                ' Datei wurde neu geschrieben
                oLogListView.Items.Clear()
            End If

            ' Length is stored before the lines are read and replaced by the position reached
            ' once reading ends, so the next call starts after everything this call read.
            ' Lines skipped below by an early stop are not read again unless the file shrinks.
            m_iTracedateiLaenge = oTracedateiInfo.Length
            ' BeginUpdate holds the redraw until all lines are added; bUpdate records that it ran,
            ' so Finally calls EndUpdate only in that case.
            oLogListView.BeginUpdate()
            bUpdate = True

            ' Zwischen zwei Ausführungen wird die Tracedatei komplett gelöscht
            ' Während einem Lauf ist das nicht der Fall
            While frTextDatei.Peek() = 0
                ' Skips leading characters with code 0; Peek returns -1 at the end of the file, so
                ' this loop stops there too.
                frTextDatei.Read()
            End While
            sTraceZeile = frTextDatei.ReadLine()
            ' ReadLine returns Nothing at the end of the file, and Nothing compares equal to "" in
            ' Visual Basic, so the loop stops at the end of the file and also at the first empty
            ' line.
            Do Until sTraceZeile = ""
                sZeilenParts = sTraceZeile.Split("|"c)
                ' Three or more fields: the first two are passed as text and the third is
                ' converted with CInt to the entry type; any further fields are dropped. A line
                ' without "|" splits into one part and is shown whole as a normal entry with an
                ' empty first field.
                If sZeilenParts.Length >= 3 Then
                    oLogListView.NeuerEintrag(New LogEintrag(sZeilenParts(0), sZeilenParts(1), CInt(sZeilenParts(2))), False)
                Else
                    ' Rückwärtskompatibilität
                    oLogListView.NeuerEintrag(New LogEintrag("", sTraceZeile, LogEintrag.LogEintragTyp.etNormal), False)
                End If
                sTraceZeile = frTextDatei.ReadLine()
            Loop
            ' Position is taken from the underlying stream, which includes whatever the reader has
            ' buffered past the last line it returned.
            m_iTracedateiLaenge = fsTextDatei.Position
            oLogListView.LetztesElementSichtbar()
        Catch ioError As IOException
            oLogListView.Items.Clear()
            m_iTracedateiLaenge = 0
        Finally
            If bUpdate Then oLogListView.EndUpdate()
            ' The reader is closed before the stream it wraps, and each is closed only if it was
            ' created.
            If frTextDatei IsNot Nothing Then frTextDatei.Close()
            If fsTextDatei IsNot Nothing Then fsTextDatei.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same thread handling as AnzeigeLogAktualisieren, applied to the mirror log.
    ''' </summary>
    Private Sub AnzeigeSpiegelungenLogAktualisieren()
        If InvokeRequired Then
            Invoke(New MethodInvoker(AddressOf _AnzeigeSpiegelungenLogAktualisieren))
        Else
            _AnzeigeSpiegelungenLogAktualisieren()
        End If
    End Sub

    ''' <summary>
    ''' Works like _AnzeigeLogAktualisieren on the mirror log file, with its own offset field, with
    ''' one difference: two fields are enough and every entry is given the normal type.
    ''' </summary>
    Private Sub _AnzeigeSpiegelungenLogAktualisieren()

        Dim fsTextDatei As FileStream = Nothing
        Dim frTextDatei As StreamReader = Nothing
        Dim bUpdate As Boolean = False
        Dim sTraceZeile As String
        Dim sZeilenParts() As String
        Dim oTracedateiInfo As FileInfo

        Try
            oTracedateiInfo = New FileInfo(m_oController.sSpiegelungenLogDatei)
            fsTextDatei = New FileStream(m_oController.sSpiegelungenLogDatei, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
            frTextDatei = New StreamReader(fsTextDatei)
            ' A stored offset of 0 or a file shorter than that offset both cause a full reread
            ' after clearing the view.
            If oTracedateiInfo.Length >= m_iSpiegelungenTracedateiLaenge And m_iSpiegelungenTracedateiLaenge <> 0 Then
                ' Datei ist gewachsen, neuer Output angehängt
                frTextDatei.BaseStream.Seek(m_iSpiegelungenTracedateiLaenge, SeekOrigin.Begin)
            Else
                ' Datei wurde neu geschrieben
                oMirrorLogListView.Items.Clear()
            End If

            ' Stored before reading and replaced by the stream position afterwards, as in the
            ' trace log reader.
            m_iSpiegelungenTracedateiLaenge = oTracedateiInfo.Length
            oMirrorLogListView.BeginUpdate()
            bUpdate = True

            ' Zwischen zwei Ausführungen wird die Tracedatei komplett gelöscht
            ' Während einem Lauf ist das nicht der Fall
            While frTextDatei.Peek() = 0
                frTextDatei.Read()
            End While
            sTraceZeile = frTextDatei.ReadLine()
            Do Until sTraceZeile = ""
                sZeilenParts = sTraceZeile.Split("|"c)
                ' Only the first two fields are used; a third field, if present, is ignored, and
                ' the type is always etNormal.
                If sZeilenParts.Length >= 2 Then
                    oMirrorLogListView.NeuerEintrag(New LogEintrag(sZeilenParts(0), sZeilenParts(1), LogEintrag.LogEintragTyp.etNormal), False)
                Else
                    ' Rückwärtskompatibilität
                    oMirrorLogListView.NeuerEintrag(New LogEintrag("", sTraceZeile, LogEintrag.LogEintragTyp.etNormal), False)
                End If
                sTraceZeile = frTextDatei.ReadLine()
            Loop
            m_iSpiegelungenTracedateiLaenge = fsTextDatei.Position
            oMirrorLogListView.LetztesElementSichtbar()
        Catch ioError As IOException
            ' On an IOException the view is emptied and the offset is reset to 0, so the next
            ' refresh starts from byte 0.
            oMirrorLogListView.Items.Clear()
            m_iSpiegelungenTracedateiLaenge = 0
        Finally
            If bUpdate Then oMirrorLogListView.EndUpdate()
            If frTextDatei IsNot Nothing Then frTextDatei.Close()
            If fsTextDatei IsNot Nothing Then fsTextDatei.Close()
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub btnEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Shows the new job list, then writes the count to the info panel, using the singular resource
    ''' text when there is exactly one job. Example: 3 jobs use the "Jobs" text with "3".
    ''' </summary>
    Private Sub m_oAppController_JobListeGeaendert(ByVal oJobs As BakBot.Allgemein.Jobs) Handles m_oAppController.JobListeGeaendert
        oJobsListView.Anzeigen(oJobs)
        Dim sText As String
        If oJobs.Count = 1 Then
            sText = String.Format(ResString("Job"), 1)
        Else
            sText = String.Format(ResString("Jobs"), oJobs.Count.ToString())
        End If
        pnlInfo.Text = sText
        ' Called after the list is shown, so the menus can reflect the new job count.
        MenuesVerwalten()
    End Sub

    ''' <summary>
    ''' Throws a DirectoryNotFoundException on every call; like btnEnde_Click, it has no Handles
    ''' clause.
    ''' </summary>
    Private Sub btnException_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Throw New IO.DirectoryNotFoundException()
    End Sub

    Private Sub m_oAppController_AktuellerJobGewechselt(ByVal oJob As BakBot.Allgemein.Job) Handles m_oAppController.AktuellerJobGewechselt
        ' No current job resets the form through Initialisieren; otherwise the job tabs are
        ' enabled, the job is selected in the list and its data is copied into the controls.
        If oJob Is Nothing Then
            Initialisieren()
        Else
            tabJob.Enabled = True
            oJobsListView.JobAuswaehlen(oJob)
            Transfer(oJob, modConst.FormularTransferModus.SpeicherInFormular)
        End If
        ' Runs in both cases, after the form's state has changed.
        MenuesVerwalten()
        SpiegelQuellenVorschlaegeAktualisieren()
    End Sub

    ''' <summary>
    ''' As shown, it returns True on every call and does not look at any control.
    ''' </summary>
    Public Function PruefeEingaben() As Boolean
        Dim bRC As Boolean = True
        Return bRC
    End Function

End Class
