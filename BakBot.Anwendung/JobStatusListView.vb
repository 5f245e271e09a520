' Shows job status records as a six-column detail list with one status icon per row. Init must run
' first, because it creates the columns and attaches the image list. Anzeigen may be called from
' any thread and hands the work to _Anzeigen on the UI thread. _Anzeigen discards every row and
' rebuilds one row per record through EintragAktualisieren, keeping the record in the row's Tag.
' On each paint, WndProc lets GuiTool.LetzteSpalteFuellen stretch the last column over the
' remaining width.
Imports System.Windows.Forms
Imports BakBot.Allgemein

'################################################################################
Public Class JobStatusListView

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

        'Windows.Forms Class-Composition-Unterstützung benötigt
        Container.Add(Me)

    End Sub

    Public Sub New()
        MyBase.New()

        'Der Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.

    End Sub

    ''' <summary>
    ''' The values are image indexes into the SmallImageList set in Init, so their order must match
    ''' the images in that list.
    ''' </summary>
    Private Enum ImgIndexStatus
        Gestartet = 0
        Beendet = 1
        Fehlgeschlagen = 2
        Abbgebrochen = 3
    End Enum

    '##########################################################################################
    Public Sub Init()

        'Spalten hinzufügen
        With Columns
            ' The order of these columns fixes the subitem indexes that EintragAktualisieren
            ' writes: name 0, start 1, end 2, duration 3, result 4 and description 5.
            .Add(ResString("HeadingJobStatusJob"), 140, HorizontalAlignment.Left)
            .Add(ResString("HeadingStarttime"), 105, HorizontalAlignment.Left)
            .Add(ResString("HeadingEndtime"), 105, HorizontalAlignment.Left)
            .Add(ResString("HeadingDuration"), 140, HorizontalAlignment.Left)
            .Add(ResString("HeadingResult"), 80, HorizontalAlignment.Left)
            .Add(ResString("HeadingDescription"), 1000, HorizontalAlignment.Left)
        End With

        'Optionen einstellen
        View = View.Details
        FullRowSelect = True
        MultiSelect = False
        HideSelection = False
        LabelEdit = False
        SmallImageList = imgListJobStatus

    End Sub

    '##########################################################################################
    Private Sub EintragAktualisieren(ByRef lviJobStatus As ListViewItem, ByVal oJobStatus As JobStatus)

        ' A new ListViewItem starts with one subitem, which holds its own text. The loop pads it
        ' to seven, so writing indexes 1 to 5 below cannot go out of range.
        While lviJobStatus.SubItems.Count <= 6
            lviJobStatus.SubItems.Add("")
        End While

        lviJobStatus.Text = oJobStatus.sName
        lviJobStatus.SubItems(1).Text = oJobStatus.sStartZeit
        ' For a failed or cancelled job, the end-time column shows a localized status text instead
        ' of sEndeZeit.
        If oJobStatus.Zustand = JobStatusZustand.Fehlgeschlagen Then
            lviJobStatus.SubItems(2).Text = ResString("JobFailed")
        ElseIf oJobStatus.Zustand = JobStatusZustand.Abgebrochen Then
            lviJobStatus.SubItems(2).Text = ResString("JobCanceled")
        Else
            lviJobStatus.SubItems(2).Text = oJobStatus.sEndeZeit
        End If
        lviJobStatus.SubItems(3).Text = oJobStatus.sDauer
        ' The result number appears only once a job has finished; for every other state the cell
        ' is emptied.
        If oJobStatus.Zustand = JobStatusZustand.Beendet Then
            lviJobStatus.SubItems(4).Text = oJobStatus.iErgebnis.ToString
        Else
            lviJobStatus.SubItems(4).Text = ""
        End If
        lviJobStatus.SubItems(5).Text = oJobStatus.sBeschreibung

        Select Case oJobStatus.Zustand
            Case JobStatusZustand.Gestartet
                lviJobStatus.ImageIndex = ImgIndexStatus.Gestartet
            Case JobStatusZustand.Beendet
                ' A finished job gets the success icon only when iErgebnis is 0. For example, a
                ' result of 2 shows the failure icon while its result column reads 2.
                If oJobStatus.iErgebnis = 0 Then
                    lviJobStatus.ImageIndex = ImgIndexStatus.Beendet
                Else
                    lviJobStatus.ImageIndex = ImgIndexStatus.Fehlgeschlagen
                End If
            Case JobStatusZustand.Fehlgeschlagen
                lviJobStatus.ImageIndex = ImgIndexStatus.Fehlgeschlagen
            Case JobStatusZustand.Abgebrochen
                lviJobStatus.ImageIndex = ImgIndexStatus.Abbgebrochen
        End Select


    End Sub

    '##########################################################################################
    Private Delegate Sub AnzeigenDelegate(ByRef oJobStatusListe As JobStatusListe)
    Public Sub Anzeigen(ByRef oJobStatusListe As JobStatusListe)

        ' Updates may come from a worker thread. Invoke runs _Anzeigen on the control's UI thread
        ' and blocks the caller until the list is rebuilt.
        If InvokeRequired() Then
            Dim MyAnzeigenDelegate As New AnzeigenDelegate(AddressOf _Anzeigen)
            Invoke(MyAnzeigenDelegate, New Object() {oJobStatusListe})
        Else
            _Anzeigen(oJobStatusListe)
        End If

    End Sub
    Private Sub _Anzeigen(ByRef oJobStatusListe As JobStatusListe)

        ' BeginUpdate suppresses redrawing while all rows are replaced, so the list repaints once
        ' at EndUpdate.
        BeginUpdate()

        'alle Einträge löschen
        Items.Clear()

        'Status-Element anzeigen
        Dim oJobStatus As JobStatus
        For Each oJobStatus In oJobStatusListe
            Dim lviJobStatus As New ListViewItem
            EintragAktualisieren(lviJobStatus, oJobStatus)
            lviJobStatus.Tag = oJobStatus
            Items.Add(lviJobStatus)
        Next

        EndUpdate()

    End Sub

    '##########################################################################################
    Private m_iRestBreite As Integer
    Protected Overrides Sub WndProc(ByRef m As Message)

        Const WM_PAINT As Integer = &HF

        'Automatisches Anpassen der Spaltenbreite an sichtbaren Bereich
        If (m.Msg = WM_PAINT) Then
            If (View = View.Details And Columns.Count > 0) Then
                ' m_iRestBreite keeps the free width seen at the last check, so the last column is
                ' reset only when that width changes. For example, with a client width of 800 and
                ' the default widths summing to 1570, the first paint finds -770. That differs
                ' from the initial 0, so the reset runs.
                GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
            End If
        End If
        MyBase.WndProc(m)

    End Sub

End Class
