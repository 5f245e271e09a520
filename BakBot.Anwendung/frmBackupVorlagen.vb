' Lets the user edit a set of backup templates in a modal dialog and hands back an edited copy
' instead of changing the caller's collection. VorlagenVerwalten gives the caller's templates to a
' new form. Load adds each one through Clone to m_oVorlagenClone and gives that copy to the
' template list view. Choosing a template sets m_oAktuelleVorlage and fills the entry list view,
' and choosing an entry sets m_oAktuellerEintrag. AktivierungVerwalten enables the groups from
' these two fields. The folder, file, registry and mask buttons append entries to the current
' template, while import, export, delete and OK or Cancel act on the copy as a whole.
Imports BakBot.Allgemein


Public Class frmBackupVorlagen

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Initialisierung
        m_oAktuelleVorlage = Nothing
        m_oAktuellerEintrag = Nothing
        ' The singleton is held WithEvents so that its AusschlussFilterGeaendert event refreshes
        ' the mask combo box while the dialog is open.
        m_oAnwendung = BBAnwendung.GetInstance

    End Sub

    ''' <summary>
    ''' These are the caller's templates, assigned by VorlagenVerwalten before ShowDialog; only Load
    ''' reads them, so they must be set before the form is shown.
    ''' </summary>
    Private m_oVorlagen As BackupVorlagen
    ''' <summary>
    ''' This is the working copy that all list views and imports use; it becomes the result on OK,
    ''' and the Cancel button sets it to Nothing.
    ''' </summary>
    Private m_oVorlagenClone As BackupVorlagen
    ''' <summary>
    ''' Both selections are Nothing until the list views report one, and while they are Nothing
    ''' AktivierungVerwalten keeps the matching group disabled.
    ''' </summary>
    Private m_oAktuelleVorlage As BackupVorlage
    Private m_oAktuellerEintrag As BackupVorlageEintrag
    Private WithEvents m_oAnwendung As BBAnwendung

    ''' <summary>
    ''' The event is Shared, so a subscriber receives masks from any instance of this form; btnMaske
    ''' raises it with the trimmed mask text.
    ''' </summary>
    Public Shared Event NeuerAusschlussFilter(ByVal sFilter As String)

    Public ReadOnly Property oVorlagenClone() As BackupVorlagen
        Get
            Return m_oVorlagenClone
        End Get
    End Property

    'Formular laden
    Private Sub frmBackupVorlagen_Load(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both text boxes start empty because no entry is selected yet.
        txtEintrag.Text = ""
        txtEintragAufgeloest.Text = ""

        'Hilfe Initialisieren
        Me.oHelpProvider.HelpNamespace = AppController.GetInstance.oAnwendung.sHilfedatei
        Me.oHelpProvider.SetHelpNavigator(Me, HelpNavigator.Topic)
        Me.oHelpProvider.SetHelpKeyword(Me, "Struktur\Arbeiten\Vorlagen.htm")
        Me.oHelpProvider.SetShowHelp(Me, True)

        'Vorlage clonen
        Dim oVorlage As BackupVorlage
        ' Each template is added through Clone rather than by reference, so the list views below
        ' work on the copies.
        m_oVorlagenClone = New BackupVorlagen

        'Clone erzeugen
        For Each oVorlage In m_oVorlagen
            m_oVorlagenClone.Add(oVorlage.Clone)
        Next

        oEintraegeListView.Initialisieren()
        oVorlagenListView.Initialisieren(m_oVorlagenClone, False)

        ' The mask list is filled first, and then the groups are disabled, because nothing is
        ' selected at this point.
        AusschlussFilterAktualisieren()
        AktivierungVerwalten()

    End Sub

    ''' <summary>
    ''' Returns the edited copy, or Nothing when the dialog was cancelled. Callers must test for Nothing
    ''' before replacing their templates.
    ''' </summary>
    Public Shared Function VorlagenVerwalten(ByRef oVorlagen As BackupVorlagen) As BackupVorlagen

        Dim oForm As New frmBackupVorlagen
        oForm.m_oVorlagen = oVorlagen

        Dim oErgebnis As BackupVorlagen = Nothing

        ' Only OK yields the copy; any other result, including closing through the title bar,
        ' leaves oErgebnis as Nothing.
        If oForm.ShowDialog() = DialogResult.OK Then
            oErgebnis = oForm.oVorlagenClone
        End If

        ' Setting the WithEvents field to Nothing detaches the filter-changed handler before the
        ' form is disposed.
        oForm.m_oAnwendung = Nothing
        oForm.Dispose()

        Return oErgebnis

    End Function

    Private Sub oVorlagenListView_AktuelleVorlageGewechselt(ByVal oVorlage As BackupVorlage) Handles oVorlagenListView.AktuelleVorlageGewechselt
        m_oAktuelleVorlage = oVorlage
        oEintraegeListView.Anzeigen(m_oAktuelleVorlage)
        AktivierungVerwalten()
    End Sub

    Private Sub oVorlagenListView_AnforderungGewaehltenEintragLoeschen() Handles oVorlagenListView.AnforderungGewaehltenEintragLoeschen
        Dim sFrage As String

        ' With several templates selected a generic question is asked; with one, its name is put
        ' into the message.
        If oVorlagenListView.SelectedItems.Count > 1 Then
            sFrage = modAllgemein.ResString("RequestTemplDeleteMulti")
        Else
            Dim oVorlage As BackupVorlage = oVorlagenListView.GewaehlterEintrag

            sFrage = String.Format(modAllgemein.ResString("RequestTemplDelete"), _
                oVorlage.sName)
        End If

        If Meldungen.Frage(sFrage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
        DialogResult.Yes Then
            ' Templates are removed only after the user answers Yes.
            oVorlagenListView.GewaehlteEintraegeEntfernen()
        End If
    End Sub

    Private Sub btnDateiOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateiOrdner.Click
        OrdnerAuswaehlen(False)
    End Sub

    Private Sub btnDateiDatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateiDatei.Click
        DateiAuswaehlen(False)
    End Sub

    Private Sub btnNeueVorlage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeueVorlage.Click
        oVorlagenListView.NeueVorlage()
    End Sub

    Private Sub btnAusschlussOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAusschlussOrdner.Click
        OrdnerAuswaehlen(True)
    End Sub

    Private Sub btnAusschlussDatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAusschlussDatei.Click
        DateiAuswaehlen(True)
    End Sub

    ''' <summary>
    ''' bAusschluss picks the entry type, eAusschluss for exclusions or eBackup for backups, and the
    ''' chosen path is stored as it stands in the current template, which must not be Nothing.
    ''' </summary>
    Private Sub OrdnerAuswaehlen(ByVal bAusschluss As Boolean)
        Dim oDialog As New FolderBrowserDialog

        oDialog.Description = modAllgemein.ResString("SelectFolder")

        If oDialog.ShowDialog(Me) = DialogResult.OK Then

            Dim oEintrag As BackupVorlageEintrag

            If bAusschluss Then
                oEintrag = New BackupVorlageEintrag(BackupVorlageEintrag.BackupVorlageEintragTyp.eAusschluss)
            Else
                oEintrag = New BackupVorlageEintrag(BackupVorlageEintrag.BackupVorlageEintragTyp.eBackup)
            End If

            oEintrag.sWert = oDialog.SelectedPath
            m_oAktuelleVorlage.oEintraege.Add(oEintrag)
            oEintraegeListView.Anzeigen(m_oAktuelleVorlage)
        End If
    End Sub


    Private Sub DateiAuswaehlen(ByVal bAusschluss As Boolean)
        Dim oDialog As New OpenFileDialog

        ' Turning off the existence checks lets the user type names that do not exist yet, and
        ' Multiselect yields one entry per chosen file, with a single redisplay after the loop.
        oDialog.CheckFileExists = False
        oDialog.CheckPathExists = False
        oDialog.DefaultExt = ""
        oDialog.Multiselect = True
        oDialog.Filter = modAllgemein.ResString("FilterAllFiles")

        If oDialog.ShowDialog(Me) = DialogResult.OK Then

            Dim oEintrag As BackupVorlageEintrag
            Dim sDateiname As String

            For Each sDateiname In oDialog.FileNames
                If bAusschluss Then
                    oEintrag = New BackupVorlageEintrag(BackupVorlageEintrag.BackupVorlageEintragTyp.eAusschluss)
                Else
                    oEintrag = New BackupVorlageEintrag(BackupVorlageEintrag.BackupVorlageEintragTyp.eBackup)
                End If

                oEintrag.sWert = sDateiname
                m_oAktuelleVorlage.oEintraege.Add(oEintrag)
            Next

            oEintraegeListView.Anzeigen(m_oAktuelleVorlage)
        End If
    End Sub

    Private Sub btnRegHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegHinzufuegen.Click
        ' False asks for a key; an empty string means nothing was chosen, and in that case no
        ' entry is added.
        Dim sKey As String = frmRegistry.RegistryKeyHolen(Me.FindForm, False)
        Dim oEintrag As BackupVorlageEintrag

        If sKey.Length > 0 Then
            oEintrag = New BackupVorlageEintrag(BackupVorlageEintrag.BackupVorlageEintragTyp.eRegistry)
            oEintrag.sWert = sKey
            m_oAktuelleVorlage.oEintraege.Add(oEintrag)
            oEintraegeListView.Anzeigen(m_oAktuelleVorlage)
        End If

    End Sub

    Private Sub btnMaske_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaske.Click
        ' The mask is trimmed, so text made only of spaces adds no entry.
        Dim sMaske As String = cbxAusschlussmaske.Text.Trim
        Dim oEintrag As BackupVorlageEintrag

        If sMaske.Length > 0 Then
            oEintrag = New BackupVorlageEintrag(BackupVorlageEintrag.BackupVorlageEintragTyp.eAusschluss)
            oEintrag.sWert = sMaske
            m_oAktuelleVorlage.oEintraege.Add(oEintrag)
            oEintraegeListView.Anzeigen(m_oAktuelleVorlage)
        End If

        ' The event is raised whether or not an entry was added, so subscribers can also receive
        ' an empty string.
        RaiseEvent NeuerAusschlussFilter(sMaske)

    End Sub

    Private Sub AusschlussFilterAktualisieren()
        Dim sFilter As String

        ' The combo box is cleared first so that repeated refreshes from the filter-changed event
        ' don't pile up duplicates.
        cbxAusschlussmaske.Items.Clear()

        For Each sFilter In AppController.GetInstance.oAnwendung.oConfig.sFilterAusschluss
            cbxAusschlussmaske.Items.Add(sFilter)
        Next
    End Sub

    Private Sub EintragAnzeigen()
        If m_oAktuellerEintrag Is Nothing Then
            txtEintrag.Text = ""
            txtEintragAufgeloest.Text = ""
        Else
            txtEintrag.Text = m_oAktuellerEintrag.sWert
            ' The raw value and its resolved form are shown side by side, so variables inserted
            ' below can be checked before Ändern is pressed.
            txtEintragAufgeloest.Text = BakBotVariable.EintragAufloesen(m_oAktuellerEintrag.sWert)
        End If
    End Sub

    Private Sub oEintraegeListView_AktuellerEintragGewechselt(ByVal oEintrag As BackupVorlageEintrag) Handles oEintraegeListView.AktuellerEintragGewechselt
        m_oAktuellerEintrag = oEintrag

        EintragAnzeigen()
        AktivierungVerwalten()
    End Sub

    Private Sub btnAendern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAendern.Click
        ' The new text is tried on a clone first, so the duplicate check compares it against the
        ' list without touching the real entry. If EintragVorhanden reports a match, the method
        ' returns silently and the entry keeps its old value. For example, with entries C:\A and
        ' C:\B, changing B to C:\A leaves B unchanged when the check finds C:\A.
        If m_oAktuellerEintrag Is Nothing Then
            Exit Sub
        End If

        'Eintrag clonen
        Dim oEintrag As BackupVorlageEintrag = m_oAktuellerEintrag.Clone()

        'Werte übernehmen
        oEintrag.sWert = txtEintrag.Text.Trim

        'Duplicate prüfen
        If m_oAktuelleVorlage.oEintraege.EintragVorhanden(oEintrag) Then
            Exit Sub
        End If

        'Akt. Eintrag setzen
        m_oAktuellerEintrag.sWert = txtEintrag.Text.Trim
        ' The list row and the text boxes are refreshed from the changed entry.
        oEintraegeListView.AktuellenEintragAktualisieren()
        EintragAnzeigen()
    End Sub

    Private Sub btnSystemOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystemOrdner.Click
        'Aktuellen Text sichern
        Dim sNewText As String = txtEintrag.Text
        ' The variable name is inserted at the caret, which is always between 0 and the text
        ' length, so Insert cannot go out of range. The entry itself only changes when Ändern is
        ' pressed.
        Dim iCursorPos As Integer = txtEintrag.SelectionStart
        Dim oVariable As BakBotVariable = frmSystemOrdner.SystemOrdnerHolen

        'Neue Variable einfügen
        If oVariable IsNot Nothing Then
            sNewText = sNewText.Insert(iCursorPos, oVariable.sNameAlsVariable)
            txtEintrag.Text = sNewText
        End If
    End Sub

    Private Sub btnRegistryWert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistryWert.Click

        'Aktuellen Text sichern
        Dim sNewText As String = txtEintrag.Text
        Dim iCursorPos As Integer = txtEintrag.SelectionStart
        ' True asks for a registry value; the result is wrapped by NameAlsVariable before it is
        ' inserted at the caret.
        Dim sRegEintrag As String = frmRegistry.RegistryKeyHolen(Me.FindForm, True)

        'Neue Variable einfügen
        If sRegEintrag.Length > 0 Then
            sNewText = sNewText.Insert(iCursorPos, _
                BakBotVariable.NameAlsVariable(sRegEintrag))
            txtEintrag.Text = sNewText
        End If
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        'Btn-Click
        Dim oVorlage As BackupVorlage = frmBackupVorlAuswahl.VorlageHolen(m_oVorlagenClone)

        If oVorlage IsNot Nothing Then
            MsgBox(oVorlage.sName)
        End If
    End Sub

    Private Sub AktivierungVerwalten()

        If (m_oAktuelleVorlage Is Nothing) Then
            grpEintraege.Enabled = False
        Else
            grpEintraege.Enabled = True
        End If

        ' Export needs at least one selected template, and in this method only this state depends
        ' on the list view rather than the two selection fields.
        btnExport.Enabled = oVorlagenListView.SelectedItems.Count > 0

        If m_oAktuellerEintrag Is Nothing Then
            grpEintrag.Enabled = False
        Else
            grpEintrag.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The file is loaded into the working copy and the list view is refreshed. Any exception is
    ''' reported in a message and not passed on, so the dialog stays open.
    ''' </summary>
    Private Sub EintraegeImportieren()

        Dim sDatei As String

        sDatei = VorlagenDateiAuswaehlen(True)

        If (sDatei <> "") Then
            Try
                m_oVorlagenClone.Laden(sDatei, True)
                oVorlagenListView.Aktualisieren()

                Meldungen.Info(modAllgemein.ResString("TemplImportSuccess"), _
                 MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch oException As Exception
                Meldungen.Fehler(modAllgemein.ResString("TemplImportError"), _
                 oException, False, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End If

    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        Me.EintraegeImportieren()

    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        GewaehlteEintraegeExportieren()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Setting DialogResult on a modal form closes it, and ShowDialog then returns OK.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The copy is cleared and the form closes, which makes ShowDialog return Cancel.
        m_oVorlagenClone = Nothing
        Me.Close()
    End Sub

    Private Sub GewaehlteEintraegeExportieren()
        Dim sDatei As String

        sDatei = VorlagenDateiAuswaehlen(False)

        If (sDatei <> "") Then

            Dim oExportVorlagen As New BackupVorlagen
            ' Only the templates selected in the list view are saved to the chosen file, and a
            ' failure is reported instead of being thrown.
            oExportVorlagen = oVorlagenListView.GewaehlteEintraege

            Try
                'Speichern
                oExportVorlagen.Speichern(sDatei)
                Meldungen.Info(modAllgemein.ResString("TemplExportSuccess"), _
                 MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch oException As Exception
                Meldungen.Fehler(modAllgemein.ResString("TemplExportError"), _
                 oException, False, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End If

    End Sub

    Private Sub oVorlagenListView_AnforderungGewaehlteEintraegeExportieren() Handles oVorlagenListView.AnforderungGewaehlteEintraegeExportieren
        GewaehlteEintraegeExportieren()
    End Sub

    ''' <summary>
    ''' For loading, the file and its folder must exist; for saving, only the folder must exist. An
    ''' empty string is returned on cancel, and callers test for it.
    ''' </summary>
    Private Function VorlagenDateiAuswaehlen(ByVal bLaden As Boolean) As String
        Dim oDialog As FileDialog
        Dim sRueckgabe As String = ""

        If (bLaden) Then
            oDialog = New OpenFileDialog
            CType(oDialog, OpenFileDialog).Multiselect = False
        Else
            oDialog = New SaveFileDialog
        End If

        'Eigenschaften setzen
        oDialog.Title = modAllgemein.ResString("SelectTemplate")

        If bLaden Then
            oDialog.CheckFileExists = True
            oDialog.CheckPathExists = True
        Else
            oDialog.CheckFileExists = False
            oDialog.CheckPathExists = True
        End If

        oDialog.DefaultExt = ""
        oDialog.Filter = modAllgemein.ResString("FilterTemplateFiles")

        If (oDialog.ShowDialog(Me) = DialogResult.OK) Then
            sRueckgabe = oDialog.FileName
        End If

        Return sRueckgabe

    End Function

    ''' <summary>
    ''' Keeps the mask combo box in step when the application's exclusion filters change.
    ''' </summary>
    Private Sub m_oAnwendung_AusschlussFilterGeaendert() Handles m_oAnwendung.AusschlussFilterGeaendert
        AusschlussFilterAktualisieren()
    End Sub

End Class
