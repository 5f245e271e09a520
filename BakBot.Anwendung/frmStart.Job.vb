' Links the job editor tab of the main form to a Job object and routes menu, toolbar and list
' events to the application controller. Transfer runs in one of two directions: it fills every
' control from a job and then resets the dirty flag, or it validates the input and copies the
' controls back into the job and into application-wide mirroring and config settings. The
' ...Verwalten helpers keep control enablement in step with the chosen options, and the
' bDatenGeaendert flag is shared by the helpers and the change handlers. Service status changes
' from the controller are moved onto the UI thread, stored, and then used to rebuild the menu
' state.
Imports BakBot.Allgemein
Imports System.IO

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region " Methoden "


    ''' <summary>
    ''' Copies data between oJob and the form in the direction given by TransferModus. Loading never
    ''' fails and returns True. Saving returns the result of PruefeEingaben and leaves oJob
    ''' untouched when that result is False. Any other mode does nothing and returns True.
    ''' </summary>
    Public Function Transfer(ByRef oJob As Job, ByVal TransferModus As FormularTransferModus) As Boolean
        Dim bVorbedingungZufrieden As Boolean = True

        If TransferModus = FormularTransferModus.SpeicherInFormular Then
            txtJobName.Text = oJob.sName
            txtArchivPfad.Text = oJob.sArchivPfad
            numAnzahlArchive.Value = oJob.nAnzahlArchive
            chkJobLogdatei.Checked = oJob.bLogdateiSchreiben
            txtProgramm.Text = oJob.sProgramm
            txtProgrammArgumente.Text = oJob.sProgrammParameter
            chkMitUnterverzeichnissen.Checked = oJob.bMitUnterverzeichnissen
            chkExklusivOeffnen.Checked = oJob.bDateienExklusivOeffnen
            chkGespDateienUeberspringen.Checked = oJob.bGesperrteDateienUeberspringen
            chkArchivbitLoeschen.Checked = oJob.bArchivBitLoeschen
            m_sPasswortVerschluesselung = oJob.sPasswortVerschluesselung
            chkVerschluesselung.Checked = oJob.bVerschluesselung
            chkLogdateienVerschluesseln.Checked = oJob.bLogdateienVerschluesseln
            txtPasswortArchiv.Text = oJob.sPasswort
            chkBenachrichtigungFehler.Checked = oJob.bBenachrichtigungBeiFehler
            chkBenachrichtigungErfolg.Checked = oJob.bBenachrichtigungBeiErfolg
            chkArchivSenden.Checked = oJob.bBenachrichtigungMitArchiv
            chkArchivAnFTP.Checked = oJob.bArchivAnFTPServerUebertragen
            chkStandardFTPBenutzen.Checked = oJob.bStandardFTPServerBenutzen
            'Optionen Zip
            chkDeflate64.Checked = oJob.oOptionenZip.bDeflate64
            ' A stored split size of zero means the archive is not split. Any positive value both
            ' ticks the checkbox and is looked up among the combobox presets.
            chkArchivSplitten.Checked = (oJob.oOptionenZip.nSplitSize > 0)
            If oJob.oOptionenZip.nSplitSize > 0 Then
                'Splitgröße checken
                cbxSplitSize.SelectedIndex = -1
                ' The exact size always goes into the numeric field, so a size without a matching
                ' preset is still kept and written back on save.
                txtSplitGroesse.Value = oJob.oOptionenZip.nSplitSize
                For Each oListenEintrag As ListenEintrag In cbxSplitSize.Items
                    If oListenEintrag.iWert = oJob.oOptionenZip.nSplitSize Then
                        GuiTool.SetzeComboboxEintrag(cbxSplitSize, oListenEintrag.iWert)
                        Exit For
                    End If
                Next
                If cbxSplitSize.SelectedIndex = -1 Then
                    'Splitgröße in MB angegeben
                    GuiTool.SetzeComboboxEintrag(cbxSplitSize, 0L)
                End If
            Else
                ' With splitting off, the combobox is still given this preset value, so it shows a
                ' defined choice if the user turns splitting on.
                GuiTool.SetzeComboboxEintrag(cbxSplitSize, 734003200L)
            End If
            SplitSizeVerwalten()
            GuiTool.SetzeComboboxEintrag(cbxZipLevel, oJob.oOptionenZip.KompressionsLevel)
            GuiTool.SetzeComboboxEintrag(cbx7ZipLevel, oJob.oOptionen7Zip.KompressionsLevel)
            'Ausführung
            chkAusfBeimStart.Checked = oJob.oAusfuehrung.bBeimStarten
            chkAusfZyklisch.Checked = oJob.oAusfuehrung.bZyklisch
            ' Both pickers get the same stored DateTime. On save, the date part of the first
            ' picker and the time of day of the second are joined again.
            dtpAusfDatum.Value = oJob.oAusfuehrung.dtAusfuehrungsStart
            dtpAusfZeit.Value = oJob.oAusfuehrung.dtAusfuehrungsStart
            ' No Case Else here, so an unknown value leaves whichever schedule radio button was
            ' checked before.
            Select Case oJob.oAusfuehrung.AusfuehrungsArt
                Case AusfuehrungsTyp.taeglich
                    rbnAusfTaeglich.Checked = True
                Case AusfuehrungsTyp.woechentlich
                    rbnAusfWoche.Checked = True
                Case AusfuehrungsTyp.monatlich
                    rbnAusfMonat.Checked = True
                Case AusfuehrungsTyp.intervall
                    rbnAusfIntervall.Checked = True
            End Select
            txtAusfIntervall.Value = oJob.oAusfuehrung.nIntervall
            InitialisiereAusfuehrungsZeit(dtpTaeglich, oJob.oAusfuehrung.ZeitTaeglich)
            InitialisiereAusfuehrungsZeit(dtpMonatlich, oJob.oAusfuehrung.ZeitMonatlich)
            chkMontags.Checked = oJob.oAusfuehrung.oTage(Tage.Montag).bAusfuehren
            chkDienstags.Checked = oJob.oAusfuehrung.oTage(Tage.Dienstag).bAusfuehren
            chkMittwochs.Checked = oJob.oAusfuehrung.oTage(Tage.Mittwoch).bAusfuehren
            chkDonnerstags.Checked = oJob.oAusfuehrung.oTage(Tage.Donnerstag).bAusfuehren
            chkFreitags.Checked = oJob.oAusfuehrung.oTage(Tage.Freitag).bAusfuehren
            chkSamstags.Checked = oJob.oAusfuehrung.oTage(Tage.Samstag).bAusfuehren
            chkSonntags.Checked = oJob.oAusfuehrung.oTage(Tage.Sonntag).bAusfuehren
            InitialisiereAusfuehrungsZeit(dtpMontags, oJob.oAusfuehrung.oTage(Tage.Montag).AusfuehrungsZeit)
            InitialisiereAusfuehrungsZeit(dtpDienstags, oJob.oAusfuehrung.oTage(Tage.Dienstag).AusfuehrungsZeit)
            InitialisiereAusfuehrungsZeit(dtpMittwochs, oJob.oAusfuehrung.oTage(Tage.Mittwoch).AusfuehrungsZeit)
            InitialisiereAusfuehrungsZeit(dtpDonnerstags, oJob.oAusfuehrung.oTage(Tage.Donnerstag).AusfuehrungsZeit)
            InitialisiereAusfuehrungsZeit(dtpFreitags, oJob.oAusfuehrung.oTage(Tage.Freitag).AusfuehrungsZeit)
            InitialisiereAusfuehrungsZeit(dtpSamstags, oJob.oAusfuehrung.oTage(Tage.Samstag).AusfuehrungsZeit)
            InitialisiereAusfuehrungsZeit(dtpSonntags, oJob.oAusfuehrung.oTage(Tage.Sonntag).AusfuehrungsZeit)
            Dim nLoopIndex As Int32
            ' Assumes lstAusfMonate has at least as many items as oMonatsTage has elements.
            ' Otherwise SetItemChecked throws for the missing index.
            For nLoopIndex = 0 To UBound(oJob.oAusfuehrung.oMonatsTage)
                lstAusfMonate.SetItemChecked(nLoopIndex, oJob.oAusfuehrung.oMonatsTage(nLoopIndex).bAusfuehren)
            Next
            ' These run only after all checkboxes and radio buttons are set, so that the
            ' enablement they compute matches the loaded job.
            AusfuehrungenVerwalten()
            ArchivFormatVerwalten()
            'JobTyp
            SicherungsTypVerwalten()
            VerschluesselungVerwalten()
            ArchivAnFTPServerSendenVerwalten()
            ' The file lists, the registry tree and the FTP controller each get their own view of
            ' the job's BackupPaket.
            oSicherungsdateienLV.Anzeigen(oJob.oBackupPaket.sDateien)
            oAusschlussdateienLV.Anzeigen(oJob.oBackupPaket.sAusschlussDateien)
            oRegistryTreeView.Initialisieren(oJob.oBackupPaket)
            m_oFTPPaketeController.Initialisieren(oJob.oBackupPaket)
            FTPAnzeigeVerwalten()
            AusschlussFilterAktualisieren()
            ' An unrecognised archive format or backup type falls back to the first option, so one
            ' radio button in each group is always checked after loading.
            Select Case oJob.FormatArchiv
                Case ArchivFormat.ZIP
                    rbnArchivFormatZip.Checked = True
                Case ArchivFormat.SevenZip
                    rbnArchivFormat7Zip.Checked = True
                Case ArchivFormat.extern
                    rbnArchivFormatExtern.Checked = True
                Case Else
                    rbnArchivFormatZip.Checked = True
            End Select
            Select Case oJob.TypSicherung
                Case SicherungsTyp.Vollstaendig
                    rbnSicherungsTypVollstaendig.Checked = True
                Case SicherungsTyp.inkrementell
                    rbnSicherungsTypInkrementell.Checked = True
                Case SicherungsTyp.differentiell
                    rbnSicherungsTypDifferentiell.Checked = True
                Case Else
                    rbnSicherungsTypVollstaendig.Checked = True
            End Select
            ' Must come last: AusfuehrungenVerwalten and the control updates above set the dirty
            ' flag, and a freshly loaded job has to appear unchanged.
            bDatenGeaendert = False
        ElseIf TransferModus = FormularTransferModus.FormularInSpeicher Then
            ' Validation happens before any write, so a rejected form never leaves oJob half
            ' updated.
            bVorbedingungZufrieden = PruefeEingaben()
            If bVorbedingungZufrieden = True Then
                oJob.sName = txtJobName.Text
                oJob.sArchivPfad = txtArchivPfad.Text
                oJob.nAnzahlArchive = Convert.ToInt32(numAnzahlArchive.Value)
                oJob.bLogdateiSchreiben = chkJobLogdatei.Checked
                oJob.sProgramm = txtProgramm.Text
                oJob.sProgrammParameter = txtProgrammArgumente.Text
                oJob.bMitUnterverzeichnissen = chkMitUnterverzeichnissen.Checked
                oJob.bDateienExklusivOeffnen = chkExklusivOeffnen.Checked
                oJob.bGesperrteDateienUeberspringen = chkGespDateienUeberspringen.Checked
                oJob.bArchivBitLoeschen = chkArchivbitLoeschen.Checked
                oJob.sPasswortVerschluesselung = m_sPasswortVerschluesselung
                oJob.bVerschluesselung = chkVerschluesselung.Checked
                oJob.bLogdateienVerschluesseln = chkLogdateienVerschluesseln.Checked
                oJob.sPasswort = txtPasswortArchiv.Text
                oJob.bBenachrichtigungBeiFehler = chkBenachrichtigungFehler.Checked
                oJob.bBenachrichtigungBeiErfolg = chkBenachrichtigungErfolg.Checked
                oJob.bBenachrichtigungMitArchiv = chkArchivSenden.Checked
                oJob.bArchivAnFTPServerUebertragen = chkArchivAnFTP.Checked
                oJob.bStandardFTPServerBenutzen = chkStandardFTPBenutzen.Checked
                'Optionen Zip
                oJob.oOptionenZip.KompressionsLevel = CType(GuiTool.GewaehlteComboboxId(cbxZipLevel), KompressionsLevelZip)
                'Optionen 7Zip
                oJob.oOptionen7Zip.KompressionsLevel = CType(GuiTool.GewaehlteComboboxId(cbx7ZipLevel), KompressionsLevel7Zip)
                oJob.oOptionenZip.bDeflate64 = chkDeflate64.Checked
                ' Saving zero when the checkbox is clear keeps the rule used when loading: zero
                ' means no splitting, whatever the numeric field still shows.
                If chkArchivSplitten.Checked = True Then
                    oJob.oOptionenZip.nSplitSize = Convert.ToInt64(txtSplitGroesse.Value)
                Else
                    oJob.oOptionenZip.nSplitSize = 0
                End If
                'Ausführung
                oJob.oAusfuehrung.bBeimStarten = chkAusfBeimStart.Checked
                oJob.oAusfuehrung.bZyklisch = chkAusfZyklisch.Checked
                ' Example: the date picker on some day and the time picker at 14:30 give that day
                ' at 14:30. Only the date of the first picker and the time of the second are used.
                oJob.oAusfuehrung.dtAusfuehrungsStart = dtpAusfDatum.Value.Date.Add(dtpAusfZeit.Value.TimeOfDay)
                oJob.oAusfuehrung.nIntervall = Convert.ToInt32(txtAusfIntervall.Value)
                oJob.oAusfuehrung.ZeitTaeglich = dtpTaeglich.Value.TimeOfDay
                oJob.oAusfuehrung.ZeitMonatlich = dtpMonatlich.Value.TimeOfDay
                ' If no schedule radio button is checked, AusfuehrungsArt keeps its previous
                ' value. The same holds for the archive format and backup type chains below.
                If rbnAusfTaeglich.Checked Then
                    oJob.oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.taeglich
                ElseIf rbnAusfWoche.Checked Then
                    oJob.oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.woechentlich
                ElseIf rbnAusfMonat.Checked Then
                    oJob.oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.monatlich
                ElseIf rbnAusfIntervall.Checked Then
                    oJob.oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.intervall
                End If
                UebertrageAusfuehrung(chkMontags, dtpMontags, oJob.oAusfuehrung.oTage(Tage.Montag))
                UebertrageAusfuehrung(chkDienstags, dtpDienstags, oJob.oAusfuehrung.oTage(Tage.Dienstag))
                UebertrageAusfuehrung(chkMittwochs, dtpMittwochs, oJob.oAusfuehrung.oTage(Tage.Mittwoch))
                UebertrageAusfuehrung(chkDonnerstags, dtpDonnerstags, oJob.oAusfuehrung.oTage(Tage.Donnerstag))
                UebertrageAusfuehrung(chkFreitags, dtpFreitags, oJob.oAusfuehrung.oTage(Tage.Freitag))
                UebertrageAusfuehrung(chkSamstags, dtpSamstags, oJob.oAusfuehrung.oTage(Tage.Samstag))
                UebertrageAusfuehrung(chkSonntags, dtpSonntags, oJob.oAusfuehrung.oTage(Tage.Sonntag))
                Dim nLoopIndex As Int32
                For nLoopIndex = 0 To UBound(oJob.oAusfuehrung.oMonatsTage)
                    oJob.oAusfuehrung.oMonatsTage(nLoopIndex).bAusfuehren = lstAusfMonate.GetItemChecked(nLoopIndex)
                Next
                oSicherungsdateienLV.DateienUebertragen(oJob.oBackupPaket.sDateien)
                oAusschlussdateienLV.DateienUebertragen(oJob.oBackupPaket.sAusschlussDateien)
                ' Only the registry packages are taken from the package built by the tree view.
                ' The file and exclusion lists come from the two list views above.
                Dim oBackupPaket As BackupPaket = oRegistryTreeView.BackupPaketHolen
                oJob.oBackupPaket.oRegistryPakete = oBackupPaket.oRegistryPakete
                'Einstellungen
                m_oAppController.oAnwendung.oSpiegelungen.nIntervall = Convert.ToInt32(numSpiegelungIntervall.Value)
                m_oAppController.oAnwendung.oSpiegelungen.bZielDateienBelassen = chkSpiegelzielBelassen.Checked
                m_oAppController.oAnwendung.oSpiegelungen.bLogdateiSchreiben = chkSpiegelungLog.Checked
                m_oAppController.oAnwendung.oSpiegelungen.bZyklisch = chkSpiegelungAuto.Checked
                TransferBenachrichtigungInSpeicher()
                TransferFTPInSpeicher()
                m_oAppController.oAnwendung.oConfig.nStatusServerPort = Convert.ToInt32(txtHttpPort.Value)
                m_oAppController.oAnwendung.oConfig.bStatusServerStarten = chkStatusServer.Checked
                m_oAppController.oAnwendung.oConfig.bExternesProgrammStarten = chkBenExtern.Checked
                m_oAppController.oAnwendung.oConfig.bExternesProgrammVorTransferStarten = chkBenExternVorTransfer.Checked
                m_oAppController.oAnwendung.oConfig.sExternesProgrammName = txtBenExtProgramm.Text
                m_oAppController.oAnwendung.oConfig.sExternesProgrammParameter = txtBenExtParameter.Text
                m_oAppController.oAnwendung.oConfig.bExternesProgrammStartenVor = chkBenExternVor.Checked
                m_oAppController.oAnwendung.oConfig.sExternesProgrammNameVor = txtBenExtProgrammVor.Text
                m_oAppController.oAnwendung.oConfig.sExternesProgrammParameterVor = txtBenExtParameterVor.Text
                m_oAppController.oAnwendung.oConfig.nAktualisierungsIntervall = Convert.ToInt32(txtAktIntervall.Value)
                'JobTyp
                If rbnArchivFormatZip.Checked Then
                    oJob.FormatArchiv = ArchivFormat.ZIP
                ElseIf rbnArchivFormat7Zip.Checked Then
                    oJob.FormatArchiv = ArchivFormat.SevenZip
                ElseIf rbnArchivFormatExtern.Checked Then
                    oJob.FormatArchiv = ArchivFormat.extern
                End If
                If rbnSicherungsTypVollstaendig.Checked Then
                    oJob.TypSicherung = SicherungsTyp.Vollstaendig
                ElseIf rbnSicherungsTypInkrementell.Checked Then
                    oJob.TypSicherung = SicherungsTyp.inkrementell
                ElseIf rbnSicherungsTypDifferentiell.Checked Then
                    oJob.TypSicherung = SicherungsTyp.differentiell
                End If
            End If
        End If
        Return bVorbedingungZufrieden
    End Function
    ''' <summary>
    ''' ByRef lets the writes reach the element inside oTage even if AusfuehrungsTag is a value
    ''' type, because the array element itself is passed.
    ''' </summary>
    Private Sub UebertrageAusfuehrung(ByVal oTag As CheckBox, ByVal oAusfuehrungsZeit As DateTimePicker, ByRef oAusfuehrungsTag As AusfuehrungsTag)
        oAusfuehrungsTag.bAusfuehren = oTag.Checked
        oAusfuehrungsTag.AusfuehrungsZeit = oAusfuehrungsZeit.Value.TimeOfDay
    End Sub

    ''' <summary>
    ''' The per-day time picker is enabled only while its day is ticked. While the enclosing group
    ''' box is disabled, the picker stays unusable regardless of this flag.
    ''' </summary>
    Private Sub AusfuehrungVerwalten(ByVal oTag As CheckBox, ByVal oAusfuehrungszeit As DateTimePicker)
        If oTag.Checked Then
            oAusfuehrungszeit.Enabled = True
        Else
            oAusfuehrungszeit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes which schedule controls are usable. Everything first follows the "cyclic"
    ''' checkbox, and the chosen schedule type then narrows it down. Example: weekly keeps the
    ''' weekday group enabled but disables the month-day group, the interval field and the daily and
    ''' monthly time pickers.
    ''' </summary>
    Private Sub AusfuehrungenVerwalten()
        Dim bZyklisch As Boolean = chkAusfZyklisch.Checked

        ' Suspending layout batches the many Enabled changes into a single layout pass at
        ' ResumeLayout.
        Me.SuspendLayout()
        lblAusfStart.Enabled = bZyklisch
        dtpAusfDatum.Enabled = bZyklisch
        dtpAusfZeit.Enabled = bZyklisch
        grpAusfTyp.Enabled = bZyklisch
        grpAusfuehrung.Enabled = bZyklisch
        grpAusfMonat.Enabled = bZyklisch
        If chkAusfZyklisch.Checked Then
            ' These four controls start disabled, and only the branch for the selected schedule
            ' type turns its own control back on.
            txtAusfIntervall.Enabled = False
            dtpTaeglich.Enabled = False
            dtpMonatlich.Enabled = False
            lblIntervalMin.Enabled = False
            If rbnAusfTaeglich.Checked Then
                'Tägliche Ausführung
                grpAusfuehrung.Enabled = False
                grpAusfMonat.Enabled = False
                dtpTaeglich.Enabled = True
            ElseIf rbnAusfWoche.Checked Then
                'Wöchentliche Ausführung
                grpAusfMonat.Enabled = False
            ElseIf rbnAusfMonat.Checked Then
                'Monatliche Ausführung
                grpAusfuehrung.Enabled = False
                dtpMonatlich.Enabled = True
            ElseIf rbnAusfIntervall.Checked Then
                'Alle X Minuten
                grpAusfuehrung.Enabled = False
                grpAusfMonat.Enabled = False
                txtAusfIntervall.Enabled = True
                lblIntervalMin.Enabled = True
            End If
        End If
        Me.ResumeLayout()
        ' Every call marks the form as changed. This is why Transfer clears the flag again after
        ' loading.
        bDatenGeaendert = True
        AusfuehrungVerwalten(chkMontags, dtpMontags)
        AusfuehrungVerwalten(chkDienstags, dtpDienstags)
        AusfuehrungVerwalten(chkMittwochs, dtpMittwochs)
        AusfuehrungVerwalten(chkDonnerstags, dtpDonnerstags)
        AusfuehrungVerwalten(chkFreitags, dtpFreitags)
        AusfuehrungVerwalten(chkSamstags, dtpSamstags)
        AusfuehrungVerwalten(chkSonntags, dtpSonntags)
    End Sub

    ''' <summary>
    ''' Has the standard EventHandler signature, so any schedule checkbox or radio button can share
    ''' it to refresh enablement.
    ''' </summary>
    Private Sub AusfuehrungGeaendert(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AusfuehrungenVerwalten()
    End Sub

    ''' <summary>
    ''' Shows a stored time of day in a picker by adding it to today's midnight. For example, 08:15
    ''' becomes today at 08:15. A span of 24 hours or more would move into a later day.
    ''' </summary>
    Private Sub InitialisiereAusfuehrungsZeit(ByVal dtpZeit As DateTimePicker, ByVal AusfuehrungsZeit As TimeSpan)
        Dim dtZeit As Date

        dtZeit = Today
        dtZeit = dtZeit.Add(AusfuehrungsZeit)
        dtpZeit.Value = dtZeit
    End Sub

    ''' <summary>
    ''' Asks the job thread manager to end all running job threads.
    ''' </summary>
    Private Sub btnThreadsStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_oJobThreads.AlleBeenden()
    End Sub

    ''' <summary>
    ''' A selection change in the job list is only forwarded. The controller decides whether and how
    ''' the current job is switched.
    ''' </summary>
    Private Sub oJobsListView_AnforderungJobWechseln(ByVal oJob As Allgemein.Job) Handles oJobsListView.AnforderungJobWechseln
        m_oAppController.AnforderungAktuellenJobWechseln(oJob)
    End Sub

    ''' <summary>
    ''' Brings the job tab back to an empty state and disables it, so that nothing can be edited
    ''' until a job is loaded. The call to AusfuehrungenVerwalten re-derives enablement and also
    ''' sets the dirty flag.
    ''' </summary>
    Private Sub Initialisieren()

        tabJob.SelectedTab = tabPageJobDaten
        txtJobName.Text = ""
        txtArchivPfad.Text = ""
        numAnzahlArchive.Value = 0
        txtProgramm.Text = ""
        txtProgrammArgumente.Text = ""
        chkAusgabeInDatei.Checked = False
        AusfuehrungenVerwalten()
        cbxSpiegelQuelle.Text = ""
        txtSpiegelOrdner.Text = ""
        tabJob.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the folder browser at the current archive path when one is entered. A cancelled dialog
    ''' leaves the text box unchanged.
    ''' </summary>
    Private Sub btnArchivPfadVerwalten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArchivPfadVerwalten.Click
        Dim oFolderBrowserDialog As FolderBrowserDialog = New FolderBrowserDialog

        oFolderBrowserDialog.Description = ResString("SelectArchiveFolder")
        If txtArchivPfad.Text.Trim <> "" Then
            oFolderBrowserDialog.SelectedPath = txtArchivPfad.Text
        End If
        If oFolderBrowserDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtArchivPfad.Text = oFolderBrowserDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an existing executable. The dialog starts in the folder of the current
    ''' program path and pre-fills its file name, and the path is replaced only when the dialog is
    ''' confirmed.
    ''' </summary>
    Private Sub btnProgrammVerwalten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgrammVerwalten.Click
        Dim oOpenFileDialog As OpenFileDialog = New OpenFileDialog

        With oOpenFileDialog
            .CheckFileExists = True
            .DefaultExt = ""
            If txtProgramm.Text.Trim <> "" Then
                .InitialDirectory = Path.GetDirectoryName(txtProgramm.Text)
            End If
            .Multiselect = False
            .Filter = ResString("FilterExecutable")
            .FileName = Path.GetFileName(txtProgramm.Text)
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtProgramm.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shared change handler for input controls that only needs to mark the form as modified.
    ''' </summary>
    Private Sub DatenGeaendert(ByVal sender As Object, ByVal e As System.EventArgs)
        bDatenGeaendert = True
    End Sub


#End Region

#Region " Menüs "
    ''' <summary>
    ''' Recursively disables every submenu below oMenuItem at any depth, but not oMenuItem itself.
    ''' Callers then re-enable the items that fit the current state.
    ''' </summary>
    Private Sub MenuesSperren(ByVal oMenuItem As MenuItem)
        Dim oUnterMenu As MenuItem

        For Each oUnterMenu In oMenuItem.MenuItems
            oUnterMenu.Enabled = False
            MenuesSperren(oUnterMenu)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds menu state from scratch each time. Creating a job is always possible, while save,
    ''' delete and run need a current job. Service items follow m_AktuellerBakBotServiceStatus:
    ''' Started allows stop and restart, Stopped allows start, and any other status leaves all three
    ''' disabled.
    ''' </summary>
    Public Sub MenuesVerwalten()
        MenuesSperren(mnuJob)
        mnuJob.Enabled = True
        mnuJobAnlegen.Enabled = True
        If Not m_oAppController.oAktuellerJob Is Nothing Then
            mnuJobSpeichern.Enabled = True
            mnuJobLoeschen.Enabled = True
            mnuJobJetztAusfuehren.Enabled = True
        End If
        MenuesSperren(mnuDienst)
        Select Case m_AktuellerBakBotServiceStatus
            Case Allgemein.modConsts.BakBotServiceStatus.Started
                mnuDienstBeenden.Enabled = True
                mnuDienstNeuStarten.Enabled = True
            Case Allgemein.modConsts.BakBotServiceStatus.Stopped
                mnuDienstStarten.Enabled = True
            Case Else
                'nix binden, wenn installiert.
        End Select
        ' Configuration is allowed for every status except NotInstalled, including Unknown. The
        ' toolbar button is not a menu item, so MenuesSperren never touches it and it must be
        ' disabled explicitly here.
        If m_AktuellerBakBotServiceStatus <> Allgemein.modConsts.BakBotServiceStatus.NotInstalled Then
            mnuDienstKonfigurieren.Enabled = True
            btnDienstKonfigurieren.Enabled = True
        Else
            btnDienstKonfigurieren.Enabled = False
        End If
        ' Visibility is used here, so MenuesSperren, which only changes Enabled, has no effect on
        ' this item.
        mnuHilfeRegistrierung.Visible = Not m_oAppController.oAnwendung.bRegistriert
    End Sub

    Private Sub mnuJobAnlegen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuJobAnlegen.Click
        m_oAppController.AnforderungJobAnlegen()
    End Sub

    ''' <summary>
    ''' Closing the main form ends the whole application through the controller.
    ''' </summary>
    Private Sub frmStart_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        m_oAppController.AnwendungBeenden()
    End Sub

    ''' <summary>
    ''' Keeps the job list entry in step whenever the controller reports a changed job.
    ''' </summary>
    Private Sub m_oAppController_JobGeaendert(ByVal oJob As Job) Handles m_oAppController.JobGeaendert
        oJobsListView.JobAktualisieren(oJob)
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by comparing the clicked button's identity. A button that matches
    ''' none of the branches does nothing.
    ''' </summary>
    Private Sub tbrAnwendung_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbrAnwendung.ButtonClick

        If e.Button Is tbnSpeichern Then
            m_oAppController.AnforderungEinstellungenSpeichern(True, True)
        ElseIf e.Button Is tbnJobNeu Then
            m_oAppController.AnforderungJobAnlegen()
        ElseIf e.Button Is tbnVorlagen Then
            m_oAppController.VorlagenVerwalten()
        ElseIf e.Button Is tbnJobLogLoeschen Then
            m_oAppController.AnforderungJobLogLoeschen()
        ElseIf e.Button Is tbnVerschluesseln Then
            m_oAppController.Verschluesseln()
        ElseIf e.Button Is tbnEntschluesseln Then
            m_oAppController.Entschluesseln()
        ElseIf e.Button Is tbnDienstStart Then
            m_oAppController.AnforderungBakBotServiceStarten()
        ElseIf e.Button Is tbnDienstStop Then
            m_oAppController.AnforderungBakBotServiceBeenden()
        ElseIf e.Button Is tbnDienstNeustart Then
            m_oAppController.AnforderungBakBotServiceNeuStarten()
        ElseIf e.Button Is tbnDienstKonfigurieren Then
            m_oAppController.AnforderungBakBotServiceKonfigurieren()
        ElseIf e.Button Is tbnHilfeInhalt Then
            HilfeAnzeigen()
        ElseIf e.Button Is tbnHilfe Then
            ' Context help opens the help file at the topic keyword that the help provider has
            ' registered for the currently focused control.
            Help.ShowHelp(Me, m_oAppController.oAnwendung.sHilfedatei, HelpNavigator.Topic, oHelpProvider.GetHelpKeyword(Me.ActiveControl))
        End If
    End Sub

    Private Sub mnuJobSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobSpeichern.Click
        m_oAppController.AnforderungAktuellenJobSpeichern()
    End Sub

    Private Sub mnuJobLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobLoeschen.Click
        m_oAppController.AnforderungAktuellenJobLoeschen()
    End Sub

    ''' <summary>
    ''' Job order is defined by the list view, so neighbour lookups are delegated to it.
    ''' </summary>
    Public Function JobNachfolgerErmitteln(ByVal oJob As Allgemein.Job) As Allgemein.Job
        Return oJobsListView.JobNachfolgerErmitteln(oJob)
    End Function

    Public Function JobVorgaengerErmitteln(ByVal oJob As Allgemein.Job) As Allgemein.Job
        Return oJobsListView.JobVorgaengerErmitteln(oJob)
    End Function


    ''' <summary>
    ''' Any edit in the backup file list marks the job as modified.
    ''' </summary>
    Private Sub oSicherungsdateienLV_Geaendert() Handles oSicherungsdateienLV.Geaendert
        bDatenGeaendert = True
    End Sub

    ''' <summary>
    ''' Any edit in the exclusion list marks the job as modified.
    ''' </summary>
    Private Sub oAusschlussdateienLV_Geaendert() Handles oAusschlussdateienLV.Geaendert
        bDatenGeaendert = True
    End Sub


    Private Sub oJobsListView_AnforderungJobAnlegen() Handles oJobsListView.AnforderungJobAnlegen
        m_oAppController.AnforderungJobAnlegen()
    End Sub

    ''' <summary>
    ''' Save requests from the list are acted on only for the job that is currently open. Requests
    ''' for any other job are ignored.
    ''' </summary>
    Private Sub oJobsListView_AnforderungJobSpeichern(ByVal oJob As Allgemein.Job) Handles oJobsListView.AnforderungJobSpeichern
        If oJob Is m_oAppController.oAktuellerJob Then m_oAppController.AnforderungAktuellenJobSpeichern()
    End Sub

    ''' <summary>
    ''' Delete requests follow the same rule: only the currently open job can be deleted from the
    ''' list.
    ''' </summary>
    Private Sub oJobsListView_AnforderungJobLoeschen(ByVal oJob As Allgemein.Job) Handles oJobsListView.AnforderungJobLoeschen
        If oJob Is m_oAppController.oAktuellerJob Then m_oAppController.AnforderungAktuellenJobLoeschen()
    End Sub

    ''' <summary>
    ''' Runs the controller's current job immediately.
    ''' </summary>
    Private Sub mnuJobJetztAusfuehren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobJetztAusfuehren.Click
        m_oAppController.AnforderungAktuellenJobAusfuehren()
    End Sub


    ''' <summary>
    ''' The controller may raise this from a non-UI thread. Invoke marshals the call synchronously
    ''' onto the form's thread, because controls may only be changed there.
    ''' </summary>
    Private Sub m_oAppController_BakBotServiceStatusGeaendert(ByVal NeuerStatus As Allgemein.modConsts.BakBotServiceStatus) Handles m_oAppController.BakBotServiceStatusGeaendert
        If Me.InvokeRequired Then
            Me.Invoke(New BakBotServiceStatusGeaendertDelegate(AddressOf _BakBotServiceStatusGeaendert), New Object() {NeuerStatus})
        Else
            _BakBotServiceStatusGeaendert(NeuerStatus)
        End If
    End Sub

    ''' <summary>
    ''' Picks the status text and icon for the new service state. The icon is copied from a template
    ''' panel for each state, and Unknown and any unlisted value share the same display.
    ''' </summary>
    Private Sub _BakBotServiceStatusGeaendert(ByVal NeuerStatus As Allgemein.modConsts.BakBotServiceStatus)
        Dim sName As String = ResString("ServiceName")
        Dim sAnzeige As String
        Select Case NeuerStatus
            Case Allgemein.modConsts.BakBotServiceStatus.Started
                sAnzeige = String.Format(ResString("ServiceActive"), sName)
                pnlServiceStatus.Icon = pnlServiceGestartet.Icon
            Case Allgemein.modConsts.BakBotServiceStatus.Stopped
                sAnzeige = String.Format(ResString("ServiceNotActive"), sName)
                pnlServiceStatus.Icon = pnlServiceGestoppt.Icon
            Case Allgemein.modConsts.BakBotServiceStatus.NotInstalled
                sAnzeige = String.Format(ResString("ServiceNotInstalled"), sName)
                pnlServiceStatus.Icon = pnlServiceNichtInstalliert.Icon
            Case Allgemein.modConsts.BakBotServiceStatus.Unknown
                sAnzeige = String.Format(ResString("ServiceStatusUnknown"), sName)
                pnlServiceStatus.Icon = pnlServiceUnbekannt.Icon
            Case Else
                sAnzeige = String.Format(ResString("ServiceStatusUnknown"), sName)
                pnlServiceStatus.Icon = pnlServiceUnbekannt.Icon
        End Select
        pnlServiceStatus.Text = sAnzeige
        ' The status must be stored before MenuesVerwalten runs, because that method reads
        ' m_AktuellerBakBotServiceStatus to decide which service menu items to enable.
        m_AktuellerBakBotServiceStatus = NeuerStatus
        MenuesVerwalten()
    End Sub
#End Region

    ''' <summary>
    ''' A run request from the job list is forwarded as a request to run the controller's current
    ''' job.
    ''' </summary>
    Private Sub oJobsListView_AnforderungJobJetztAusfuehren(ByVal oJob As Allgemein.Job) Handles oJobsListView.AnforderungJobJetztAusfuehren
        m_oAppController.AnforderungAktuellenJobAusfuehren()
    End Sub
End Class
