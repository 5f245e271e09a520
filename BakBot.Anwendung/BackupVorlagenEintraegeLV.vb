' Shows the entries of one backup template as an editable list with one row per entry, and keeps
' the template's entry collection in step with edits and deletions. Initialisieren sets up the
' column and context menu once, and Anzeigen then fills the rows from a template. Each row's Tag
' holds its entry object, so every handler reads the model through the row. Rename, delete, F2,
' Delete and double-click all end in the same two routines. Listeners learn the current entry
' through AktuellerEintragGewechselt, which carries Nothing when zero or several rows are
' selected.
Option Explicit On
Option Strict On

Imports BakBot.Allgemein

Partial Public Class BackupVorlagenEintraegeLV

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		m_bLabelEdit = False
	End Sub

#Region " EintragEdit "

	Event AktuellerEintragGewechselt(ByVal oEintrag As BackupVorlageEintrag)

#End Region

	Dim WithEvents m_oContextMenu As System.Windows.Forms.ContextMenu

	Dim m_bLabelEdit As Boolean
	Dim m_oVorlage As BackupVorlage


	''' <summary>
	''' Must run before Anzeigen; the Popup handler relies on the menu order built here, with Edit
	''' at index 0 and Delete at index 1.
	''' </summary>
	Sub Initialisieren()
		Me.View = View.Details
		Me.FullRowSelect = True
		Me.MultiSelect = True
		Me.HideSelection = False
		Me.LabelEdit = True
		Me.HeaderStyle = ColumnHeaderStyle.Nonclickable
		Me.Columns.Add(ResString("TemplHeaderEntries"), 100, HorizontalAlignment.Left)
		Me.SmallImageList = Me.oImageList

		'EditPopUp anhängen
		m_oContextMenu = New ContextMenu
		m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_Edit"), AddressOf ContextBearbeiten_Click))
		m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_Delete"), AddressOf ContextLoeschen_Click))
		Me.ContextMenu = m_oContextMenu

		Me.Items.Clear()
	End Sub

	Private Function EintragVonItem(ByVal lviEintrag As System.Windows.Forms.ListViewItem) As BackupVorlageEintrag
		Return CType(lviEintrag.Tag, BackupVorlageEintrag)
	End Function

	''' <summary>
	''' Stores the entry in Tag and picks the icon by entry type: file 0, folder 1, command 2.
	''' </summary>
	Private Sub EintragAktualisieren(ByRef lviEintrag As System.Windows.Forms.ListViewItem, ByVal oEintrag As BackupVorlageEintrag)
		lviEintrag.Tag = oEintrag
		lviEintrag.Text = oEintrag.sWert
		Select Case oEintrag.EintragTyp
			Case BackupVorlageEintrag.BackupVorlageEintragTyp.Datei
				lviEintrag.ImageIndex = 0
			Case BackupVorlageEintrag.BackupVorlageEintragTyp.Ordner
				lviEintrag.ImageIndex = 1
			Case BackupVorlageEintrag.BackupVorlageEintragTyp.Befehl
				lviEintrag.ImageIndex = 2
		End Select
	End Sub

	''' <summary>
	''' Redraws the selected row from its entry object after the entry was changed elsewhere; with
	''' zero or several rows selected, nothing happens.
	''' </summary>
	Sub AktuellenEintragAktualisieren()
		Dim oEintrag As BackupVorlageEintrag
		If Me.SelectedItems.Count = 1 Then
			oEintrag = CType(Me.SelectedItems(0).Tag, BackupVorlageEintrag)
			Call EintragAktualisieren(Me.SelectedItems(0), oEintrag)
		End If

	End Sub

	''' <summary>
	''' Keeps the template for later renames and deletions, so this must run with a template before
	''' those are used; Nothing gives an empty list and an event with Nothing.
	''' </summary>
	Sub Anzeigen(ByVal oVorlage As BackupVorlage)
		m_oVorlage = oVorlage

		Me.BeginUpdate()

		Me.Items.Clear()
		If Not m_oVorlage Is Nothing Then
			Dim oEintrag As BackupVorlageEintrag
			For Each oEintrag In m_oVorlage.oEintraege
				Call EintragHinzufuegen(oEintrag)
			Next
		End If

		' The event is raised explicitly, so listeners get the first entry or Nothing even when
		' the selection state does not change.
		If Me.Items.Count > 0 Then
			Me.Items(0).Selected = True
			Me.Items(0).Focused = True
			RaiseEvent AktuellerEintragGewechselt(Me.EintragVonItem(Me.Items(0)))
		Else
			RaiseEvent AktuellerEintragGewechselt(Nothing)
		End If

		Me.EndUpdate()
	End Sub

	''' <summary>
	''' Scans from the bottom for the last row of the given type and returns the index just after
	''' it, clamped to the valid range. Example with types file, folder, file and a search for
	''' folder: the match is at 1, so it returns 2. With no match it returns 0.
	''' </summary>
	Private Function LetztenIndexErmitteln(ByVal EintragTyp As BackupVorlageEintrag.BackupVorlageEintragTyp) As Integer
		Dim i As Integer
		Dim iLast As Integer
		iLast = Me.Items.Count - 1
		For i = iLast To 0 Step -1
			If Me.EintragVonItem(Me.Items(i)).EintragTyp = EintragTyp Then
				i += 1
				Exit For
			End If

		Next i


		If i < 0 Then
			i = 0
		ElseIf i > iLast Then
			i = iLast
		End If
		Return i
	End Function


	Sub EintragHinzufuegen(ByVal oEintrag As BackupVorlageEintrag)
		Dim lviEintrag As New System.Windows.Forms.ListViewItem

		EintragAktualisieren(lviEintrag, oEintrag)
		Me.Items.Add(lviEintrag)

	End Sub


	Private Sub ContextLoeschen_Click(ByVal sender As Object, ByVal e As EventArgs)
		GewaehlteEintraegeEntfernen()
	End Sub

	Private Sub ContextBearbeiten_Click(ByVal sender As Object, ByVal e As EventArgs)
		GewaehltenEintragBearbeiten()
	End Sub

	Private m_iRestBreite As Integer
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		Const WM_PAINT As Int32 = &HF

		MyBase.WndProc(m)

		' After the base control paints, the last column is widened to fill the control, but not
		' while a label edit box is open.
		If m.Msg = WM_PAINT Then
			If Me.View = View.Details And Me.Columns.Count > 0 Then
				If Not m_bLabelEdit Then
					GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
				End If
			End If
		End If

	End Sub

	Private Sub BackupVorlagenEintraegeLV_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles MyBase.BeforeLabelEdit
		m_bLabelEdit = True

	End Sub

	Private Sub BackupVorlagenEintraegeLV_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles MyBase.AfterLabelEdit
		Dim oEintrag As BackupVorlageEintrag
		Dim oEintragClone As BackupVorlageEintrag

		m_bLabelEdit = False


		' Label is Nothing when the edit was cancelled, so only a real new text is checked.
		If e.Item >= 0 And Not e.Label Is Nothing Then

			oEintrag = Me.EintragVonItem(Me.Items(e.Item))
			' The new text is tested on a clone, so the real entry stays unchanged when a
			' duplicate makes the edit revert.
			oEintragClone = oEintrag.Clone()
			oEintragClone.sWert = e.Label
			If m_oVorlage.oEintraege.EintragVorhanden(oEintragClone) = True Then
				e.CancelEdit = True
			Else
				oEintrag.sWert = e.Label
			End If
			Me.Items(e.Item).Selected = True
			Me.Items(e.Item).Focused = True
			RaiseEvent AktuellerEintragGewechselt(oEintrag)
		End If

	End Sub

	Private Sub m_oContextMenu_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles m_oContextMenu.Popup

		' Edit is offered only for exactly one selected row, and Delete for any selection.
		Me.m_oContextMenu.MenuItems(0).Visible = False
		Me.m_oContextMenu.MenuItems(1).Visible = False

		If Me.SelectedItems.Count = 1 Then
			Me.m_oContextMenu.MenuItems(0).Visible = True
		End If
		If Me.SelectedItems.Count > 0 Then
			Me.m_oContextMenu.MenuItems(1).Visible = True
		End If

	End Sub

	Sub GewaehlteEintraegeEntfernen()
		Dim lviEintrag As ListViewItem
		Dim i As Integer
		If Me.SelectedItems.Count > 0 Then
			' Remembers where the selection started, so the row that moves up into that place is
			' selected afterwards, or the last row if the end of the list was removed.
			i = Me.Items.IndexOf(Me.SelectedItems(0))
			For Each lviEintrag In Me.SelectedItems
				Me.Items.Remove(lviEintrag)
				' Each row's entry is also removed from the template, which keeps the list and the
				' model the same.
				m_oVorlage.oEintraege.Remove(Me.EintragVonItem(lviEintrag))
			Next

			If i < Me.Items.Count Then
				Me.Items(i).Selected = True
			ElseIf Me.Items.Count > 0 Then
				Me.Items(Me.Items.Count - 1).Selected = True
			End If
		End If
	End Sub

	Sub GewaehltenEintragBearbeiten()
		If Me.SelectedItems.Count = 1 Then
			Me.SelectedItems(0).BeginEdit()
		End If


	End Sub


	Private Sub BackupVorlagenEintraegeLV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.Delete Then
			GewaehlteEintraegeEntfernen()

		ElseIf e.KeyCode = System.Windows.Forms.Keys.F2 Then
			GewaehltenEintragBearbeiten()
		End If

	End Sub

	Private Sub BackupVorlagenEintraegeLV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
		GewaehltenEintragBearbeiten()
	End Sub

	''' <summary>
	''' A single selection reports its entry, and anything else reports Nothing, so listeners can
	''' disable their detail views.
	''' </summary>
	Private Sub BackupVorlagenEintraegeLV_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.SelectedIndexChanged
		If Me.SelectedItems.Count = 1 Then
			RaiseEvent AktuellerEintragGewechselt(CType(Me.SelectedItems(0).Tag, BackupVorlageEintrag))
		Else
			RaiseEvent AktuellerEintragGewechselt(Nothing)
		End If

	End Sub
End Class
