' Shows the configured jobs with their next execution time and turns user actions into request
' events instead of acting on the jobs itself. Init builds the two columns and a four-entry
' context menu. Anzeigen fills one row per job, storing the job in the row's Tag; later calls find
' rows by JobId. A click does not keep its selection: the change handler restores the row last
' chosen through JobAuswaehlen, then raises AnforderungJobWechseln. The flags m_bInAuswahl and
' m_bInZuruecksetzen let selection changes made from code pass without raising that event.
Imports System.Windows.Forms
Imports BakBot.Allgemein


'################################################################################
Public Class JobsListView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Events --------------------------------------------------------------------------
    Public Event AnforderungJobWechseln(ByVal oJob As Job)
    ''' <summary>
    ''' These request events only report what the user asked for and which job it concerns; the
    ''' receiver decides what happens. AnforderungJobAnlegen carries no job because its menu entry
    ''' is also offered when nothing is selected.
    ''' </summary>
    Public Event AnforderungJobAnlegen()
    Public Event AnforderungJobSpeichern(ByVal oJob As Job)
    Public Event AnforderungJobLoeschen(ByVal oJob As Job)
    Public Event AnforderungJobJetztAusfuehren(ByVal oJob As Job)

    'Enumerationen -------------------------------------------------------------------
    Private Enum ImgIndexJobs
        Job = 0
    End Enum

    'Eigene Variablen ----------------------------------------------------------------
    Private m_oJobs As Jobs
    ''' <summary>
    ''' True while JobAuswaehlen or the mouse-up handler select a row from code, so
    ''' SelectedIndexChanged ignores those changes.
    ''' </summary>
    Private m_bInAuswahl As Boolean
    ''' <summary>
    ''' The row index of the job last selected by JobAuswaehlen, or -1 when there is none. Anzeigen
    ''' resets it because rebuilding the rows invalidates old indexes.
    ''' </summary>
    Private m_iLetzterIndex As Integer
    ''' <summary>
    ''' True while the change handler clears and restores the selection itself; each of those
    ''' changes re-enters the handler and must be skipped.
    ''' </summary>
    Private m_bInZuruecksetzen As Boolean
    Private WithEvents m_oContextMenu As ContextMenu

    '##########################################################################################
    Public Sub Init()
        m_bInAuswahl = False
        m_iLetzterIndex = -1
        m_bInZuruecksetzen = False

        'Spalten hinzufügen
        With Columns
            .Add(ResString("HeadingJob"), 140, HorizontalAlignment.Left)
            .Add(ResString("HeadingNextExecution"), 120, HorizontalAlignment.Left)
        End With

        'Optionen einstellen
        View = View.Details
        FullRowSelect = True
        MultiSelect = False
        HideSelection = False
        SmallImageList = imgListJobs

        'Kontextmenu aufbauen
        m_oContextMenu = New ContextMenu()
        ContextMenu = m_oContextMenu
        ' The popup handler addresses these entries by position 0 to 3, so the order in which they
        ' are added here must stay in step with it.
        ContextMenu.MenuItems.Add(New MenuItem(ResString("CM_NewJob"), AddressOf mnuContextAnlegen_Click))
        ContextMenu.MenuItems.Add(New MenuItem(ResString("CM_SaveJob"), AddressOf mnuContextSpeichern_Click))
        ContextMenu.MenuItems.Add(New MenuItem(ResString("CM_DeleteJob"), AddressOf mnuContextLoeschen_Click))
        ContextMenu.MenuItems.Add(New MenuItem(ResString("CM_ExecuteJob"), AddressOf mnuContextJetztAusfuehren_Click))

    End Sub

    '##########################################################################################
    Private Sub mnuContextAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        RaiseEvent AnforderungJobAnlegen()

    End Sub

    '##########################################################################################
    Private Function HoleGewaehltenJob() As Job

        ' Returns the job of the first selected row, or Nothing when no row is selected. With
        ' MultiSelect off, there is at most one selected row.
        Dim oJob As Job = Nothing

        If SelectedItems.Count > 0 Then
            oJob = CType(SelectedItems(0).Tag, Job)
        End If

        Return oJob

    End Function

    '##########################################################################################
    Private Sub mnuContextSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim oJob As Job = HoleGewaehltenJob()
        ' The result is Nothing only when no row is selected; in that case no request is raised.
        If oJob IsNot Nothing Then
            RaiseEvent AnforderungJobSpeichern(oJob)
        End If

    End Sub

    '##########################################################################################
    Private Sub mnuContextLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim oJob As Job = HoleGewaehltenJob()
        If oJob IsNot Nothing Then
            RaiseEvent AnforderungJobLoeschen(oJob)
        End If

    End Sub

    '##########################################################################################
    Private Sub mnuContextJetztAusfuehren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim oJob As Job = HoleGewaehltenJob()
        If oJob IsNot Nothing Then
            RaiseEvent AnforderungJobJetztAusfuehren(oJob)
        End If

    End Sub

    '##########################################################################################
    Private Sub EintragAktualisieren(ByRef lviJob As ListViewItem, ByVal oJob As Job)

        ' Pads the item to two subitems so that the next-execution cell at index 1 exists.
        While lviJob.SubItems.Count <= 1
            lviJob.SubItems.Add("")
        End While

        lviJob.Text = oJob.sName
        ' Starts from the fallback text and overwrites it as more becomes known: first the
        ' run-at-start text, then a concrete cyclic time.
        Dim sStartZeit As String = ResString("JobStartUnknown")
        If oJob.oAusfuehrung.bBeimStarten Then
            sStartZeit = ResString("JobStartStarttime")
        End If

        If oJob.oAusfuehrung.bZyklisch Then

            Dim dtnaechste As DateTime = oJob.NaechsteAusfuehrungErmitteln

            'Wenn das WparComputer nur einmal am Tag startet,
            'dann nicht die Uhrzeit nehmen, zu der er gestartet
            'wurde, sondern die geplante
            If oJob.oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.ZeitPlan Then
                ' For a ZeitPlan job, the planned start replaces the computed time while it still
                ' lies ahead. Once it has passed, dtnaechste becomes Nothing, which for DateTime
                ' is the minimum value. The test below then fails, and the at-start text remains.
                If oJob.oAusfuehrung.dtAusfuehrungsStart >= Now Then
                    dtnaechste = oJob.oAusfuehrung.dtAusfuehrungsStart
                Else
                    dtnaechste = Nothing
                    sStartZeit = ResString("JobStartStarttime")
                End If
            End If

            ' Only a time in the future is printed. For example, a next run tomorrow at 14:30
            ' gives the short date followed by 14:30, while a run later today gives the localized
            ' today text plus the time. A past time leaves the text chosen above.
            If dtnaechste > Now Then
                If dtnaechste.Date = Today Then
                    sStartZeit = ResString("JobStartToday")
                Else
                    sStartZeit = dtnaechste.ToShortDateString
                End If

                sStartZeit &= " " & dtnaechste.ToString("HH:mm")
            End If
        End If
        lviJob.SubItems(1).Text = sStartZeit

        lviJob.ImageIndex = ImgIndexJobs.Job

    End Sub

    '##########################################################################################
    Public Sub Anzeigen(ByRef oJobs As Jobs)

        SuspendLayout()

        m_oJobs = oJobs
        ' The rows are recreated, so the stored index of the last chosen row no longer applies.
        m_iLetzterIndex = -1

        'alle Einträge löschen
        Items.Clear()

        'Status-Element anzeigen
        Dim oJob As Job
        For Each oJob In m_oJobs
            Dim lviJob As New ListViewItem
            EintragAktualisieren(lviJob, oJob)
            lviJob.Tag = oJob
            Items.Add(lviJob)
        Next

        ResumeLayout()

    End Sub

    '##########################################################################################
    Private Sub JobsListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged

        Dim oJob As Job = Nothing

        ' The clear-and-restore below re-enters this handler, and those calls end here.
        If m_bInZuruecksetzen Then Exit Sub

        'Von der automatischen Auswahl nicht fälschlicherweise auf Exception laufen
        If m_bInAuswahl Then Exit Sub

        'Wenn überhaupt ein Job gewählt ist, abrufen
        If SelectedItems.Count > 0 Then

            'Das gewählte Element
            Dim lviEintrag As ListViewItem = SelectedItems(0)

            ' The clicked job is read first, because clearing the selection removes the row from
            ' SelectedItems.
            oJob = DirectCast(lviEintrag.Tag, Job)

            'Eigentliche Auswahlliste zurücksetzen
            m_bInZuruecksetzen = True
            ' The click's selection is undone, and the row recorded by JobAuswaehlen is selected
            ' and focused again. The highlight therefore stays on that row until JobAuswaehlen is
            ' called for another job.
            SelectedItems.Clear()
            '20050516 Dirty Hack:
            'Der Focus-Kreis ist immer noch vorhanden, deshalb hier abschalten und
            'typsicher den ausgewählten Eintrag erneut auswählen
            FocusedItem.Focused = False
            If m_iLetzterIndex <> -1 Then
                Items(m_iLetzterIndex).Selected = True
                Items(m_iLetzterIndex).Focused = True
            End If
            m_bInZuruecksetzen = False

            ' This event is raised last, after the selection has been restored and
            ' m_bInZuruecksetzen cleared.
            RaiseEvent AnforderungJobWechseln(oJob)
        End If

    End Sub

    '##########################################################################################
    Public Sub JobAuswaehlen(ByVal oJob As Job)

        Dim lviEintrag As ListViewItem
        Dim oZeilenJob As Job

        ' The flag keeps the changes below from being treated as clicks. Rows are matched by
        ' JobId, not by object identity. If no row matches, nothing is left selected and
        ' m_iLetzterIndex keeps its previous value.
        m_bInAuswahl = True
        SelectedItems.Clear()

        For Each lviEintrag In Items

            'Gegenobjekt auslesen
            oZeilenJob = DirectCast(lviEintrag.Tag, Job)

            'Wenn dieser Eintrag gesucht wird, anwählen
            If oZeilenJob.JobId = oJob.JobId Then
                m_iLetzterIndex = lviEintrag.Index
                lviEintrag.Focused = True
                lviEintrag.Selected = True
                lviEintrag.EnsureVisible()
                Exit For
            End If

        Next

        m_bInAuswahl = False

    End Sub

    '##########################################################################################
    Private Sub JobsListView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp

        'Wenn ein Element den Focus hat, dieses auswählen
        '20050516 Kann ich eigentlich weg lassen. Hier könnte es aber wichtig sein,
        'sowohl für SelectedItems als auch für Focus die richtige Position zu kriegen!
        If Me.FocusedItem IsNot Nothing Then
            ' Reselects the focused row with m_bInAuswahl set, so the change handler ignores it
            ' and raises no request.
            m_bInAuswahl = True
            Me.FocusedItem.Selected = True
            m_bInAuswahl = False
        End If

    End Sub

    '##########################################################################################
    Private Function EintragMitId(ByVal Id As Long) As ListViewItem

        ' Performs a linear search over the jobs kept in the rows' Tag, comparing JobId. It
        ' returns Nothing when no row matches.
        Dim lviEintrag As ListViewItem
        Dim lviMatched As ListViewItem = Nothing
        Dim oZeilenJob As Job

        lviEintrag = Nothing
        For Each lviEintrag In Items

            'Gegenobjekt auslesen
            oZeilenJob = DirectCast(lviEintrag.Tag, Job)

            'Wenn dieser Eintrag gesucht wird, anwählen
            If oZeilenJob.JobId = Id Then
                lviMatched = lviEintrag
                Exit For
            End If

        Next

        Return lviMatched

    End Function

    '##########################################################################################
    Public Sub JobAktualisieren(ByVal oJob As Job)

        Dim lviJob As ListViewItem = EintragMitId(oJob.JobId)

        ' Only an existing row is refreshed; a job without a row is not added to the list.
        If lviJob IsNot Nothing Then
            EintragAktualisieren(lviJob, oJob)
        End If

    End Sub

    '##########################################################################################
    Private Delegate Sub JobsAktualisierenDelegate(ByVal oJobs As Jobs)
    Public Sub JobsAktualisieren(ByVal oJobs As Jobs)

        ' Invoke marshals the call to the UI thread and waits until all rows are refreshed.
        If InvokeRequired() Then
            Dim MyAnzeigenDelegate As New JobsAktualisierenDelegate(AddressOf _JobsAktualisieren)
            Invoke(MyAnzeigenDelegate, New Object() {oJobs})
        Else
            _JobsAktualisieren(oJobs)
        End If

    End Sub
    Private Sub _JobsAktualisieren(ByVal oJobs As Jobs)

        ' Each job is looked up by its id, so jobs missing from the list are skipped. BeginUpdate
        ' limits redrawing to one pass.
        BeginUpdate()
        For Each oJob As Job In oJobs
            JobAktualisieren(oJob)
        Next
        EndUpdate()

    End Sub

    '##########################################################################################
    Public Function JobNachfolgerErmitteln(ByVal oJob As Job) As Job

        Dim oNeuerJob As Job, lviSucheJob As ListViewItem
        Dim iIndex As Integer

        oNeuerJob = Nothing

        'Eintrag suchen
        lviSucheJob = EintragMitId(oJob.JobId)

        ' The neighbour is taken from the displayed row order. For example, with three rows, the
        ' job on row 2 has no successor, because index 3 is not below Items.Count.
        iIndex = Items.IndexOf(lviSucheJob)
        iIndex += 1

        If iIndex < Items.Count Then
            oNeuerJob = DirectCast(Items(iIndex).Tag, Job)
        End If

        Return oNeuerJob

    End Function

    '##########################################################################################
    Public Function JobVorgaengerErmitteln(ByVal oJob As Job) As Job

        Dim oNeuerJob As Job, lviSucheJob As ListViewItem
        Dim iIndex As Integer

        oNeuerJob = Nothing

        'Eintrag suchen
        lviSucheJob = EintragMitId(oJob.JobId)

        iIndex = Items.IndexOf(lviSucheJob)
        iIndex -= 1

        ' On the first row the index drops to -1, so Nothing is returned.
        If iIndex >= 0 Then
            oNeuerJob = DirectCast(Items(iIndex).Tag, Job)
        End If

        Return oNeuerJob

    End Function

    '##########################################################################################
    Private Sub m_oContextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_oContextMenu.Popup

        ' Without a selection, only the create entry stays visible. Entry 0 is never hidden, and
        ' entries 1 to 3 are shown again the next time the menu opens with a selection.
        If SelectedItems.Count > 0 Then
            m_oContextMenu.MenuItems(0).Visible = True
            m_oContextMenu.MenuItems(1).Visible = True
            m_oContextMenu.MenuItems(2).Visible = True
            m_oContextMenu.MenuItems(3).Visible = True
        Else
            m_oContextMenu.MenuItems(1).Visible = False
            m_oContextMenu.MenuItems(2).Visible = False
            m_oContextMenu.MenuItems(3).Visible = False
        End If

    End Sub

    '##########################################################################################
    Private m_iRestBreite As Integer
    Protected Overrides Sub WndProc(ByRef m As Message)

        Const WM_PAINT As Integer = &HF

        'Automatisches Anpassen der Spaltenbreite an sichtbaren Bereich
        If (m.Msg = WM_PAINT) Then
            If (View = View.Details And Columns.Count > 0) Then
                ' This is the same last-column filling as in the other lists. Each control has its
                ' own m_iRestBreite, so each one tracks its own free width.
                GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
            End If
        End If
        MyBase.WndProc(m)

    End Sub

    '##########################################################################################
    Private Sub JobsListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        'Taste Keys.Delete abfangen und Job-Löschung anfordern
        If e.KeyCode = Keys.Delete Then
            ' The Delete key raises the same request as the context menu's delete entry; the list
            ' itself removes nothing.
            Dim oJob As Job = HoleGewaehltenJob()
            If oJob IsNot Nothing Then
                RaiseEvent AnforderungJobLoeschen(oJob)
            End If
        End If

    End Sub

End Class
