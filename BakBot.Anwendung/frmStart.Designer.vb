Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.Hauptmenue = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuDatei = New System.Windows.Forms.MenuItem
        Me.mnuDateiEinstellungenSpeichern = New System.Windows.Forms.MenuItem
        Me.mnuDateiLogsSaeubern = New System.Windows.Forms.MenuItem
        Me.mnuDateiBeenden = New System.Windows.Forms.MenuItem
        Me.mnuJob = New System.Windows.Forms.MenuItem
        Me.mnuJobAnlegen = New System.Windows.Forms.MenuItem
        Me.mnuJobSpeichern = New System.Windows.Forms.MenuItem
        Me.mnuJobLoeschen = New System.Windows.Forms.MenuItem
        Me.mnuJobJetztAusfuehren = New System.Windows.Forms.MenuItem
        Me.mnuDienst = New System.Windows.Forms.MenuItem
        Me.mnuDienstStarten = New System.Windows.Forms.MenuItem
        Me.mnuDienstBeenden = New System.Windows.Forms.MenuItem
        Me.mnuDienstNeuStarten = New System.Windows.Forms.MenuItem
        Me.mnuDienstKonfigurieren = New System.Windows.Forms.MenuItem
        Me.mnuCrypt = New System.Windows.Forms.MenuItem
        Me.mnuCryptEncrypt = New System.Windows.Forms.MenuItem
        Me.mnuCryptDecrypt = New System.Windows.Forms.MenuItem
        Me.mnuExtrasVorlagen = New System.Windows.Forms.MenuItem
        Me.mnuHilfe = New System.Windows.Forms.MenuItem
        Me.mnuHilfeInhalt = New System.Windows.Forms.MenuItem
        Me.mnuHilfeRegistrierung = New System.Windows.Forms.MenuItem
        Me.mnuHilfeInfo = New System.Windows.Forms.MenuItem
        Me.tbrAnwendung = New System.Windows.Forms.ToolBar
        Me.tbnSpeichern = New System.Windows.Forms.ToolBarButton
        Me.tbnJobNeu = New System.Windows.Forms.ToolBarButton
        Me.tbnVorlagen = New System.Windows.Forms.ToolBarButton
        Me.tbnJobLogLoeschen = New System.Windows.Forms.ToolBarButton
        Me.tbnVerschluesseln = New System.Windows.Forms.ToolBarButton
        Me.tbnEntschluesseln = New System.Windows.Forms.ToolBarButton
        Me.tbnSeparator1 = New System.Windows.Forms.ToolBarButton
        Me.tbnDienstStop = New System.Windows.Forms.ToolBarButton
        Me.tbnDienstStart = New System.Windows.Forms.ToolBarButton
        Me.tbnDienstNeustart = New System.Windows.Forms.ToolBarButton
        Me.tbnDienstKonfigurieren = New System.Windows.Forms.ToolBarButton
        Me.tbnSeparator2 = New System.Windows.Forms.ToolBarButton
        Me.tbnHilfe = New System.Windows.Forms.ToolBarButton
        Me.tbnHilfeInhalt = New System.Windows.Forms.ToolBarButton
        Me.imgListToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.imgListAnwendung = New System.Windows.Forms.ImageList(Me.components)
        Me.sbrAnwendung = New System.Windows.Forms.StatusBar
        Me.pnlInfo = New System.Windows.Forms.StatusBarPanel
        Me.pnlServiceStatus = New System.Windows.Forms.StatusBarPanel
        Me.pnlServiceGestartet = New System.Windows.Forms.StatusBarPanel
        Me.pnlServiceGestoppt = New System.Windows.Forms.StatusBarPanel
        Me.pnlServiceNichtInstalliert = New System.Windows.Forms.StatusBarPanel
        Me.pnlServiceUnbekannt = New System.Windows.Forms.StatusBarPanel
        Me.pnlServiceStarttyp = New System.Windows.Forms.StatusBarPanel
        Me.pnlStarttypManuell = New System.Windows.Forms.StatusBarPanel
        Me.pnlStarttypAuto = New System.Windows.Forms.StatusBarPanel
        Me.pnlStarttypGesperrt = New System.Windows.Forms.StatusBarPanel
        Me.oTraceFileWatcher = New System.IO.FileSystemWatcher
        Me.tabModus = New System.Windows.Forms.TabControl
        Me.tabPageModusJobs = New System.Windows.Forms.TabPage
        Me.pnlModusJobs = New System.Windows.Forms.Panel
        Me.SplitterMitte = New System.Windows.Forms.Splitter
        Me.pnlRechts = New System.Windows.Forms.Panel
        Me.tabJob = New System.Windows.Forms.TabControl
        Me.tabPageJobDaten = New System.Windows.Forms.TabPage
        Me.grpSicherungsTyp = New System.Windows.Forms.GroupBox
        Me.rbnSicherungsTypDifferentiell = New System.Windows.Forms.RadioButton
        Me.rbnSicherungsTypInkrementell = New System.Windows.Forms.RadioButton
        Me.rbnSicherungsTypVollstaendig = New System.Windows.Forms.RadioButton
        Me.grpVerschuesselung = New System.Windows.Forms.GroupBox
        Me.chkLogdateienVerschluesseln = New System.Windows.Forms.CheckBox
        Me.btnPasswortSetzen = New System.Windows.Forms.Button
        Me.chkVerschluesselung = New System.Windows.Forms.CheckBox
        Me.grpJobDaten = New System.Windows.Forms.GroupBox
        Me.chkJobLogdatei = New System.Windows.Forms.CheckBox
        Me.btnArchivPfadVerwalten = New System.Windows.Forms.Button
        Me.lblAnzahlArchive = New System.Windows.Forms.Label
        Me.numAnzahlArchive = New System.Windows.Forms.NumericUpDown
        Me.lblArchivPfad = New System.Windows.Forms.Label
        Me.txtArchivPfad = New System.Windows.Forms.TextBox
        Me.lblJobName = New System.Windows.Forms.Label
        Me.txtJobName = New System.Windows.Forms.TextBox
        Me.grpArchivFormat = New System.Windows.Forms.GroupBox
        Me.rbnArchivFormatExtern = New System.Windows.Forms.RadioButton
        Me.rbnArchivFormat7Zip = New System.Windows.Forms.RadioButton
        Me.rbnArchivFormatZip = New System.Windows.Forms.RadioButton
        Me.txtProgramm = New System.Windows.Forms.TextBox
        Me.lblProgrammArgumente = New System.Windows.Forms.Label
        Me.txtProgrammArgumente = New System.Windows.Forms.TextBox
        Me.btnProgrammVerwalten = New System.Windows.Forms.Button
        Me.btnTest = New System.Windows.Forms.Button
        Me.chkAusgabeInDatei = New System.Windows.Forms.CheckBox
        Me.tabPageJobSicherung = New System.Windows.Forms.TabPage
        Me.pnlBackupBottom = New System.Windows.Forms.Panel
        Me.pnlAusschlussDateien = New System.Windows.Forms.Panel
        Me.pnlAusschlussTop = New System.Windows.Forms.Panel
        Me.pnlAusschlussBottom = New System.Windows.Forms.Panel
        Me.cbxAusschlussmaske = New System.Windows.Forms.ComboBox
        Me.btnMaske = New System.Windows.Forms.Button
        Me.btnAusschlussDatei = New System.Windows.Forms.Button
        Me.btnAusschlussOrdner = New System.Windows.Forms.Button
        Me.pnlDateien = New System.Windows.Forms.Panel
        Me.pnlDateienTop = New System.Windows.Forms.Panel
        Me.pnlDateienBottom = New System.Windows.Forms.Panel
        Me.btnDateiVorlage = New System.Windows.Forms.Button
        Me.btnDateiSystem = New System.Windows.Forms.Button
        Me.btnDateiDatei = New System.Windows.Forms.Button
        Me.btnDateiOrdner = New System.Windows.Forms.Button
        Me.tabPageRegistry = New System.Windows.Forms.TabPage
        Me.pnlRegistryTop = New System.Windows.Forms.Panel
        Me.pnlRegistryBottom = New System.Windows.Forms.Panel
        Me.btnRegPaketNeu = New System.Windows.Forms.Button
        Me.btnRegHinzufuegen = New System.Windows.Forms.Button
        Me.tabPageFTP = New System.Windows.Forms.TabPage
        Me.pnlFTPTop = New System.Windows.Forms.Panel
        Me.pnlFTPBottom = New System.Windows.Forms.Panel
        Me.cbxFTPAusschlussmaske = New System.Windows.Forms.ComboBox
        Me.btnFTPServerNeuFilter = New System.Windows.Forms.Button
        Me.btnFTPServerNeuDatei = New System.Windows.Forms.Button
        Me.btnFTPServerDurchsuchen = New System.Windows.Forms.Button
        Me.btnFTPServerNeu = New System.Windows.Forms.Button
        Me.tabPageJobAusfuehrung = New System.Windows.Forms.TabPage
        Me.grpAusfTyp = New System.Windows.Forms.GroupBox
        Me.rbnAusfIntervall = New System.Windows.Forms.RadioButton
        Me.rbnAusfMonat = New System.Windows.Forms.RadioButton
        Me.rbnAusfWoche = New System.Windows.Forms.RadioButton
        Me.rbnAusfTaeglich = New System.Windows.Forms.RadioButton
        Me.lblIntervalMin = New System.Windows.Forms.Label
        Me.txtAusfIntervall = New System.Windows.Forms.NumericUpDown
        Me.dtpMonatlich = New System.Windows.Forms.DateTimePicker
        Me.dtpTaeglich = New System.Windows.Forms.DateTimePicker
        Me.grpAusfuehrungAllg = New System.Windows.Forms.GroupBox
        Me.dtpAusfZeit = New System.Windows.Forms.DateTimePicker
        Me.lblAusfStart = New System.Windows.Forms.Label
        Me.dtpAusfDatum = New System.Windows.Forms.DateTimePicker
        Me.chkAusfBeimStart = New System.Windows.Forms.CheckBox
        Me.chkAusfZyklisch = New System.Windows.Forms.CheckBox
        Me.grpAusfuehrung = New System.Windows.Forms.GroupBox
        Me.chkSonntags = New System.Windows.Forms.CheckBox
        Me.dtpSonntags = New System.Windows.Forms.DateTimePicker
        Me.chkSamstags = New System.Windows.Forms.CheckBox
        Me.dtpSamstags = New System.Windows.Forms.DateTimePicker
        Me.chkFreitags = New System.Windows.Forms.CheckBox
        Me.dtpFreitags = New System.Windows.Forms.DateTimePicker
        Me.chkDonnerstags = New System.Windows.Forms.CheckBox
        Me.dtpDonnerstags = New System.Windows.Forms.DateTimePicker
        Me.chkMittwochs = New System.Windows.Forms.CheckBox
        Me.dtpMittwochs = New System.Windows.Forms.DateTimePicker
        Me.chkDienstags = New System.Windows.Forms.CheckBox
        Me.dtpDienstags = New System.Windows.Forms.DateTimePicker
        Me.chkMontags = New System.Windows.Forms.CheckBox
        Me.dtpMontags = New System.Windows.Forms.DateTimePicker
        Me.grpAusfMonat = New System.Windows.Forms.GroupBox
        Me.lstAusfMonate = New System.Windows.Forms.CheckedListBox
        Me.tabPageJobOptionen = New System.Windows.Forms.TabPage
        Me.grpJobOptionen = New System.Windows.Forms.GroupBox
        Me.btnJobFTPServer = New System.Windows.Forms.Button
        Me.chkStandardFTPBenutzen = New System.Windows.Forms.CheckBox
        Me.chkBenachrichtigungErfolg = New System.Windows.Forms.CheckBox
        Me.chkBenachrichtigungFehler = New System.Windows.Forms.CheckBox
        Me.chkArchivAnFTP = New System.Windows.Forms.CheckBox
        Me.chkArchivSenden = New System.Windows.Forms.CheckBox
        Me.grpArchivierung = New System.Windows.Forms.GroupBox
        Me.chkArchivbitLoeschen = New System.Windows.Forms.CheckBox
        Me.chkExklusivOeffnen = New System.Windows.Forms.CheckBox
        Me.chkGespDateienUeberspringen = New System.Windows.Forms.CheckBox
        Me.lblPasswortArchiv = New System.Windows.Forms.Label
        Me.txtPasswortArchiv = New System.Windows.Forms.TextBox
        Me.chkMitUnterverzeichnissen = New System.Windows.Forms.CheckBox
        Me.grpOptionen7Zip = New System.Windows.Forms.GroupBox
        Me.lblKompressionsLevel7Zip = New System.Windows.Forms.Label
        Me.cbx7ZipLevel = New System.Windows.Forms.ComboBox
        Me.grpOptionenZip = New System.Windows.Forms.GroupBox
        Me.lblBytes = New System.Windows.Forms.Label
        Me.cbxSplitSize = New System.Windows.Forms.ComboBox
        Me.chkArchivSplitten = New System.Windows.Forms.CheckBox
        Me.lblKompressionsLevelZip = New System.Windows.Forms.Label
        Me.chkDeflate64 = New System.Windows.Forms.CheckBox
        Me.cbxZipLevel = New System.Windows.Forms.ComboBox
        Me.txtSplitGroesse = New System.Windows.Forms.NumericUpDown
        Me.pnlLinks = New System.Windows.Forms.Panel
        Me.tabPageModusBenachrichtigung = New System.Windows.Forms.TabPage
        Me.grpDienst = New System.Windows.Forms.GroupBox
        Me.lblAktIntervall = New System.Windows.Forms.Label
        Me.txtAktIntervall = New System.Windows.Forms.NumericUpDown
        Me.txtDienstStartArt = New System.Windows.Forms.TextBox
        Me.txtDienstKonto = New System.Windows.Forms.TextBox
        Me.btnDienstKonfigurieren = New System.Windows.Forms.Button
        Me.lblDienstStartArtL = New System.Windows.Forms.Label
        Me.lblDienstKontoL = New System.Windows.Forms.Label
        Me.grpFTP = New System.Windows.Forms.GroupBox
        Me.btnFTPTest = New System.Windows.Forms.Button
        Me.chkFTPPassiv = New System.Windows.Forms.CheckBox
        Me.lblFTPPause = New System.Windows.Forms.Label
        Me.txtFTPPause = New System.Windows.Forms.NumericUpDown
        Me.lblFTPVersuche = New System.Windows.Forms.Label
        Me.txtFTPVersuche = New System.Windows.Forms.NumericUpDown
        Me.lblFTPOrdner = New System.Windows.Forms.Label
        Me.txtFTPOrdner = New System.Windows.Forms.TextBox
        Me.lblFTPPasswort = New System.Windows.Forms.Label
        Me.txtFTPPasswort = New System.Windows.Forms.TextBox
        Me.lblFTPBenutzer = New System.Windows.Forms.Label
        Me.txtFTPBenutzer = New System.Windows.Forms.TextBox
        Me.lblFTPServer = New System.Windows.Forms.Label
        Me.txtFTPServer = New System.Windows.Forms.TextBox
        Me.txtFTPPort = New System.Windows.Forms.NumericUpDown
        Me.grpStatusServer = New System.Windows.Forms.GroupBox
        Me.chkStatusServer = New System.Windows.Forms.CheckBox
        Me.lblHttpPort = New System.Windows.Forms.Label
        Me.txtHttpPort = New System.Windows.Forms.NumericUpDown
        Me.grpBenExtern = New System.Windows.Forms.GroupBox
        Me.oTabExternesProgramm = New System.Windows.Forms.TabControl
        Me.tabExtNachher = New System.Windows.Forms.TabPage
        Me.chkBenExternVorTransfer = New System.Windows.Forms.CheckBox
        Me.lblBenExtName = New System.Windows.Forms.Label
        Me.chkBenExtern = New System.Windows.Forms.CheckBox
        Me.txtBenExtProgramm = New System.Windows.Forms.TextBox
        Me.btnAuswahlBenExt = New System.Windows.Forms.Button
        Me.lblBenExtParam = New System.Windows.Forms.Label
        Me.txtBenExtParameter = New System.Windows.Forms.TextBox
        Me.tabExtVorher = New System.Windows.Forms.TabPage
        Me.lblBenExtNameVor = New System.Windows.Forms.Label
        Me.chkBenExternVor = New System.Windows.Forms.CheckBox
        Me.txtBenExtProgrammVor = New System.Windows.Forms.TextBox
        Me.btnAuswahlBenExtVor = New System.Windows.Forms.Button
        Me.lblBenExtParamVor = New System.Windows.Forms.Label
        Me.txtBenExtParameterVor = New System.Windows.Forms.TextBox
        Me.grpSpiegelungen = New System.Windows.Forms.GroupBox
        Me.chkBenachrichtigungLogfiles = New System.Windows.Forms.CheckBox
        Me.lblBenachrichtigungPause = New System.Windows.Forms.Label
        Me.txtBenachrichtigungPause = New System.Windows.Forms.NumericUpDown
        Me.lblBenachrichtigungVersuche = New System.Windows.Forms.Label
        Me.txtBenachrichtigungVersuche = New System.Windows.Forms.NumericUpDown
        Me.txtSMTPPort = New System.Windows.Forms.NumericUpDown
        Me.lblSMTPPasswort = New System.Windows.Forms.Label
        Me.txtSMTPPasswort = New System.Windows.Forms.TextBox
        Me.lblSMTPKonto = New System.Windows.Forms.Label
        Me.txtSMTPKonto = New System.Windows.Forms.TextBox
        Me.lblBenachrichtigungEmpfaenger = New System.Windows.Forms.Label
        Me.lblBenachrichtigungAbsender = New System.Windows.Forms.Label
        Me.lblBenachrichtigungServer = New System.Windows.Forms.Label
        Me.txtBenachrichtigungEmpfaenger = New System.Windows.Forms.TextBox
        Me.txtBenachrichtigungAbsender = New System.Windows.Forms.TextBox
        Me.txtBenachrichtigungServer = New System.Windows.Forms.TextBox
        Me.btnBenachrichtigungTest = New System.Windows.Forms.Button
        Me.tabPageModusSpiegel = New System.Windows.Forms.TabPage
        Me.pnlMirrorBottom = New System.Windows.Forms.Panel
        Me.tabMirrorView = New System.Windows.Forms.TabControl
        Me.tabPageMirrorViewStatus = New System.Windows.Forms.TabPage
        Me.tabPageMirrorViewLog = New System.Windows.Forms.TabPage
        Me.SplitterMirrorInner = New System.Windows.Forms.Splitter
        Me.pnlMirrorInnerTop = New System.Windows.Forms.Panel
        Me.grpMirrorsRight = New System.Windows.Forms.GroupBox
        Me.pnlMirrorsRightTop = New System.Windows.Forms.Panel
        Me.pnlMirrorsRightBottom = New System.Windows.Forms.Panel
        Me.btnSpiegelOrdnerHinzufuegen = New System.Windows.Forms.Button
        Me.txtSpiegelOrdner = New System.Windows.Forms.TextBox
        Me.btnSpiegelOrdnerSuchen = New System.Windows.Forms.Button
        Me.SplitterMirrors = New System.Windows.Forms.Splitter
        Me.grpMirrorsLeft = New System.Windows.Forms.GroupBox
        Me.pnlMirrorsLeftTop = New System.Windows.Forms.Panel
        Me.pnlMirrorsLeftBottom = New System.Windows.Forms.Panel
        Me.cbxSpiegelQuelle = New System.Windows.Forms.ComboBox
        Me.btnSpiegelQuelleSuchen = New System.Windows.Forms.Button
        Me.btnSpiegelungHinzufuegen = New System.Windows.Forms.Button
        Me.pnlMirrorTop = New System.Windows.Forms.Panel
        Me.grpMirrorSettings = New System.Windows.Forms.GroupBox
        Me.TestMirrorButton = New System.Windows.Forms.Button
        Me.chkSpiegelungLog = New System.Windows.Forms.CheckBox
        Me.chkSpiegelungAuto = New System.Windows.Forms.CheckBox
        Me.lblMinutes = New System.Windows.Forms.Label
        Me.chkSpiegelzielBelassen = New System.Windows.Forms.CheckBox
        Me.btnSpiegelungDurchfuehren = New System.Windows.Forms.Button
        Me.numSpiegelungIntervall = New System.Windows.Forms.NumericUpDown
        Me.tabPageModusStatus = New System.Windows.Forms.TabPage
        Me.tabPageModusTrace = New System.Windows.Forms.TabPage
        Me.oHelpProvider = New System.Windows.Forms.HelpProvider
        Me.oAusschlussdateienLV = New BakBot.Anwendung.DateienListView
        Me.oSicherungsdateienLV = New BakBot.Anwendung.DateienListView
        Me.oRegistryTreeView = New BakBot.Anwendung.RegistryPaketeTreeView
        Me.oFTPPaketeTreeView = New BakBot.Anwendung.FTPPaketeTreeView
        Me.oJobsListView = New BakBot.Anwendung.JobsListView
        Me.oSpiegelungenStatusListView = New BakBot.Anwendung.SpiegelungenStatusListView(Me.components)
        Me.oMirrorLogListView = New BakBot.Anwendung.LogListView(Me.components)
        Me.oSpiegelOrdnerListView = New BakBot.Anwendung.SpiegelOrdnerListView(Me.components)
        Me.oSpiegelQuellenListView = New BakBot.Anwendung.SpiegelQuellenListView(Me.components)
        Me.oJobStatusListView = New BakBot.Anwendung.JobStatusListView(Me.components)
        Me.oLogListView = New BakBot.Anwendung.LogListView(Me.components)
        CType(Me.pnlInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlServiceStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlServiceGestartet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlServiceGestoppt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlServiceNichtInstalliert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlServiceUnbekannt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlServiceStarttyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStarttypManuell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStarttypAuto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStarttypGesperrt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.oTraceFileWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabModus.SuspendLayout()
        Me.tabPageModusJobs.SuspendLayout()
        Me.pnlModusJobs.SuspendLayout()
        Me.pnlRechts.SuspendLayout()
        Me.tabJob.SuspendLayout()
        Me.tabPageJobDaten.SuspendLayout()
        Me.grpSicherungsTyp.SuspendLayout()
        Me.grpVerschuesselung.SuspendLayout()
        Me.grpJobDaten.SuspendLayout()
        CType(Me.numAnzahlArchive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpArchivFormat.SuspendLayout()
        Me.tabPageJobSicherung.SuspendLayout()
        Me.pnlBackupBottom.SuspendLayout()
        Me.pnlAusschlussDateien.SuspendLayout()
        Me.pnlAusschlussTop.SuspendLayout()
        Me.pnlAusschlussBottom.SuspendLayout()
        Me.pnlDateien.SuspendLayout()
        Me.pnlDateienTop.SuspendLayout()
        Me.pnlDateienBottom.SuspendLayout()
        Me.tabPageRegistry.SuspendLayout()
        Me.pnlRegistryTop.SuspendLayout()
        Me.pnlRegistryBottom.SuspendLayout()
        Me.tabPageFTP.SuspendLayout()
        Me.pnlFTPTop.SuspendLayout()
        Me.pnlFTPBottom.SuspendLayout()
        Me.tabPageJobAusfuehrung.SuspendLayout()
        Me.grpAusfTyp.SuspendLayout()
        CType(Me.txtAusfIntervall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAusfuehrungAllg.SuspendLayout()
        Me.grpAusfuehrung.SuspendLayout()
        Me.grpAusfMonat.SuspendLayout()
        Me.tabPageJobOptionen.SuspendLayout()
        Me.grpJobOptionen.SuspendLayout()
        Me.grpArchivierung.SuspendLayout()
        Me.grpOptionen7Zip.SuspendLayout()
        Me.grpOptionenZip.SuspendLayout()
        CType(Me.txtSplitGroesse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLinks.SuspendLayout()
        Me.tabPageModusBenachrichtigung.SuspendLayout()
        Me.grpDienst.SuspendLayout()
        CType(Me.txtAktIntervall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFTP.SuspendLayout()
        CType(Me.txtFTPPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFTPVersuche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFTPPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStatusServer.SuspendLayout()
        CType(Me.txtHttpPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBenExtern.SuspendLayout()
        Me.oTabExternesProgramm.SuspendLayout()
        Me.tabExtNachher.SuspendLayout()
        Me.tabExtVorher.SuspendLayout()
        Me.grpSpiegelungen.SuspendLayout()
        CType(Me.txtBenachrichtigungPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBenachrichtigungVersuche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSMTPPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageModusSpiegel.SuspendLayout()
        Me.pnlMirrorBottom.SuspendLayout()
        Me.tabMirrorView.SuspendLayout()
        Me.tabPageMirrorViewStatus.SuspendLayout()
        Me.tabPageMirrorViewLog.SuspendLayout()
        Me.pnlMirrorInnerTop.SuspendLayout()
        Me.grpMirrorsRight.SuspendLayout()
        Me.pnlMirrorsRightTop.SuspendLayout()
        Me.pnlMirrorsRightBottom.SuspendLayout()
        Me.grpMirrorsLeft.SuspendLayout()
        Me.pnlMirrorsLeftTop.SuspendLayout()
        Me.pnlMirrorsLeftBottom.SuspendLayout()
        Me.pnlMirrorTop.SuspendLayout()
        Me.grpMirrorSettings.SuspendLayout()
        CType(Me.numSpiegelungIntervall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageModusStatus.SuspendLayout()
        Me.tabPageModusTrace.SuspendLayout()
        Me.SuspendLayout()
        '
        'Hauptmenue
        '
        Me.Hauptmenue.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDatei, Me.mnuJob, Me.mnuDienst, Me.mnuCrypt, Me.mnuHilfe})
        '
        'mnuDatei
        '
        Me.mnuDatei.Index = 0
        Me.mnuDatei.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDateiEinstellungenSpeichern, Me.mnuDateiLogsSaeubern, Me.mnuDateiBeenden})
        resources.ApplyResources(Me.mnuDatei, "mnuDatei")
        '
        'mnuDateiEinstellungenSpeichern
        '
        Me.mnuDateiEinstellungenSpeichern.Index = 0
        resources.ApplyResources(Me.mnuDateiEinstellungenSpeichern, "mnuDateiEinstellungenSpeichern")
        '
        'mnuDateiLogsSaeubern
        '
        Me.mnuDateiLogsSaeubern.Index = 1
        resources.ApplyResources(Me.mnuDateiLogsSaeubern, "mnuDateiLogsSaeubern")
        '
        'mnuDateiBeenden
        '
        Me.mnuDateiBeenden.Index = 2
        resources.ApplyResources(Me.mnuDateiBeenden, "mnuDateiBeenden")
        '
        'mnuJob
        '
        Me.mnuJob.Index = 1
        Me.mnuJob.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuJobAnlegen, Me.mnuJobSpeichern, Me.mnuJobLoeschen, Me.mnuJobJetztAusfuehren})
        resources.ApplyResources(Me.mnuJob, "mnuJob")
        '
        'mnuJobAnlegen
        '
        Me.mnuJobAnlegen.Index = 0
        resources.ApplyResources(Me.mnuJobAnlegen, "mnuJobAnlegen")
        '
        'mnuJobSpeichern
        '
        Me.mnuJobSpeichern.Index = 1
        resources.ApplyResources(Me.mnuJobSpeichern, "mnuJobSpeichern")
        '
        'mnuJobLoeschen
        '
        Me.mnuJobLoeschen.Index = 2
        resources.ApplyResources(Me.mnuJobLoeschen, "mnuJobLoeschen")
        '
        'mnuJobJetztAusfuehren
        '
        Me.mnuJobJetztAusfuehren.Index = 3
        resources.ApplyResources(Me.mnuJobJetztAusfuehren, "mnuJobJetztAusfuehren")
        '
        'mnuDienst
        '
        Me.mnuDienst.Index = 2
        Me.mnuDienst.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDienstStarten, Me.mnuDienstBeenden, Me.mnuDienstNeuStarten, Me.mnuDienstKonfigurieren})
        resources.ApplyResources(Me.mnuDienst, "mnuDienst")
        '
        'mnuDienstStarten
        '
        Me.mnuDienstStarten.Index = 0
        resources.ApplyResources(Me.mnuDienstStarten, "mnuDienstStarten")
        '
        'mnuDienstBeenden
        '
        Me.mnuDienstBeenden.Index = 1
        resources.ApplyResources(Me.mnuDienstBeenden, "mnuDienstBeenden")
        '
        'mnuDienstNeuStarten
        '
        Me.mnuDienstNeuStarten.Index = 2
        resources.ApplyResources(Me.mnuDienstNeuStarten, "mnuDienstNeuStarten")
        '
        'mnuDienstKonfigurieren
        '
        Me.mnuDienstKonfigurieren.Index = 3
        resources.ApplyResources(Me.mnuDienstKonfigurieren, "mnuDienstKonfigurieren")
        '
        'mnuCrypt
        '
        Me.mnuCrypt.Index = 3
        Me.mnuCrypt.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCryptEncrypt, Me.mnuCryptDecrypt, Me.mnuExtrasVorlagen})
        resources.ApplyResources(Me.mnuCrypt, "mnuCrypt")
        '
        'mnuCryptEncrypt
        '
        Me.mnuCryptEncrypt.Index = 0
        resources.ApplyResources(Me.mnuCryptEncrypt, "mnuCryptEncrypt")
        '
        'mnuCryptDecrypt
        '
        Me.mnuCryptDecrypt.Index = 1
        resources.ApplyResources(Me.mnuCryptDecrypt, "mnuCryptDecrypt")
        '
        'mnuExtrasVorlagen
        '
        Me.mnuExtrasVorlagen.Index = 2
        resources.ApplyResources(Me.mnuExtrasVorlagen, "mnuExtrasVorlagen")
        '
        'mnuHilfe
        '
        Me.mnuHilfe.Index = 4
        Me.mnuHilfe.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHilfeInhalt, Me.mnuHilfeRegistrierung, Me.mnuHilfeInfo})
        resources.ApplyResources(Me.mnuHilfe, "mnuHilfe")
        '
        'mnuHilfeInhalt
        '
        Me.mnuHilfeInhalt.Index = 0
        resources.ApplyResources(Me.mnuHilfeInhalt, "mnuHilfeInhalt")
        '
        'mnuHilfeRegistrierung
        '
        Me.mnuHilfeRegistrierung.Index = 1
        resources.ApplyResources(Me.mnuHilfeRegistrierung, "mnuHilfeRegistrierung")
        '
        'mnuHilfeInfo
        '
        Me.mnuHilfeInfo.Index = 2
        resources.ApplyResources(Me.mnuHilfeInfo, "mnuHilfeInfo")
        '
        'tbrAnwendung
        '
        resources.ApplyResources(Me.tbrAnwendung, "tbrAnwendung")
        Me.tbrAnwendung.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbnSpeichern, Me.tbnJobNeu, Me.tbnVorlagen, Me.tbnJobLogLoeschen, Me.tbnVerschluesseln, Me.tbnEntschluesseln, Me.tbnSeparator1, Me.tbnDienstStop, Me.tbnDienstStart, Me.tbnDienstNeustart, Me.tbnDienstKonfigurieren, Me.tbnSeparator2, Me.tbnHilfe, Me.tbnHilfeInhalt})
        Me.tbrAnwendung.ImageList = Me.imgListToolbar
        Me.tbrAnwendung.Name = "tbrAnwendung"
        Me.oHelpProvider.SetShowHelp(Me.tbrAnwendung, CType(resources.GetObject("tbrAnwendung.ShowHelp"), Boolean))
        '
        'tbnSpeichern
        '
        resources.ApplyResources(Me.tbnSpeichern, "tbnSpeichern")
        Me.tbnSpeichern.Name = "tbnSpeichern"
        '
        'tbnJobNeu
        '
        resources.ApplyResources(Me.tbnJobNeu, "tbnJobNeu")
        Me.tbnJobNeu.Name = "tbnJobNeu"
        '
        'tbnVorlagen
        '
        resources.ApplyResources(Me.tbnVorlagen, "tbnVorlagen")
        Me.tbnVorlagen.Name = "tbnVorlagen"
        '
        'tbnJobLogLoeschen
        '
        resources.ApplyResources(Me.tbnJobLogLoeschen, "tbnJobLogLoeschen")
        Me.tbnJobLogLoeschen.Name = "tbnJobLogLoeschen"
        '
        'tbnVerschluesseln
        '
        resources.ApplyResources(Me.tbnVerschluesseln, "tbnVerschluesseln")
        Me.tbnVerschluesseln.Name = "tbnVerschluesseln"
        '
        'tbnEntschluesseln
        '
        resources.ApplyResources(Me.tbnEntschluesseln, "tbnEntschluesseln")
        Me.tbnEntschluesseln.Name = "tbnEntschluesseln"
        '
        'tbnSeparator1
        '
        Me.tbnSeparator1.Name = "tbnSeparator1"
        Me.tbnSeparator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbnDienstStop
        '
        resources.ApplyResources(Me.tbnDienstStop, "tbnDienstStop")
        Me.tbnDienstStop.Name = "tbnDienstStop"
        '
        'tbnDienstStart
        '
        resources.ApplyResources(Me.tbnDienstStart, "tbnDienstStart")
        Me.tbnDienstStart.Name = "tbnDienstStart"
        '
        'tbnDienstNeustart
        '
        resources.ApplyResources(Me.tbnDienstNeustart, "tbnDienstNeustart")
        Me.tbnDienstNeustart.Name = "tbnDienstNeustart"
        '
        'tbnDienstKonfigurieren
        '
        resources.ApplyResources(Me.tbnDienstKonfigurieren, "tbnDienstKonfigurieren")
        Me.tbnDienstKonfigurieren.Name = "tbnDienstKonfigurieren"
        '
        'tbnSeparator2
        '
        Me.tbnSeparator2.Name = "tbnSeparator2"
        Me.tbnSeparator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbnHilfe
        '
        resources.ApplyResources(Me.tbnHilfe, "tbnHilfe")
        Me.tbnHilfe.Name = "tbnHilfe"
        '
        'tbnHilfeInhalt
        '
        resources.ApplyResources(Me.tbnHilfeInhalt, "tbnHilfeInhalt")
        Me.tbnHilfeInhalt.Name = "tbnHilfeInhalt"
        '
        'imgListToolbar
        '
        Me.imgListToolbar.ImageStream = CType(resources.GetObject("imgListToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListToolbar.Images.SetKeyName(0, "")
        Me.imgListToolbar.Images.SetKeyName(1, "")
        Me.imgListToolbar.Images.SetKeyName(2, "")
        Me.imgListToolbar.Images.SetKeyName(3, "")
        Me.imgListToolbar.Images.SetKeyName(4, "")
        Me.imgListToolbar.Images.SetKeyName(5, "")
        Me.imgListToolbar.Images.SetKeyName(6, "")
        Me.imgListToolbar.Images.SetKeyName(7, "")
        Me.imgListToolbar.Images.SetKeyName(8, "")
        Me.imgListToolbar.Images.SetKeyName(9, "")
        Me.imgListToolbar.Images.SetKeyName(10, "")
        Me.imgListToolbar.Images.SetKeyName(11, "")
        Me.imgListToolbar.Images.SetKeyName(12, "")
        '
        'imgListAnwendung
        '
        Me.imgListAnwendung.ImageStream = CType(resources.GetObject("imgListAnwendung.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListAnwendung.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListAnwendung.Images.SetKeyName(0, "")
        Me.imgListAnwendung.Images.SetKeyName(1, "")
        Me.imgListAnwendung.Images.SetKeyName(2, "")
        Me.imgListAnwendung.Images.SetKeyName(3, "")
        '
        'sbrAnwendung
        '
        resources.ApplyResources(Me.sbrAnwendung, "sbrAnwendung")
        Me.sbrAnwendung.Name = "sbrAnwendung"
        Me.sbrAnwendung.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInfo, Me.pnlServiceStatus, Me.pnlServiceGestartet, Me.pnlServiceGestoppt, Me.pnlServiceNichtInstalliert, Me.pnlServiceUnbekannt, Me.pnlServiceStarttyp, Me.pnlStarttypManuell, Me.pnlStarttypAuto, Me.pnlStarttypGesperrt})
        Me.oHelpProvider.SetShowHelp(Me.sbrAnwendung, CType(resources.GetObject("sbrAnwendung.ShowHelp"), Boolean))
        Me.sbrAnwendung.ShowPanels = True
        '
        'pnlInfo
        '
        resources.ApplyResources(Me.pnlInfo, "pnlInfo")
        '
        'pnlServiceStatus
        '
        resources.ApplyResources(Me.pnlServiceStatus, "pnlServiceStatus")
        '
        'pnlServiceGestartet
        '
        Me.pnlServiceGestartet.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        resources.ApplyResources(Me.pnlServiceGestartet, "pnlServiceGestartet")
        Me.pnlServiceGestartet.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        '
        'pnlServiceGestoppt
        '
        Me.pnlServiceGestoppt.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        resources.ApplyResources(Me.pnlServiceGestoppt, "pnlServiceGestoppt")
        Me.pnlServiceGestoppt.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        '
        'pnlServiceNichtInstalliert
        '
        Me.pnlServiceNichtInstalliert.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        resources.ApplyResources(Me.pnlServiceNichtInstalliert, "pnlServiceNichtInstalliert")
        Me.pnlServiceNichtInstalliert.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        '
        'pnlServiceUnbekannt
        '
        Me.pnlServiceUnbekannt.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        resources.ApplyResources(Me.pnlServiceUnbekannt, "pnlServiceUnbekannt")
        Me.pnlServiceUnbekannt.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        '
        'pnlServiceStarttyp
        '
        resources.ApplyResources(Me.pnlServiceStarttyp, "pnlServiceStarttyp")
        '
        'pnlStarttypManuell
        '
        resources.ApplyResources(Me.pnlStarttypManuell, "pnlStarttypManuell")
        '
        'pnlStarttypAuto
        '
        resources.ApplyResources(Me.pnlStarttypAuto, "pnlStarttypAuto")
        '
        'pnlStarttypGesperrt
        '
        resources.ApplyResources(Me.pnlStarttypGesperrt, "pnlStarttypGesperrt")
        '
        'oTraceFileWatcher
        '
        Me.oTraceFileWatcher.EnableRaisingEvents = True
        Me.oTraceFileWatcher.NotifyFilter = System.IO.NotifyFilters.Size
        Me.oTraceFileWatcher.SynchronizingObject = Me
        '
        'tabModus
        '
        Me.tabModus.Controls.Add(Me.tabPageModusJobs)
        Me.tabModus.Controls.Add(Me.tabPageModusBenachrichtigung)
        Me.tabModus.Controls.Add(Me.tabPageModusSpiegel)
        Me.tabModus.Controls.Add(Me.tabPageModusStatus)
        Me.tabModus.Controls.Add(Me.tabPageModusTrace)
        resources.ApplyResources(Me.tabModus, "tabModus")
        Me.tabModus.Name = "tabModus"
        Me.tabModus.SelectedIndex = 0
        Me.oHelpProvider.SetShowHelp(Me.tabModus, CType(resources.GetObject("tabModus.ShowHelp"), Boolean))
        '
        'tabPageModusJobs
        '
        Me.tabPageModusJobs.Controls.Add(Me.pnlModusJobs)
        resources.ApplyResources(Me.tabPageModusJobs, "tabPageModusJobs")
        Me.tabPageModusJobs.Name = "tabPageModusJobs"
        Me.oHelpProvider.SetShowHelp(Me.tabPageModusJobs, CType(resources.GetObject("tabPageModusJobs.ShowHelp"), Boolean))
        '
        'pnlModusJobs
        '
        Me.pnlModusJobs.Controls.Add(Me.SplitterMitte)
        Me.pnlModusJobs.Controls.Add(Me.pnlRechts)
        Me.pnlModusJobs.Controls.Add(Me.pnlLinks)
        resources.ApplyResources(Me.pnlModusJobs, "pnlModusJobs")
        Me.pnlModusJobs.Name = "pnlModusJobs"
        Me.oHelpProvider.SetShowHelp(Me.pnlModusJobs, CType(resources.GetObject("pnlModusJobs.ShowHelp"), Boolean))
        '
        'SplitterMitte
        '
        resources.ApplyResources(Me.SplitterMitte, "SplitterMitte")
        Me.SplitterMitte.Name = "SplitterMitte"
        Me.oHelpProvider.SetShowHelp(Me.SplitterMitte, CType(resources.GetObject("SplitterMitte.ShowHelp"), Boolean))
        Me.SplitterMitte.TabStop = False
        '
        'pnlRechts
        '
        Me.pnlRechts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRechts.Controls.Add(Me.tabJob)
        resources.ApplyResources(Me.pnlRechts, "pnlRechts")
        Me.pnlRechts.Name = "pnlRechts"
        Me.oHelpProvider.SetShowHelp(Me.pnlRechts, CType(resources.GetObject("pnlRechts.ShowHelp"), Boolean))
        '
        'tabJob
        '
        Me.tabJob.Controls.Add(Me.tabPageJobDaten)
        Me.tabJob.Controls.Add(Me.tabPageJobSicherung)
        Me.tabJob.Controls.Add(Me.tabPageRegistry)
        Me.tabJob.Controls.Add(Me.tabPageFTP)
        Me.tabJob.Controls.Add(Me.tabPageJobAusfuehrung)
        Me.tabJob.Controls.Add(Me.tabPageJobOptionen)
        resources.ApplyResources(Me.tabJob, "tabJob")
        Me.tabJob.Name = "tabJob"
        Me.tabJob.SelectedIndex = 0
        Me.oHelpProvider.SetShowHelp(Me.tabJob, CType(resources.GetObject("tabJob.ShowHelp"), Boolean))
        '
        'tabPageJobDaten
        '
        Me.tabPageJobDaten.Controls.Add(Me.grpSicherungsTyp)
        Me.tabPageJobDaten.Controls.Add(Me.grpVerschuesselung)
        Me.tabPageJobDaten.Controls.Add(Me.grpJobDaten)
        Me.tabPageJobDaten.Controls.Add(Me.grpArchivFormat)
        resources.ApplyResources(Me.tabPageJobDaten, "tabPageJobDaten")
        Me.tabPageJobDaten.Name = "tabPageJobDaten"
        Me.oHelpProvider.SetShowHelp(Me.tabPageJobDaten, CType(resources.GetObject("tabPageJobDaten.ShowHelp"), Boolean))
        '
        'grpSicherungsTyp
        '
        Me.grpSicherungsTyp.Controls.Add(Me.rbnSicherungsTypDifferentiell)
        Me.grpSicherungsTyp.Controls.Add(Me.rbnSicherungsTypInkrementell)
        Me.grpSicherungsTyp.Controls.Add(Me.rbnSicherungsTypVollstaendig)
        Me.grpSicherungsTyp.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpSicherungsTyp, "grpSicherungsTyp")
        Me.grpSicherungsTyp.Name = "grpSicherungsTyp"
        Me.oHelpProvider.SetShowHelp(Me.grpSicherungsTyp, CType(resources.GetObject("grpSicherungsTyp.ShowHelp"), Boolean))
        Me.grpSicherungsTyp.TabStop = False
        '
        'rbnSicherungsTypDifferentiell
        '
        resources.ApplyResources(Me.rbnSicherungsTypDifferentiell, "rbnSicherungsTypDifferentiell")
        Me.rbnSicherungsTypDifferentiell.Name = "rbnSicherungsTypDifferentiell"
        Me.oHelpProvider.SetShowHelp(Me.rbnSicherungsTypDifferentiell, CType(resources.GetObject("rbnSicherungsTypDifferentiell.ShowHelp"), Boolean))
        '
        'rbnSicherungsTypInkrementell
        '
        resources.ApplyResources(Me.rbnSicherungsTypInkrementell, "rbnSicherungsTypInkrementell")
        Me.rbnSicherungsTypInkrementell.Name = "rbnSicherungsTypInkrementell"
        Me.oHelpProvider.SetShowHelp(Me.rbnSicherungsTypInkrementell, CType(resources.GetObject("rbnSicherungsTypInkrementell.ShowHelp"), Boolean))
        '
        'rbnSicherungsTypVollstaendig
        '
        resources.ApplyResources(Me.rbnSicherungsTypVollstaendig, "rbnSicherungsTypVollstaendig")
        Me.rbnSicherungsTypVollstaendig.Name = "rbnSicherungsTypVollstaendig"
        Me.oHelpProvider.SetShowHelp(Me.rbnSicherungsTypVollstaendig, CType(resources.GetObject("rbnSicherungsTypVollstaendig.ShowHelp"), Boolean))
        '
        'grpVerschuesselung
        '
        Me.grpVerschuesselung.Controls.Add(Me.chkLogdateienVerschluesseln)
        Me.grpVerschuesselung.Controls.Add(Me.btnPasswortSetzen)
        Me.grpVerschuesselung.Controls.Add(Me.chkVerschluesselung)
        Me.grpVerschuesselung.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpVerschuesselung, "grpVerschuesselung")
        Me.grpVerschuesselung.Name = "grpVerschuesselung"
        Me.oHelpProvider.SetShowHelp(Me.grpVerschuesselung, CType(resources.GetObject("grpVerschuesselung.ShowHelp"), Boolean))
        Me.grpVerschuesselung.TabStop = False
        '
        'chkLogdateienVerschluesseln
        '
        resources.ApplyResources(Me.chkLogdateienVerschluesseln, "chkLogdateienVerschluesseln")
        Me.chkLogdateienVerschluesseln.Name = "chkLogdateienVerschluesseln"
        Me.oHelpProvider.SetShowHelp(Me.chkLogdateienVerschluesseln, CType(resources.GetObject("chkLogdateienVerschluesseln.ShowHelp"), Boolean))
        '
        'btnPasswortSetzen
        '
        resources.ApplyResources(Me.btnPasswortSetzen, "btnPasswortSetzen")
        Me.btnPasswortSetzen.Name = "btnPasswortSetzen"
        Me.oHelpProvider.SetShowHelp(Me.btnPasswortSetzen, CType(resources.GetObject("btnPasswortSetzen.ShowHelp"), Boolean))
        '
        'chkVerschluesselung
        '
        resources.ApplyResources(Me.chkVerschluesselung, "chkVerschluesselung")
        Me.chkVerschluesselung.Name = "chkVerschluesselung"
        Me.oHelpProvider.SetShowHelp(Me.chkVerschluesselung, CType(resources.GetObject("chkVerschluesselung.ShowHelp"), Boolean))
        '
        'grpJobDaten
        '
        Me.grpJobDaten.Controls.Add(Me.chkJobLogdatei)
        Me.grpJobDaten.Controls.Add(Me.btnArchivPfadVerwalten)
        Me.grpJobDaten.Controls.Add(Me.lblAnzahlArchive)
        Me.grpJobDaten.Controls.Add(Me.numAnzahlArchive)
        Me.grpJobDaten.Controls.Add(Me.lblArchivPfad)
        Me.grpJobDaten.Controls.Add(Me.txtArchivPfad)
        Me.grpJobDaten.Controls.Add(Me.lblJobName)
        Me.grpJobDaten.Controls.Add(Me.txtJobName)
        Me.grpJobDaten.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpJobDaten, "grpJobDaten")
        Me.grpJobDaten.Name = "grpJobDaten"
        Me.oHelpProvider.SetShowHelp(Me.grpJobDaten, CType(resources.GetObject("grpJobDaten.ShowHelp"), Boolean))
        Me.grpJobDaten.TabStop = False
        '
        'chkJobLogdatei
        '
        resources.ApplyResources(Me.chkJobLogdatei, "chkJobLogdatei")
        Me.chkJobLogdatei.Name = "chkJobLogdatei"
        Me.oHelpProvider.SetShowHelp(Me.chkJobLogdatei, CType(resources.GetObject("chkJobLogdatei.ShowHelp"), Boolean))
        '
        'btnArchivPfadVerwalten
        '
        resources.ApplyResources(Me.btnArchivPfadVerwalten, "btnArchivPfadVerwalten")
        Me.btnArchivPfadVerwalten.Name = "btnArchivPfadVerwalten"
        Me.oHelpProvider.SetShowHelp(Me.btnArchivPfadVerwalten, CType(resources.GetObject("btnArchivPfadVerwalten.ShowHelp"), Boolean))
        '
        'lblAnzahlArchive
        '
        Me.lblAnzahlArchive.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblAnzahlArchive, "lblAnzahlArchive")
        Me.lblAnzahlArchive.Name = "lblAnzahlArchive"
        Me.oHelpProvider.SetShowHelp(Me.lblAnzahlArchive, CType(resources.GetObject("lblAnzahlArchive.ShowHelp"), Boolean))
        '
        'numAnzahlArchive
        '
        resources.ApplyResources(Me.numAnzahlArchive, "numAnzahlArchive")
        Me.numAnzahlArchive.Name = "numAnzahlArchive"
        Me.oHelpProvider.SetShowHelp(Me.numAnzahlArchive, CType(resources.GetObject("numAnzahlArchive.ShowHelp"), Boolean))
        '
        'lblArchivPfad
        '
        Me.lblArchivPfad.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblArchivPfad, "lblArchivPfad")
        Me.lblArchivPfad.Name = "lblArchivPfad"
        Me.oHelpProvider.SetShowHelp(Me.lblArchivPfad, CType(resources.GetObject("lblArchivPfad.ShowHelp"), Boolean))
        '
        'txtArchivPfad
        '
        resources.ApplyResources(Me.txtArchivPfad, "txtArchivPfad")
        Me.txtArchivPfad.Name = "txtArchivPfad"
        Me.oHelpProvider.SetShowHelp(Me.txtArchivPfad, CType(resources.GetObject("txtArchivPfad.ShowHelp"), Boolean))
        '
        'lblJobName
        '
        Me.lblJobName.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblJobName, "lblJobName")
        Me.lblJobName.Name = "lblJobName"
        Me.oHelpProvider.SetShowHelp(Me.lblJobName, CType(resources.GetObject("lblJobName.ShowHelp"), Boolean))
        '
        'txtJobName
        '
        resources.ApplyResources(Me.txtJobName, "txtJobName")
        Me.txtJobName.Name = "txtJobName"
        Me.oHelpProvider.SetShowHelp(Me.txtJobName, CType(resources.GetObject("txtJobName.ShowHelp"), Boolean))
        '
        'grpArchivFormat
        '
        Me.grpArchivFormat.Controls.Add(Me.rbnArchivFormatExtern)
        Me.grpArchivFormat.Controls.Add(Me.rbnArchivFormat7Zip)
        Me.grpArchivFormat.Controls.Add(Me.rbnArchivFormatZip)
        Me.grpArchivFormat.Controls.Add(Me.txtProgramm)
        Me.grpArchivFormat.Controls.Add(Me.lblProgrammArgumente)
        Me.grpArchivFormat.Controls.Add(Me.txtProgrammArgumente)
        Me.grpArchivFormat.Controls.Add(Me.btnProgrammVerwalten)
        Me.grpArchivFormat.Controls.Add(Me.btnTest)
        Me.grpArchivFormat.Controls.Add(Me.chkAusgabeInDatei)
        Me.grpArchivFormat.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpArchivFormat, "grpArchivFormat")
        Me.grpArchivFormat.Name = "grpArchivFormat"
        Me.oHelpProvider.SetShowHelp(Me.grpArchivFormat, CType(resources.GetObject("grpArchivFormat.ShowHelp"), Boolean))
        Me.grpArchivFormat.TabStop = False
        '
        'rbnArchivFormatExtern
        '
        resources.ApplyResources(Me.rbnArchivFormatExtern, "rbnArchivFormatExtern")
        Me.rbnArchivFormatExtern.Name = "rbnArchivFormatExtern"
        Me.oHelpProvider.SetShowHelp(Me.rbnArchivFormatExtern, CType(resources.GetObject("rbnArchivFormatExtern.ShowHelp"), Boolean))
        '
        'rbnArchivFormat7Zip
        '
        resources.ApplyResources(Me.rbnArchivFormat7Zip, "rbnArchivFormat7Zip")
        Me.rbnArchivFormat7Zip.Name = "rbnArchivFormat7Zip"
        Me.oHelpProvider.SetShowHelp(Me.rbnArchivFormat7Zip, CType(resources.GetObject("rbnArchivFormat7Zip.ShowHelp"), Boolean))
        '
        'rbnArchivFormatZip
        '
        resources.ApplyResources(Me.rbnArchivFormatZip, "rbnArchivFormatZip")
        Me.rbnArchivFormatZip.Name = "rbnArchivFormatZip"
        Me.oHelpProvider.SetShowHelp(Me.rbnArchivFormatZip, CType(resources.GetObject("rbnArchivFormatZip.ShowHelp"), Boolean))
        '
        'txtProgramm
        '
        resources.ApplyResources(Me.txtProgramm, "txtProgramm")
        Me.txtProgramm.Name = "txtProgramm"
        Me.oHelpProvider.SetShowHelp(Me.txtProgramm, CType(resources.GetObject("txtProgramm.ShowHelp"), Boolean))
        '
        'lblProgrammArgumente
        '
        Me.lblProgrammArgumente.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblProgrammArgumente, "lblProgrammArgumente")
        Me.lblProgrammArgumente.Name = "lblProgrammArgumente"
        Me.oHelpProvider.SetShowHelp(Me.lblProgrammArgumente, CType(resources.GetObject("lblProgrammArgumente.ShowHelp"), Boolean))
        '
        'txtProgrammArgumente
        '
        resources.ApplyResources(Me.txtProgrammArgumente, "txtProgrammArgumente")
        Me.txtProgrammArgumente.Name = "txtProgrammArgumente"
        Me.oHelpProvider.SetShowHelp(Me.txtProgrammArgumente, CType(resources.GetObject("txtProgrammArgumente.ShowHelp"), Boolean))
        '
        'btnProgrammVerwalten
        '
        resources.ApplyResources(Me.btnProgrammVerwalten, "btnProgrammVerwalten")
        Me.btnProgrammVerwalten.Name = "btnProgrammVerwalten"
        Me.oHelpProvider.SetShowHelp(Me.btnProgrammVerwalten, CType(resources.GetObject("btnProgrammVerwalten.ShowHelp"), Boolean))
        '
        'btnTest
        '
        resources.ApplyResources(Me.btnTest, "btnTest")
        Me.btnTest.Name = "btnTest"
        Me.oHelpProvider.SetShowHelp(Me.btnTest, CType(resources.GetObject("btnTest.ShowHelp"), Boolean))
        '
        'chkAusgabeInDatei
        '
        resources.ApplyResources(Me.chkAusgabeInDatei, "chkAusgabeInDatei")
        Me.chkAusgabeInDatei.Name = "chkAusgabeInDatei"
        Me.oHelpProvider.SetShowHelp(Me.chkAusgabeInDatei, CType(resources.GetObject("chkAusgabeInDatei.ShowHelp"), Boolean))
        '
        'tabPageJobSicherung
        '
        Me.tabPageJobSicherung.Controls.Add(Me.pnlBackupBottom)
        resources.ApplyResources(Me.tabPageJobSicherung, "tabPageJobSicherung")
        Me.tabPageJobSicherung.Name = "tabPageJobSicherung"
        Me.oHelpProvider.SetShowHelp(Me.tabPageJobSicherung, CType(resources.GetObject("tabPageJobSicherung.ShowHelp"), Boolean))
        '
        'pnlBackupBottom
        '
        Me.pnlBackupBottom.Controls.Add(Me.pnlAusschlussDateien)
        Me.pnlBackupBottom.Controls.Add(Me.pnlDateien)
        resources.ApplyResources(Me.pnlBackupBottom, "pnlBackupBottom")
        Me.pnlBackupBottom.Name = "pnlBackupBottom"
        Me.oHelpProvider.SetShowHelp(Me.pnlBackupBottom, CType(resources.GetObject("pnlBackupBottom.ShowHelp"), Boolean))
        '
        'pnlAusschlussDateien
        '
        Me.pnlAusschlussDateien.Controls.Add(Me.pnlAusschlussTop)
        Me.pnlAusschlussDateien.Controls.Add(Me.pnlAusschlussBottom)
        resources.ApplyResources(Me.pnlAusschlussDateien, "pnlAusschlussDateien")
        Me.pnlAusschlussDateien.Name = "pnlAusschlussDateien"
        Me.oHelpProvider.SetShowHelp(Me.pnlAusschlussDateien, CType(resources.GetObject("pnlAusschlussDateien.ShowHelp"), Boolean))
        '
        'pnlAusschlussTop
        '
        Me.pnlAusschlussTop.Controls.Add(Me.oAusschlussdateienLV)
        resources.ApplyResources(Me.pnlAusschlussTop, "pnlAusschlussTop")
        Me.pnlAusschlussTop.Name = "pnlAusschlussTop"
        Me.oHelpProvider.SetShowHelp(Me.pnlAusschlussTop, CType(resources.GetObject("pnlAusschlussTop.ShowHelp"), Boolean))
        '
        'pnlAusschlussBottom
        '
        Me.pnlAusschlussBottom.Controls.Add(Me.cbxAusschlussmaske)
        Me.pnlAusschlussBottom.Controls.Add(Me.btnMaske)
        Me.pnlAusschlussBottom.Controls.Add(Me.btnAusschlussDatei)
        Me.pnlAusschlussBottom.Controls.Add(Me.btnAusschlussOrdner)
        resources.ApplyResources(Me.pnlAusschlussBottom, "pnlAusschlussBottom")
        Me.pnlAusschlussBottom.Name = "pnlAusschlussBottom"
        Me.oHelpProvider.SetShowHelp(Me.pnlAusschlussBottom, CType(resources.GetObject("pnlAusschlussBottom.ShowHelp"), Boolean))
        '
        'cbxAusschlussmaske
        '
        resources.ApplyResources(Me.cbxAusschlussmaske, "cbxAusschlussmaske")
        Me.cbxAusschlussmaske.Name = "cbxAusschlussmaske"
        Me.oHelpProvider.SetShowHelp(Me.cbxAusschlussmaske, CType(resources.GetObject("cbxAusschlussmaske.ShowHelp"), Boolean))
        '
        'btnMaske
        '
        resources.ApplyResources(Me.btnMaske, "btnMaske")
        Me.btnMaske.Name = "btnMaske"
        Me.oHelpProvider.SetShowHelp(Me.btnMaske, CType(resources.GetObject("btnMaske.ShowHelp"), Boolean))
        '
        'btnAusschlussDatei
        '
        resources.ApplyResources(Me.btnAusschlussDatei, "btnAusschlussDatei")
        Me.btnAusschlussDatei.Name = "btnAusschlussDatei"
        Me.oHelpProvider.SetShowHelp(Me.btnAusschlussDatei, CType(resources.GetObject("btnAusschlussDatei.ShowHelp"), Boolean))
        '
        'btnAusschlussOrdner
        '
        resources.ApplyResources(Me.btnAusschlussOrdner, "btnAusschlussOrdner")
        Me.btnAusschlussOrdner.Name = "btnAusschlussOrdner"
        Me.oHelpProvider.SetShowHelp(Me.btnAusschlussOrdner, CType(resources.GetObject("btnAusschlussOrdner.ShowHelp"), Boolean))
        '
        'pnlDateien
        '
        Me.pnlDateien.Controls.Add(Me.pnlDateienTop)
        Me.pnlDateien.Controls.Add(Me.pnlDateienBottom)
        resources.ApplyResources(Me.pnlDateien, "pnlDateien")
        Me.pnlDateien.Name = "pnlDateien"
        Me.oHelpProvider.SetShowHelp(Me.pnlDateien, CType(resources.GetObject("pnlDateien.ShowHelp"), Boolean))
        '
        'pnlDateienTop
        '
        Me.pnlDateienTop.Controls.Add(Me.oSicherungsdateienLV)
        resources.ApplyResources(Me.pnlDateienTop, "pnlDateienTop")
        Me.pnlDateienTop.Name = "pnlDateienTop"
        Me.oHelpProvider.SetShowHelp(Me.pnlDateienTop, CType(resources.GetObject("pnlDateienTop.ShowHelp"), Boolean))
        '
        'pnlDateienBottom
        '
        Me.pnlDateienBottom.Controls.Add(Me.btnDateiVorlage)
        Me.pnlDateienBottom.Controls.Add(Me.btnDateiSystem)
        Me.pnlDateienBottom.Controls.Add(Me.btnDateiDatei)
        Me.pnlDateienBottom.Controls.Add(Me.btnDateiOrdner)
        resources.ApplyResources(Me.pnlDateienBottom, "pnlDateienBottom")
        Me.pnlDateienBottom.Name = "pnlDateienBottom"
        Me.oHelpProvider.SetShowHelp(Me.pnlDateienBottom, CType(resources.GetObject("pnlDateienBottom.ShowHelp"), Boolean))
        '
        'btnDateiVorlage
        '
        resources.ApplyResources(Me.btnDateiVorlage, "btnDateiVorlage")
        Me.btnDateiVorlage.Name = "btnDateiVorlage"
        Me.oHelpProvider.SetShowHelp(Me.btnDateiVorlage, CType(resources.GetObject("btnDateiVorlage.ShowHelp"), Boolean))
        '
        'btnDateiSystem
        '
        resources.ApplyResources(Me.btnDateiSystem, "btnDateiSystem")
        Me.btnDateiSystem.Name = "btnDateiSystem"
        Me.oHelpProvider.SetShowHelp(Me.btnDateiSystem, CType(resources.GetObject("btnDateiSystem.ShowHelp"), Boolean))
        '
        'btnDateiDatei
        '
        resources.ApplyResources(Me.btnDateiDatei, "btnDateiDatei")
        Me.btnDateiDatei.Name = "btnDateiDatei"
        Me.oHelpProvider.SetShowHelp(Me.btnDateiDatei, CType(resources.GetObject("btnDateiDatei.ShowHelp"), Boolean))
        '
        'btnDateiOrdner
        '
        resources.ApplyResources(Me.btnDateiOrdner, "btnDateiOrdner")
        Me.btnDateiOrdner.Name = "btnDateiOrdner"
        Me.oHelpProvider.SetShowHelp(Me.btnDateiOrdner, CType(resources.GetObject("btnDateiOrdner.ShowHelp"), Boolean))
        '
        'tabPageRegistry
        '
        Me.tabPageRegistry.Controls.Add(Me.pnlRegistryTop)
        Me.tabPageRegistry.Controls.Add(Me.pnlRegistryBottom)
        resources.ApplyResources(Me.tabPageRegistry, "tabPageRegistry")
        Me.tabPageRegistry.Name = "tabPageRegistry"
        Me.oHelpProvider.SetShowHelp(Me.tabPageRegistry, CType(resources.GetObject("tabPageRegistry.ShowHelp"), Boolean))
        '
        'pnlRegistryTop
        '
        Me.pnlRegistryTop.Controls.Add(Me.oRegistryTreeView)
        resources.ApplyResources(Me.pnlRegistryTop, "pnlRegistryTop")
        Me.pnlRegistryTop.Name = "pnlRegistryTop"
        Me.oHelpProvider.SetShowHelp(Me.pnlRegistryTop, CType(resources.GetObject("pnlRegistryTop.ShowHelp"), Boolean))
        '
        'pnlRegistryBottom
        '
        Me.pnlRegistryBottom.Controls.Add(Me.btnRegPaketNeu)
        Me.pnlRegistryBottom.Controls.Add(Me.btnRegHinzufuegen)
        resources.ApplyResources(Me.pnlRegistryBottom, "pnlRegistryBottom")
        Me.pnlRegistryBottom.Name = "pnlRegistryBottom"
        Me.oHelpProvider.SetShowHelp(Me.pnlRegistryBottom, CType(resources.GetObject("pnlRegistryBottom.ShowHelp"), Boolean))
        '
        'btnRegPaketNeu
        '
        resources.ApplyResources(Me.btnRegPaketNeu, "btnRegPaketNeu")
        Me.btnRegPaketNeu.Name = "btnRegPaketNeu"
        Me.oHelpProvider.SetShowHelp(Me.btnRegPaketNeu, CType(resources.GetObject("btnRegPaketNeu.ShowHelp"), Boolean))
        '
        'btnRegHinzufuegen
        '
        resources.ApplyResources(Me.btnRegHinzufuegen, "btnRegHinzufuegen")
        Me.btnRegHinzufuegen.Name = "btnRegHinzufuegen"
        Me.oHelpProvider.SetShowHelp(Me.btnRegHinzufuegen, CType(resources.GetObject("btnRegHinzufuegen.ShowHelp"), Boolean))
        '
        'tabPageFTP
        '
        Me.tabPageFTP.Controls.Add(Me.pnlFTPTop)
        Me.tabPageFTP.Controls.Add(Me.pnlFTPBottom)
        resources.ApplyResources(Me.tabPageFTP, "tabPageFTP")
        Me.tabPageFTP.Name = "tabPageFTP"
        Me.oHelpProvider.SetShowHelp(Me.tabPageFTP, CType(resources.GetObject("tabPageFTP.ShowHelp"), Boolean))
        '
        'pnlFTPTop
        '
        Me.pnlFTPTop.Controls.Add(Me.oFTPPaketeTreeView)
        resources.ApplyResources(Me.pnlFTPTop, "pnlFTPTop")
        Me.pnlFTPTop.Name = "pnlFTPTop"
        Me.oHelpProvider.SetShowHelp(Me.pnlFTPTop, CType(resources.GetObject("pnlFTPTop.ShowHelp"), Boolean))
        '
        'pnlFTPBottom
        '
        Me.pnlFTPBottom.Controls.Add(Me.cbxFTPAusschlussmaske)
        Me.pnlFTPBottom.Controls.Add(Me.btnFTPServerNeuFilter)
        Me.pnlFTPBottom.Controls.Add(Me.btnFTPServerNeuDatei)
        Me.pnlFTPBottom.Controls.Add(Me.btnFTPServerDurchsuchen)
        Me.pnlFTPBottom.Controls.Add(Me.btnFTPServerNeu)
        resources.ApplyResources(Me.pnlFTPBottom, "pnlFTPBottom")
        Me.pnlFTPBottom.Name = "pnlFTPBottom"
        Me.oHelpProvider.SetShowHelp(Me.pnlFTPBottom, CType(resources.GetObject("pnlFTPBottom.ShowHelp"), Boolean))
        '
        'cbxFTPAusschlussmaske
        '
        resources.ApplyResources(Me.cbxFTPAusschlussmaske, "cbxFTPAusschlussmaske")
        Me.cbxFTPAusschlussmaske.Name = "cbxFTPAusschlussmaske"
        Me.oHelpProvider.SetShowHelp(Me.cbxFTPAusschlussmaske, CType(resources.GetObject("cbxFTPAusschlussmaske.ShowHelp"), Boolean))
        '
        'btnFTPServerNeuFilter
        '
        resources.ApplyResources(Me.btnFTPServerNeuFilter, "btnFTPServerNeuFilter")
        Me.btnFTPServerNeuFilter.Name = "btnFTPServerNeuFilter"
        Me.oHelpProvider.SetShowHelp(Me.btnFTPServerNeuFilter, CType(resources.GetObject("btnFTPServerNeuFilter.ShowHelp"), Boolean))
        '
        'btnFTPServerNeuDatei
        '
        resources.ApplyResources(Me.btnFTPServerNeuDatei, "btnFTPServerNeuDatei")
        Me.btnFTPServerNeuDatei.Name = "btnFTPServerNeuDatei"
        Me.oHelpProvider.SetShowHelp(Me.btnFTPServerNeuDatei, CType(resources.GetObject("btnFTPServerNeuDatei.ShowHelp"), Boolean))
        '
        'btnFTPServerDurchsuchen
        '
        resources.ApplyResources(Me.btnFTPServerDurchsuchen, "btnFTPServerDurchsuchen")
        Me.btnFTPServerDurchsuchen.Name = "btnFTPServerDurchsuchen"
        Me.oHelpProvider.SetShowHelp(Me.btnFTPServerDurchsuchen, CType(resources.GetObject("btnFTPServerDurchsuchen.ShowHelp"), Boolean))
        '
        'btnFTPServerNeu
        '
        resources.ApplyResources(Me.btnFTPServerNeu, "btnFTPServerNeu")
        Me.btnFTPServerNeu.Name = "btnFTPServerNeu"
        Me.oHelpProvider.SetShowHelp(Me.btnFTPServerNeu, CType(resources.GetObject("btnFTPServerNeu.ShowHelp"), Boolean))
        '
        'tabPageJobAusfuehrung
        '
        Me.tabPageJobAusfuehrung.Controls.Add(Me.grpAusfTyp)
        Me.tabPageJobAusfuehrung.Controls.Add(Me.grpAusfuehrungAllg)
        Me.tabPageJobAusfuehrung.Controls.Add(Me.grpAusfuehrung)
        Me.tabPageJobAusfuehrung.Controls.Add(Me.grpAusfMonat)
        resources.ApplyResources(Me.tabPageJobAusfuehrung, "tabPageJobAusfuehrung")
        Me.tabPageJobAusfuehrung.Name = "tabPageJobAusfuehrung"
        Me.oHelpProvider.SetShowHelp(Me.tabPageJobAusfuehrung, CType(resources.GetObject("tabPageJobAusfuehrung.ShowHelp"), Boolean))
        '
        'grpAusfTyp
        '
        Me.grpAusfTyp.Controls.Add(Me.rbnAusfIntervall)
        Me.grpAusfTyp.Controls.Add(Me.rbnAusfMonat)
        Me.grpAusfTyp.Controls.Add(Me.rbnAusfWoche)
        Me.grpAusfTyp.Controls.Add(Me.rbnAusfTaeglich)
        Me.grpAusfTyp.Controls.Add(Me.lblIntervalMin)
        Me.grpAusfTyp.Controls.Add(Me.txtAusfIntervall)
        Me.grpAusfTyp.Controls.Add(Me.dtpMonatlich)
        Me.grpAusfTyp.Controls.Add(Me.dtpTaeglich)
        Me.grpAusfTyp.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpAusfTyp, "grpAusfTyp")
        Me.grpAusfTyp.Name = "grpAusfTyp"
        Me.oHelpProvider.SetShowHelp(Me.grpAusfTyp, CType(resources.GetObject("grpAusfTyp.ShowHelp"), Boolean))
        Me.grpAusfTyp.TabStop = False
        '
        'rbnAusfIntervall
        '
        resources.ApplyResources(Me.rbnAusfIntervall, "rbnAusfIntervall")
        Me.rbnAusfIntervall.Name = "rbnAusfIntervall"
        Me.oHelpProvider.SetShowHelp(Me.rbnAusfIntervall, CType(resources.GetObject("rbnAusfIntervall.ShowHelp"), Boolean))
        '
        'rbnAusfMonat
        '
        resources.ApplyResources(Me.rbnAusfMonat, "rbnAusfMonat")
        Me.rbnAusfMonat.Name = "rbnAusfMonat"
        Me.oHelpProvider.SetShowHelp(Me.rbnAusfMonat, CType(resources.GetObject("rbnAusfMonat.ShowHelp"), Boolean))
        '
        'rbnAusfWoche
        '
        resources.ApplyResources(Me.rbnAusfWoche, "rbnAusfWoche")
        Me.rbnAusfWoche.Name = "rbnAusfWoche"
        Me.oHelpProvider.SetShowHelp(Me.rbnAusfWoche, CType(resources.GetObject("rbnAusfWoche.ShowHelp"), Boolean))
        '
        'rbnAusfTaeglich
        '
        resources.ApplyResources(Me.rbnAusfTaeglich, "rbnAusfTaeglich")
        Me.rbnAusfTaeglich.Name = "rbnAusfTaeglich"
        Me.oHelpProvider.SetShowHelp(Me.rbnAusfTaeglich, CType(resources.GetObject("rbnAusfTaeglich.ShowHelp"), Boolean))
        '
        'lblIntervalMin
        '
        Me.lblIntervalMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblIntervalMin, "lblIntervalMin")
        Me.lblIntervalMin.Name = "lblIntervalMin"
        Me.oHelpProvider.SetShowHelp(Me.lblIntervalMin, CType(resources.GetObject("lblIntervalMin.ShowHelp"), Boolean))
        '
        'txtAusfIntervall
        '
        resources.ApplyResources(Me.txtAusfIntervall, "txtAusfIntervall")
        Me.txtAusfIntervall.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.txtAusfIntervall.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtAusfIntervall.Name = "txtAusfIntervall"
        Me.oHelpProvider.SetShowHelp(Me.txtAusfIntervall, CType(resources.GetObject("txtAusfIntervall.ShowHelp"), Boolean))
        Me.txtAusfIntervall.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'dtpMonatlich
        '
        resources.ApplyResources(Me.dtpMonatlich, "dtpMonatlich")
        Me.dtpMonatlich.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMonatlich.Name = "dtpMonatlich"
        Me.oHelpProvider.SetShowHelp(Me.dtpMonatlich, CType(resources.GetObject("dtpMonatlich.ShowHelp"), Boolean))
        Me.dtpMonatlich.ShowUpDown = True
        Me.dtpMonatlich.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'dtpTaeglich
        '
        resources.ApplyResources(Me.dtpTaeglich, "dtpTaeglich")
        Me.dtpTaeglich.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTaeglich.Name = "dtpTaeglich"
        Me.oHelpProvider.SetShowHelp(Me.dtpTaeglich, CType(resources.GetObject("dtpTaeglich.ShowHelp"), Boolean))
        Me.dtpTaeglich.ShowUpDown = True
        Me.dtpTaeglich.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'grpAusfuehrungAllg
        '
        Me.grpAusfuehrungAllg.Controls.Add(Me.dtpAusfZeit)
        Me.grpAusfuehrungAllg.Controls.Add(Me.lblAusfStart)
        Me.grpAusfuehrungAllg.Controls.Add(Me.dtpAusfDatum)
        Me.grpAusfuehrungAllg.Controls.Add(Me.chkAusfBeimStart)
        Me.grpAusfuehrungAllg.Controls.Add(Me.chkAusfZyklisch)
        Me.grpAusfuehrungAllg.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpAusfuehrungAllg, "grpAusfuehrungAllg")
        Me.grpAusfuehrungAllg.Name = "grpAusfuehrungAllg"
        Me.oHelpProvider.SetShowHelp(Me.grpAusfuehrungAllg, CType(resources.GetObject("grpAusfuehrungAllg.ShowHelp"), Boolean))
        Me.grpAusfuehrungAllg.TabStop = False
        '
        'dtpAusfZeit
        '
        resources.ApplyResources(Me.dtpAusfZeit, "dtpAusfZeit")
        Me.dtpAusfZeit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAusfZeit.Name = "dtpAusfZeit"
        Me.oHelpProvider.SetShowHelp(Me.dtpAusfZeit, CType(resources.GetObject("dtpAusfZeit.ShowHelp"), Boolean))
        Me.dtpAusfZeit.ShowUpDown = True
        Me.dtpAusfZeit.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'lblAusfStart
        '
        Me.lblAusfStart.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblAusfStart, "lblAusfStart")
        Me.lblAusfStart.Name = "lblAusfStart"
        Me.oHelpProvider.SetShowHelp(Me.lblAusfStart, CType(resources.GetObject("lblAusfStart.ShowHelp"), Boolean))
        '
        'dtpAusfDatum
        '
        resources.ApplyResources(Me.dtpAusfDatum, "dtpAusfDatum")
        Me.dtpAusfDatum.Name = "dtpAusfDatum"
        Me.oHelpProvider.SetShowHelp(Me.dtpAusfDatum, CType(resources.GetObject("dtpAusfDatum.ShowHelp"), Boolean))
        '
        'chkAusfBeimStart
        '
        resources.ApplyResources(Me.chkAusfBeimStart, "chkAusfBeimStart")
        Me.chkAusfBeimStart.Name = "chkAusfBeimStart"
        Me.oHelpProvider.SetShowHelp(Me.chkAusfBeimStart, CType(resources.GetObject("chkAusfBeimStart.ShowHelp"), Boolean))
        '
        'chkAusfZyklisch
        '
        resources.ApplyResources(Me.chkAusfZyklisch, "chkAusfZyklisch")
        Me.chkAusfZyklisch.Name = "chkAusfZyklisch"
        Me.oHelpProvider.SetShowHelp(Me.chkAusfZyklisch, CType(resources.GetObject("chkAusfZyklisch.ShowHelp"), Boolean))
        '
        'grpAusfuehrung
        '
        Me.grpAusfuehrung.Controls.Add(Me.chkSonntags)
        Me.grpAusfuehrung.Controls.Add(Me.dtpSonntags)
        Me.grpAusfuehrung.Controls.Add(Me.chkSamstags)
        Me.grpAusfuehrung.Controls.Add(Me.dtpSamstags)
        Me.grpAusfuehrung.Controls.Add(Me.chkFreitags)
        Me.grpAusfuehrung.Controls.Add(Me.dtpFreitags)
        Me.grpAusfuehrung.Controls.Add(Me.chkDonnerstags)
        Me.grpAusfuehrung.Controls.Add(Me.dtpDonnerstags)
        Me.grpAusfuehrung.Controls.Add(Me.chkMittwochs)
        Me.grpAusfuehrung.Controls.Add(Me.dtpMittwochs)
        Me.grpAusfuehrung.Controls.Add(Me.chkDienstags)
        Me.grpAusfuehrung.Controls.Add(Me.dtpDienstags)
        Me.grpAusfuehrung.Controls.Add(Me.chkMontags)
        Me.grpAusfuehrung.Controls.Add(Me.dtpMontags)
        Me.grpAusfuehrung.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpAusfuehrung, "grpAusfuehrung")
        Me.grpAusfuehrung.Name = "grpAusfuehrung"
        Me.oHelpProvider.SetShowHelp(Me.grpAusfuehrung, CType(resources.GetObject("grpAusfuehrung.ShowHelp"), Boolean))
        Me.grpAusfuehrung.TabStop = False
        '
        'chkSonntags
        '
        resources.ApplyResources(Me.chkSonntags, "chkSonntags")
        Me.chkSonntags.Name = "chkSonntags"
        Me.oHelpProvider.SetShowHelp(Me.chkSonntags, CType(resources.GetObject("chkSonntags.ShowHelp"), Boolean))
        '
        'dtpSonntags
        '
        resources.ApplyResources(Me.dtpSonntags, "dtpSonntags")
        Me.dtpSonntags.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSonntags.Name = "dtpSonntags"
        Me.oHelpProvider.SetShowHelp(Me.dtpSonntags, CType(resources.GetObject("dtpSonntags.ShowHelp"), Boolean))
        Me.dtpSonntags.ShowUpDown = True
        Me.dtpSonntags.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'chkSamstags
        '
        resources.ApplyResources(Me.chkSamstags, "chkSamstags")
        Me.chkSamstags.Name = "chkSamstags"
        Me.oHelpProvider.SetShowHelp(Me.chkSamstags, CType(resources.GetObject("chkSamstags.ShowHelp"), Boolean))
        '
        'dtpSamstags
        '
        resources.ApplyResources(Me.dtpSamstags, "dtpSamstags")
        Me.dtpSamstags.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSamstags.Name = "dtpSamstags"
        Me.oHelpProvider.SetShowHelp(Me.dtpSamstags, CType(resources.GetObject("dtpSamstags.ShowHelp"), Boolean))
        Me.dtpSamstags.ShowUpDown = True
        Me.dtpSamstags.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'chkFreitags
        '
        resources.ApplyResources(Me.chkFreitags, "chkFreitags")
        Me.chkFreitags.Name = "chkFreitags"
        Me.oHelpProvider.SetShowHelp(Me.chkFreitags, CType(resources.GetObject("chkFreitags.ShowHelp"), Boolean))
        '
        'dtpFreitags
        '
        resources.ApplyResources(Me.dtpFreitags, "dtpFreitags")
        Me.dtpFreitags.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFreitags.Name = "dtpFreitags"
        Me.oHelpProvider.SetShowHelp(Me.dtpFreitags, CType(resources.GetObject("dtpFreitags.ShowHelp"), Boolean))
        Me.dtpFreitags.ShowUpDown = True
        Me.dtpFreitags.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'chkDonnerstags
        '
        resources.ApplyResources(Me.chkDonnerstags, "chkDonnerstags")
        Me.chkDonnerstags.Name = "chkDonnerstags"
        Me.oHelpProvider.SetShowHelp(Me.chkDonnerstags, CType(resources.GetObject("chkDonnerstags.ShowHelp"), Boolean))
        '
        'dtpDonnerstags
        '
        resources.ApplyResources(Me.dtpDonnerstags, "dtpDonnerstags")
        Me.dtpDonnerstags.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDonnerstags.Name = "dtpDonnerstags"
        Me.oHelpProvider.SetShowHelp(Me.dtpDonnerstags, CType(resources.GetObject("dtpDonnerstags.ShowHelp"), Boolean))
        Me.dtpDonnerstags.ShowUpDown = True
        Me.dtpDonnerstags.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'chkMittwochs
        '
        resources.ApplyResources(Me.chkMittwochs, "chkMittwochs")
        Me.chkMittwochs.Name = "chkMittwochs"
        Me.oHelpProvider.SetShowHelp(Me.chkMittwochs, CType(resources.GetObject("chkMittwochs.ShowHelp"), Boolean))
        '
        'dtpMittwochs
        '
        resources.ApplyResources(Me.dtpMittwochs, "dtpMittwochs")
        Me.dtpMittwochs.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMittwochs.Name = "dtpMittwochs"
        Me.oHelpProvider.SetShowHelp(Me.dtpMittwochs, CType(resources.GetObject("dtpMittwochs.ShowHelp"), Boolean))
        Me.dtpMittwochs.ShowUpDown = True
        Me.dtpMittwochs.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'chkDienstags
        '
        resources.ApplyResources(Me.chkDienstags, "chkDienstags")
        Me.chkDienstags.Name = "chkDienstags"
        Me.oHelpProvider.SetShowHelp(Me.chkDienstags, CType(resources.GetObject("chkDienstags.ShowHelp"), Boolean))
        '
        'dtpDienstags
        '
        resources.ApplyResources(Me.dtpDienstags, "dtpDienstags")
        Me.dtpDienstags.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDienstags.Name = "dtpDienstags"
        Me.oHelpProvider.SetShowHelp(Me.dtpDienstags, CType(resources.GetObject("dtpDienstags.ShowHelp"), Boolean))
        Me.dtpDienstags.ShowUpDown = True
        Me.dtpDienstags.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'chkMontags
        '
        resources.ApplyResources(Me.chkMontags, "chkMontags")
        Me.chkMontags.Name = "chkMontags"
        Me.oHelpProvider.SetShowHelp(Me.chkMontags, CType(resources.GetObject("chkMontags.ShowHelp"), Boolean))
        '
        'dtpMontags
        '
        resources.ApplyResources(Me.dtpMontags, "dtpMontags")
        Me.dtpMontags.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMontags.Name = "dtpMontags"
        Me.oHelpProvider.SetShowHelp(Me.dtpMontags, CType(resources.GetObject("dtpMontags.ShowHelp"), Boolean))
        Me.dtpMontags.ShowUpDown = True
        Me.dtpMontags.Value = New Date(2003, 6, 3, 0, 0, 0, 0)
        '
        'grpAusfMonat
        '
        Me.grpAusfMonat.Controls.Add(Me.lstAusfMonate)
        Me.grpAusfMonat.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpAusfMonat, "grpAusfMonat")
        Me.grpAusfMonat.Name = "grpAusfMonat"
        Me.oHelpProvider.SetShowHelp(Me.grpAusfMonat, CType(resources.GetObject("grpAusfMonat.ShowHelp"), Boolean))
        Me.grpAusfMonat.TabStop = False
        '
        'lstAusfMonate
        '
        Me.lstAusfMonate.Items.AddRange(New Object() {resources.GetString("lstAusfMonate.Items"), resources.GetString("lstAusfMonate.Items1"), resources.GetString("lstAusfMonate.Items2"), resources.GetString("lstAusfMonate.Items3"), resources.GetString("lstAusfMonate.Items4"), resources.GetString("lstAusfMonate.Items5"), resources.GetString("lstAusfMonate.Items6"), resources.GetString("lstAusfMonate.Items7"), resources.GetString("lstAusfMonate.Items8"), resources.GetString("lstAusfMonate.Items9"), resources.GetString("lstAusfMonate.Items10"), resources.GetString("lstAusfMonate.Items11"), resources.GetString("lstAusfMonate.Items12"), resources.GetString("lstAusfMonate.Items13"), resources.GetString("lstAusfMonate.Items14"), resources.GetString("lstAusfMonate.Items15"), resources.GetString("lstAusfMonate.Items16"), resources.GetString("lstAusfMonate.Items17"), resources.GetString("lstAusfMonate.Items18"), resources.GetString("lstAusfMonate.Items19"), resources.GetString("lstAusfMonate.Items20"), resources.GetString("lstAusfMonate.Items21"), resources.GetString("lstAusfMonate.Items22"), resources.GetString("lstAusfMonate.Items23"), resources.GetString("lstAusfMonate.Items24"), resources.GetString("lstAusfMonate.Items25"), resources.GetString("lstAusfMonate.Items26"), resources.GetString("lstAusfMonate.Items27"), resources.GetString("lstAusfMonate.Items28"), resources.GetString("lstAusfMonate.Items29"), resources.GetString("lstAusfMonate.Items30")})
        resources.ApplyResources(Me.lstAusfMonate, "lstAusfMonate")
        Me.lstAusfMonate.Name = "lstAusfMonate"
        Me.oHelpProvider.SetShowHelp(Me.lstAusfMonate, CType(resources.GetObject("lstAusfMonate.ShowHelp"), Boolean))
        '
        'tabPageJobOptionen
        '
        Me.tabPageJobOptionen.Controls.Add(Me.grpJobOptionen)
        Me.tabPageJobOptionen.Controls.Add(Me.grpArchivierung)
        resources.ApplyResources(Me.tabPageJobOptionen, "tabPageJobOptionen")
        Me.tabPageJobOptionen.Name = "tabPageJobOptionen"
        Me.oHelpProvider.SetShowHelp(Me.tabPageJobOptionen, CType(resources.GetObject("tabPageJobOptionen.ShowHelp"), Boolean))
        '
        'grpJobOptionen
        '
        Me.grpJobOptionen.Controls.Add(Me.btnJobFTPServer)
        Me.grpJobOptionen.Controls.Add(Me.chkStandardFTPBenutzen)
        Me.grpJobOptionen.Controls.Add(Me.chkBenachrichtigungErfolg)
        Me.grpJobOptionen.Controls.Add(Me.chkBenachrichtigungFehler)
        Me.grpJobOptionen.Controls.Add(Me.chkArchivAnFTP)
        Me.grpJobOptionen.Controls.Add(Me.chkArchivSenden)
        Me.grpJobOptionen.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpJobOptionen, "grpJobOptionen")
        Me.grpJobOptionen.Name = "grpJobOptionen"
        Me.oHelpProvider.SetShowHelp(Me.grpJobOptionen, CType(resources.GetObject("grpJobOptionen.ShowHelp"), Boolean))
        Me.grpJobOptionen.TabStop = False
        '
        'btnJobFTPServer
        '
        resources.ApplyResources(Me.btnJobFTPServer, "btnJobFTPServer")
        Me.btnJobFTPServer.Name = "btnJobFTPServer"
        Me.oHelpProvider.SetShowHelp(Me.btnJobFTPServer, CType(resources.GetObject("btnJobFTPServer.ShowHelp"), Boolean))
        '
        'chkStandardFTPBenutzen
        '
        resources.ApplyResources(Me.chkStandardFTPBenutzen, "chkStandardFTPBenutzen")
        Me.chkStandardFTPBenutzen.Name = "chkStandardFTPBenutzen"
        Me.oHelpProvider.SetShowHelp(Me.chkStandardFTPBenutzen, CType(resources.GetObject("chkStandardFTPBenutzen.ShowHelp"), Boolean))
        '
        'chkBenachrichtigungErfolg
        '
        resources.ApplyResources(Me.chkBenachrichtigungErfolg, "chkBenachrichtigungErfolg")
        Me.chkBenachrichtigungErfolg.Name = "chkBenachrichtigungErfolg"
        Me.oHelpProvider.SetShowHelp(Me.chkBenachrichtigungErfolg, CType(resources.GetObject("chkBenachrichtigungErfolg.ShowHelp"), Boolean))
        '
        'chkBenachrichtigungFehler
        '
        resources.ApplyResources(Me.chkBenachrichtigungFehler, "chkBenachrichtigungFehler")
        Me.chkBenachrichtigungFehler.Name = "chkBenachrichtigungFehler"
        Me.oHelpProvider.SetShowHelp(Me.chkBenachrichtigungFehler, CType(resources.GetObject("chkBenachrichtigungFehler.ShowHelp"), Boolean))
        '
        'chkArchivAnFTP
        '
        resources.ApplyResources(Me.chkArchivAnFTP, "chkArchivAnFTP")
        Me.chkArchivAnFTP.Name = "chkArchivAnFTP"
        Me.oHelpProvider.SetShowHelp(Me.chkArchivAnFTP, CType(resources.GetObject("chkArchivAnFTP.ShowHelp"), Boolean))
        '
        'chkArchivSenden
        '
        resources.ApplyResources(Me.chkArchivSenden, "chkArchivSenden")
        Me.chkArchivSenden.Name = "chkArchivSenden"
        Me.oHelpProvider.SetShowHelp(Me.chkArchivSenden, CType(resources.GetObject("chkArchivSenden.ShowHelp"), Boolean))
        '
        'grpArchivierung
        '
        Me.grpArchivierung.Controls.Add(Me.chkArchivbitLoeschen)
        Me.grpArchivierung.Controls.Add(Me.chkExklusivOeffnen)
        Me.grpArchivierung.Controls.Add(Me.chkGespDateienUeberspringen)
        Me.grpArchivierung.Controls.Add(Me.lblPasswortArchiv)
        Me.grpArchivierung.Controls.Add(Me.txtPasswortArchiv)
        Me.grpArchivierung.Controls.Add(Me.chkMitUnterverzeichnissen)
        Me.grpArchivierung.Controls.Add(Me.grpOptionen7Zip)
        Me.grpArchivierung.Controls.Add(Me.grpOptionenZip)
        Me.grpArchivierung.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpArchivierung, "grpArchivierung")
        Me.grpArchivierung.Name = "grpArchivierung"
        Me.oHelpProvider.SetShowHelp(Me.grpArchivierung, CType(resources.GetObject("grpArchivierung.ShowHelp"), Boolean))
        Me.grpArchivierung.TabStop = False
        '
        'chkArchivbitLoeschen
        '
        resources.ApplyResources(Me.chkArchivbitLoeschen, "chkArchivbitLoeschen")
        Me.chkArchivbitLoeschen.Name = "chkArchivbitLoeschen"
        Me.oHelpProvider.SetShowHelp(Me.chkArchivbitLoeschen, CType(resources.GetObject("chkArchivbitLoeschen.ShowHelp"), Boolean))
        '
        'chkExklusivOeffnen
        '
        resources.ApplyResources(Me.chkExklusivOeffnen, "chkExklusivOeffnen")
        Me.chkExklusivOeffnen.Name = "chkExklusivOeffnen"
        Me.oHelpProvider.SetShowHelp(Me.chkExklusivOeffnen, CType(resources.GetObject("chkExklusivOeffnen.ShowHelp"), Boolean))
        '
        'chkGespDateienUeberspringen
        '
        resources.ApplyResources(Me.chkGespDateienUeberspringen, "chkGespDateienUeberspringen")
        Me.chkGespDateienUeberspringen.Name = "chkGespDateienUeberspringen"
        Me.oHelpProvider.SetShowHelp(Me.chkGespDateienUeberspringen, CType(resources.GetObject("chkGespDateienUeberspringen.ShowHelp"), Boolean))
        '
        'lblPasswortArchiv
        '
        Me.lblPasswortArchiv.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblPasswortArchiv, "lblPasswortArchiv")
        Me.lblPasswortArchiv.Name = "lblPasswortArchiv"
        Me.oHelpProvider.SetShowHelp(Me.lblPasswortArchiv, CType(resources.GetObject("lblPasswortArchiv.ShowHelp"), Boolean))
        '
        'txtPasswortArchiv
        '
        resources.ApplyResources(Me.txtPasswortArchiv, "txtPasswortArchiv")
        Me.txtPasswortArchiv.Name = "txtPasswortArchiv"
        Me.oHelpProvider.SetShowHelp(Me.txtPasswortArchiv, CType(resources.GetObject("txtPasswortArchiv.ShowHelp"), Boolean))
        '
        'chkMitUnterverzeichnissen
        '
        resources.ApplyResources(Me.chkMitUnterverzeichnissen, "chkMitUnterverzeichnissen")
        Me.chkMitUnterverzeichnissen.Name = "chkMitUnterverzeichnissen"
        Me.oHelpProvider.SetShowHelp(Me.chkMitUnterverzeichnissen, CType(resources.GetObject("chkMitUnterverzeichnissen.ShowHelp"), Boolean))
        '
        'grpOptionen7Zip
        '
        Me.grpOptionen7Zip.Controls.Add(Me.lblKompressionsLevel7Zip)
        Me.grpOptionen7Zip.Controls.Add(Me.cbx7ZipLevel)
        Me.grpOptionen7Zip.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpOptionen7Zip, "grpOptionen7Zip")
        Me.grpOptionen7Zip.Name = "grpOptionen7Zip"
        Me.oHelpProvider.SetShowHelp(Me.grpOptionen7Zip, CType(resources.GetObject("grpOptionen7Zip.ShowHelp"), Boolean))
        Me.grpOptionen7Zip.TabStop = False
        '
        'lblKompressionsLevel7Zip
        '
        Me.lblKompressionsLevel7Zip.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblKompressionsLevel7Zip, "lblKompressionsLevel7Zip")
        Me.lblKompressionsLevel7Zip.Name = "lblKompressionsLevel7Zip"
        Me.oHelpProvider.SetShowHelp(Me.lblKompressionsLevel7Zip, CType(resources.GetObject("lblKompressionsLevel7Zip.ShowHelp"), Boolean))
        '
        'cbx7ZipLevel
        '
        Me.cbx7ZipLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbx7ZipLevel, "cbx7ZipLevel")
        Me.cbx7ZipLevel.Items.AddRange(New Object() {resources.GetString("cbx7ZipLevel.Items"), resources.GetString("cbx7ZipLevel.Items1"), resources.GetString("cbx7ZipLevel.Items2"), resources.GetString("cbx7ZipLevel.Items3"), resources.GetString("cbx7ZipLevel.Items4")})
        Me.cbx7ZipLevel.Name = "cbx7ZipLevel"
        Me.oHelpProvider.SetShowHelp(Me.cbx7ZipLevel, CType(resources.GetObject("cbx7ZipLevel.ShowHelp"), Boolean))
        '
        'grpOptionenZip
        '
        Me.grpOptionenZip.Controls.Add(Me.lblBytes)
        Me.grpOptionenZip.Controls.Add(Me.cbxSplitSize)
        Me.grpOptionenZip.Controls.Add(Me.chkArchivSplitten)
        Me.grpOptionenZip.Controls.Add(Me.lblKompressionsLevelZip)
        Me.grpOptionenZip.Controls.Add(Me.chkDeflate64)
        Me.grpOptionenZip.Controls.Add(Me.cbxZipLevel)
        Me.grpOptionenZip.Controls.Add(Me.txtSplitGroesse)
        Me.grpOptionenZip.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpOptionenZip, "grpOptionenZip")
        Me.grpOptionenZip.Name = "grpOptionenZip"
        Me.oHelpProvider.SetShowHelp(Me.grpOptionenZip, CType(resources.GetObject("grpOptionenZip.ShowHelp"), Boolean))
        Me.grpOptionenZip.TabStop = False
        '
        'lblBytes
        '
        Me.lblBytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBytes, "lblBytes")
        Me.lblBytes.Name = "lblBytes"
        Me.oHelpProvider.SetShowHelp(Me.lblBytes, CType(resources.GetObject("lblBytes.ShowHelp"), Boolean))
        '
        'cbxSplitSize
        '
        Me.cbxSplitSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbxSplitSize, "cbxSplitSize")
        Me.cbxSplitSize.Items.AddRange(New Object() {resources.GetString("cbxSplitSize.Items"), resources.GetString("cbxSplitSize.Items1"), resources.GetString("cbxSplitSize.Items2"), resources.GetString("cbxSplitSize.Items3")})
        Me.cbxSplitSize.Name = "cbxSplitSize"
        Me.oHelpProvider.SetShowHelp(Me.cbxSplitSize, CType(resources.GetObject("cbxSplitSize.ShowHelp"), Boolean))
        '
        'chkArchivSplitten
        '
        resources.ApplyResources(Me.chkArchivSplitten, "chkArchivSplitten")
        Me.chkArchivSplitten.Name = "chkArchivSplitten"
        Me.oHelpProvider.SetShowHelp(Me.chkArchivSplitten, CType(resources.GetObject("chkArchivSplitten.ShowHelp"), Boolean))
        '
        'lblKompressionsLevelZip
        '
        Me.lblKompressionsLevelZip.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblKompressionsLevelZip, "lblKompressionsLevelZip")
        Me.lblKompressionsLevelZip.Name = "lblKompressionsLevelZip"
        Me.oHelpProvider.SetShowHelp(Me.lblKompressionsLevelZip, CType(resources.GetObject("lblKompressionsLevelZip.ShowHelp"), Boolean))
        '
        'chkDeflate64
        '
        resources.ApplyResources(Me.chkDeflate64, "chkDeflate64")
        Me.chkDeflate64.Name = "chkDeflate64"
        Me.oHelpProvider.SetShowHelp(Me.chkDeflate64, CType(resources.GetObject("chkDeflate64.ShowHelp"), Boolean))
        '
        'cbxZipLevel
        '
        Me.cbxZipLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbxZipLevel, "cbxZipLevel")
        Me.cbxZipLevel.Items.AddRange(New Object() {resources.GetString("cbxZipLevel.Items"), resources.GetString("cbxZipLevel.Items1"), resources.GetString("cbxZipLevel.Items2"), resources.GetString("cbxZipLevel.Items3")})
        Me.cbxZipLevel.Name = "cbxZipLevel"
        Me.oHelpProvider.SetShowHelp(Me.cbxZipLevel, CType(resources.GetObject("cbxZipLevel.ShowHelp"), Boolean))
        '
        'txtSplitGroesse
        '
        resources.ApplyResources(Me.txtSplitGroesse, "txtSplitGroesse")
        Me.txtSplitGroesse.Maximum = New Decimal(New Integer() {1569324056, 23283064, 0, 0})
        Me.txtSplitGroesse.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSplitGroesse.Name = "txtSplitGroesse"
        Me.oHelpProvider.SetShowHelp(Me.txtSplitGroesse, CType(resources.GetObject("txtSplitGroesse.ShowHelp"), Boolean))
        Me.txtSplitGroesse.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pnlLinks
        '
        Me.pnlLinks.Controls.Add(Me.oJobsListView)
        resources.ApplyResources(Me.pnlLinks, "pnlLinks")
        Me.pnlLinks.Name = "pnlLinks"
        Me.oHelpProvider.SetShowHelp(Me.pnlLinks, CType(resources.GetObject("pnlLinks.ShowHelp"), Boolean))
        '
        'tabPageModusBenachrichtigung
        '
        Me.tabPageModusBenachrichtigung.Controls.Add(Me.grpDienst)
        Me.tabPageModusBenachrichtigung.Controls.Add(Me.grpFTP)
        Me.tabPageModusBenachrichtigung.Controls.Add(Me.grpStatusServer)
        Me.tabPageModusBenachrichtigung.Controls.Add(Me.grpBenExtern)
        Me.tabPageModusBenachrichtigung.Controls.Add(Me.grpSpiegelungen)
        Me.tabPageModusBenachrichtigung.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.tabPageModusBenachrichtigung, "tabPageModusBenachrichtigung")
        Me.tabPageModusBenachrichtigung.Name = "tabPageModusBenachrichtigung"
        Me.oHelpProvider.SetShowHelp(Me.tabPageModusBenachrichtigung, CType(resources.GetObject("tabPageModusBenachrichtigung.ShowHelp"), Boolean))
        '
        'grpDienst
        '
        Me.grpDienst.Controls.Add(Me.lblAktIntervall)
        Me.grpDienst.Controls.Add(Me.txtAktIntervall)
        Me.grpDienst.Controls.Add(Me.txtDienstStartArt)
        Me.grpDienst.Controls.Add(Me.txtDienstKonto)
        Me.grpDienst.Controls.Add(Me.btnDienstKonfigurieren)
        Me.grpDienst.Controls.Add(Me.lblDienstStartArtL)
        Me.grpDienst.Controls.Add(Me.lblDienstKontoL)
        Me.grpDienst.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpDienst, "grpDienst")
        Me.grpDienst.Name = "grpDienst"
        Me.oHelpProvider.SetShowHelp(Me.grpDienst, CType(resources.GetObject("grpDienst.ShowHelp"), Boolean))
        Me.grpDienst.TabStop = False
        '
        'lblAktIntervall
        '
        Me.lblAktIntervall.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblAktIntervall, "lblAktIntervall")
        Me.lblAktIntervall.Name = "lblAktIntervall"
        Me.oHelpProvider.SetShowHelp(Me.lblAktIntervall, CType(resources.GetObject("lblAktIntervall.ShowHelp"), Boolean))
        '
        'txtAktIntervall
        '
        resources.ApplyResources(Me.txtAktIntervall, "txtAktIntervall")
        Me.txtAktIntervall.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.txtAktIntervall.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtAktIntervall.Name = "txtAktIntervall"
        Me.oHelpProvider.SetShowHelp(Me.txtAktIntervall, CType(resources.GetObject("txtAktIntervall.ShowHelp"), Boolean))
        Me.txtAktIntervall.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtDienstStartArt
        '
        resources.ApplyResources(Me.txtDienstStartArt, "txtDienstStartArt")
        Me.txtDienstStartArt.Name = "txtDienstStartArt"
        Me.txtDienstStartArt.ReadOnly = True
        Me.oHelpProvider.SetShowHelp(Me.txtDienstStartArt, CType(resources.GetObject("txtDienstStartArt.ShowHelp"), Boolean))
        '
        'txtDienstKonto
        '
        resources.ApplyResources(Me.txtDienstKonto, "txtDienstKonto")
        Me.txtDienstKonto.Name = "txtDienstKonto"
        Me.txtDienstKonto.ReadOnly = True
        Me.oHelpProvider.SetShowHelp(Me.txtDienstKonto, CType(resources.GetObject("txtDienstKonto.ShowHelp"), Boolean))
        '
        'btnDienstKonfigurieren
        '
        resources.ApplyResources(Me.btnDienstKonfigurieren, "btnDienstKonfigurieren")
        Me.btnDienstKonfigurieren.Name = "btnDienstKonfigurieren"
        Me.oHelpProvider.SetShowHelp(Me.btnDienstKonfigurieren, CType(resources.GetObject("btnDienstKonfigurieren.ShowHelp"), Boolean))
        '
        'lblDienstStartArtL
        '
        Me.lblDienstStartArtL.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblDienstStartArtL, "lblDienstStartArtL")
        Me.lblDienstStartArtL.Name = "lblDienstStartArtL"
        Me.oHelpProvider.SetShowHelp(Me.lblDienstStartArtL, CType(resources.GetObject("lblDienstStartArtL.ShowHelp"), Boolean))
        '
        'lblDienstKontoL
        '
        Me.lblDienstKontoL.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblDienstKontoL, "lblDienstKontoL")
        Me.lblDienstKontoL.Name = "lblDienstKontoL"
        Me.oHelpProvider.SetShowHelp(Me.lblDienstKontoL, CType(resources.GetObject("lblDienstKontoL.ShowHelp"), Boolean))
        '
        'grpFTP
        '
        Me.grpFTP.Controls.Add(Me.btnFTPTest)
        Me.grpFTP.Controls.Add(Me.chkFTPPassiv)
        Me.grpFTP.Controls.Add(Me.lblFTPPause)
        Me.grpFTP.Controls.Add(Me.txtFTPPause)
        Me.grpFTP.Controls.Add(Me.lblFTPVersuche)
        Me.grpFTP.Controls.Add(Me.txtFTPVersuche)
        Me.grpFTP.Controls.Add(Me.lblFTPOrdner)
        Me.grpFTP.Controls.Add(Me.txtFTPOrdner)
        Me.grpFTP.Controls.Add(Me.lblFTPPasswort)
        Me.grpFTP.Controls.Add(Me.txtFTPPasswort)
        Me.grpFTP.Controls.Add(Me.lblFTPBenutzer)
        Me.grpFTP.Controls.Add(Me.txtFTPBenutzer)
        Me.grpFTP.Controls.Add(Me.lblFTPServer)
        Me.grpFTP.Controls.Add(Me.txtFTPServer)
        Me.grpFTP.Controls.Add(Me.txtFTPPort)
        Me.grpFTP.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpFTP, "grpFTP")
        Me.grpFTP.Name = "grpFTP"
        Me.oHelpProvider.SetShowHelp(Me.grpFTP, CType(resources.GetObject("grpFTP.ShowHelp"), Boolean))
        Me.grpFTP.TabStop = False
        '
        'btnFTPTest
        '
        resources.ApplyResources(Me.btnFTPTest, "btnFTPTest")
        Me.btnFTPTest.Name = "btnFTPTest"
        Me.oHelpProvider.SetShowHelp(Me.btnFTPTest, CType(resources.GetObject("btnFTPTest.ShowHelp"), Boolean))
        '
        'chkFTPPassiv
        '
        resources.ApplyResources(Me.chkFTPPassiv, "chkFTPPassiv")
        Me.chkFTPPassiv.Name = "chkFTPPassiv"
        Me.oHelpProvider.SetShowHelp(Me.chkFTPPassiv, CType(resources.GetObject("chkFTPPassiv.ShowHelp"), Boolean))
        '
        'lblFTPPause
        '
        Me.lblFTPPause.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblFTPPause, "lblFTPPause")
        Me.lblFTPPause.Name = "lblFTPPause"
        Me.oHelpProvider.SetShowHelp(Me.lblFTPPause, CType(resources.GetObject("lblFTPPause.ShowHelp"), Boolean))
        '
        'txtFTPPause
        '
        resources.ApplyResources(Me.txtFTPPause, "txtFTPPause")
        Me.txtFTPPause.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.txtFTPPause.Name = "txtFTPPause"
        Me.oHelpProvider.SetShowHelp(Me.txtFTPPause, CType(resources.GetObject("txtFTPPause.ShowHelp"), Boolean))
        Me.txtFTPPause.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblFTPVersuche
        '
        Me.lblFTPVersuche.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblFTPVersuche, "lblFTPVersuche")
        Me.lblFTPVersuche.Name = "lblFTPVersuche"
        Me.oHelpProvider.SetShowHelp(Me.lblFTPVersuche, CType(resources.GetObject("lblFTPVersuche.ShowHelp"), Boolean))
        '
        'txtFTPVersuche
        '
        resources.ApplyResources(Me.txtFTPVersuche, "txtFTPVersuche")
        Me.txtFTPVersuche.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.txtFTPVersuche.Name = "txtFTPVersuche"
        Me.oHelpProvider.SetShowHelp(Me.txtFTPVersuche, CType(resources.GetObject("txtFTPVersuche.ShowHelp"), Boolean))
        Me.txtFTPVersuche.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblFTPOrdner
        '
        Me.lblFTPOrdner.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblFTPOrdner, "lblFTPOrdner")
        Me.lblFTPOrdner.Name = "lblFTPOrdner"
        Me.oHelpProvider.SetShowHelp(Me.lblFTPOrdner, CType(resources.GetObject("lblFTPOrdner.ShowHelp"), Boolean))
        '
        'txtFTPOrdner
        '
        resources.ApplyResources(Me.txtFTPOrdner, "txtFTPOrdner")
        Me.txtFTPOrdner.Name = "txtFTPOrdner"
        Me.oHelpProvider.SetShowHelp(Me.txtFTPOrdner, CType(resources.GetObject("txtFTPOrdner.ShowHelp"), Boolean))
        '
        'lblFTPPasswort
        '
        Me.lblFTPPasswort.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblFTPPasswort, "lblFTPPasswort")
        Me.lblFTPPasswort.Name = "lblFTPPasswort"
        Me.oHelpProvider.SetShowHelp(Me.lblFTPPasswort, CType(resources.GetObject("lblFTPPasswort.ShowHelp"), Boolean))
        '
        'txtFTPPasswort
        '
        resources.ApplyResources(Me.txtFTPPasswort, "txtFTPPasswort")
        Me.txtFTPPasswort.Name = "txtFTPPasswort"
        Me.oHelpProvider.SetShowHelp(Me.txtFTPPasswort, CType(resources.GetObject("txtFTPPasswort.ShowHelp"), Boolean))
        '
        'lblFTPBenutzer
        '
        Me.lblFTPBenutzer.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblFTPBenutzer, "lblFTPBenutzer")
        Me.lblFTPBenutzer.Name = "lblFTPBenutzer"
        Me.oHelpProvider.SetShowHelp(Me.lblFTPBenutzer, CType(resources.GetObject("lblFTPBenutzer.ShowHelp"), Boolean))
        '
        'txtFTPBenutzer
        '
        resources.ApplyResources(Me.txtFTPBenutzer, "txtFTPBenutzer")
        Me.txtFTPBenutzer.Name = "txtFTPBenutzer"
        Me.oHelpProvider.SetShowHelp(Me.txtFTPBenutzer, CType(resources.GetObject("txtFTPBenutzer.ShowHelp"), Boolean))
        '
        'lblFTPServer
        '
        Me.lblFTPServer.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblFTPServer, "lblFTPServer")
        Me.lblFTPServer.Name = "lblFTPServer"
        Me.oHelpProvider.SetShowHelp(Me.lblFTPServer, CType(resources.GetObject("lblFTPServer.ShowHelp"), Boolean))
        '
        'txtFTPServer
        '
        resources.ApplyResources(Me.txtFTPServer, "txtFTPServer")
        Me.txtFTPServer.Name = "txtFTPServer"
        Me.oHelpProvider.SetShowHelp(Me.txtFTPServer, CType(resources.GetObject("txtFTPServer.ShowHelp"), Boolean))
        '
        'txtFTPPort
        '
        resources.ApplyResources(Me.txtFTPPort, "txtFTPPort")
        Me.txtFTPPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.txtFTPPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtFTPPort.Name = "txtFTPPort"
        Me.oHelpProvider.SetShowHelp(Me.txtFTPPort, CType(resources.GetObject("txtFTPPort.ShowHelp"), Boolean))
        Me.txtFTPPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'grpStatusServer
        '
        Me.grpStatusServer.Controls.Add(Me.chkStatusServer)
        Me.grpStatusServer.Controls.Add(Me.lblHttpPort)
        Me.grpStatusServer.Controls.Add(Me.txtHttpPort)
        Me.grpStatusServer.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpStatusServer, "grpStatusServer")
        Me.grpStatusServer.Name = "grpStatusServer"
        Me.oHelpProvider.SetShowHelp(Me.grpStatusServer, CType(resources.GetObject("grpStatusServer.ShowHelp"), Boolean))
        Me.grpStatusServer.TabStop = False
        '
        'chkStatusServer
        '
        resources.ApplyResources(Me.chkStatusServer, "chkStatusServer")
        Me.chkStatusServer.Name = "chkStatusServer"
        Me.oHelpProvider.SetShowHelp(Me.chkStatusServer, CType(resources.GetObject("chkStatusServer.ShowHelp"), Boolean))
        '
        'lblHttpPort
        '
        Me.lblHttpPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblHttpPort, "lblHttpPort")
        Me.lblHttpPort.Name = "lblHttpPort"
        Me.oHelpProvider.SetShowHelp(Me.lblHttpPort, CType(resources.GetObject("lblHttpPort.ShowHelp"), Boolean))
        '
        'txtHttpPort
        '
        resources.ApplyResources(Me.txtHttpPort, "txtHttpPort")
        Me.txtHttpPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.txtHttpPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtHttpPort.Name = "txtHttpPort"
        Me.oHelpProvider.SetShowHelp(Me.txtHttpPort, CType(resources.GetObject("txtHttpPort.ShowHelp"), Boolean))
        Me.txtHttpPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'grpBenExtern
        '
        Me.grpBenExtern.Controls.Add(Me.oTabExternesProgramm)
        Me.grpBenExtern.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpBenExtern, "grpBenExtern")
        Me.grpBenExtern.Name = "grpBenExtern"
        Me.oHelpProvider.SetShowHelp(Me.grpBenExtern, CType(resources.GetObject("grpBenExtern.ShowHelp"), Boolean))
        Me.grpBenExtern.TabStop = False
        '
        'oTabExternesProgramm
        '
        Me.oTabExternesProgramm.Controls.Add(Me.tabExtNachher)
        Me.oTabExternesProgramm.Controls.Add(Me.tabExtVorher)
        resources.ApplyResources(Me.oTabExternesProgramm, "oTabExternesProgramm")
        Me.oTabExternesProgramm.Name = "oTabExternesProgramm"
        Me.oTabExternesProgramm.SelectedIndex = 0
        Me.oHelpProvider.SetShowHelp(Me.oTabExternesProgramm, CType(resources.GetObject("oTabExternesProgramm.ShowHelp"), Boolean))
        '
        'tabExtNachher
        '
        Me.tabExtNachher.Controls.Add(Me.chkBenExternVorTransfer)
        Me.tabExtNachher.Controls.Add(Me.lblBenExtName)
        Me.tabExtNachher.Controls.Add(Me.chkBenExtern)
        Me.tabExtNachher.Controls.Add(Me.txtBenExtProgramm)
        Me.tabExtNachher.Controls.Add(Me.btnAuswahlBenExt)
        Me.tabExtNachher.Controls.Add(Me.lblBenExtParam)
        Me.tabExtNachher.Controls.Add(Me.txtBenExtParameter)
        resources.ApplyResources(Me.tabExtNachher, "tabExtNachher")
        Me.tabExtNachher.Name = "tabExtNachher"
        Me.oHelpProvider.SetShowHelp(Me.tabExtNachher, CType(resources.GetObject("tabExtNachher.ShowHelp"), Boolean))
        '
        'chkBenExternVorTransfer
        '
        resources.ApplyResources(Me.chkBenExternVorTransfer, "chkBenExternVorTransfer")
        Me.chkBenExternVorTransfer.Name = "chkBenExternVorTransfer"
        Me.oHelpProvider.SetShowHelp(Me.chkBenExternVorTransfer, CType(resources.GetObject("chkBenExternVorTransfer.ShowHelp"), Boolean))
        '
        'lblBenExtName
        '
        Me.lblBenExtName.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenExtName, "lblBenExtName")
        Me.lblBenExtName.Name = "lblBenExtName"
        Me.oHelpProvider.SetShowHelp(Me.lblBenExtName, CType(resources.GetObject("lblBenExtName.ShowHelp"), Boolean))
        '
        'chkBenExtern
        '
        resources.ApplyResources(Me.chkBenExtern, "chkBenExtern")
        Me.chkBenExtern.Name = "chkBenExtern"
        Me.oHelpProvider.SetShowHelp(Me.chkBenExtern, CType(resources.GetObject("chkBenExtern.ShowHelp"), Boolean))
        '
        'txtBenExtProgramm
        '
        resources.ApplyResources(Me.txtBenExtProgramm, "txtBenExtProgramm")
        Me.txtBenExtProgramm.Name = "txtBenExtProgramm"
        Me.oHelpProvider.SetShowHelp(Me.txtBenExtProgramm, CType(resources.GetObject("txtBenExtProgramm.ShowHelp"), Boolean))
        '
        'btnAuswahlBenExt
        '
        resources.ApplyResources(Me.btnAuswahlBenExt, "btnAuswahlBenExt")
        Me.btnAuswahlBenExt.Name = "btnAuswahlBenExt"
        Me.oHelpProvider.SetShowHelp(Me.btnAuswahlBenExt, CType(resources.GetObject("btnAuswahlBenExt.ShowHelp"), Boolean))
        '
        'lblBenExtParam
        '
        Me.lblBenExtParam.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenExtParam, "lblBenExtParam")
        Me.lblBenExtParam.Name = "lblBenExtParam"
        Me.oHelpProvider.SetShowHelp(Me.lblBenExtParam, CType(resources.GetObject("lblBenExtParam.ShowHelp"), Boolean))
        '
        'txtBenExtParameter
        '
        resources.ApplyResources(Me.txtBenExtParameter, "txtBenExtParameter")
        Me.txtBenExtParameter.Name = "txtBenExtParameter"
        Me.oHelpProvider.SetShowHelp(Me.txtBenExtParameter, CType(resources.GetObject("txtBenExtParameter.ShowHelp"), Boolean))
        '
        'tabExtVorher
        '
        Me.tabExtVorher.Controls.Add(Me.lblBenExtNameVor)
        Me.tabExtVorher.Controls.Add(Me.chkBenExternVor)
        Me.tabExtVorher.Controls.Add(Me.txtBenExtProgrammVor)
        Me.tabExtVorher.Controls.Add(Me.btnAuswahlBenExtVor)
        Me.tabExtVorher.Controls.Add(Me.lblBenExtParamVor)
        Me.tabExtVorher.Controls.Add(Me.txtBenExtParameterVor)
        resources.ApplyResources(Me.tabExtVorher, "tabExtVorher")
        Me.tabExtVorher.Name = "tabExtVorher"
        Me.oHelpProvider.SetShowHelp(Me.tabExtVorher, CType(resources.GetObject("tabExtVorher.ShowHelp"), Boolean))
        '
        'lblBenExtNameVor
        '
        Me.lblBenExtNameVor.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenExtNameVor, "lblBenExtNameVor")
        Me.lblBenExtNameVor.Name = "lblBenExtNameVor"
        Me.oHelpProvider.SetShowHelp(Me.lblBenExtNameVor, CType(resources.GetObject("lblBenExtNameVor.ShowHelp"), Boolean))
        '
        'chkBenExternVor
        '
        resources.ApplyResources(Me.chkBenExternVor, "chkBenExternVor")
        Me.chkBenExternVor.Name = "chkBenExternVor"
        Me.oHelpProvider.SetShowHelp(Me.chkBenExternVor, CType(resources.GetObject("chkBenExternVor.ShowHelp"), Boolean))
        '
        'txtBenExtProgrammVor
        '
        resources.ApplyResources(Me.txtBenExtProgrammVor, "txtBenExtProgrammVor")
        Me.txtBenExtProgrammVor.Name = "txtBenExtProgrammVor"
        Me.oHelpProvider.SetShowHelp(Me.txtBenExtProgrammVor, CType(resources.GetObject("txtBenExtProgrammVor.ShowHelp"), Boolean))
        '
        'btnAuswahlBenExtVor
        '
        resources.ApplyResources(Me.btnAuswahlBenExtVor, "btnAuswahlBenExtVor")
        Me.btnAuswahlBenExtVor.Name = "btnAuswahlBenExtVor"
        Me.oHelpProvider.SetShowHelp(Me.btnAuswahlBenExtVor, CType(resources.GetObject("btnAuswahlBenExtVor.ShowHelp"), Boolean))
        '
        'lblBenExtParamVor
        '
        Me.lblBenExtParamVor.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenExtParamVor, "lblBenExtParamVor")
        Me.lblBenExtParamVor.Name = "lblBenExtParamVor"
        Me.oHelpProvider.SetShowHelp(Me.lblBenExtParamVor, CType(resources.GetObject("lblBenExtParamVor.ShowHelp"), Boolean))
        '
        'txtBenExtParameterVor
        '
        resources.ApplyResources(Me.txtBenExtParameterVor, "txtBenExtParameterVor")
        Me.txtBenExtParameterVor.Name = "txtBenExtParameterVor"
        Me.oHelpProvider.SetShowHelp(Me.txtBenExtParameterVor, CType(resources.GetObject("txtBenExtParameterVor.ShowHelp"), Boolean))
        '
        'grpSpiegelungen
        '
        Me.grpSpiegelungen.Controls.Add(Me.chkBenachrichtigungLogfiles)
        Me.grpSpiegelungen.Controls.Add(Me.lblBenachrichtigungPause)
        Me.grpSpiegelungen.Controls.Add(Me.txtBenachrichtigungPause)
        Me.grpSpiegelungen.Controls.Add(Me.lblBenachrichtigungVersuche)
        Me.grpSpiegelungen.Controls.Add(Me.txtBenachrichtigungVersuche)
        Me.grpSpiegelungen.Controls.Add(Me.txtSMTPPort)
        Me.grpSpiegelungen.Controls.Add(Me.lblSMTPPasswort)
        Me.grpSpiegelungen.Controls.Add(Me.txtSMTPPasswort)
        Me.grpSpiegelungen.Controls.Add(Me.lblSMTPKonto)
        Me.grpSpiegelungen.Controls.Add(Me.txtSMTPKonto)
        Me.grpSpiegelungen.Controls.Add(Me.lblBenachrichtigungEmpfaenger)
        Me.grpSpiegelungen.Controls.Add(Me.lblBenachrichtigungAbsender)
        Me.grpSpiegelungen.Controls.Add(Me.lblBenachrichtigungServer)
        Me.grpSpiegelungen.Controls.Add(Me.txtBenachrichtigungEmpfaenger)
        Me.grpSpiegelungen.Controls.Add(Me.txtBenachrichtigungAbsender)
        Me.grpSpiegelungen.Controls.Add(Me.txtBenachrichtigungServer)
        Me.grpSpiegelungen.Controls.Add(Me.btnBenachrichtigungTest)
        Me.grpSpiegelungen.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpSpiegelungen, "grpSpiegelungen")
        Me.grpSpiegelungen.Name = "grpSpiegelungen"
        Me.oHelpProvider.SetShowHelp(Me.grpSpiegelungen, CType(resources.GetObject("grpSpiegelungen.ShowHelp"), Boolean))
        Me.grpSpiegelungen.TabStop = False
        '
        'chkBenachrichtigungLogfiles
        '
        resources.ApplyResources(Me.chkBenachrichtigungLogfiles, "chkBenachrichtigungLogfiles")
        Me.chkBenachrichtigungLogfiles.Name = "chkBenachrichtigungLogfiles"
        Me.oHelpProvider.SetShowHelp(Me.chkBenachrichtigungLogfiles, CType(resources.GetObject("chkBenachrichtigungLogfiles.ShowHelp"), Boolean))
        '
        'lblBenachrichtigungPause
        '
        Me.lblBenachrichtigungPause.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenachrichtigungPause, "lblBenachrichtigungPause")
        Me.lblBenachrichtigungPause.Name = "lblBenachrichtigungPause"
        Me.oHelpProvider.SetShowHelp(Me.lblBenachrichtigungPause, CType(resources.GetObject("lblBenachrichtigungPause.ShowHelp"), Boolean))
        '
        'txtBenachrichtigungPause
        '
        resources.ApplyResources(Me.txtBenachrichtigungPause, "txtBenachrichtigungPause")
        Me.txtBenachrichtigungPause.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.txtBenachrichtigungPause.Name = "txtBenachrichtigungPause"
        Me.oHelpProvider.SetShowHelp(Me.txtBenachrichtigungPause, CType(resources.GetObject("txtBenachrichtigungPause.ShowHelp"), Boolean))
        Me.txtBenachrichtigungPause.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblBenachrichtigungVersuche
        '
        Me.lblBenachrichtigungVersuche.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenachrichtigungVersuche, "lblBenachrichtigungVersuche")
        Me.lblBenachrichtigungVersuche.Name = "lblBenachrichtigungVersuche"
        Me.oHelpProvider.SetShowHelp(Me.lblBenachrichtigungVersuche, CType(resources.GetObject("lblBenachrichtigungVersuche.ShowHelp"), Boolean))
        '
        'txtBenachrichtigungVersuche
        '
        resources.ApplyResources(Me.txtBenachrichtigungVersuche, "txtBenachrichtigungVersuche")
        Me.txtBenachrichtigungVersuche.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.txtBenachrichtigungVersuche.Name = "txtBenachrichtigungVersuche"
        Me.oHelpProvider.SetShowHelp(Me.txtBenachrichtigungVersuche, CType(resources.GetObject("txtBenachrichtigungVersuche.ShowHelp"), Boolean))
        Me.txtBenachrichtigungVersuche.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtSMTPPort
        '
        resources.ApplyResources(Me.txtSMTPPort, "txtSMTPPort")
        Me.txtSMTPPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.txtSMTPPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSMTPPort.Name = "txtSMTPPort"
        Me.oHelpProvider.SetShowHelp(Me.txtSMTPPort, CType(resources.GetObject("txtSMTPPort.ShowHelp"), Boolean))
        Me.txtSMTPPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblSMTPPasswort
        '
        Me.lblSMTPPasswort.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblSMTPPasswort, "lblSMTPPasswort")
        Me.lblSMTPPasswort.Name = "lblSMTPPasswort"
        Me.oHelpProvider.SetShowHelp(Me.lblSMTPPasswort, CType(resources.GetObject("lblSMTPPasswort.ShowHelp"), Boolean))
        '
        'txtSMTPPasswort
        '
        resources.ApplyResources(Me.txtSMTPPasswort, "txtSMTPPasswort")
        Me.txtSMTPPasswort.Name = "txtSMTPPasswort"
        Me.oHelpProvider.SetShowHelp(Me.txtSMTPPasswort, CType(resources.GetObject("txtSMTPPasswort.ShowHelp"), Boolean))
        '
        'lblSMTPKonto
        '
        Me.lblSMTPKonto.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblSMTPKonto, "lblSMTPKonto")
        Me.lblSMTPKonto.Name = "lblSMTPKonto"
        Me.oHelpProvider.SetShowHelp(Me.lblSMTPKonto, CType(resources.GetObject("lblSMTPKonto.ShowHelp"), Boolean))
        '
        'txtSMTPKonto
        '
        resources.ApplyResources(Me.txtSMTPKonto, "txtSMTPKonto")
        Me.txtSMTPKonto.Name = "txtSMTPKonto"
        Me.oHelpProvider.SetShowHelp(Me.txtSMTPKonto, CType(resources.GetObject("txtSMTPKonto.ShowHelp"), Boolean))
        '
        'lblBenachrichtigungEmpfaenger
        '
        Me.lblBenachrichtigungEmpfaenger.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenachrichtigungEmpfaenger, "lblBenachrichtigungEmpfaenger")
        Me.lblBenachrichtigungEmpfaenger.Name = "lblBenachrichtigungEmpfaenger"
        Me.oHelpProvider.SetShowHelp(Me.lblBenachrichtigungEmpfaenger, CType(resources.GetObject("lblBenachrichtigungEmpfaenger.ShowHelp"), Boolean))
        '
        'lblBenachrichtigungAbsender
        '
        Me.lblBenachrichtigungAbsender.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenachrichtigungAbsender, "lblBenachrichtigungAbsender")
        Me.lblBenachrichtigungAbsender.Name = "lblBenachrichtigungAbsender"
        Me.oHelpProvider.SetShowHelp(Me.lblBenachrichtigungAbsender, CType(resources.GetObject("lblBenachrichtigungAbsender.ShowHelp"), Boolean))
        '
        'lblBenachrichtigungServer
        '
        Me.lblBenachrichtigungServer.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblBenachrichtigungServer, "lblBenachrichtigungServer")
        Me.lblBenachrichtigungServer.Name = "lblBenachrichtigungServer"
        Me.oHelpProvider.SetShowHelp(Me.lblBenachrichtigungServer, CType(resources.GetObject("lblBenachrichtigungServer.ShowHelp"), Boolean))
        '
        'txtBenachrichtigungEmpfaenger
        '
        resources.ApplyResources(Me.txtBenachrichtigungEmpfaenger, "txtBenachrichtigungEmpfaenger")
        Me.txtBenachrichtigungEmpfaenger.Name = "txtBenachrichtigungEmpfaenger"
        Me.oHelpProvider.SetShowHelp(Me.txtBenachrichtigungEmpfaenger, CType(resources.GetObject("txtBenachrichtigungEmpfaenger.ShowHelp"), Boolean))
        '
        'txtBenachrichtigungAbsender
        '
        resources.ApplyResources(Me.txtBenachrichtigungAbsender, "txtBenachrichtigungAbsender")
        Me.txtBenachrichtigungAbsender.Name = "txtBenachrichtigungAbsender"
        Me.oHelpProvider.SetShowHelp(Me.txtBenachrichtigungAbsender, CType(resources.GetObject("txtBenachrichtigungAbsender.ShowHelp"), Boolean))
        '
        'txtBenachrichtigungServer
        '
        resources.ApplyResources(Me.txtBenachrichtigungServer, "txtBenachrichtigungServer")
        Me.txtBenachrichtigungServer.Name = "txtBenachrichtigungServer"
        Me.oHelpProvider.SetShowHelp(Me.txtBenachrichtigungServer, CType(resources.GetObject("txtBenachrichtigungServer.ShowHelp"), Boolean))
        '
        'btnBenachrichtigungTest
        '
        resources.ApplyResources(Me.btnBenachrichtigungTest, "btnBenachrichtigungTest")
        Me.btnBenachrichtigungTest.Name = "btnBenachrichtigungTest"
        Me.oHelpProvider.SetShowHelp(Me.btnBenachrichtigungTest, CType(resources.GetObject("btnBenachrichtigungTest.ShowHelp"), Boolean))
        '
        'tabPageModusSpiegel
        '
        Me.tabPageModusSpiegel.Controls.Add(Me.pnlMirrorBottom)
        Me.tabPageModusSpiegel.Controls.Add(Me.pnlMirrorTop)
        resources.ApplyResources(Me.tabPageModusSpiegel, "tabPageModusSpiegel")
        Me.tabPageModusSpiegel.Name = "tabPageModusSpiegel"
        Me.oHelpProvider.SetShowHelp(Me.tabPageModusSpiegel, CType(resources.GetObject("tabPageModusSpiegel.ShowHelp"), Boolean))
        '
        'pnlMirrorBottom
        '
        Me.pnlMirrorBottom.Controls.Add(Me.tabMirrorView)
        Me.pnlMirrorBottom.Controls.Add(Me.SplitterMirrorInner)
        Me.pnlMirrorBottom.Controls.Add(Me.pnlMirrorInnerTop)
        resources.ApplyResources(Me.pnlMirrorBottom, "pnlMirrorBottom")
        Me.pnlMirrorBottom.Name = "pnlMirrorBottom"
        Me.oHelpProvider.SetShowHelp(Me.pnlMirrorBottom, CType(resources.GetObject("pnlMirrorBottom.ShowHelp"), Boolean))
        '
        'tabMirrorView
        '
        Me.tabMirrorView.Controls.Add(Me.tabPageMirrorViewStatus)
        Me.tabMirrorView.Controls.Add(Me.tabPageMirrorViewLog)
        resources.ApplyResources(Me.tabMirrorView, "tabMirrorView")
        Me.tabMirrorView.Name = "tabMirrorView"
        Me.tabMirrorView.SelectedIndex = 0
        Me.oHelpProvider.SetShowHelp(Me.tabMirrorView, CType(resources.GetObject("tabMirrorView.ShowHelp"), Boolean))
        '
        'tabPageMirrorViewStatus
        '
        Me.tabPageMirrorViewStatus.Controls.Add(Me.oSpiegelungenStatusListView)
        resources.ApplyResources(Me.tabPageMirrorViewStatus, "tabPageMirrorViewStatus")
        Me.tabPageMirrorViewStatus.Name = "tabPageMirrorViewStatus"
        Me.oHelpProvider.SetShowHelp(Me.tabPageMirrorViewStatus, CType(resources.GetObject("tabPageMirrorViewStatus.ShowHelp"), Boolean))
        '
        'tabPageMirrorViewLog
        '
        Me.tabPageMirrorViewLog.Controls.Add(Me.oMirrorLogListView)
        resources.ApplyResources(Me.tabPageMirrorViewLog, "tabPageMirrorViewLog")
        Me.tabPageMirrorViewLog.Name = "tabPageMirrorViewLog"
        Me.oHelpProvider.SetShowHelp(Me.tabPageMirrorViewLog, CType(resources.GetObject("tabPageMirrorViewLog.ShowHelp"), Boolean))
        '
        'SplitterMirrorInner
        '
        resources.ApplyResources(Me.SplitterMirrorInner, "SplitterMirrorInner")
        Me.SplitterMirrorInner.Name = "SplitterMirrorInner"
        Me.oHelpProvider.SetShowHelp(Me.SplitterMirrorInner, CType(resources.GetObject("SplitterMirrorInner.ShowHelp"), Boolean))
        Me.SplitterMirrorInner.TabStop = False
        '
        'pnlMirrorInnerTop
        '
        Me.pnlMirrorInnerTop.Controls.Add(Me.grpMirrorsRight)
        Me.pnlMirrorInnerTop.Controls.Add(Me.SplitterMirrors)
        Me.pnlMirrorInnerTop.Controls.Add(Me.grpMirrorsLeft)
        resources.ApplyResources(Me.pnlMirrorInnerTop, "pnlMirrorInnerTop")
        Me.pnlMirrorInnerTop.Name = "pnlMirrorInnerTop"
        Me.oHelpProvider.SetShowHelp(Me.pnlMirrorInnerTop, CType(resources.GetObject("pnlMirrorInnerTop.ShowHelp"), Boolean))
        '
        'grpMirrorsRight
        '
        Me.grpMirrorsRight.Controls.Add(Me.pnlMirrorsRightTop)
        Me.grpMirrorsRight.Controls.Add(Me.pnlMirrorsRightBottom)
        resources.ApplyResources(Me.grpMirrorsRight, "grpMirrorsRight")
        Me.grpMirrorsRight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpMirrorsRight.Name = "grpMirrorsRight"
        Me.oHelpProvider.SetShowHelp(Me.grpMirrorsRight, CType(resources.GetObject("grpMirrorsRight.ShowHelp"), Boolean))
        Me.grpMirrorsRight.TabStop = False
        '
        'pnlMirrorsRightTop
        '
        Me.pnlMirrorsRightTop.Controls.Add(Me.oSpiegelOrdnerListView)
        resources.ApplyResources(Me.pnlMirrorsRightTop, "pnlMirrorsRightTop")
        Me.pnlMirrorsRightTop.Name = "pnlMirrorsRightTop"
        Me.oHelpProvider.SetShowHelp(Me.pnlMirrorsRightTop, CType(resources.GetObject("pnlMirrorsRightTop.ShowHelp"), Boolean))
        '
        'pnlMirrorsRightBottom
        '
        Me.pnlMirrorsRightBottom.Controls.Add(Me.btnSpiegelOrdnerHinzufuegen)
        Me.pnlMirrorsRightBottom.Controls.Add(Me.txtSpiegelOrdner)
        Me.pnlMirrorsRightBottom.Controls.Add(Me.btnSpiegelOrdnerSuchen)
        resources.ApplyResources(Me.pnlMirrorsRightBottom, "pnlMirrorsRightBottom")
        Me.pnlMirrorsRightBottom.Name = "pnlMirrorsRightBottom"
        Me.oHelpProvider.SetShowHelp(Me.pnlMirrorsRightBottom, CType(resources.GetObject("pnlMirrorsRightBottom.ShowHelp"), Boolean))
        '
        'btnSpiegelOrdnerHinzufuegen
        '
        resources.ApplyResources(Me.btnSpiegelOrdnerHinzufuegen, "btnSpiegelOrdnerHinzufuegen")
        Me.btnSpiegelOrdnerHinzufuegen.Name = "btnSpiegelOrdnerHinzufuegen"
        Me.oHelpProvider.SetShowHelp(Me.btnSpiegelOrdnerHinzufuegen, CType(resources.GetObject("btnSpiegelOrdnerHinzufuegen.ShowHelp"), Boolean))
        '
        'txtSpiegelOrdner
        '
        resources.ApplyResources(Me.txtSpiegelOrdner, "txtSpiegelOrdner")
        Me.txtSpiegelOrdner.Name = "txtSpiegelOrdner"
        Me.oHelpProvider.SetShowHelp(Me.txtSpiegelOrdner, CType(resources.GetObject("txtSpiegelOrdner.ShowHelp"), Boolean))
        '
        'btnSpiegelOrdnerSuchen
        '
        resources.ApplyResources(Me.btnSpiegelOrdnerSuchen, "btnSpiegelOrdnerSuchen")
        Me.btnSpiegelOrdnerSuchen.Name = "btnSpiegelOrdnerSuchen"
        Me.oHelpProvider.SetShowHelp(Me.btnSpiegelOrdnerSuchen, CType(resources.GetObject("btnSpiegelOrdnerSuchen.ShowHelp"), Boolean))
        '
        'SplitterMirrors
        '
        resources.ApplyResources(Me.SplitterMirrors, "SplitterMirrors")
        Me.SplitterMirrors.Name = "SplitterMirrors"
        Me.oHelpProvider.SetShowHelp(Me.SplitterMirrors, CType(resources.GetObject("SplitterMirrors.ShowHelp"), Boolean))
        Me.SplitterMirrors.TabStop = False
        '
        'grpMirrorsLeft
        '
        Me.grpMirrorsLeft.Controls.Add(Me.pnlMirrorsLeftTop)
        Me.grpMirrorsLeft.Controls.Add(Me.pnlMirrorsLeftBottom)
        resources.ApplyResources(Me.grpMirrorsLeft, "grpMirrorsLeft")
        Me.grpMirrorsLeft.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpMirrorsLeft.Name = "grpMirrorsLeft"
        Me.oHelpProvider.SetShowHelp(Me.grpMirrorsLeft, CType(resources.GetObject("grpMirrorsLeft.ShowHelp"), Boolean))
        Me.grpMirrorsLeft.TabStop = False
        '
        'pnlMirrorsLeftTop
        '
        Me.pnlMirrorsLeftTop.Controls.Add(Me.oSpiegelQuellenListView)
        resources.ApplyResources(Me.pnlMirrorsLeftTop, "pnlMirrorsLeftTop")
        Me.pnlMirrorsLeftTop.Name = "pnlMirrorsLeftTop"
        Me.oHelpProvider.SetShowHelp(Me.pnlMirrorsLeftTop, CType(resources.GetObject("pnlMirrorsLeftTop.ShowHelp"), Boolean))
        '
        'pnlMirrorsLeftBottom
        '
        Me.pnlMirrorsLeftBottom.Controls.Add(Me.cbxSpiegelQuelle)
        Me.pnlMirrorsLeftBottom.Controls.Add(Me.btnSpiegelQuelleSuchen)
        Me.pnlMirrorsLeftBottom.Controls.Add(Me.btnSpiegelungHinzufuegen)
        resources.ApplyResources(Me.pnlMirrorsLeftBottom, "pnlMirrorsLeftBottom")
        Me.pnlMirrorsLeftBottom.Name = "pnlMirrorsLeftBottom"
        Me.oHelpProvider.SetShowHelp(Me.pnlMirrorsLeftBottom, CType(resources.GetObject("pnlMirrorsLeftBottom.ShowHelp"), Boolean))
        '
        'cbxSpiegelQuelle
        '
        resources.ApplyResources(Me.cbxSpiegelQuelle, "cbxSpiegelQuelle")
        Me.cbxSpiegelQuelle.Name = "cbxSpiegelQuelle"
        Me.oHelpProvider.SetShowHelp(Me.cbxSpiegelQuelle, CType(resources.GetObject("cbxSpiegelQuelle.ShowHelp"), Boolean))
        '
        'btnSpiegelQuelleSuchen
        '
        resources.ApplyResources(Me.btnSpiegelQuelleSuchen, "btnSpiegelQuelleSuchen")
        Me.btnSpiegelQuelleSuchen.Name = "btnSpiegelQuelleSuchen"
        Me.oHelpProvider.SetShowHelp(Me.btnSpiegelQuelleSuchen, CType(resources.GetObject("btnSpiegelQuelleSuchen.ShowHelp"), Boolean))
        '
        'btnSpiegelungHinzufuegen
        '
        resources.ApplyResources(Me.btnSpiegelungHinzufuegen, "btnSpiegelungHinzufuegen")
        Me.btnSpiegelungHinzufuegen.Name = "btnSpiegelungHinzufuegen"
        Me.oHelpProvider.SetShowHelp(Me.btnSpiegelungHinzufuegen, CType(resources.GetObject("btnSpiegelungHinzufuegen.ShowHelp"), Boolean))
        '
        'pnlMirrorTop
        '
        Me.pnlMirrorTop.Controls.Add(Me.grpMirrorSettings)
        resources.ApplyResources(Me.pnlMirrorTop, "pnlMirrorTop")
        Me.pnlMirrorTop.Name = "pnlMirrorTop"
        Me.oHelpProvider.SetShowHelp(Me.pnlMirrorTop, CType(resources.GetObject("pnlMirrorTop.ShowHelp"), Boolean))
        '
        'grpMirrorSettings
        '
        Me.grpMirrorSettings.Controls.Add(Me.TestMirrorButton)
        Me.grpMirrorSettings.Controls.Add(Me.chkSpiegelungLog)
        Me.grpMirrorSettings.Controls.Add(Me.chkSpiegelungAuto)
        Me.grpMirrorSettings.Controls.Add(Me.lblMinutes)
        Me.grpMirrorSettings.Controls.Add(Me.chkSpiegelzielBelassen)
        Me.grpMirrorSettings.Controls.Add(Me.btnSpiegelungDurchfuehren)
        Me.grpMirrorSettings.Controls.Add(Me.numSpiegelungIntervall)
        resources.ApplyResources(Me.grpMirrorSettings, "grpMirrorSettings")
        Me.grpMirrorSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpMirrorSettings.Name = "grpMirrorSettings"
        Me.oHelpProvider.SetShowHelp(Me.grpMirrorSettings, CType(resources.GetObject("grpMirrorSettings.ShowHelp"), Boolean))
        Me.grpMirrorSettings.TabStop = False
        '
        'TestMirrorButton
        '
        resources.ApplyResources(Me.TestMirrorButton, "TestMirrorButton")
        Me.TestMirrorButton.Name = "TestMirrorButton"
        Me.oHelpProvider.SetShowHelp(Me.TestMirrorButton, CType(resources.GetObject("TestMirrorButton.ShowHelp"), Boolean))
        Me.TestMirrorButton.UseVisualStyleBackColor = True
        '
        'chkSpiegelungLog
        '
        resources.ApplyResources(Me.chkSpiegelungLog, "chkSpiegelungLog")
        Me.chkSpiegelungLog.Name = "chkSpiegelungLog"
        Me.oHelpProvider.SetShowHelp(Me.chkSpiegelungLog, CType(resources.GetObject("chkSpiegelungLog.ShowHelp"), Boolean))
        '
        'chkSpiegelungAuto
        '
        resources.ApplyResources(Me.chkSpiegelungAuto, "chkSpiegelungAuto")
        Me.chkSpiegelungAuto.Name = "chkSpiegelungAuto"
        Me.oHelpProvider.SetShowHelp(Me.chkSpiegelungAuto, CType(resources.GetObject("chkSpiegelungAuto.ShowHelp"), Boolean))
        '
        'lblMinutes
        '
        Me.lblMinutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.lblMinutes, "lblMinutes")
        Me.lblMinutes.Name = "lblMinutes"
        Me.oHelpProvider.SetShowHelp(Me.lblMinutes, CType(resources.GetObject("lblMinutes.ShowHelp"), Boolean))
        '
        'chkSpiegelzielBelassen
        '
        resources.ApplyResources(Me.chkSpiegelzielBelassen, "chkSpiegelzielBelassen")
        Me.chkSpiegelzielBelassen.Name = "chkSpiegelzielBelassen"
        Me.oHelpProvider.SetShowHelp(Me.chkSpiegelzielBelassen, CType(resources.GetObject("chkSpiegelzielBelassen.ShowHelp"), Boolean))
        '
        'btnSpiegelungDurchfuehren
        '
        resources.ApplyResources(Me.btnSpiegelungDurchfuehren, "btnSpiegelungDurchfuehren")
        Me.btnSpiegelungDurchfuehren.Name = "btnSpiegelungDurchfuehren"
        Me.oHelpProvider.SetShowHelp(Me.btnSpiegelungDurchfuehren, CType(resources.GetObject("btnSpiegelungDurchfuehren.ShowHelp"), Boolean))
        '
        'numSpiegelungIntervall
        '
        resources.ApplyResources(Me.numSpiegelungIntervall, "numSpiegelungIntervall")
        Me.numSpiegelungIntervall.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.numSpiegelungIntervall.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSpiegelungIntervall.Name = "numSpiegelungIntervall"
        Me.oHelpProvider.SetShowHelp(Me.numSpiegelungIntervall, CType(resources.GetObject("numSpiegelungIntervall.ShowHelp"), Boolean))
        Me.numSpiegelungIntervall.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'tabPageModusStatus
        '
        Me.tabPageModusStatus.Controls.Add(Me.oJobStatusListView)
        resources.ApplyResources(Me.tabPageModusStatus, "tabPageModusStatus")
        Me.tabPageModusStatus.Name = "tabPageModusStatus"
        Me.oHelpProvider.SetShowHelp(Me.tabPageModusStatus, CType(resources.GetObject("tabPageModusStatus.ShowHelp"), Boolean))
        '
        'tabPageModusTrace
        '
        Me.tabPageModusTrace.Controls.Add(Me.oLogListView)
        resources.ApplyResources(Me.tabPageModusTrace, "tabPageModusTrace")
        Me.tabPageModusTrace.Name = "tabPageModusTrace"
        Me.oHelpProvider.SetShowHelp(Me.tabPageModusTrace, CType(resources.GetObject("tabPageModusTrace.ShowHelp"), Boolean))
        '
        'oAusschlussdateienLV
        '
        resources.ApplyResources(Me.oAusschlussdateienLV, "oAusschlussdateienLV")
        Me.oAusschlussdateienLV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.oAusschlussdateienLV.Name = "oAusschlussdateienLV"
        Me.oHelpProvider.SetShowHelp(Me.oAusschlussdateienLV, CType(resources.GetObject("oAusschlussdateienLV.ShowHelp"), Boolean))
        Me.oAusschlussdateienLV.UseCompatibleStateImageBehavior = False
        Me.oAusschlussdateienLV.View = System.Windows.Forms.View.Details
        '
        'oSicherungsdateienLV
        '
        resources.ApplyResources(Me.oSicherungsdateienLV, "oSicherungsdateienLV")
        Me.oSicherungsdateienLV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.oSicherungsdateienLV.Name = "oSicherungsdateienLV"
        Me.oHelpProvider.SetShowHelp(Me.oSicherungsdateienLV, CType(resources.GetObject("oSicherungsdateienLV.ShowHelp"), Boolean))
        Me.oSicherungsdateienLV.UseCompatibleStateImageBehavior = False
        Me.oSicherungsdateienLV.View = System.Windows.Forms.View.Details
        '
        'oRegistryTreeView
        '
        Me.oRegistryTreeView.AllowDrop = True
        resources.ApplyResources(Me.oRegistryTreeView, "oRegistryTreeView")
        Me.oRegistryTreeView.HideSelection = False
        Me.oRegistryTreeView.ItemHeight = 16
        Me.oRegistryTreeView.LabelEdit = True
        Me.oRegistryTreeView.Name = "oRegistryTreeView"
        Me.oHelpProvider.SetShowHelp(Me.oRegistryTreeView, CType(resources.GetObject("oRegistryTreeView.ShowHelp"), Boolean))
        '
        'oFTPPaketeTreeView
        '
        resources.ApplyResources(Me.oFTPPaketeTreeView, "oFTPPaketeTreeView")
        Me.oFTPPaketeTreeView.FullRowSelect = True
        Me.oFTPPaketeTreeView.HideSelection = False
        Me.oFTPPaketeTreeView.ItemHeight = 16
        Me.oFTPPaketeTreeView.LabelEdit = True
        Me.oFTPPaketeTreeView.Name = "oFTPPaketeTreeView"
        Me.oHelpProvider.SetShowHelp(Me.oFTPPaketeTreeView, CType(resources.GetObject("oFTPPaketeTreeView.ShowHelp"), Boolean))
        Me.oFTPPaketeTreeView.ShowPlusMinus = False
        Me.oFTPPaketeTreeView.ShowRootLines = False
        '
        'oJobsListView
        '
        resources.ApplyResources(Me.oJobsListView, "oJobsListView")
        Me.oJobsListView.Name = "oJobsListView"
        Me.oHelpProvider.SetShowHelp(Me.oJobsListView, CType(resources.GetObject("oJobsListView.ShowHelp"), Boolean))
        Me.oJobsListView.UseCompatibleStateImageBehavior = False
        '
        'oSpiegelungenStatusListView
        '
        resources.ApplyResources(Me.oSpiegelungenStatusListView, "oSpiegelungenStatusListView")
        Me.oSpiegelungenStatusListView.Name = "oSpiegelungenStatusListView"
        Me.oHelpProvider.SetShowHelp(Me.oSpiegelungenStatusListView, CType(resources.GetObject("oSpiegelungenStatusListView.ShowHelp"), Boolean))
        Me.oSpiegelungenStatusListView.UseCompatibleStateImageBehavior = False
        '
        'oMirrorLogListView
        '
        resources.ApplyResources(Me.oMirrorLogListView, "oMirrorLogListView")
        Me.oMirrorLogListView.Name = "oMirrorLogListView"
        Me.oHelpProvider.SetShowHelp(Me.oMirrorLogListView, CType(resources.GetObject("oMirrorLogListView.ShowHelp"), Boolean))
        Me.oMirrorLogListView.UseCompatibleStateImageBehavior = False
        '
        'oSpiegelOrdnerListView
        '
        resources.ApplyResources(Me.oSpiegelOrdnerListView, "oSpiegelOrdnerListView")
        Me.oSpiegelOrdnerListView.Name = "oSpiegelOrdnerListView"
        Me.oHelpProvider.SetShowHelp(Me.oSpiegelOrdnerListView, CType(resources.GetObject("oSpiegelOrdnerListView.ShowHelp"), Boolean))
        Me.oSpiegelOrdnerListView.UseCompatibleStateImageBehavior = False
        '
        'oSpiegelQuellenListView
        '
        resources.ApplyResources(Me.oSpiegelQuellenListView, "oSpiegelQuellenListView")
        Me.oSpiegelQuellenListView.Name = "oSpiegelQuellenListView"
        Me.oHelpProvider.SetShowHelp(Me.oSpiegelQuellenListView, CType(resources.GetObject("oSpiegelQuellenListView.ShowHelp"), Boolean))
        Me.oSpiegelQuellenListView.UseCompatibleStateImageBehavior = False
        '
        'oJobStatusListView
        '
        resources.ApplyResources(Me.oJobStatusListView, "oJobStatusListView")
        Me.oJobStatusListView.Name = "oJobStatusListView"
        Me.oHelpProvider.SetShowHelp(Me.oJobStatusListView, CType(resources.GetObject("oJobStatusListView.ShowHelp"), Boolean))
        Me.oJobStatusListView.UseCompatibleStateImageBehavior = False
        '
        'oLogListView
        '
        resources.ApplyResources(Me.oLogListView, "oLogListView")
        Me.oLogListView.Name = "oLogListView"
        Me.oHelpProvider.SetShowHelp(Me.oLogListView, CType(resources.GetObject("oLogListView.ShowHelp"), Boolean))
        Me.oLogListView.UseCompatibleStateImageBehavior = False
        '
        'frmStart
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tabModus)
        Me.Controls.Add(Me.sbrAnwendung)
        Me.Controls.Add(Me.tbrAnwendung)
        Me.Menu = Me.Hauptmenue
        Me.Name = "frmStart"
        Me.oHelpProvider.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        CType(Me.pnlInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlServiceStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlServiceGestartet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlServiceGestoppt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlServiceNichtInstalliert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlServiceUnbekannt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlServiceStarttyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStarttypManuell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStarttypAuto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStarttypGesperrt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.oTraceFileWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabModus.ResumeLayout(False)
        Me.tabPageModusJobs.ResumeLayout(False)
        Me.pnlModusJobs.ResumeLayout(False)
        Me.pnlRechts.ResumeLayout(False)
        Me.tabJob.ResumeLayout(False)
        Me.tabPageJobDaten.ResumeLayout(False)
        Me.grpSicherungsTyp.ResumeLayout(False)
        Me.grpVerschuesselung.ResumeLayout(False)
        Me.grpJobDaten.ResumeLayout(False)
        Me.grpJobDaten.PerformLayout()
        CType(Me.numAnzahlArchive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpArchivFormat.ResumeLayout(False)
        Me.grpArchivFormat.PerformLayout()
        Me.tabPageJobSicherung.ResumeLayout(False)
        Me.pnlBackupBottom.ResumeLayout(False)
        Me.pnlAusschlussDateien.ResumeLayout(False)
        Me.pnlAusschlussTop.ResumeLayout(False)
        Me.pnlAusschlussBottom.ResumeLayout(False)
        Me.pnlDateien.ResumeLayout(False)
        Me.pnlDateienTop.ResumeLayout(False)
        Me.pnlDateienBottom.ResumeLayout(False)
        Me.tabPageRegistry.ResumeLayout(False)
        Me.pnlRegistryTop.ResumeLayout(False)
        Me.pnlRegistryBottom.ResumeLayout(False)
        Me.tabPageFTP.ResumeLayout(False)
        Me.pnlFTPTop.ResumeLayout(False)
        Me.pnlFTPBottom.ResumeLayout(False)
        Me.tabPageJobAusfuehrung.ResumeLayout(False)
        Me.grpAusfTyp.ResumeLayout(False)
        CType(Me.txtAusfIntervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAusfuehrungAllg.ResumeLayout(False)
        Me.grpAusfuehrung.ResumeLayout(False)
        Me.grpAusfMonat.ResumeLayout(False)
        Me.tabPageJobOptionen.ResumeLayout(False)
        Me.grpJobOptionen.ResumeLayout(False)
        Me.grpArchivierung.ResumeLayout(False)
        Me.grpArchivierung.PerformLayout()
        Me.grpOptionen7Zip.ResumeLayout(False)
        Me.grpOptionenZip.ResumeLayout(False)
        CType(Me.txtSplitGroesse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLinks.ResumeLayout(False)
        Me.tabPageModusBenachrichtigung.ResumeLayout(False)
        Me.grpDienst.ResumeLayout(False)
        Me.grpDienst.PerformLayout()
        CType(Me.txtAktIntervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFTP.ResumeLayout(False)
        Me.grpFTP.PerformLayout()
        CType(Me.txtFTPPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFTPVersuche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFTPPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStatusServer.ResumeLayout(False)
        CType(Me.txtHttpPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBenExtern.ResumeLayout(False)
        Me.oTabExternesProgramm.ResumeLayout(False)
        Me.tabExtNachher.ResumeLayout(False)
        Me.tabExtNachher.PerformLayout()
        Me.tabExtVorher.ResumeLayout(False)
        Me.tabExtVorher.PerformLayout()
        Me.grpSpiegelungen.ResumeLayout(False)
        Me.grpSpiegelungen.PerformLayout()
        CType(Me.txtBenachrichtigungPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBenachrichtigungVersuche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSMTPPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageModusSpiegel.ResumeLayout(False)
        Me.pnlMirrorBottom.ResumeLayout(False)
        Me.tabMirrorView.ResumeLayout(False)
        Me.tabPageMirrorViewStatus.ResumeLayout(False)
        Me.tabPageMirrorViewLog.ResumeLayout(False)
        Me.pnlMirrorInnerTop.ResumeLayout(False)
        Me.grpMirrorsRight.ResumeLayout(False)
        Me.pnlMirrorsRightTop.ResumeLayout(False)
        Me.pnlMirrorsRightBottom.ResumeLayout(False)
        Me.pnlMirrorsRightBottom.PerformLayout()
        Me.grpMirrorsLeft.ResumeLayout(False)
        Me.pnlMirrorsLeftTop.ResumeLayout(False)
        Me.pnlMirrorsLeftBottom.ResumeLayout(False)
        Me.pnlMirrorTop.ResumeLayout(False)
        Me.grpMirrorSettings.ResumeLayout(False)
        CType(Me.numSpiegelungIntervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageModusStatus.ResumeLayout(False)
        Me.tabPageModusTrace.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
