' Wires the start form's controls, menus, a file watcher and controller events to the application
' controller and to the in-memory settings held under m_oAppController.oAnwendung. Watcher events
' for BakBot.log, Jobs.xml and Mirrors.xml refresh the matching display, and deleting the log
' resets m_iTracedateiLaenge. Mirror, folder, exclusion and template buttons edit those
' collections directly and then redraw the list view that shows them. The ...Verwalten helpers
' enable or disable dependent controls and are re-run from each change event that affects them.
' Test buttons first copy the form fields into the configuration, so the test sees unsaved input.
Imports System.IO

Imports BakBot.Allgemein

Partial Public Class frmStart
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Shared handler for the watcher's Deleted, Created and Changed events. Each name is compared
  ''' case-insensitively with e.Name, which is relative to the watched folder, so "bakbot.LOG"
  ''' matches but a name with a subfolder in front does not. The checks are independent Ifs, and
  ''' since the names differ at most one display is refreshed per event.
  ''' </summary>
  Private Sub HandleChangedCreatedDeleted( _
  ByVal sender As Object, _
  ByVal e As System.IO.FileSystemEventArgs) _
  Handles oTraceFileWatcher.Deleted, oTraceFileWatcher.Created, oTraceFileWatcher.Changed
    If String.Compare(e.Name, "BakBot.log", True) = 0 Then
      ' The remembered trace length is reset to zero only on deletion; Created and Changed events
      ' keep the stored value when the log display is refreshed.
      If e.ChangeType = WatcherChangeTypes.Deleted Then
        m_iTracedateiLaenge = 0
      End If
      'Log anzeigen            
      AnzeigeLogAktualisieren()
    End If

    If String.Compare(e.Name, "Jobs.xml", True) = 0 Then
      AnzeigeJobsLogAktualisieren()
    End If

    If String.Compare(e.Name, "Mirrors.xml", True) = 0 Then
      AnzeigeSpiegelungStatusAktualisieren()
    End If

  End Sub

#Region "Menüs"

  '----------------
  ' Menü-Ereignisse
  '----------------

  'Klick auf Menüpunkt Dienst starten
  Private Sub mnuDienstStarten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDienstStarten.Click
    m_oAppController.AnforderungBakBotServiceStarten()
  End Sub

  'Klick auf Menüpunkt Dienst beenden
  Private Sub mnuDienstBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDienstBeenden.Click
    m_oAppController.AnforderungBakBotServiceBeenden()
  End Sub

  'Klick auf Menüpunkt Dienst neu starten
  Private Sub mnuDienstNeuStarten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDienstNeuStarten.Click
    m_oAppController.AnforderungBakBotServiceNeuStarten()
  End Sub

  'Klick auf Menüpunkt Einstellungen speichern
  Private Sub mnuDateiEinstellungenSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiEinstellungenSpeichern.Click
    m_oAppController.AnforderungEinstellungenSpeichern(True, True)
  End Sub

  'Klick auf Menüpunkt Info
  Private Sub mnuHilfeInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHilfeInfo.Click
    ' The Using block disposes the info form after ShowDialog returns, because a form shown
    ' modally is only hidden, not disposed, when it closes.
    Using oInfo As New frmInfo
      oInfo.ShowDialog()
    End Using
  End Sub

  'Klick auf Menüpunkt Hilfe-Inhalt
  Private Sub mnuHilfeInhalt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHilfeInhalt.Click
    HilfeAnzeigen()
  End Sub

#End Region

  ''' <summary>
  ''' Hands the controller's changed job list straight to the job list view for redrawing.
  ''' </summary>
  Private Sub m_oAppController_JobsGeaendert(ByVal oJobs As BakBot.Allgemein.Jobs) Handles m_oAppController.JobsGeaendert
    oJobsListView.JobsAktualisieren(oJobs)
  End Sub

  '------------------------
  ' Funktionen zur Anzeige
  '------------------------

  Private Sub HilfeAnzeigen()
    ' Opens the help file whose path the application object holds, with this form as the parent of
    ' the help window.
    Help.ShowHelp(Me, m_oAppController.oAnwendung.sHilfedatei)
  End Sub

  'Klick auf Tab zur Modusänderung
  Private Sub tabModus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabModus.SelectedIndexChanged
    If tabModus.SelectedTab Is tabPageModusTrace Then
    End If
    ' Help handling is recomputed on every switch of the mode tab, whichever tab is now selected.
    HilfeVerwalten()
  End Sub

  ''' <summary>
  ''' Renamed events report the new name in e.Name, so only a rename to one of the watched names
  ''' triggers a refresh; the old name is not checked, and unlike the Deleted case no trace length
  ''' is reset here.
  ''' </summary>
  Private Sub oTraceFileWatcher_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles oTraceFileWatcher.Renamed
    If String.Compare(e.Name, "BakBot.log", True) = 0 Then
      'Log anzeigen            
      AnzeigeLogAktualisieren()
    End If
    If String.Compare(e.Name, "Jobs.xml", True) = 0 Then
      AnzeigeJobsLogAktualisieren()
    End If
    If String.Compare(e.Name, "Mirrors.xml", True) = 0 Then
      AnzeigeSpiegelungStatusAktualisieren()
    End If
  End Sub

  'Klick auf Tab zur Jobänderung
  Private Sub tabJob_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabJob.SelectedIndexChanged
    HilfeVerwalten()
  End Sub

  Private Sub btnMirrorTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim oSpiegelung As Spiegelung
    For Each oSpiegelung In m_oAppController.oAnwendung.oSpiegelungen
    Next
  End Sub

  ''' <summary>
  ''' Copies every mirror setting from the controller's changed list into the mirror controls.
  ''' Assigning numSpiegelungIntervall.Value throws an ArgumentOutOfRangeException when nIntervall
  ''' lies outside the control's Minimum and Maximum.
  ''' </summary>
  Private Sub m_oAppController_SpiegelungenListeGeaendert(ByVal oSpiegelungen As BakBot.Allgemein.Spiegelungen) Handles m_oAppController.SpiegelungenListeGeaendert
    oSpiegelQuellenListView.Anzeigen(oSpiegelungen, Nothing)
    numSpiegelungIntervall.Value = oSpiegelungen.nIntervall
    chkSpiegelzielBelassen.Checked = oSpiegelungen.bZielDateienBelassen
    chkSpiegelungLog.Checked = oSpiegelungen.bLogdateiSchreiben
    ' Setting Checked raises CheckedChanged only when the value really changes, so
    ' SpiegelungenVerwalten is called explicitly below to cover the unchanged case as well.
    chkSpiegelungAuto.Checked = oSpiegelungen.bZyklisch
    SpiegelQuellenVorschlaegeAktualisieren()
    SpiegelungenVerwalten()
  End Sub

  Private Sub SpiegelungenVerwalten()
    ' The interval can be edited only while automatic mirroring is checked.
    numSpiegelungIntervall.Enabled = chkSpiegelungAuto.Checked
  End Sub

  Private Sub oSpiegelQuellenListView_AktuelleSpiegelungGeaendert(ByVal oSpiegelung As BakBot.Allgemein.Spiegelung) Handles oSpiegelQuellenListView.AktuelleSpiegelungGeaendert
    ' Selecting a different mirror source shows that mirror's target folders in the right-hand
    ' list view.
    oSpiegelOrdnerListView.Anzeigen(oSpiegelung)
  End Sub

  ''' <summary>
  ''' Rebuilds the source suggestions from the current jobs. Jobs with an empty archive path are
  ''' skipped, and each absolute archive path is added once, so two jobs resolving to the same
  ''' absolute folder give one entry. Items.Contains compares strings case-sensitively, so paths
  ''' differing only in case both appear.
  ''' </summary>
  Private Sub SpiegelQuellenVorschlaegeAktualisieren()
    cbxSpiegelQuelle.Items.Clear()
    Dim oJob As Job
    For Each oJob In m_oAppController.oAnwendung.oJobs
      If oJob.sArchivPfad <> "" Then
        If Not cbxSpiegelQuelle.Items.Contains(oJob.sArchivPfadAbsolut) Then
          cbxSpiegelQuelle.Items.Add(oJob.sArchivPfadAbsolut)
        End If
      End If
    Next
  End Sub

  Private Sub m_oAppController_EinstellungenGespeichert() Handles m_oAppController.EinstellungenGespeichert
    ' Saving can change job archive paths, so the suggestions are rebuilt after each save.
    SpiegelQuellenVorschlaegeAktualisieren()
  End Sub

  Private Sub btnSpiegelungHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpiegelungHinzufuegen.Click
    ' A mirror is added only when the combo text, typed or picked, is not empty; a source already
    ' present is accepted again as a separate mirror.
    If cbxSpiegelQuelle.Text <> "" Then
      Dim oNeueSpiegelung As New Spiegelung
      oNeueSpiegelung.sQuellverzeichnis = cbxSpiegelQuelle.Text
      m_oAppController.oAnwendung.oSpiegelungen.Add(oNeueSpiegelung)
      ' The new mirror is passed as the second argument of the redraw, where the other redraws of
      ' this list pass Nothing.
      oSpiegelQuellenListView.Anzeigen(m_oAppController.oAnwendung.oSpiegelungen, oNeueSpiegelung)
    End If
  End Sub

  Private Sub oSpiegelQuellenListView_Geaendert() Handles oSpiegelQuellenListView.Geaendert
  End Sub

  Private Sub btnSpiegelOrdnerHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpiegelOrdnerHinzufuegen.Click
    Dim oSpiegelung As Spiegelung = oSpiegelQuellenListView.HoleGewaehlteSpiegelung
    ' Needs both a selected mirror and non-empty folder text; Or evaluates both sides, which is
    ' harmless here because neither operand can fail.
    If oSpiegelung Is Nothing Or txtSpiegelOrdner.Text = "" Then
      Return
    End If
    Dim oSpiegelOrdner As New SpiegelOrdner
    oSpiegelOrdner.sVerzeichnis = txtSpiegelOrdner.Text
    ' The folder is appended to the selected mirror's own list, and only the folder view is
    ' redrawn because the source list is unchanged.
    oSpiegelung.oSpiegelOrdnerListe.Add(oSpiegelOrdner)
    oSpiegelOrdnerListView.Anzeigen(oSpiegelung)
  End Sub

  ''' <summary>
  ''' Browsing only fills the combo text; nothing is added until the add button is pressed.
  ''' </summary>
  Private Sub btnSpiegelQuelleSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpiegelQuelleSuchen.Click
    Dim oDialog As New FolderBrowserDialog
    oDialog.Description = ResString("SelectFolder")
    Dim iResult As DialogResult = oDialog.ShowDialog(Me)
    If iResult = Windows.Forms.DialogResult.OK Then
      cbxSpiegelQuelle.Text = oDialog.SelectedPath
    End If
  End Sub

  ''' <summary>
  ''' Likewise fills only the folder text box for the later add.
  ''' </summary>
  Private Sub btnSpiegelOrdnerSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpiegelOrdnerSuchen.Click
    Dim oDialog As New FolderBrowserDialog
    oDialog.Description = ResString("SelectFolder")
    Dim iResult As DialogResult = oDialog.ShowDialog(Me)
    If iResult = Windows.Forms.DialogResult.OK Then
      txtSpiegelOrdner.Text = oDialog.SelectedPath
    End If
  End Sub

  '-----------------------------
  ' Funktions bezogene Methoden
  '-----------------------------

  Private Sub TransferBenachrichtigungInSpeicher()
    ' Copies the notification fields into the configuration in memory without saving it, so the
    ' notification test can use values that are not yet saved. The port's NumericUpDown Decimal
    ' goes through Convert.ToInt32, which rounds halves to the even neighbour.
    With m_oAppController
      .oAnwendung.oConfig.sBenachrichtigungAbsender = txtBenachrichtigungAbsender.Text
      .oAnwendung.oConfig.sBenachrichtigungEmpfaenger = txtBenachrichtigungEmpfaenger.Text
      .oAnwendung.oConfig.sBenachrichtigungServer = txtBenachrichtigungServer.Text
      .oAnwendung.oConfig.nBenachrichtigungPort = Convert.ToInt32(txtSMTPPort.Value)
      .oAnwendung.oConfig.sBenachrichtigungKonto = txtSMTPKonto.Text
      .oAnwendung.oConfig.sBenachrichtigungPasswort = txtSMTPPasswort.Text
      .oAnwendung.oConfig.nBenachrichtigungVersuche = txtBenachrichtigungVersuche.Text
      .oAnwendung.oConfig.nBenachrichtigungPause = txtBenachrichtigungPause.Text
      .oAnwendung.oConfig.bBenachrichtigungLogfiles = chkBenachrichtigungLogfiles.Checked
    End With
  End Sub

  ''' <summary>
  ''' Same transfer for the default FTP server. Port, attempts and pause come from NumericUpDown
  ''' Decimals and are rounded to whole numbers by Convert.ToInt32.
  ''' </summary>
  Private Sub TransferFTPInSpeicher()
    m_oAppController.oAnwendung.oConfig.oFTPServer.sAdresse = txtFTPServer.Text
    m_oAppController.oAnwendung.oConfig.oFTPServer.sBenutzer = txtFTPBenutzer.Text
    m_oAppController.oAnwendung.oConfig.oFTPServer.sPasswort = txtFTPPasswort.Text
    m_oAppController.oAnwendung.oConfig.oFTPServer.sStartVerzeichnis = txtFTPOrdner.Text
    m_oAppController.oAnwendung.oConfig.oFTPServer.nPort = Convert.ToInt32(txtFTPPort.Value)
    m_oAppController.oAnwendung.oConfig.oFTPServer.nVersuche = Convert.ToInt32(txtFTPVersuche.Value)
    m_oAppController.oAnwendung.oConfig.oFTPServer.nPause = Convert.ToInt32(txtFTPPause.Value)
    m_oAppController.oAnwendung.oConfig.oFTPServer.bPassiv = chkFTPPassiv.Checked
  End Sub

  Private Sub btnBenachrichtigungTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBenachrichtigungTest.Click
    ' The wait cursor is set before the transfer and reset after the Try block, which is always
    ' reached because the Catch handles every exception.
    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
    ' The transfer must run first, otherwise the test would use the configuration as last loaded
    ' or saved rather than what is on screen.
    TransferBenachrichtigungInSpeicher()
    Try
      m_oController.BenachrichtigungstestDurchfuehren()

      Call Meldungen.Info(ResString("NotifyTestSuccessful"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      ' Builds the failure text from the outer message followed by each inner exception's message,
      ' one per line; "A" wrapping "B" wrapping "C" gives A, B and C on three lines.
      Dim InnerEx As Exception
      Dim sMessage As String = ex.Message
      InnerEx = ex.InnerException
      Do While Not InnerEx Is Nothing
        sMessage &= vbNewLine & InnerEx.Message
        InnerEx = InnerEx.InnerException
      Loop
      ' The joined messages are inserted into the NotifyTestFailed resource text after two line
      ' breaks and shown as a warning.
      MessageBox.Show(String.Format(ResString("NotifyTestFailed"), vbNewLine & vbNewLine & sMessage), Meldungen.StandardTitel(), MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Try
    System.Windows.Forms.Cursor.Current = Cursors.Default
  End Sub

  Private Sub btnSpiegelungDurchfuehren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpiegelungDurchfuehren.Click
    m_oAppController.AnforderungSpiegelungDurchfuehren()
  End Sub

  Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
    'Button nur zum Testen
    If Not m_oAppController.oAktuellerJob Is Nothing Then
      ' Runs only when a job is selected, creating a job thread for it with the current time and
      ' True; the returned thread is held only in the local variable.
      Dim oThreads As New JobThreads(m_oController)
      Dim oThread As JobThread = oThreads.NeuenThreadErzeugen(m_oAppController.oAktuellerJob, Now, True)
    End If
  End Sub

  ''' <summary>
  ''' Syncs the split-size controls with the combo choice and does nothing while no item is
  ''' selected. An item with a non-zero id copies its stored value into txtSplitGroesse and leaves
  ''' that field disabled, while id 0 keeps the typed size editable. For example, with splitting on,
  ''' an item with id 3 sets the field to its iWert and disables it.
  ''' </summary>
  Private Sub SplitSizeVerwalten()
    If Not cbxSplitSize.SelectedItem Is Nothing Then
      ' The id is used as a Boolean, so any non-zero id counts as true and id 0 as false.
      If GuiTool.GewaehlteComboboxId(cbxSplitSize) Then
        Dim oItem As ListenEintrag
        oItem = cbxSplitSize.SelectedItem
        txtSplitGroesse.Value = CType(oItem.iWert, Decimal)
      End If
      ' With splitting off, both controls are disabled whatever is selected.
      If chkArchivSplitten.Checked Then
        cbxSplitSize.Enabled = True
        txtSplitGroesse.Enabled = (GuiTool.GewaehlteComboboxId(cbxSplitSize) = 0)
      Else
        cbxSplitSize.Enabled = False
        txtSplitGroesse.Enabled = False
      End If
    End If
  End Sub

  Private Sub chkArchivSplitten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArchivSplitten.CheckedChanged
    ' The split checkbox and the size combo both call the same helper, so the enabled states stay
    ' consistent whichever changed.
    SplitSizeVerwalten()
  End Sub

  Private Sub cbxSplitSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSplitSize.SelectedIndexChanged
    SplitSizeVerwalten()
  End Sub

  ''' <summary>
  ''' Lets the user pick an existing executable for txtBenExtProgramm, starting in the folder of the
  ''' current entry.
  ''' </summary>
  Private Sub btnAuswahlBenExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuswahlBenExt.Click
    Dim oDialog As New OpenFileDialog
    oDialog.CheckFileExists = True
    oDialog.DefaultExt = ""
    ' InitialDirectory is set only for non-blank text, because Path.GetDirectoryName rejects an
    ' empty path with an ArgumentException.
    If txtBenExtProgramm.Text.Trim <> "" Then
      oDialog.InitialDirectory = Path.GetDirectoryName(txtBenExtProgramm.Text)
    End If
    oDialog.Multiselect = False
    oDialog.Filter = ResString("FilterExecutable")
    ' Pre-fills the dialog with the file-name part of the current entry, e.g. "C:\Tools\run.exe"
    ' gives "run.exe".
    oDialog.FileName = Path.GetFileName(txtBenExtProgramm.Text)
    Dim iResult As DialogResult = oDialog.ShowDialog(Me)
    If iResult = Windows.Forms.DialogResult.OK Then
      txtBenExtProgramm.Text = oDialog.FileName
    End If
  End Sub

  Private Sub mnuHilfeRegistrierung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHilfeRegistrierung.Click
    'Registrierung durchführen
    Dim oRegForm As New frmRegistrierung
    oRegForm.RegistrierungDurchfuehren()

    'Menüzustände anpassen
    MenuesVerwalten()
  End Sub

  Private Sub pnlBackupBottom_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlBackupBottom.Resize
    ' Keeps the file panel at half the bottom panel's height. The / operator yields a Double that
    ' is rounded to even when assigned, so a height of 301 gives 150.5 and then 150, and 303 gives
    ' 151.5 and then 152.
    pnlDateien.Height = pnlBackupBottom.Height / 2
  End Sub

  Private Sub btnDateiOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateiOrdner.Click
    Dim oDialog As New FolderBrowserDialog
    oDialog.Description = ResString("SelectFolder")
    Dim iResult As DialogResult = oDialog.ShowDialog(Me)
    If iResult = Windows.Forms.DialogResult.OK Then
      ' The chosen folder is added as one backup entry.
      oSicherungsdateienLV.DateiHinzufuegen(oDialog.SelectedPath)
    End If
  End Sub

  Private Sub btnDateiDatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateiDatei.Click
    ' CheckFileExists and CheckPathExists are off so that names which do not exist yet can be
    ' entered; every selected file becomes a separate backup entry.
    Dim oDialog As New OpenFileDialog
    oDialog.CheckFileExists = False
    oDialog.CheckPathExists = False
    oDialog.DefaultExt = ""
    oDialog.Multiselect = True
    oDialog.Filter = ResString("FilterAllFiles")
    Dim iResult As DialogResult = oDialog.ShowDialog(Me)
    If iResult = Windows.Forms.DialogResult.OK Then
      Dim sFile As String
      For Each sFile In oDialog.FileNames
        oSicherungsdateienLV.DateiHinzufuegen(sFile)
      Next
    End If
  End Sub

  ''' <summary>
  ''' Folder and file buttons for exclusions work like the backup ones but fill the exclusion list
  ''' view.
  ''' </summary>
  Private Sub btnAusschlussOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAusschlussOrdner.Click
    Dim oDialog As New FolderBrowserDialog
    oDialog.Description = ResString("SelectFolder")
    Dim iResult As DialogResult = oDialog.ShowDialog(Me)
    If iResult = Windows.Forms.DialogResult.OK Then
      oAusschlussdateienLV.DateiHinzufuegen(oDialog.SelectedPath)
    End If
  End Sub

  Private Sub btnAusschlussDatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAusschlussDatei.Click
    Dim oDialog As New OpenFileDialog
    oDialog.CheckFileExists = False
    oDialog.CheckPathExists = False
    oDialog.DefaultExt = ""
    oDialog.Multiselect = True
    oDialog.Filter = ResString("FilterAllFiles")
    Dim iResult As DialogResult = oDialog.ShowDialog(Me)
    If iResult = Windows.Forms.DialogResult.OK Then
      Dim sFile As String
      For Each sFile In oDialog.FileNames
        oAusschlussdateienLV.DateiHinzufuegen(sFile)
      Next
    End If
  End Sub

  Private Sub btnMaske_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaske.Click
    Dim sMaske As String
    ' The trimmed mask goes into the exclusion list only when it is not empty. It is then passed
    ' to the application's filter list either way, and both mask combos are rebuilt from the
    ' configuration.
    sMaske = cbxAusschlussmaske.Text.Trim
    If sMaske.Length > 0 Then
      oAusschlussdateienLV.DateiHinzufuegen(sMaske)
    End If
    m_oAppController.oAnwendung.AusschlussFilterHinzufuegen(sMaske)
    AusschlussFilterAktualisieren()
  End Sub

  ''' <summary>
  ''' Clears and refills the exclusion-mask combo and the FTP exclusion-mask combo from the
  ''' configured filters, so both offer the same entries in the configured order.
  ''' </summary>
  Public Sub AusschlussFilterAktualisieren()
    cbxAusschlussmaske.Items.Clear()
    cbxFTPAusschlussmaske.Items.Clear()
    Dim sFilter As String
    For Each sFilter In m_oAppController.oAnwendung.oConfig.sFilterAusschluss
      cbxAusschlussmaske.Items.Add(sFilter)
      cbxFTPAusschlussmaske.Items.Add(sFilter)
    Next
  End Sub

  Private Sub numSpiegelungIntervall_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSpiegelungIntervall.ValueChanged

  End Sub

  ''' <summary>
  ''' Deletes the selected mirror only after a Yes/No question naming its source folder, and returns
  ''' at once without a selection. After removal the list is redrawn with Nothing and gets the focus
  ''' back.
  ''' </summary>
  Private Sub oSpiegelQuellenListView_AnforderungAktuelleSpiegelungLoeschen() Handles oSpiegelQuellenListView.AnforderungAktuelleSpiegelungLoeschen
    Dim oSpiegelung As Spiegelung = oSpiegelQuellenListView.HoleGewaehlteSpiegelung
    If oSpiegelung Is Nothing Then
      Return
    End If
    Dim r As DialogResult = Meldungen.Frage(String.Format(ResString("RequestMirrorDelete"), oSpiegelung.sQuellverzeichnis), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    If r = System.Windows.Forms.DialogResult.Yes Then
      m_oAppController.oAnwendung.oSpiegelungen.Remove(oSpiegelung)
      oSpiegelQuellenListView.Anzeigen(m_oAppController.oAnwendung.oSpiegelungen, Nothing)
      oSpiegelQuellenListView.Focus()
    End If
  End Sub

  ''' <summary>
  ''' Removes the selected target folder from the selected mirror without asking for confirmation;
  ''' both selections are required.
  ''' </summary>
  Private Sub oSpiegelOrdnerListView_AnforderungAktuellenSpiegelOrdnerLoeschen() Handles oSpiegelOrdnerListView.AnforderungAktuellenSpiegelOrdnerLoeschen
    Dim oSpiegelung As Spiegelung = oSpiegelQuellenListView.HoleGewaehlteSpiegelung
    Dim oSpiegeLOrdner As SpiegelOrdner = oSpiegelOrdnerListView.HoleGewaehltenSpiegelOrdner
    If oSpiegelung Is Nothing Or oSpiegeLOrdner Is Nothing Then
      Return
    End If
    oSpiegelung.oSpiegelOrdnerListe.Remove(oSpiegeLOrdner)
    oSpiegelOrdnerListView.Anzeigen(oSpiegelung)
    oSpiegelOrdnerListView.Focus()
  End Sub

  Private Sub grpMirrorStatus_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub pnlMirrorInnerTop_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMirrorInnerTop.Resize
    ' Splits the top mirror area evenly: the left group gets half of the width left after the
    ' splitter, e.g. 500 wide with a 4-pixel splitter gives 248.
    grpMirrorsLeft.Width = (pnlMirrorInnerTop.Width - SplitterMirrors.Width) / 2
  End Sub

  Private Sub grpMirrorsLeft_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpMirrorsLeft.Resize
    ' Keeps the source combo as wide as the source list view.
    cbxSpiegelQuelle.Width = oSpiegelQuellenListView.Width
  End Sub
  Private Sub grpMirrorsRight_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpMirrorsRight.Resize
    ' Keeps the folder text box as wide as the folder list view.
    txtSpiegelOrdner.Width = oSpiegelOrdnerListView.Width
  End Sub

  ''' <summary>
  ''' Derives control states from the archive-format radio buttons. The external format enables the
  ''' program fields; Zip enables grpOptionenZip, chkJobLogdatei, chkExklusivOeffnen,
  ''' chkGespDateienUeberspringen and the incremental and differential radios; 7-Zip enables only
  ''' grpOptionen7Zip. The archive password is disabled only for the external format.
  ''' </summary>
  Private Sub ArchivFormatVerwalten()
    Dim bExtern As Boolean = rbnArchivFormatExtern.Checked
    txtProgramm.Enabled = bExtern
    btnProgrammVerwalten.Enabled = bExtern
    txtProgrammArgumente.Enabled = bExtern
    lblProgrammArgumente.Enabled = bExtern
    chkJobLogdatei.Enabled = rbnArchivFormatZip.Checked
    grpOptionenZip.Enabled = rbnArchivFormatZip.Checked
    grpOptionen7Zip.Enabled = rbnArchivFormat7Zip.Checked
    rbnSicherungsTypInkrementell.Enabled = rbnArchivFormatZip.Checked
    rbnSicherungsTypDifferentiell.Enabled = rbnArchivFormatZip.Checked
    If Not rbnArchivFormatZip.Checked Then
      ' Any format other than Zip forces the full type, and this happens before the archive-bit
      ' line so that line already sees it.
      rbnSicherungsTypVollstaendig.Checked = True
    End If
    chkExklusivOeffnen.Enabled = rbnArchivFormatZip.Checked
    chkGespDateienUeberspringen.Enabled = rbnArchivFormatZip.Checked
    ' Clearing the archive bit needs Zip and a full backup; SicherungsTypVerwalten applies the
    ' same rule, so it holds whichever of the two choices changed last.
    chkArchivbitLoeschen.Enabled = rbnArchivFormatZip.Checked And rbnSicherungsTypVollstaendig.Checked
    txtPasswortArchiv.Enabled = Not rbnArchivFormatExtern.Checked
    lblPasswortArchiv.Enabled = Not rbnArchivFormatExtern.Checked
  End Sub

  Private Sub ArchivFormatGeaendert(ByVal sender As Object, ByVal e As System.EventArgs)
    ArchivFormatVerwalten()
  End Sub

  Private Sub SicherungsTypVerwalten()
    ' Only the archive-bit checkbox depends on the backup type.
    chkArchivbitLoeschen.Enabled = rbnArchivFormatZip.Checked And rbnSicherungsTypVollstaendig.Checked
  End Sub

  Private Sub SicherungsTypGeaendert(ByVal sender As Object, ByVal e As System.EventArgs)
    SicherungsTypVerwalten()
  End Sub

  Private Sub btnRegHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegHinzufuegen.Click
    Dim sPfad As String
    sPfad = frmRegistry.RegistryKeyHolen(Me.FindForm(), False)
    ' Only a non-empty key path from the registry dialog is added to the tree.
    If sPfad.Length > 0 Then
      oRegistryTreeView.SchluesselHinzufuegen(sPfad)
    End If
  End Sub

  Private Sub btnRegPaketNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegPaketNeu.Click
    oRegistryTreeView.NeuesPaket()
  End Sub

  ''' <summary>
  ''' Same picker as the one for txtBenExtProgramm, here filling txtBenExtProgrammVor.
  ''' </summary>
  Private Sub btnAuswahlBenExtVor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuswahlBenExtVor.Click
    Dim oDialog As New OpenFileDialog
    oDialog.CheckFileExists = True
    oDialog.DefaultExt = ""
    If txtBenExtProgrammVor.Text.Trim <> "" Then
      oDialog.InitialDirectory = Path.GetDirectoryName(txtBenExtProgrammVor.Text)
    End If
    oDialog.Multiselect = False
    oDialog.Filter = ResString("FilterExecutable")
    oDialog.FileName = Path.GetFileName(txtBenExtProgrammVor.Text)
    Dim iResult As DialogResult = oDialog.ShowDialog(Me)
    If iResult = Windows.Forms.DialogResult.OK Then
      txtBenExtProgrammVor.Text = oDialog.FileName
    End If
  End Sub

  Private Sub btnFTPTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFTPTest.Click
    ' Copies the FTP fields into the configuration's default server first, then tests that server
    ' object, so the test uses the values on screen.
    TransferFTPInSpeicher()
    Dim oServer As New FTPServer
    m_oAppController.FTPTestDurchfuehren(m_oAppController.oAnwendung.oConfig.oFTPServer)
  End Sub

  Private Sub chkSpiegelungAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSpiegelungAuto.CheckedChanged
    SpiegelungenVerwalten()
  End Sub

  '------------------------------------------------------------
  'Verwaltungsbereich
  '------------------------------------------------------------

  Private Function PasswortSetzen() As Boolean
    ' Stores the password from the dialog and returns True; an empty result leaves the previously
    ' stored password as it was and returns False.
    Dim sPasswort As String
    sPasswort = frmPasswort.PasswortHolen()
    If sPasswort.Length > 0 Then
      m_sPasswortVerschluesselung = sPasswort
      Return True
    Else
      Return False
    End If
  End Function

  Private Sub btnPasswortSetzen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasswortSetzen.Click
    PasswortSetzen()
  End Sub

  Private Sub chkVerschluesselung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVerschluesselung.Click
    ' For a CheckBox, Checked has already toggled when Click fires, so a newly checked box asks
    ' for a password and is unchecked again if none is given. That uncheck raises CheckedChanged,
    ' which disables the password button again.
    If chkVerschluesselung.Checked Then
      If Not PasswortSetzen() Then
        chkVerschluesselung.Checked = False
      End If
    End If
  End Sub

  Private Sub VerschluesselungVerwalten()
    ' The password button and log-file encryption are usable only while encryption is checked.
    btnPasswortSetzen.Enabled = chkVerschluesselung.Checked
    chkLogdateienVerschluesseln.Enabled = chkVerschluesselung.Checked
  End Sub

  Private Sub chkVerschluesselung_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVerschluesselung.CheckedChanged
    VerschluesselungVerwalten()
  End Sub

  Private Sub mnuCryptEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCryptEncrypt.Click
    ' Encryption and decryption go through g_oAppController rather than the form's
    ' m_oAppController.
    g_oAppController.Verschluesseln()
  End Sub

  Private Sub mnuCryptDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCryptDecrypt.Click
    g_oAppController.Entschluesseln()
  End Sub

  Private Sub btnDateiSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateiSystem.Click
    Dim oVar As BakBotVariable
    ' Adds the chosen system folder as a resolved path; Nothing from the dialog means nothing is
    ' added.
    oVar = frmSystemOrdner.SystemOrdnerHolen()
    If Not oVar Is Nothing Then
      oSicherungsdateienLV.DateiHinzufuegen(oVar.Aufloesen)
    End If
  End Sub

  Private Sub btnDateiVorlage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateiVorlage.Click
    ' Loads the backup templates from the configured template file and lets the user choose one.
    ' Each entry value is resolved through BakBotVariable.EintragAufloesen and then routed by
    ' type: files to the backup list, exclusions to the exclusion list, registry entries to the
    ' tree under the template's name. Entry types not listed in the Select are skipped.
    Dim oVorlagen As New BackupVorlagen
    oVorlagen.Laden(m_oAppController.oAnwendung.sVorlagendatei, False)
    Dim oVorlage As BackupVorlage = frmBackupVorlAuswahl.VorlageHolen(oVorlagen)
    Dim oVorlEintrag As BackupVorlageEintrag
    If Not oVorlage Is Nothing Then
      For Each oVorlEintrag In oVorlage.oEintraege
        Dim sEintrag As String = BakBotVariable.EintragAufloesen(oVorlEintrag.sWert)
        Select Case oVorlEintrag.EintragTyp
          Case BackupVorlageEintrag.BackupVorlageEintragTyp.Datei
            oSicherungsdateienLV.DateiHinzufuegen(sEintrag)
          Case BackupVorlageEintrag.BackupVorlageEintragTyp.Ausschluss
            oAusschlussdateienLV.DateiHinzufuegen(sEintrag)
          Case BackupVorlageEintrag.BackupVorlageEintragTyp.Registry
            oRegistryTreeView.SchluesselHinzufuegen(oVorlage.sName, sEintrag)
        End Select
      Next
    End If
  End Sub

  '-----------------------------
  'Verwaltungsfunktionen
  '-----------------------------

#Region "Verwaltung und Anzeige"


  ''' <summary>
  ''' Extended watcher handler that also covers Mirrors.log. On deletion it resets its own
  ''' remembered length, m_iSpiegelungenTracedateiLaenge, and then it refreshes the mirror log
  ''' display.
  ''' </summary>
  Private Sub HandleFileChangedCreatedDeleted( _
    ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)
    If String.Compare(e.Name, "BakBot.log", True) = 0 Then
      If e.ChangeType = WatcherChangeTypes.Deleted Then
        m_iTracedateiLaenge = 0
      End If
      'Log anzeigen            
      AnzeigeLogAktualisieren()
    End If

    If String.Compare(e.Name, "Jobs.xml", True) = 0 Then
      AnzeigeJobsLogAktualisieren()
    End If

    If String.Compare(e.Name, "Mirrors.xml", True) = 0 Then
      AnzeigeSpiegelungStatusAktualisieren()
    End If

    If String.Compare(e.Name, "Mirrors.log", True) = 0 Then
      If e.ChangeType = WatcherChangeTypes.Deleted Then
        m_iSpiegelungenTracedateiLaenge = 0
      End If
      'Log anzeigen            
      AnzeigeSpiegelungenLogAktualisieren()
    End If

  End Sub

  ''' <summary>
  ''' Rename counterpart that also checks Mirrors.log; as in the other rename handler, only the new
  ''' name is compared and no length is reset.
  ''' </summary>
  Private Sub HandleFileRenamed( _
  ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs)
    If String.Compare(e.Name, "BakBot.log", True) = 0 Then
      'Log anzeigen            
      AnzeigeLogAktualisieren()
    End If
    If String.Compare(e.Name, "Jobs.xml", True) = 0 Then
      AnzeigeJobsLogAktualisieren()
    End If
    If String.Compare(e.Name, "Mirrors.xml", True) = 0 Then
      AnzeigeSpiegelungStatusAktualisieren()
    End If
    If String.Compare(e.Name, "Mirrors.log", True) = 0 Then
      'Log anzeigen            
      AnzeigeSpiegelungenLogAktualisieren()
    End If
  End Sub

#End Region

  'Klick auf Menüpunkt Logs säubern
  Private Sub mnuDateiLogsSaeubern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiLogsSaeubern.Click
    m_oAppController.AnforderungJobLogLoeschen()
  End Sub

  'Klick auf Menüpunkt Einstellungen Dienst konfigurieren
  Private Sub mnuDienstKonfigurieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDienstKonfigurieren.Click
    m_oAppController.AnforderungBakBotServiceKonfigurieren()
  End Sub

  ''' <summary>
  ''' Shows the service account and start type in the form. The handler below calls it either
  ''' directly or through Invoke.
  ''' </summary>
  Private Sub _BakBotServiceConfigGeaendert(ByVal NeueConfig As BakBot.Allgemein.ServiceConfig)
    ' The local system account is shown by its resource text instead of an account name.
    If NeueConfig.bBenutzerSystemLokal Then
      txtDienstKonto.Text = ResString("SrvLocalAccount")
    Else
      txtDienstKonto.Text = NeueConfig.sKonto
    End If
    'Starttyp entschlüsseln:
    Dim sStartart As String
    Select Case NeueConfig.StartArt
      Case System.ServiceProcess.ServiceStartMode.Automatic
        sStartart = ResString("SrvStartAutomatic")
        pnlServiceStarttyp.Icon = pnlStarttypAuto.Icon
      Case System.ServiceProcess.ServiceStartMode.Manual
        sStartart = ResString("SrvStartManual")
        pnlServiceStarttyp.Icon = pnlStarttypManuell.Icon
      Case System.ServiceProcess.ServiceStartMode.Disabled
        sStartart = ResString("SrvStartDisabled")
        pnlServiceStarttyp.Icon = pnlStarttypGesperrt.Icon
      ' Start modes other than automatic, manual and disabled clear both the icon and the text.
      Case Else
        pnlServiceStarttyp.Icon = Nothing
        sStartart = ""
    End Select
    txtDienstStartArt.Text = sStartart
    Dim sPanelText As String
    ' The panel text joins the label and the start type with a space, e.g. label "X" and type "Y"
    ' give "X Y"; an empty type leaves the panel blank rather than showing the bare label.
    If (txtDienstStartArt.Text.Length > 0) Then
      sPanelText = String.Format("{0} {1}", lblDienstStartArtL.Text, txtDienstStartArt.Text)
    Else
      sPanelText = ""
    End If
    pnlServiceStarttyp.Text = sPanelText
  End Sub

  Private Delegate Sub BakBotServiceConfigGeaendertDelegate( _
      ByVal NeueConfig As BakBot.Allgemein.ServiceConfig)

  Private Sub m_oAppController_BakBotServiceConfigGeaendert(ByVal NeueConfig As BakBot.Allgemein.ServiceConfig) Handles m_oAppController.BakBotServiceConfigGeaendert
    ' When the event arrives on a thread other than the one that created the form's handle,
    ' InvokeRequired is True. Invoke then runs the update on the form's thread and blocks the
    ' caller until it finishes.
    If Me.InvokeRequired Then
      Dim d As New BakBotServiceConfigGeaendertDelegate(AddressOf _BakBotServiceConfigGeaendert)
      Me.Invoke(d, NeueConfig)
    Else
      _BakBotServiceConfigGeaendert(NeueConfig)
    End If
  End Sub

  Private Sub btnDienstKonfigurieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDienstKonfigurieren.Click
    ' Same request as the service configuration menu item.
    m_oAppController.AnforderungBakBotServiceKonfigurieren()
  End Sub

  Private Sub mnuExtrasVorlagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasVorlagen.Click
    m_oAppController.VorlagenVerwalten()
  End Sub

  Private Sub btnFTPServerNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFTPServerNeu.Click
    m_oFTPPaketeController.NeuerServer()
  End Sub

  Private Sub ArchivAnFTPServerSendenVerwalten()
    ' The default-FTP checkbox is usable only while sending to FTP is on. The job's own server
    ' button also needs the default to be off, so FTP on with the default off enables both.
    chkStandardFTPBenutzen.Enabled = chkArchivAnFTP.Checked
    btnJobFTPServer.Enabled = chkArchivAnFTP.Checked And Not chkStandardFTPBenutzen.Checked
  End Sub

  Private Sub chkArchivAnFTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArchivAnFTP.CheckedChanged
    ArchivAnFTPServerSendenVerwalten()
  End Sub

  Private Sub chkStandardFTPBenutzen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStandardFTPBenutzen.CheckedChanged
    ArchivAnFTPServerSendenVerwalten()
  End Sub

  Private Sub btnJobFTPServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJobFTPServer.Click
    ' Opens the FTP server editor on the current job's own server object; without a current job
    ' nothing happens.
    If Not m_oAppController.oAktuellerJob Is Nothing Then
      frmFTPServer.FTPServerKonfigurieren(m_oAppController.oAktuellerJob.oFTPServer)
    End If
  End Sub

End Class
