' Shows the mirror folders of one mirroring as a single-column details list, and lets the user
' rename an entry, edit it or ask for its deletion. Each item keeps its SpiegelOrdner in Tag. Init
' must run once before use; after that, Anzeigen rebuilds the items from a Spiegelung and tries to
' keep a sensible selection. In-place renaming writes straight back into the tagged object in
' AfterLabelEdit. The bLabelEdit flag is set in BeforeLabelEdit and cleared in AfterLabelEdit;
' while it is set, WndProc skips GuiTool.LetzteSpalteFuellen and Anzeigen moves focus before
' clearing. Deletion is only requested through an event, and removing the folder is left to its
' handler.
Option Explicit On 

Imports System.ComponentModel
Imports System.Windows.Forms
Imports BakBot.Allgemein.modAllgemein

Public Class SpiegelOrdnerListView

#Region "Events"
    ''' <summary>
    ''' Raised by the Delete key and by the delete context entry. It carries no data, so handlers
    ''' read the selection through HoleGewaehltenSpiegelOrdner.
    ''' </summary>
    Public Event AnforderungAktuellenSpiegelOrdnerLoeschen()
#End Region

#Region "Attribute"

    ''' <summary>
    ''' Created in Init. WithEvents lets m_oContextMenu_Popup adjust the entries each time the menu
    ''' opens.
    ''' </summary>
    Private WithEvents m_oContextMenu As ContextMenu

    ''' <summary>
    ''' True only between BeforeLabelEdit and AfterLabelEdit, that is, while an in-place edit box is
    ''' open.
    ''' </summary>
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
    ''' The edit entry must stay at index 0 and the delete entry at index 1, because the Popup
    ''' handler addresses them by position.
    ''' </summary>
    Public Sub Init()

        With Columns
            .Add(ResString("HeadMirMirrorFolders"), 283, HorizontalAlignment.Left)
        End With
        Me.View = View.Details
        Me.FullRowSelect = True
        Me.MultiSelect = False
        Me.HideSelection = False
        ' Renaming in place is handled in SpiegelOrdnerListView_AfterLabelEdit, which writes the
        ' new text into the tagged folder.
        Me.LabelEdit = True
        Me.SmallImageList = imgListSpiegelOrdner

        'Kontextmenü einrichten
        m_oContextMenu = New ContextMenu
        m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_MirrorEdit"), AddressOf ContextBearbeiten_Click))
        m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_MirrorDelete"), AddressOf ContextLoeschen_Click))
        Me.ContextMenu = m_oContextMenu

    End Sub
    Private Sub EintragAktualisieren( _
        ByRef lviSpiegelung As ListViewItem, _
        ByVal oSpiegelOrdner As Allgemein.SpiegelOrdner)

        lviSpiegelung.Text = oSpiegelOrdner.sVerzeichnis
        lviSpiegelung.ImageIndex = 0

    End Sub
    Private Sub EintragAuswaehlen(ByVal lviSpiegelung As ListViewItem)

        lviSpiegelung.Selected = True
        lviSpiegelung.EnsureVisible()

    End Sub
    Public Sub Anzeigen(ByRef oSpiegelung As Allgemein.Spiegelung)

        BeginUpdate()

        ' -1 means there is no entry to select. It is replaced by the old selected index, by the
        ' last index when the list grew, or by 0 when only one entry remains.
        Dim iIndex As Integer = -1
        If Me.SelectedIndices.Count > 0 Then
            iIndex = Me.SelectedIndices.Item(0)
        End If
        Dim iItemsBetoreClear As Integer = Me.Items.Count
        ' Ein offenes Bearbeitungsfeld schließt der Fokus vor Clear, sonst bleibt unter Mono ein fokussierter Eintrag außerhalb der Liste
        If bLabelEdit Then Me.Focus()
        Me.Items.Clear()

        If Not oSpiegelung Is Nothing Then
            ' Example: three folders with the second one selected, and a fourth added since the
            ' last call. iIndex starts at 1, the new count 4 exceeds the 3 items before clearing,
            ' so iIndex becomes 3 and the new last entry is selected.
            If oSpiegelung.oSpiegelOrdnerListe.Count > iItemsBetoreClear Then
                ' Es wurde mindestens ein Item hinzugefügt
                iIndex = oSpiegelung.oSpiegelOrdnerListe.Count - 1
            End If
            Dim oSpiegelOrdner As Allgemein.SpiegelOrdner
            Dim lviSpiegelung As ListViewItem
            For Each oSpiegelOrdner In oSpiegelung.oSpiegelOrdnerListe
                lviSpiegelung = New ListViewItem
                EintragAktualisieren(lviSpiegelung, oSpiegelOrdner)
                lviSpiegelung.Tag = oSpiegelOrdner
                Me.Items.Add(lviSpiegelung)
            Next
        End If

        ' A lone entry is always selected, even if nothing was selected before.
        If Items.Count = 1 Then
            iIndex = 0
        End If
        If iIndex <> -1 Then
            ' If the list shrank below the old index, the last entry is selected instead. For
            ' example, with index 4 selected and only 4 entries left, index 3 is chosen.
            If iIndex < Items.Count Then
                EintragAuswaehlen(Items.Item(iIndex))
            ElseIf Items.Count > 0 Then
                EintragAuswaehlen(Items.Item(Items.Count - 1))
            End If
        End If

        EndUpdate()

        ' Moving the focus mark onto the selected entry keeps keyboard focus and selection on the
        ' same row.
        If Me.SelectedItems.Count > 0 Then
            Me.SelectedItems.Item(0).Focused = True
        End If

    End Sub
    ''' <summary>
    ''' Returns Nothing when no entry is selected, so callers must check the result before use.
    ''' </summary>
    Public Function HoleGewaehltenSpiegelOrdner() As Allgemein.SpiegelOrdner

        Dim oSpiegelOrdner As Allgemein.SpiegelOrdner = Nothing

        If Me.SelectedItems.Count > 0 Then
            oSpiegelOrdner = CType(Me.SelectedItems.Item(0).Tag, Allgemein.SpiegelOrdner)
        End If

        Return oSpiegelOrdner

    End Function

#End Region

#Region "EventHandler"

    Private Sub SpiegelOrdnerListView_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles Me.AfterLabelEdit
        Dim lviSpiegelOrdner As ListViewItem = Me.Items.Item(e.Item)
        Dim oSpiegelOrdner As Allgemein.SpiegelOrdner = CType(lviSpiegelOrdner.Tag, Allgemein.SpiegelOrdner)
        ' e.Label is Nothing when the edit was cancelled, and then the folder keeps its old
        ' sVerzeichnis. Otherwise the new text goes into the same object that the item's Tag
        ' refers to.
        If Not e.Label Is Nothing Then
            ' Änderung akzeptiert
            oSpiegelOrdner.sVerzeichnis = e.Label
        End If
        bLabelEdit = False
    End Sub
    ''' <summary>
    ''' Starts an in-place edit only when exactly one entry is selected; the loop just fetches that
    ''' single item.
    ''' </summary>
    Public Sub GewaehltenSpiegelOrdnerBearbeiten()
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

        ' Base handling runs first. For message 15 in details view with at least one column,
        ' GuiTool.LetzteSpalteFuellen is called, but not while an edit box is open.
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

        RaiseEvent AnforderungAktuellenSpiegelOrdnerLoeschen()

    End Sub
    Private Sub ContextBearbeiten_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

        GewaehltenSpiegelOrdnerBearbeiten()

    End Sub
    Private Sub m_oContextMenu_Popup( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles m_oContextMenu.Popup

        ' Alle Items erst mal ausblenden
        m_oContextMenu.MenuItems.Item(0).Visible = False
        m_oContextMenu.MenuItems.Item(1).Visible = False

        ' MultiSelect is off, so the count here is 0 or 1. Both entries appear together for one
        ' selected folder and neither appears for an empty selection.
        If Me.SelectedItems.Count = 1 Then
            ' Einträge bearbeiten nur bei einem Eintrag einblenden
            m_oContextMenu.MenuItems.Item(0).Visible = True
        End If

        If Me.SelectedItems.Count > 0 Then
            ' Einträge löschen bei einem Eintrag oder mehr einblenden
            m_oContextMenu.MenuItems.Item(1).Visible = True
        End If

    End Sub
    Private Sub SpiegelOrdnerListView_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles Me.BeforeLabelEdit
        bLabelEdit = True
    End Sub
    Private Sub SpiegelOrdnerListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        GewaehltenSpiegelOrdnerBearbeiten()
    End Sub
    ''' <summary>
    ''' Keeps the focused item in step with the selection when the list regains focus, for example
    ''' after Anzeigen selected an entry.
    ''' </summary>
    Private Sub SpiegelOrdnerListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If Me.SelectedItems.Count > 0 Then
            Me.SelectedItems.Item(0).Focused = True
        End If
    End Sub
    ''' <summary>
    ''' Delete raises the request event even when nothing is selected. F2 starts renaming the same
    ''' way a double click does.
    ''' </summary>
    Private Sub SpiegelOrdnerListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            RaiseEvent AnforderungAktuellenSpiegelOrdnerLoeschen()
        ElseIf e.KeyCode = Keys.F2 Then
            GewaehltenSpiegelOrdnerBearbeiten()
        End If
    End Sub

#End Region

End Class
