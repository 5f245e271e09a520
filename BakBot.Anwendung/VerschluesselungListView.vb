' Shows a details-view list of paths, where each item's Tag is "0" for a folder or "1" for a file,
' and the tag picks the icon. Entries are added one at a time with duplicates skipped, or the
' whole list is replaced at once. The list is read back as two string arrays split by tag.
' Selected entries are removed through the context menu or the Delete key. Init must run after
' construction to build the column, view settings and context menu. Every paint message then
' stretches the last column.
Option Strict On
Option Explicit On 

Imports BakBot.Allgemein
Imports BakBot.Allgemein.Tool

Public Class VerschluesselungListView

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' Call once after construction. The context menu and its Popup handler only take effect after
	''' this runs, and label editing for GewaehlteDateiBearbeiten needs LabelEdit set here.
	''' </summary>
	Public Sub Init()

		With Me.Columns
			.Add(ResString("HeadCryptFiles"), 650, HorizontalAlignment.Left)
		End With

		' Listview-Darstellung festlegen
		Me.View = View.Details
		Me.FullRowSelect = True
		Me.MultiSelect = True
		Me.HideSelection = False
		Me.LabelEdit = True
		' EintragAktualisieren uses image index 0 of this list for folders and index 1 for files.
		Me.SmallImageList = imgList

		'Kontextmenü erzeugen
		m_oContextMenu = New ContextMenu
		m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_FileDelete"), AddressOf ContextLoeschen_Click))
		Me.ContextMenu = m_oContextMenu
	End Sub

	' öffentliche Funktion zum Löschen aller übergebenen Dateinamen
	Public Sub GewaehlteDateienEntfernen()
		If SelectedItems.Count > 0 Then
			' Remembers where the first selected item sat, so the item that slides into that slot
			' gets selected after removal. With A,B,C,D and B,C selected, iIndex is 1 and D ends
			' up selected. With C,D selected, iIndex 2 is not below Count 2, so the last item B is
			' selected.
			Dim iIndex As Integer = Items.IndexOf(SelectedItems(0))

			Dim lviDatei As ListViewItem
			For Each lviDatei In SelectedItems
				Items.Remove(lviDatei)
			Next lviDatei
			If iIndex < Items.Count Then
				Items(iIndex).Selected = True
			ElseIf Items.Count > 0 Then
				Items(Items.Count - 1).Selected = True
			End If
		End If
	End Sub

	Private Sub ContextLoeschen_Click(ByVal sender As Object, ByVal e As EventArgs)
		GewaehlteDateienEntfernen()
	End Sub

	Private WithEvents m_oContextMenu As ContextMenu
	Private m_iRestBreite As Integer
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		MyBase.WndProc(m)

		' &HF is the Win32 WM_PAINT message. After the base control paints, the last column is
		' refitted, but only in Details view with at least one column.
		If m.Msg = &HF Then
			If Me.View = View.Details And Me.Columns.Count > 0 Then
				GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
			End If
		End If
	End Sub

	''' <summary>
	''' The Tag must be set before calling. Any Tag other than "0", including Nothing, gets the file
	''' icon 1.
	''' </summary>
	Private Sub EintragAktualisieren(ByRef lviDatei As ListViewItem, ByVal sDatei As String)
		lviDatei.Text = sDatei
		If CType(lviDatei.Tag, String) = "0" Then
			lviDatei.ImageIndex = 0
		Else
			lviDatei.ImageIndex = 1
		End If
	End Sub

	''' <summary>
	''' Linear, case-sensitive comparison against each item's text. A path already listed as a file
	''' also blocks adding it as a folder.
	''' </summary>
	Private Function DateiVorhanden(ByVal sDatei As String) As Boolean
		Dim bVorhanden As Boolean = False

		'Wenn die Datei noch nicht vorhanden ist
		Dim lviDatei As ListViewItem
		For Each lviDatei In Items
			If lviDatei.Text = sDatei Then
				bVorhanden = True
				Exit For
			End If
		Next lviDatei

		Return bVorhanden
	End Function

	''' <summary>
	''' Duplicates are ignored silently. Tag "1" is set before EintragAktualisieren so the file icon
	''' is chosen.
	''' </summary>
	Public Sub DateiHinzufuegen(ByVal sDatei As String)
		If Not DateiVorhanden(sDatei) Then
			'Neuen Eintrag erzeugen
			Dim lviDatei As ListViewItem = New ListViewItem(sDatei)
			lviDatei.Tag = "1"
			Items.Add(lviDatei)
			EintragAktualisieren(lviDatei, sDatei)
		End If
	End Sub

	Public Sub OrdnerHinzufuegen(ByVal sOrdner As String)
		If Not DateiVorhanden(sOrdner) Then
			'Neuen Eintrag erzeugen
			Dim lviDatei As ListViewItem = New ListViewItem(sOrdner)
			lviDatei.Tag = "0"
			Items.Add(lviDatei)
			EintragAktualisieren(lviDatei, sOrdner)
		End If
	End Sub

	' öffentliche Funktion zum Editieren des ersten in übergebenen Dateinamen
	Public Sub GewaehlteDateiBearbeiten()
		' Acts only when exactly one item is selected. The loop just fetches that item and starts
		' in-place label editing.
		If Me.SelectedItems.Count = 1 Then
			Dim lviDatei As ListViewItem
			For Each lviDatei In SelectedItems
				lviDatei.BeginEdit()
				Exit Sub
			Next lviDatei
		End If
	End Sub

	''' <summary>
	''' Replaces all items. Folder or file is decided by checking the disk at load time. Paths that
	''' don't exist become files.
	''' </summary>
	Public Sub Anzeigen(ByRef sDateien() As String)
		Items.Clear()
		Dim lviDatei As ListViewItem
		Dim sDatei As String
		For Each sDatei In sDateien
			lviDatei = New ListViewItem()
			' "0" marks a folder, "1" a file; EintragAktualisieren needs the mark first.
			If IO.Directory.Exists(sDatei) Then lviDatei.Tag = "0" Else lviDatei.Tag = "1"
			EintragAktualisieren(lviDatei, sDatei)
			Items.Add(lviDatei)
		Next sDatei
	End Sub

	''' <summary>
	''' Resets the caller's array, then collects the text of every item tagged "1" in list order
	''' through StringHinzufuegen. Folders are left out.
	''' </summary>
	Public Sub DateienUebertragen(ByRef sDateien() As String)
		sDateien = New String() {}
		Dim lviDatei As ListViewItem
		For Each lviDatei In Items
			If CType(lviDatei.Tag, String) = "1" Then
				StringHinzufuegen(sDateien, lviDatei.Text)
			End If
		Next lviDatei
	End Sub

	Public Sub OrdnerUebertragen(ByRef sOrdner() As String)
		sOrdner = New String() {}
		Dim lviDatei As ListViewItem
		For Each lviDatei In Items
			If CType(lviDatei.Tag, String) = "0" Then
				StringHinzufuegen(sOrdner, lviDatei.Text)
			End If
		Next lviDatei
	End Sub

	''' <summary>
	''' The delete entry is hidden unless at least one item is selected.
	''' </summary>
	Private Sub m_oContextMenu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_oContextMenu.Popup
		m_oContextMenu.MenuItems(0).Visible = False
		If SelectedItems.Count > 0 Then
			m_oContextMenu.MenuItems(0).Visible = True
		End If

	End Sub

	Private Sub VerschluesselungListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' Delete removes the selection. The F2 branch does nothing.
		If e.KeyCode = Keys.Delete Then
			GewaehlteDateienEntfernen()
		ElseIf e.KeyCode = Keys.F2 Then
		End If
	End Sub
End Class
