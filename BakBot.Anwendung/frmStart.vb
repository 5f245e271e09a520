' Declares the state and controls of a Windows Forms main window: a few private values and
' references to BakBot.Allgemein objects, then a long list of Friend WithEvents controls. These
' include menus, a toolbar, a status bar with panels, nested tab controls and the inputs placed on
' them. No member here runs any logic. Behaviour comes from event handlers bound to these fields
' through Handles clauses, which is why nearly every control is declared WithEvents. With Option
' Strict Off, members of this class may use late binding and implicit narrowing conversions, which
' fail only at run time when a value does not fit.
Option Strict Off
Option Explicit On

Imports System.IO
Imports BakBot.Allgemein

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declared Public rather than Friend, so any code holding a reference to the form can read or
    ''' reset it. A Boolean field starts as False, so nothing counts as changed until some code sets
    ''' it.
    ''' </summary>
    Public bDatenGeaendert As Boolean ' Datenänderungsflag des aktuellen Jobs

    ''' <summary>
    ''' Starts as Nothing. Any member that dereferences it must run after it is assigned or check
    ''' for Nothing first, or it throws a NullReferenceException.
    ''' </summary>
    Private oJobThread As JobThread
    ''' <summary>
    ''' Of type JobThreads and separate from oJobThread. Like that field it is Nothing until
    ''' assigned, and nothing declared here links the two.
    ''' </summary>
    Private m_oJobThreads As JobThreads
    ''' <summary>
    ''' Qualified with BakBot.Allgemein even though that namespace is imported. The qualification
    ''' keeps the name unambiguous if another imported namespace also defines a Controller. It
    ''' starts as Nothing.
    ''' </summary>
    Private m_oController As BakBot.Allgemein.Controller
    ''' <summary>
    ''' Long is 64-bit, so it holds values past 2,147,483,647, the Integer limit, without overflow.
    ''' Like every numeric field it starts at 0 until assigned.
    ''' </summary>
    Private m_iTracedateiLaenge As Long
    ''' <summary>
    ''' Kept separate from m_iTracedateiLaenge, so updating one never changes the other. It also
    ''' starts at 0.
    ''' </summary>
    Private m_iSpiegelungenTracedateiLaenge As Long

    ''' <summary>
    ''' Enum-typed field from modConsts. Until assigned it holds the enum's zero value: whichever
    ''' BakBotServiceStatus member is defined as 0, or an unnamed 0 if none is.
    ''' </summary>
    Private m_AktuellerBakBotServiceStatus As BakBot.Allgemein.modConsts.BakBotServiceStatus
    ''' <summary>
    ''' Starts as Nothing. Under VB string comparison with =, Nothing compares equal to a
    ''' zero-length string, but calling a member such as Length on Nothing throws.
    ''' </summary>
    Private m_sPasswortVerschluesselung As String
    ''' <summary>
    ''' Declared among the private fields rather than with the other controls, but it behaves the
    ''' same: Friend access and WithEvents. Assigning a new Button here detaches Handles-bound
    ''' handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents TestMirrorButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Unqualified, unlike m_oController, so the type name resolves through the imports or the
    ''' project's namespace. It starts as Nothing.
    ''' </summary>
    Private m_oFTPPaketeController As FTPPaketeController

    ''' <summary>
    ''' Container for non-visual components. Components added to it are disposed together only when
    ''' its Dispose is called, so their lifetime follows the form only if the form disposes it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' MainMenu takes effect only when assigned to the form's Menu property. Each MenuItem beneath
    ''' it raises its own Click event.
    ''' </summary>
    Friend WithEvents Hauptmenue As System.Windows.Forms.MainMenu
    Friend WithEvents mnuDatei As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDateiBeenden As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBar raises one ButtonClick event for all of its buttons. Handlers tell buttons apart
    ''' by comparing e.Button with fields such as tbnSpeichern, so those fields must reference the
    ''' same instances that sit in the toolbar's Buttons collection.
    ''' </summary>
    Friend WithEvents tbrAnwendung As System.Windows.Forms.ToolBar
    ''' <summary>
    ''' Images in an ImageList are addressed by position. A ToolBarButton's ImageIndex points into
    ''' the list assigned to the toolbar, so reordering the images changes which icon each button
    ''' shows.
    ''' </summary>
    Friend WithEvents imgListToolbar As System.Windows.Forms.ImageList
    Friend WithEvents imgListAnwendung As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A StatusBar draws its StatusBarPanel children only while ShowPanels is True; otherwise it
    ''' shows just its own Text.
    ''' </summary>
    Friend WithEvents sbrAnwendung As System.Windows.Forms.StatusBar
    Friend WithEvents pnlInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuJob As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJobAnlegen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJobSpeichern As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJobLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHilfe As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHilfeInfo As System.Windows.Forms.MenuItem
    Friend WithEvents tbnSpeichern As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuJobJetztAusfuehren As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' StatusBarPanel has no Visible property. Showing or hiding any of these panels therefore
    ''' means adding it to or removing it from the status bar's Panels collection.
    ''' </summary>
    Friend WithEvents pnlServiceStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlServiceGestartet As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlServiceGestoppt As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlServiceNichtInstalliert As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlServiceUnbekannt As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' A FileSystemWatcher raises its events on a thread-pool thread unless SynchronizingObject is
    ''' set to a control such as this form. Without that, handlers that touch controls must marshal
    ''' the call through Invoke.
    ''' </summary>
    Friend WithEvents oTraceFileWatcher As System.IO.FileSystemWatcher
    Friend WithEvents mnuDienst As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDienstStarten As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDienstBeenden As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDienstNeuStarten As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDateiEinstellungenSpeichern As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHilfeInhalt As System.Windows.Forms.MenuItem
    Friend WithEvents tbnJobNeu As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnHilfe As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Top-level TabControl. A TabPage field is shown only while it sits in a TabPages collection,
    ''' and a removed page keeps its child controls.
    ''' </summary>
    Friend WithEvents tabModus As System.Windows.Forms.TabControl
    Friend WithEvents tabPageModusJobs As System.Windows.Forms.TabPage
    Friend WithEvents pnlModusJobs As System.Windows.Forms.Panel
    Friend WithEvents pnlLinks As System.Windows.Forms.Panel
    Friend WithEvents oJobsListView As BakBot.Anwendung.JobsListView
    Friend WithEvents pnlRechts As System.Windows.Forms.Panel
    ''' <summary>
    ''' Nested TabControl. Tab order follows the order pages were added to its TabPages collection,
    ''' not the order the fields are declared.
    ''' </summary>
    Friend WithEvents tabJob As System.Windows.Forms.TabControl
    Friend WithEvents tabPageJobDaten As System.Windows.Forms.TabPage
    Friend WithEvents grpJobDaten As System.Windows.Forms.GroupBox
    Friend WithEvents chkAusgabeInDatei As System.Windows.Forms.CheckBox
    Friend WithEvents btnProgrammVerwalten As System.Windows.Forms.Button
    Friend WithEvents btnArchivPfadVerwalten As System.Windows.Forms.Button
    Friend WithEvents lblProgrammArgumente As System.Windows.Forms.Label
    Friend WithEvents txtProgrammArgumente As System.Windows.Forms.TextBox
    Friend WithEvents txtProgramm As System.Windows.Forms.TextBox
    Friend WithEvents lblAnzahlArchive As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal bounded by Minimum and Maximum, which default to 0 and 100.
    ''' Assigning 150 in code with the default range throws ArgumentOutOfRangeException rather than
    ''' clamping, so stored values need range checks before they are loaded.
    ''' </summary>
    Friend WithEvents numAnzahlArchive As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblArchivPfad As System.Windows.Forms.Label
    Friend WithEvents txtArchivPfad As System.Windows.Forms.TextBox
    Friend WithEvents lblJobName As System.Windows.Forms.Label
    Friend WithEvents txtJobName As System.Windows.Forms.TextBox
    Friend WithEvents tabPageJobAusfuehrung As System.Windows.Forms.TabPage
    Friend WithEvents grpAusfuehrung As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' DateTimePicker.Value is a full DateTime even when only a time is displayed. Code that needs
    ''' a time of day should read TimeOfDay or Hour and Minute, not compare whole values.
    ''' </summary>
    Friend WithEvents dtpTaeglich As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' CheckedChanged fires on code assignments as well as user clicks. Handlers therefore also run
    ''' while stored settings are being loaded into the form.
    ''' </summary>
    Friend WithEvents chkSonntags As System.Windows.Forms.CheckBox
    Friend WithEvents dtpSonntags As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkSamstags As System.Windows.Forms.CheckBox
    Friend WithEvents dtpSamstags As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkFreitags As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFreitags As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDonnerstags As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDonnerstags As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkMittwochs As System.Windows.Forms.CheckBox
    Friend WithEvents dtpMittwochs As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDienstags As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDienstags As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkMontags As System.Windows.Forms.CheckBox
    Friend WithEvents dtpMontags As System.Windows.Forms.DateTimePicker
    Friend WithEvents tabPageJobSicherung As System.Windows.Forms.TabPage
    Friend WithEvents oAusschlussdateienLV As BakBot.Anwendung.DateienListView
    Friend WithEvents oSicherungsdateienLV As BakBot.Anwendung.DateienListView
    ''' <summary>
    ''' A Splitter resizes the control docked immediately before it in the docking order. Changing
    ''' the z-order of neighbouring panels changes which one it resizes.
    ''' </summary>
    Friend WithEvents SplitterMitte As System.Windows.Forms.Splitter
    Friend WithEvents tabPageModusStatus As System.Windows.Forms.TabPage
    Friend WithEvents tabPageModusTrace As System.Windows.Forms.TabPage
    Friend WithEvents oJobStatusListView As BakBot.Anwendung.JobStatusListView
    Friend WithEvents tbnJobLogLoeschen As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A HelpProvider gives a control F1 help only after SetHelpString, SetHelpKeyword or
    ''' HelpNamespace has been set for that control.
    ''' </summary>
    Friend WithEvents oHelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents tabPageModusSpiegel As System.Windows.Forms.TabPage
    Friend WithEvents oSpiegelungenStatusListView As BakBot.Anwendung.SpiegelungenStatusListView
    Friend WithEvents oSpiegelQuellenListView As BakBot.Anwendung.SpiegelQuellenListView
    Friend WithEvents oSpiegelOrdnerListView As BakBot.Anwendung.SpiegelOrdnerListView
    ''' <summary>
    ''' SelectedIndex is -1 when no item is chosen. With the DropDown style, Text can also hold a
    ''' value that matches no item, so code reading the selection must handle both cases.
    ''' </summary>
    Friend WithEvents cbxSpiegelQuelle As System.Windows.Forms.ComboBox
    Friend WithEvents btnSpiegelungHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents txtSpiegelOrdner As System.Windows.Forms.TextBox
    Friend WithEvents btnSpiegelOrdnerHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents btnSpiegelQuelleSuchen As System.Windows.Forms.Button
    Friend WithEvents btnSpiegelOrdnerSuchen As System.Windows.Forms.Button
    Friend WithEvents tabPageModusBenachrichtigung As System.Windows.Forms.TabPage
    Friend WithEvents txtBenachrichtigungAbsender As System.Windows.Forms.TextBox
    Friend WithEvents btnBenachrichtigungTest As System.Windows.Forms.Button
    Friend WithEvents txtBenachrichtigungServer As System.Windows.Forms.TextBox
    Friend WithEvents txtBenachrichtigungEmpfaenger As System.Windows.Forms.TextBox
    Friend WithEvents grpSpiegelungen As System.Windows.Forms.GroupBox
    Friend WithEvents lblBenachrichtigungServer As System.Windows.Forms.Label
    Friend WithEvents lblBenachrichtigungAbsender As System.Windows.Forms.Label
    Friend WithEvents lblBenachrichtigungEmpfaenger As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons with AutoCheck uncheck only siblings in the same parent control. These three
    ''' are mutually exclusive only while they share one container.
    ''' </summary>
    Friend WithEvents rbnArchivFormatZip As System.Windows.Forms.RadioButton
    Friend WithEvents rbnArchivFormat7Zip As System.Windows.Forms.RadioButton
    Friend WithEvents rbnArchivFormatExtern As System.Windows.Forms.RadioButton
    Friend WithEvents grpArchivFormat As System.Windows.Forms.GroupBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents tabPageJobOptionen As System.Windows.Forms.TabPage
    Friend WithEvents grpOptionenZip As System.Windows.Forms.GroupBox
    Friend WithEvents grpOptionen7Zip As System.Windows.Forms.GroupBox
    Friend WithEvents chkMitUnterverzeichnissen As System.Windows.Forms.CheckBox
    Friend WithEvents txtPasswortArchiv As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndex is -1 when nothing is chosen, so code that maps the selection to a setting
    ''' must handle that case before indexing.
    ''' </summary>
    Friend WithEvents cbxZipLevel As System.Windows.Forms.ComboBox
    Friend WithEvents chkDeflate64 As System.Windows.Forms.CheckBox
    Friend WithEvents chkArchivSplitten As System.Windows.Forms.CheckBox
    Friend WithEvents cbxSplitSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblKompressionsLevelZip As System.Windows.Forms.Label
    Friend WithEvents lblKompressionsLevel7Zip As System.Windows.Forms.Label
    Friend WithEvents cbx7ZipLevel As System.Windows.Forms.ComboBox
    Friend WithEvents chkArchivSenden As System.Windows.Forms.CheckBox
    Friend WithEvents lblPasswortArchiv As System.Windows.Forms.Label
    Friend WithEvents grpBenExtern As System.Windows.Forms.GroupBox
    Friend WithEvents chkBenExtern As System.Windows.Forms.CheckBox
    Friend WithEvents btnAuswahlBenExt As System.Windows.Forms.Button
    Friend WithEvents lblBenExtParam As System.Windows.Forms.Label
    Friend WithEvents txtBenExtParameter As System.Windows.Forms.TextBox
    Friend WithEvents lblBenExtName As System.Windows.Forms.Label
    Friend WithEvents txtBenExtProgramm As System.Windows.Forms.TextBox
    Friend WithEvents lblHttpPort As System.Windows.Forms.Label
    Friend WithEvents grpStatusServer As System.Windows.Forms.GroupBox
    Friend WithEvents lblBytes As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the txt prefix this is a NumericUpDown, not a TextBox. Its number is the Decimal in
    ''' Value. Assigning it to an Integer under Option Strict Off uses banker's rounding, so 2.5
    ''' becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Friend WithEvents txtSplitGroesse As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Also a NumericUpDown, as are txtFTPPort, txtSMTPPort and the other txt-prefixed numeric
    ''' fields. The same Minimum, Maximum and rounding rules apply to each of them.
    ''' </summary>
    Friend WithEvents txtHttpPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkStatusServer As System.Windows.Forms.CheckBox
    Friend WithEvents lblSMTPKonto As System.Windows.Forms.Label
    Friend WithEvents txtSMTPKonto As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPPasswort As System.Windows.Forms.Label
    Friend WithEvents txtSMTPPasswort As System.Windows.Forms.TextBox
    Friend WithEvents grpFTP As System.Windows.Forms.GroupBox
    Friend WithEvents txtFTPPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFTPServer As System.Windows.Forms.Label
    Friend WithEvents txtFTPServer As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPBenutzer As System.Windows.Forms.Label
    Friend WithEvents txtFTPBenutzer As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPPasswort As System.Windows.Forms.Label
    Friend WithEvents txtFTPPasswort As System.Windows.Forms.TextBox
    Friend WithEvents chkArchivAnFTP As System.Windows.Forms.CheckBox
    Friend WithEvents lblFTPOrdner As System.Windows.Forms.Label
    Friend WithEvents txtFTPOrdner As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTPPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents oLogListView As BakBot.Anwendung.LogListView
    Friend WithEvents grpArchivierung As System.Windows.Forms.GroupBox
    Friend WithEvents grpJobOptionen As System.Windows.Forms.GroupBox
    Friend WithEvents mnuHilfeRegistrierung As System.Windows.Forms.MenuItem
    Friend WithEvents tabPageRegistry As System.Windows.Forms.TabPage
    Friend WithEvents pnlBackupBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlDateien As System.Windows.Forms.Panel
    Friend WithEvents pnlAusschlussDateien As System.Windows.Forms.Panel
    Friend WithEvents pnlAusschlussBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlDateienBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlAusschlussTop As System.Windows.Forms.Panel
    Friend WithEvents pnlDateienTop As System.Windows.Forms.Panel
    Friend WithEvents btnDateiOrdner As System.Windows.Forms.Button
    Friend WithEvents btnDateiDatei As System.Windows.Forms.Button
    Friend WithEvents btnAusschlussDatei As System.Windows.Forms.Button
    Friend WithEvents btnAusschlussOrdner As System.Windows.Forms.Button
    Friend WithEvents btnMaske As System.Windows.Forms.Button
    Friend WithEvents cbxAusschlussmaske As System.Windows.Forms.ComboBox
    Friend WithEvents btnSpiegelungDurchfuehren As System.Windows.Forms.Button
    Friend WithEvents numSpiegelungIntervall As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlMirrorTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMirrorBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlMirrorInnerTop As System.Windows.Forms.Panel
    Friend WithEvents SplitterMirrorInner As System.Windows.Forms.Splitter
    Friend WithEvents grpMirrorsLeft As System.Windows.Forms.GroupBox
    Friend WithEvents SplitterMirrors As System.Windows.Forms.Splitter
    Friend WithEvents grpMirrorsRight As System.Windows.Forms.GroupBox
    Friend WithEvents pnlMirrorsLeftBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlMirrorsLeftTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMirrorsRightBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlMirrorsRightTop As System.Windows.Forms.Panel
    Friend WithEvents grpMirrorSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblMinutes As System.Windows.Forms.Label
    Friend WithEvents pnlRegistryBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlRegistryTop As System.Windows.Forms.Panel
    ''' <summary>
    ''' The RegistryPaketeTreeView and FTPPaketeTreeView fields are WithEvents like the rest, so
    ''' replacing either instance moves its Handles-bound handlers to the new object.
    ''' </summary>
    Friend WithEvents oRegistryTreeView As BakBot.Anwendung.RegistryPaketeTreeView
    Friend WithEvents btnRegHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents btnRegPaketNeu As System.Windows.Forms.Button
    ''' <summary>
    ''' Third level of TabControl nesting. The pages tabExtVorher and tabExtNachher appear in the
    ''' order they were added, independent of their declaration order.
    ''' </summary>
    Friend WithEvents oTabExternesProgramm As System.Windows.Forms.TabControl
    Friend WithEvents tabExtNachher As System.Windows.Forms.TabPage
    Friend WithEvents tabExtVorher As System.Windows.Forms.TabPage
    Friend WithEvents lblBenExtNameVor As System.Windows.Forms.Label
    Friend WithEvents chkBenExternVor As System.Windows.Forms.CheckBox
    Friend WithEvents txtBenExtProgrammVor As System.Windows.Forms.TextBox
    Friend WithEvents btnAuswahlBenExtVor As System.Windows.Forms.Button
    Friend WithEvents lblBenExtParamVor As System.Windows.Forms.Label
    Friend WithEvents txtBenExtParameterVor As System.Windows.Forms.TextBox
    Friend WithEvents chkBenachrichtigungErfolg As System.Windows.Forms.CheckBox
    Friend WithEvents chkBenachrichtigungFehler As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpiegelzielBelassen As System.Windows.Forms.CheckBox
    Friend WithEvents txtBenachrichtigungVersuche As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBenachrichtigungVersuche As System.Windows.Forms.Label
    Friend WithEvents txtBenachrichtigungPause As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBenachrichtigungPause As System.Windows.Forms.Label
    Friend WithEvents lblFTPPause As System.Windows.Forms.Label
    Friend WithEvents txtFTPPause As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFTPVersuche As System.Windows.Forms.Label
    Friend WithEvents txtFTPVersuche As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFTPPassiv As System.Windows.Forms.CheckBox
    Friend WithEvents btnFTPTest As System.Windows.Forms.Button
    Friend WithEvents chkBenachrichtigungLogfiles As System.Windows.Forms.CheckBox
    Friend WithEvents grpAusfMonat As System.Windows.Forms.GroupBox
    Friend WithEvents dtpMonatlich As System.Windows.Forms.DateTimePicker
    Friend WithEvents grpAusfuehrungAllg As System.Windows.Forms.GroupBox
    Friend WithEvents dtpAusfZeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAusfStart As System.Windows.Forms.Label
    Friend WithEvents dtpAusfDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkAusfBeimStart As System.Windows.Forms.CheckBox
    Friend WithEvents chkAusfZyklisch As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' On a CheckedListBox, ItemCheck fires before the state changes. Inside that handler the new
    ''' state is e.NewValue, while CheckedItems still reflects the old state.
    ''' </summary>
    Friend WithEvents lstAusfMonate As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtAusfIntervall As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpAusfTyp As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These four RadioButtons follow the same exclusivity rule as the archive format buttons: only
    ''' siblings in one container uncheck each other.
    ''' </summary>
    Friend WithEvents rbnAusfTaeglich As System.Windows.Forms.RadioButton
    Friend WithEvents rbnAusfWoche As System.Windows.Forms.RadioButton
    Friend WithEvents rbnAusfMonat As System.Windows.Forms.RadioButton
    Friend WithEvents rbnAusfIntervall As System.Windows.Forms.RadioButton
    Friend WithEvents lblIntervalMin As System.Windows.Forms.Label
    Friend WithEvents chkGespDateienUeberspringen As System.Windows.Forms.CheckBox
    Friend WithEvents chkExklusivOeffnen As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpiegelungAuto As System.Windows.Forms.CheckBox
    Friend WithEvents chkJobLogdatei As System.Windows.Forms.CheckBox
    Friend WithEvents grpVerschuesselung As System.Windows.Forms.GroupBox
    Friend WithEvents chkVerschluesselung As System.Windows.Forms.CheckBox
    Friend WithEvents btnPasswortSetzen As System.Windows.Forms.Button
    ''' <summary>
    ''' ToolBarButton raises no click event of its own; clicks arrive through tbrAnwendung's
    ''' ButtonClick. WithEvents on these fields only binds component events such as Disposed.
    ''' </summary>
    Friend WithEvents tbnVerschluesseln As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnEntschluesseln As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Each MenuItem raises its own Click event. A parent item such as mnuCrypt also raises Popup
    ''' before its children are shown.
    ''' </summary>
    Friend WithEvents mnuCrypt As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCryptEncrypt As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCryptDecrypt As System.Windows.Forms.MenuItem
    Friend WithEvents tbnVorlagen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDateiSystem As System.Windows.Forms.Button
    Friend WithEvents btnDateiVorlage As System.Windows.Forms.Button
    Friend WithEvents grpSicherungsTyp As System.Windows.Forms.GroupBox
    Friend WithEvents rbnSicherungsTypVollstaendig As System.Windows.Forms.RadioButton
    Friend WithEvents rbnSicherungsTypInkrementell As System.Windows.Forms.RadioButton
    Friend WithEvents rbnSicherungsTypDifferentiell As System.Windows.Forms.RadioButton
    Friend WithEvents chkArchivbitLoeschen As System.Windows.Forms.CheckBox
    Friend WithEvents chkBenExternVorTransfer As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Separate TabControl from tabModus and tabJob. Selecting a page here does not change the
    ''' selection in the others.
    ''' </summary>
    Friend WithEvents tabMirrorView As System.Windows.Forms.TabControl
    Friend WithEvents tabPageMirrorViewStatus As System.Windows.Forms.TabPage
    Friend WithEvents tabPageMirrorViewLog As System.Windows.Forms.TabPage
    Friend WithEvents chkLogdateienVerschluesseln As System.Windows.Forms.CheckBox
    Friend WithEvents oMirrorLogListView As BakBot.Anwendung.LogListView
    Friend WithEvents chkSpiegelungLog As System.Windows.Forms.CheckBox
    Friend WithEvents mnuDateiLogsSaeubern As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDienstKonfigurieren As System.Windows.Forms.MenuItem
    Friend WithEvents grpDienst As System.Windows.Forms.GroupBox
    Friend WithEvents lblDienstKontoL As System.Windows.Forms.Label
    Friend WithEvents lblDienstStartArtL As System.Windows.Forms.Label
    Friend WithEvents btnDienstKonfigurieren As System.Windows.Forms.Button
    Friend WithEvents txtDienstKonto As System.Windows.Forms.TextBox
    Friend WithEvents txtDienstStartArt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Separator-style buttons remain entries in the toolbar's Buttons collection. Any code that
    ''' looks buttons up by index counts them too.
    ''' </summary>
    Friend WithEvents tbnSeparator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnDienstStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnDienstStart As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnDienstNeustart As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbnSeparator2 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Like the service panels, these starttype panels can only be shown or hidden by changing the
    ''' Panels collection.
    ''' </summary>
    Friend WithEvents pnlServiceStarttyp As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlStarttypManuell As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlStarttypAuto As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlStarttypGesperrt As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tbnDienstKonfigurieren As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuExtrasVorlagen As System.Windows.Forms.MenuItem
    Friend WithEvents tbnHilfeInhalt As System.Windows.Forms.ToolBarButton
    Friend WithEvents tabPageFTP As System.Windows.Forms.TabPage
    Friend WithEvents pnlFTPBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlFTPTop As System.Windows.Forms.Panel
    Friend WithEvents oFTPPaketeTreeView As BakBot.Anwendung.FTPPaketeTreeView
    Friend WithEvents btnFTPServerNeu As System.Windows.Forms.Button
    ''' <summary>
    ''' CheckBox whose CheckedChanged fires on programmatic changes too. Setting it while loading
    ''' data triggers the same handler as a user click.
    ''' </summary>
    Friend WithEvents chkStandardFTPBenutzen As System.Windows.Forms.CheckBox
    Friend WithEvents btnJobFTPServer As System.Windows.Forms.Button
    Friend WithEvents btnFTPServerDurchsuchen As System.Windows.Forms.Button
    Friend WithEvents btnFTPServerNeuDatei As System.Windows.Forms.Button
    Friend WithEvents btnFTPServerNeuFilter As System.Windows.Forms.Button
    Friend WithEvents cbxFTPAusschlussmaske As System.Windows.Forms.ComboBox
    Friend WithEvents lblAktIntervall As System.Windows.Forms.Label
    ''' <summary>
    ''' Last NumericUpDown declared. ValueChanged fires when code assigns Value, so loading stored
    ''' numbers raises it once for each field whose value actually changes.
    ''' </summary>
    Friend WithEvents txtAktIntervall As System.Windows.Forms.NumericUpDown
End Class
