' Lists the backup templates of a BackupVorlagen collection and works in one of two modes chosen
' in Initialisieren. In display-only mode, multi-select, renaming and the context menu are off,
' and double-click raises DoppelKlick for the chosen template. In edit mode, renames write
' straight into the template, and New adds a template to the collection. Delete and Export are
' only requested through events, so the host decides and then calls GewaehlteEintraegeEntfernen or
' reads GewaehlteEintraege. Geaendert is raised on each add, rename and removal. Every row's Tag
' holds its BackupVorlage.
Option Strict On
Option Explicit On 

Imports BakBot.Allgemein

Partial Public Class BackupVorlagenLV

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		Me.bLabelEdit = False
		' The control counts as display-only until Initialisieren sets the real mode.
		m_bNurAnzeige = True

	End Sub

#Region " EventDeklarationen "
	Event Geaendert()
	Event AktuelleVorlageGewechselt(ByVal oVorlage As BackupVorlage)
	Event AnforderungGewaehltenEintragLoeschen()
	Event AnforderungGewaehlteEintraegeExportieren()
	Event DoppelKlick(ByVal oVorlage As BackupVorlage)
#End Region

	Dim m_oVorlagen As BackupVorlagen
	Dim m_bNurAnzeige As Boolean

	Dim bLabelEdit As Boolean
	Dim WithEvents m_oContextMenu As System.Windows.Forms.ContextMenu

	''' <summary>
	''' Adding the rows goes through EintragHinzufuegen, so Geaendert is raised once per template
	''' while filling.
	''' </summary>
	Sub Initialisieren(ByVal oVorlagen As BackupVorlagen, ByVal bNurAnzeige As Boolean)
		Dim oVorlage As BackupVorlage

		m_oVorlagen = oVorlagen
		m_bNurAnzeige = bNurAnzeige

		Me.Items.Clear()
		Me.View = View.Details
		Me.FullRowSelect = True
		Me.MultiSelect = Not m_bNurAnzeige
		Me.HideSelection = False
		Me.LabelEdit = Not m_bNurAnzeige
		Me.HeaderStyle = ColumnHeaderStyle.Nonclickable
		Me.Columns.Add(ResString("TemplHeader"), 100, HorizontalAlignment.Left)
		Me.SmallImageList = Me.oImageList

		' The menu order matters: the Popup handler addresses Edit, Delete and Export as indexes
		' 0, 1 and 2 and leaves New at index 3 always visible.
		If Not m_bNurAnzeige Then
			'EditPopUp anhängen
			m_oContextMenu = New ContextMenu
			m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_Edit"), AddressOf ContextBearbeiten_Click))
			m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_Delete"), AddressOf ContextLoeschen_Click))
			m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_TemplExport"), AddressOf ContextExport_Click))
			m_oContextMenu.MenuItems.Add(New MenuItem(ResString("CM_TemplNew"), AddressOf ContextNeu_Click))

			Me.ContextMenu = m_oContextMenu

		End If

		For Each oVorlage In m_oVorlagen
			Call EintragHinzufuegen(oVorlage)
		Next

		If Me.Items.Count > 0 Then
			Me.Items(0).Selected = True
			Me.Items(0).Focused = True
		End If

	End Sub

	''' <summary>
	''' Rebuilds all rows from the stored collection without changing mode or columns, and selects
	''' the first row again.
	''' </summary>
	Sub Aktualisieren()
		Dim oVorlage As BackupVorlage

		Me.BeginUpdate()

		Me.Items.Clear()

		For Each oVorlage In m_oVorlagen
			Call EintragHinzufuegen(oVorlage)
		Next

		If Me.Items.Count > 0 Then
			Me.Items(0).Selected = True
			Me.Items(0).Focused = True
		End If

		Me.EndUpdate()
	End Sub

	''' <summary>
	''' Compares in upper case, so "Daten" and "DATEN" count as the same name.
	''' </summary>
	Private Function EintragVorhanden(ByVal sEintrag As String) As Boolean
		Dim sEintragUpper As String
		Dim oEintrag As ListViewItem
		sEintragUpper = sEintrag.ToUpper()
		For Each oEintrag In Me.Items
			If oEintrag.Text.ToUpper() = sEintragUpper Then
				Return True
			End If
		Next

		Return False
	End Function

	Private Sub EintragAktualisieren(ByRef lviEintrag As System.Windows.Forms.ListViewItem, ByVal oVorlage As BackupVorlage)
		lviEintrag.Text = oVorlage.sName
		lviEintrag.ImageIndex = 0
	End Sub

	''' <summary>
	''' Returns the new row so callers such as NeueVorlage can select and focus it.
	''' </summary>
	Public Function EintragHinzufuegen(ByVal oVorlage As BackupVorlage) As ListViewItem
		Dim lviEintrag As New System.Windows.Forms.ListViewItem(oVorlage.sName)
		lviEintrag.Tag = oVorlage
		Me.Items.Add(lviEintrag)

		EintragAktualisieren(lviEintrag, oVorlage)

		RaiseEvent Geaendert()

		Return lviEintrag
	End Function

	Private m_iRestBreite As Integer
	''' <summary>
	''' Same last-column filling as in the entry list, skipped while bLabelEdit shows an open rename
	''' box.
	''' </summary>
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		Const WM_PAINT As Int32 = &HF
		MyBase.WndProc(m)

		If m.Msg = WM_PAINT Then
			If Me.View = View.Details And Me.Columns.Count > 0 Then
				If Not bLabelEdit Then
					GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
				End If
			End If
		End If

	End Sub

	Private Sub BackupVorlagenLV_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles MyBase.AfterLabelEdit
		bLabelEdit = False

		' A cancelled edit gives a Label of Nothing and changes nothing; there is no
		' duplicate-name check here.
		If e.Item >= 0 And Not e.Label Is Nothing Then
			CType(Me.Items(e.Item).Tag, BackupVorlage).sName = e.Label
			RaiseEvent Geaendert()
		End If
	End Sub

	Private Sub BackupVorlagenLV_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles MyBase.BeforeLabelEdit
		bLabelEdit = True
	End Sub

	Private Sub ContextLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		If Me.SelectedItems.Count > 0 Then
			RaiseEvent AnforderungGewaehltenEintragLoeschen()
		End If
	End Sub

	Private Sub ContextBearbeiten_Click(ByVal sender As Object, ByVal e As EventArgs)
		GewaehltenEintragBearbeiten()
	End Sub

	Private Sub ContextNeu_Click(ByVal sender As Object, ByVal e As EventArgs)
		NeueVorlage()
	End Sub
	Private Sub ContextExport_Click(ByVal sender As Object, ByVal e As EventArgs)
		If Me.SelectedItems.Count > 0 Then
			RaiseEvent AnforderungGewaehlteEintraegeExportieren()
		End If
	End Sub

	Private Sub m_oContextMenu_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles m_oContextMenu.Popup

		Me.m_oContextMenu.MenuItems(0).Visible = False
		Me.m_oContextMenu.MenuItems(1).Visible = False
		Me.m_oContextMenu.MenuItems(2).Visible = False

		If Me.SelectedItems.Count = 1 Then
			Me.m_oContextMenu.MenuItems(0).Visible = True
		End If
		If Me.SelectedItems.Count > 0 Then
			Me.m_oContextMenu.MenuItems(1).Visible = True
			Me.m_oContextMenu.MenuItems(2).Visible = True
		End If

	End Sub

	Public Sub GewaehlteEintraegeEntfernen()
		Dim lviEintrag As ListViewItem
		Dim i As Integer

		' Removal is refused in display-only mode, because the host may call this routine directly
		' after a delete request.
		If m_bNurAnzeige = False And Me.SelectedItems.Count > 0 Then
			i = Me.Items.IndexOf(Me.SelectedItems(0))
			For Each lviEintrag In Me.SelectedItems
				Me.Items.Remove(lviEintrag)
				Call m_oVorlagen.Remove(CType(lviEintrag.Tag, BackupVorlage))
			Next

			' Selects the row that moved into the first removed place, or else the last row, so
			' the keyboard still has a target.
			If i < Me.Items.Count Then
				Me.Items(i).Selected = True
			ElseIf Me.Items.Count > 0 Then
				Me.Items(Me.Items.Count - 1).Selected = True
			End If

			RaiseEvent Geaendert()

		End If
	End Sub

	Public Sub GewaehltenEintragBearbeiten()
		If m_bNurAnzeige = False AndAlso Me.SelectedItems.Count = 1 Then
			Me.SelectedItems(0).BeginEdit()
		End If
	End Sub


	''' <summary>
	''' Delete only raises a request, unlike F2, which starts the rename directly.
	''' </summary>
	Private Sub BackupVorlagenLV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

		If e.KeyCode = System.Windows.Forms.Keys.Delete Then
			If Me.SelectedItems.Count > 0 Then
				RaiseEvent AnforderungGewaehltenEintragLoeschen()
			End If
		ElseIf e.KeyCode = System.Windows.Forms.Keys.F2 Then
			GewaehltenEintragBearbeiten()
		End If

	End Sub

	Private Sub BackupVorlagenLV_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.SelectedIndexChanged

		If Me.SelectedItems.Count = 1 Then
			RaiseEvent AktuelleVorlageGewechselt(CType(Me.SelectedItems(0).Tag, BackupVorlage))
		Else
			RaiseEvent AktuelleVorlageGewechselt(Nothing)
		End If

	End Sub

	''' <summary>
	''' The template joins the collection before its row exists. Clearing the selection first makes
	''' the new row the only selected one, which reports it through AktuelleVorlageGewechselt.
	''' </summary>
	Sub NeueVorlage()
		Dim oVorlage As New BackupVorlage
		Dim lviEintrag As System.Windows.Forms.ListViewItem

		m_oVorlagen.Add(oVorlage)
		oVorlage.sName = ResString("TemplNewName")
		Me.SelectedItems.Clear()

		lviEintrag = Me.EintragHinzufuegen(oVorlage)
		lviEintrag.Selected = True
		lviEintrag.Focused = True

	End Sub

	''' <summary>
	''' Returns a template only for a single selection, and Nothing for none or several.
	''' </summary>
	Function GewaehlterEintrag() As BackupVorlage
		If Me.SelectedItems.Count = 1 Then
			Return CType(Me.SelectedItems(0).Tag, BackupVorlage)
		Else
			Return Nothing
		End If
	End Function
	''' <summary>
	''' Collects every selected template into a new collection in selection order, which is empty
	''' when nothing is selected.
	''' </summary>
	Function GewaehlteEintraege() As BackupVorlagen
		Dim oVorlagen As New BackupVorlagen
		Dim oItem As System.Windows.Forms.ListViewItem

		For Each oItem In Me.SelectedItems
			oVorlagen.Add(CType(oItem.Tag, BackupVorlage))
		Next

		Return oVorlagen

	End Function


	Private Sub BackupVorlagenLV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick

		' Display-only mode hands the double-clicked template to the host, and edit mode starts a
		' rename instead.
		If Me.m_bNurAnzeige Then
			If Me.SelectedItems.Count = 1 Then
				RaiseEvent DoppelKlick(CType(Me.SelectedItems(0).Tag, BackupVorlage))
			End If
		Else
			GewaehltenEintragBearbeiten()
		End If
	End Sub
End Class
