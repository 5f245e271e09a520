' Lists all mirrorings by their source folder and tells the owner which one is current; each item
' keeps its Spiegelung in Tag. Init must run once before use. After that, Anzeigen rebuilds the
' list from a Spiegelungen collection, selects either the given mirroring or a fallback, and
' raises Geaendert. Selection changes are reported through AktuelleSpiegelungGeaendert, renaming
' writes the source folder back into the tagged object, and delete requests are only forwarded by
' event. The bLabelEdit flag, set by BeforeLabelEdit and cleared by AfterLabelEdit, keeps WndProc
' from calling GuiTool.LetzteSpalteFuellen while an edit box is open.
Option Explicit On 

Imports System.ComponentModel
Imports System.Windows.Forms
Imports BakBot.Allgemein.modAllgemein

Public Class SpiegelQuellenListView

#Region "Events"

    ''' <summary>
    ''' Raised after every Anzeigen and after every finished label edit, including a cancelled one.
    ''' </summary>
    Public Event Geaendert()
    ''' <summary>
    ''' Carries the newly selected Spiegelung, or Nothing when the selection has become empty.
    ''' </summary>
    Public Event AktuelleSpiegelungGeaendert(ByVal oSpiegelung As BakBot.Allgemein.Spiegelung)
    ''' <summary>
    ''' No data is passed. The handler reads the selection through HoleGewaehlteSpiegelung and
    ''' performs the removal itself.
    ''' </summary>
    Public Event AnforderungAktuelleSpiegelungLoeschen()

#End Region

#Region "Attribute"

    Private WithEvents m_oContextMenu As ContextMenu

    Private bLabelEdit As Boolean

#End Region

#Region "Klassenverwaltung"

    Public Sub New(ByVal Container As IContainer)
        'Erforderlich für Windows-Formular-Designer-Unterstützung
        MyClass.New()

        Container.Add(Me)
        bLabelEdit = False

    End Sub
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows-Formular-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

#Region "Subs/Funktionen"

    ''' <summary>
    ''' The edit entry must stay at index 0 and the delete entry at index 1, because
    ''' m_oContextMenu_Popup addresses them by position.
    ''' </summary>
    Public Sub Init()

        With Columns
            .Add(ResString("HeadMirMirrors"), 283, HorizontalAlignment.Left)
        End With
        Me.View = View.Details
        Me.FullRowSelect = True
        Me.MultiSelect = False
        Me.HideSelection = False
        Me.LabelEdit = True
        Me.SmallImageList = imgListSpiegelQuellen

        'Kontextmenü einrichten
        m_oContextMenu = New ContextMenu
        m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_MirrorEdit"), AddressOf ContextBearbeiten_Click))
        m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_MirrorDelete"), AddressOf ContextLoeschen_Click))
        Me.ContextMenu = m_oContextMenu

    End Sub
    Private Sub EintragAktualisieren(ByRef lviSpiegelung As ListViewItem, ByVal oSpiegelung As Allgemein.Spiegelung)

        lviSpiegelung.Text = oSpiegelung.sQuellverzeichnis
        lviSpiegelung.ImageIndex = 0

    End Sub
    Private Sub EintragAuswaehlen(ByVal lviSpiegelung As ListViewItem)

        lviSpiegelung.Selected = True
        lviSpiegelung.EnsureVisible()

    End Sub
    ''' <summary>
    ''' oSpiegelungen must not be Nothing, since it is enumerated without a check.
    ''' oGewaehlteSpiegelung may be Nothing, and then the fallback selection below applies.
    ''' </summary>
    Public Sub Anzeigen(ByRef oSpiegelungen As Allgemein.Spiegelungen, ByVal oGewaehlteSpiegelung As Allgemein.Spiegelung)

        BeginUpdate()

        Dim iIndex As Integer
        If Me.SelectedIndices.Count > 0 Then
            iIndex = Me.SelectedIndices.Item(0)
        Else
            iIndex = -1
        End If

        Dim lviSpiegelung As ListViewItem
        Dim oSpiegelung As Allgemein.Spiegelung

        Me.Items.Clear()
        For Each oSpiegelung In oSpiegelungen
            lviSpiegelung = New ListViewItem
            EintragAktualisieren(lviSpiegelung, oSpiegelung)
            lviSpiegelung.Tag = oSpiegelung
            Me.Items.Add(lviSpiegelung)
            If Not oGewaehlteSpiegelung Is Nothing Then
                ' Matching is by object identity. An equal but different Spiegelung instance is
                ' not selected, and a chosen mirroring that is missing from the list leaves
                ' nothing selected.
                If oSpiegelung Is oGewaehlteSpiegelung Then
                    'Diese Spiegelung als Selektiert markieren
                    EintragAuswaehlen(lviSpiegelung)
                End If
            End If
        Next

        ' The fallback applies only when no mirroring was passed in. In that case the old index is
        ' kept, and an empty selection turns into the first entry.
        If oGewaehlteSpiegelung Is Nothing Then
            If Items.Count = 1 Then
                iIndex = 0
            End If
            ' Example: nothing was selected before and there are three mirrorings. iIndex is -1,
            ' so it becomes 0 and the first entry is selected. If index 2 was selected and only
            ' two entries remain, the ElseIf branch selects index 1.
            If Items.Count > 0 And iIndex = -1 Then
                iIndex = 0
            End If
            If iIndex <> -1 Then
                If iIndex < Items.Count Then
                    EintragAuswaehlen(Items.Item(iIndex))
                ElseIf Items.Count > 0 Then
                    EintragAuswaehlen(Items.Item(Items.Count - 1))
                End If
            End If
        End If

        EndUpdate()

        ' An empty selection is reported explicitly. This covers an empty list and a chosen
        ' mirroring that was not found among the entries.
        If Me.SelectedItems.Count = 0 Then
            'Wenn kein Element ausgewählt ist, dem Eigentümer mitteilen, dass
            'keine Spiegelung mehr gewählt ist.
            RaiseEvent AktuelleSpiegelungGeaendert(Nothing)
        End If
        'Liste wurde angezeigt, Event auslösem
        RaiseEvent Geaendert()

    End Sub
    Public Function HoleGewaehlteSpiegelung() As Allgemein.Spiegelung

        Dim oSpiegelungSelektiert As Allgemein.Spiegelung = Nothing

        If Me.SelectedItems.Count > 0 Then
            oSpiegelungSelektiert = CType(Me.SelectedItems.Item(0).Tag, Allgemein.Spiegelung)
        End If

        Return oSpiegelungSelektiert

    End Function

#End Region

#Region "Eventhandler"

    Private Sub SpiegelQuellenListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
        RaiseEvent AktuelleSpiegelungGeaendert(HoleGewaehlteSpiegelung)
    End Sub
    ''' <summary>
    ''' e.Label is Nothing when the edit was cancelled, and then sQuellverzeichnis stays unchanged.
    ''' Geaendert is raised in either case.
    ''' </summary>
    Private Sub SpiegelQuellenListView_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles Me.AfterLabelEdit
        Dim lviSpiegelung As ListViewItem = Me.Items.Item(e.Item)
        Dim oSpiegelung As Allgemein.Spiegelung = CType(lviSpiegelung.Tag, Allgemein.Spiegelung)
        If Not e.Label Is Nothing Then
            ' Änderung akzeptiert
            oSpiegelung.sQuellverzeichnis = e.Label
        End If
        bLabelEdit = False
        RaiseEvent Geaendert()
    End Sub
    ''' <summary>
    ''' Starts an edit only when exactly one entry is selected; the loop just fetches that item from
    ''' SelectedItems.
    ''' </summary>
    Public Sub GewaehlteSpiegelungBearbeiten()
        If Me.SelectedItems.Count = 1 Then
            Dim lvi As ListViewItem
            For Each lvi In Me.SelectedItems
                lvi.BeginEdit()
                Exit For
            Next
        End If
    End Sub
    ''' <summary>
    ''' Kept between WndProc calls and handed to GuiTool.LetzteSpalteFuellen, which is its only
    ''' user.
    ''' </summary>
    Private m_iRestBreite As Integer
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        MyBase.WndProc(m)

        ' Base handling runs first. Message 15 in details view with columns triggers the GuiTool
        ' call, which is skipped while an edit box is open.
        If m.Msg = 15 Then
            If Me.View = View.Details And Me.Columns.Count > 0 Then
                If Not bLabelEdit Then
                    GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
                End If
            End If
        End If

    End Sub
    Private Sub ContextLoeschen_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

        RaiseEvent AnforderungAktuelleSpiegelungLoeschen()

    End Sub
    Private Sub ContextBearbeiten_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

        GewaehlteSpiegelungBearbeiten()

    End Sub
    Private Sub m_oContextMenu_Popup( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles m_oContextMenu.Popup

        ' Alle Items erst mal ausblenden
        m_oContextMenu.MenuItems.Item(0).Visible = False
        m_oContextMenu.MenuItems.Item(1).Visible = False

        ' MultiSelect is off, so at most one entry can be selected and both menu entries appear
        ' together or not at all.
        If Me.SelectedItems.Count = 1 Then
            ' Einträge bearbeiten nur bei einem Eintrag einblenden
            m_oContextMenu.MenuItems.Item(0).Visible = True
        End If

        If Me.SelectedItems.Count > 0 Then
            ' Einträge löschen bei einem Eintrag oder mehr einblenden
            m_oContextMenu.MenuItems.Item(1).Visible = True
        End If

    End Sub
    Private Sub SpiegelQuellenListView_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles Me.BeforeLabelEdit
        bLabelEdit = True
    End Sub
    Private Sub SpiegelQuellenListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        GewaehlteSpiegelungBearbeiten()
    End Sub
    ''' <summary>
    ''' Delete raises the request regardless of the selection. F2 starts renaming the same way a
    ''' double click does.
    ''' </summary>
    Private Sub SpiegelQuellenListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            RaiseEvent AnforderungAktuelleSpiegelungLoeschen()
        ElseIf e.KeyCode = Keys.F2 Then
            GewaehlteSpiegelungBearbeiten()
        End If
    End Sub
    ''' <summary>
    ''' Moves the focus mark onto the selected row when the control gets focus, so keyboard focus
    ''' matches the selection.
    ''' </summary>
    Private Sub SpiegelQuellenListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If Me.SelectedItems.Count > 0 Then
            Me.SelectedItems.Item(0).Focused = True
        End If
    End Sub

#End Region

End Class
