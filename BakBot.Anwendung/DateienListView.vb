' Provides a single-column details list of file paths in one of two modes, files to back up or
' files to exclude; the mode fixes the column heading and every row's icon. Init must run before
' use: it stores the mode, creates the column and builds the context menu, whose two items the
' Popup handler shows or hides by selection count. Paths come in through Anzeigen or
' DateiHinzufuegen and go out through DateienUebertragen. Adding, removing and label edits raise
' Geaendert for the host. bLabelEdit is true between BeforeLabelEdit and AfterLabelEdit and stops
' WndProc from refitting the last column while an edit is open.
Imports BakBot.Allgemein

Public Class DateienListView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        bLabelEdit = False
    End Sub

#Region "Konstanten u. Enumerationen"
    ''' <summary>
    ''' The values are image indices into imgListDateien, so that list needs images at positions 0
    ''' and 1.
    ''' </summary>
    Private Enum ImgIndexDateien
        Sicherungsdatei = 0
        Ausschlussdatei = 1
    End Enum
    ''' <summary>
    ''' Chosen once in Init; EintragAktualisieren reads the stored mode for every row's icon.
    ''' </summary>
    Public Enum DateienListViewModus
        Sicherungsdateien = 0
        Ausschlussdateien = 1
    End Enum
#End Region

#Region "Deklarationen"
    '----------------------------------------------------------------------------------------------
    '- Eigenen Event deklarieren
    '----------------------------------------------------------------------------------------------
    Public Event Geaendert()
    '----------------------------------------------------------------------------------------------
    '- Anzeigemodus der Liste
    '----------------------------------------------------------------------------------------------
    Private m_Modus As DateienListViewModus
    '----------------------------------------------------------------------------------------------
    '- Kontextmenü für die Dateiliste
    '----------------------------------------------------------------------------------------------
    Private WithEvents m_oContextMenu As System.Windows.Forms.ContextMenu
    '----------------------------------------------------------------------------------------------
    '- Gibt an, ob gerade ein Eintrag bearbeitet wird
    '----------------------------------------------------------------------------------------------
    Private bLabelEdit As Boolean
#End Region

#Region "Öffentliche Prozeduren und Funktionen (Eigenschaften=False)"
    '----------------------------------------------------------------------------------------------
    '- Initialisierung des Objektes
    '----------------------------------------------------------------------------------------------
    Public Sub Init(ByVal Modus As DateienListViewModus)
        Dim sTextFirstColumn As String

        m_Modus = Modus
        If m_Modus = DateienListViewModus.Sicherungsdateien Then
            sTextFirstColumn = ResString("HeadingBackupFiles")
        Else
            sTextFirstColumn = ResString("HeadingExcludeFiles")
        End If
        With Me.Columns
            ' One left-aligned column 650 pixels wide; WndProc later hands the control to
            ' GuiTool.LetzteSpalteFuellen for the last column.
            .Add(sTextFirstColumn, 650, System.Windows.Forms.HorizontalAlignment.Left)
        End With
        Me.View = System.Windows.Forms.View.Details
        Me.FullRowSelect = True
        Me.MultiSelect = True
        Me.HideSelection = False
        ' Label editing must be on for BeginEdit in GewaehlteDateiBearbeiten; the AfterLabelEdit
        ' handler rejects duplicate names.
        Me.LabelEdit = True
        Me.SmallImageList = imgListDateien
        m_oContextMenu = New System.Windows.Forms.ContextMenu
        ' The order of the menu items matters: the Popup handler treats index 0 as edit and index
        ' 1 as delete.
        m_oContextMenu.MenuItems.Add(New System.Windows.Forms.MenuItem(ResString("CM_FileEdit"), AddressOf Me.ContextBearbeiten_Click))
        m_oContextMenu.MenuItems.Add(New System.Windows.Forms.MenuItem(ResString("CM_FileDelete"), AddressOf Me.ContextLoeschen_Click))
        Me.ContextMenu = m_oContextMenu
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Fügt eine Datei hinzu
    '----------------------------------------------------------------------------------------------
    Public Sub DateiHinzufuegen(ByVal sDatei As String)
        Dim lvi As ListViewItem

        ' A path already in the list is ignored without raising Geaendert, so the event fires only
        ' when a row is actually added.
        If Not DateiVorhanden(sDatei) Then
            lvi = New ListViewItem(sDatei)
            Me.Items.Add(lvi)
            EintragAktualisieren(lvi, sDatei)
            RaiseEvent Geaendert()
        End If
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Entfernt eine Datei aus telem Eintrag
    '----------------------------------------------------------------------------------------------
    Public Sub GewaehlteDateienEntfernen()
        Dim lvi As ListViewItem
        Dim iIndex As Integer

        If Me.SelectedItems.Count > 0 Then
            ' Remembers the position of the first selected row before removal so that selection
            ' can move to the row that slides into that spot. For example, with 5 rows and rows 2
            ' and 3 selected, iIndex is 2; after removal 3 rows remain and row 2, formerly row 4,
            ' is selected. If iIndex is past the new end, the last row is selected instead, and an
            ' emptied list is left with no selection.
            iIndex = Me.Items.IndexOf(Me.SelectedItems.Item(0))
            For Each lvi In Me.SelectedItems
                Me.Items.Remove(lvi)
            Next
            If iIndex < Me.Items.Count Then
                Me.Items.Item(iIndex).Selected = True
            ElseIf Me.Items.Count > 0 Then
                Me.Items.Item(Me.Items.Count - 1).Selected = True
            End If
            RaiseEvent Geaendert()
        End If
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Öffnet den Editiermodus eines Eintrages für das EInfügen/Aendern eines Eintrages
    '----------------------------------------------------------------------------------------------
    Public Sub GewaehlteDateiBearbeiten()
        Dim lvi As ListViewItem

        ' Acts only when exactly one row is selected; the loop just takes that single item and
        ' opens its in-place edit, which raises BeforeLabelEdit.
        If Me.SelectedItems.Count = 1 Then
            For Each lvi In Me.SelectedItems                                    'Wird für die Dauer der Bearbeitung gewähltes Element als Eintrag bezeichnet
                lvi.BeginEdit()
                Exit For
            Next
        End If
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Zeigt die übergebenen Dateien an
    '----------------------------------------------------------------------------------------------
    Public Sub Anzeigen(ByRef sDateien() As String)
        Dim lvi As ListViewItem
        Dim sDatei As String

        ' Replaces the whole list without raising Geaendert, so loading data is not reported as a
        ' change. Each row also keeps the passed path in Tag.
        Me.Items.Clear()
        For Each sDatei In sDateien
            lvi = New ListViewItem
            EintragAktualisieren(lvi, sDatei)
            lvi.Tag = sDatei
            Me.Items.Add(lvi)
        Next
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Überträgt die angezeigt Dateien an die übergebenene Variable
    '----------------------------------------------------------------------------------------------
    Public Sub DateienUebertragen(ByRef sDateien() As String)
        Dim lvi As ListViewItem
        Dim iCount As Integer

        ' ReDim to Count - 1 gives exactly Count elements; for an empty list this is an upper
        ' bound of -1, which is an empty array. Texts are copied in display order and include
        ' edited labels.
        ReDim sDateien(Me.Items.Count - 1)
        iCount = 0
        For Each lvi In Me.Items
            sDateien(iCount) = lvi.Text
            iCount = iCount + 1
        Next
    End Sub
#End Region

#Region "Interne Methoden"
    '----------------------------------------------------------------------------------------------
    '- Aktualisiert / Einträgt eine Datei in einem Listviewitem
    '----------------------------------------------------------------------------------------------
    Private Sub EintragAktualisieren(ByRef lviDatei As ListViewItem, ByVal sDatei As String)
        ' Text and icon are set together so rows from Anzeigen and from DateiHinzufuegen look
        ' alike.
        lviDatei.Text = sDatei
        If m_Modus = DateienListViewModus.Sicherungsdateien Then
            lviDatei.ImageIndex = ImgIndexDateien.Sicherungsdatei
        Else
            lviDatei.ImageIndex = ImgIndexDateien.Ausschlussdatei
        End If
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Prüft, ob Datei schon vorhanden ist
    '----------------------------------------------------------------------------------------------
    Private Function DateiVorhanden(ByVal sDatei As String) As Boolean
        Dim lvi As ListViewItem

        ' Compares the text of every row exactly; if the loop ends without a match, the function
        ' returns its default value False.
        For Each lvi In Me.Items
            If lvi.Text = sDatei Then
                Return True
            End If
        Next
    End Function
#End Region

#Region "Eventhandler"
    '----------------------------------------------------------------------------------------------
    '- Verarbeitet die Bearbeitung eines Eintrages
    '----------------------------------------------------------------------------------------------
    Private Sub DateienListView_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles Me.AfterLabelEdit
        ' e.Label is Nothing when the user cancelled the edit. A new text that already exists as a
        ' row is rejected, and the row keeps its old text.
        If Not e.Label Is Nothing Then
            If DateiVorhanden(e.Label) Then
                e.CancelEdit = True
            End If
        End If
        ' Cleared in every case so that WndProc resumes refitting. Geaendert is raised even when
        ' the edit was cancelled or rejected.
        bLabelEdit = False
        RaiseEvent Geaendert()
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Eintrag aus Kontextmenü entfernen
    '----------------------------------------------------------------------------------------------
    Private Sub ContextLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GewaehlteDateienEntfernen()
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Eintrag aus Kontextmenü bearbeiten
    '----------------------------------------------------------------------------------------------
    Private Sub ContextBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GewaehlteDateiBearbeiten()
    End Sub
    '----------------------------------------------------------------------------------------------
    '- Ausnehmen einzelner Kontextmenüeinträge
    '----------------------------------------------------------------------------------------------
    Private Sub m_oContextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_oContextMenu.Popup
        ' Both items are hidden first. Edit is then shown for exactly one selected row and delete
        ' for one or more, so with nothing selected the menu shows no items.
        m_oContextMenu.MenuItems(0).Visible = False      'Eintrag bearbeiten
        m_oContextMenu.MenuItems(1).Visible = False      'Eintrag löschen
        If Me.SelectedItems.Count = 1 Then
            m_oContextMenu.MenuItems(0).Visible = True   'Eintrag bearbeiten
        End If
        If Me.SelectedItems.Count > 0 Then
            m_oContextMenu.MenuItems(1).Visible = True   'Eintrag löschen
        End If
    End Sub
    Private Sub DateienListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        GewaehlteDateiBearbeiten()
    End Sub

    Private Sub DateienListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Delete removes every selected row and F2 edits the single selected row, the same actions
        ' as the context menu.
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            GewaehlteDateienEntfernen()
        ElseIf e.KeyCode = Windows.Forms.Keys.F2 Then
            GewaehlteDateiBearbeiten()
        End If
    End Sub

    ''' <summary>
    ''' Kept across calls and passed to GuiTool.LetzteSpalteFuellen; this class does not assign it
    ''' itself.
    ''' </summary>
    Private m_iRestBreite As Integer
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        ' The base handling runs first. Afterwards, only for message 15 in Details view with at
        ' least one column, the last column is refitted, unless a label edit is open.
        If m.Msg = 15 AndAlso (Me.View = View.Details And Me.Columns.Count > 0) Then
            If Not bLabelEdit Then
                GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
            End If
        End If
    End Sub

    Private Sub DateienListView_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles Me.BeforeLabelEdit
        ' Marks the start of an in-place edit; AfterLabelEdit clears the flag again.
        bLabelEdit = True
    End Sub

#End Region


End Class
