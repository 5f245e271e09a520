' Lists DateiInfo entries by name in a single-column details view. Each item keeps its DateiInfo
' in Tag. Initialisieren must run first to add the column that Aktualisieren resizes.
' Double-clicking an entry whose attributes include Directory raises VerzeichnisWechsel with that
' name for the owner to handle.
Imports BakBot.Allgemein.Tool
Public Class VerzeichnisListView

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

#Region "Initialisierung"
	Public Sub Initialisieren()
		View = View.Details
		FullRowSelect = True
		MultiSelect = False
		HideSelection = False
		LabelEdit = False
		' ListView-Spaltenüberschriften einfügen
		With Columns
			.Add(BakBot.Allgemein.modAllgemein.ResString("HeadMirStatusSource"), 140, HorizontalAlignment.Left)
		End With
	End Sub
#End Region

	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

		MyBase.WndProc(m)

	End Sub

	Private m_oDateien() As Allgemein.DateiInfo
	''' <summary>
	''' Stores the caller's array reference and rebuilds all items between BeginUpdate and EndUpdate
	''' to avoid repainting per item. Width -2 sizes the last column to fit its header. This throws
	''' if no column exists.
	''' </summary>
	Public Sub Aktualisieren(ByRef oDateien() As Allgemein.DateiInfo)
		'Kopie der Daten abspeichern
		m_oDateien = oDateien

		BeginUpdate()

		Items.Clear()
		Dim lviDatei As ListViewItem
		Dim dateiInfoItem As BakBot.Allgemein.DateiInfo
		For Each dateiInfoItem In m_oDateien
			lviDatei = Items.Add(dateiInfoItem.sName)
			lviDatei.Tag = dateiInfoItem
		Next dateiInfoItem

		EndUpdate()
		Me.Columns(Me.Columns.Count - 1).Width = -2
	End Sub

	Private Sub VerzeichnisListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
		Dim ptMouse As Point
		Dim lviSelected As ListViewItem

		' DoubleClick carries no position, so the item under the cursor is hit-tested. A click on
		' empty space yields Nothing and is ignored.
		ptMouse = Me.PointToClient(MousePosition)
		lviSelected = GetItemAt(ptMouse.X, ptMouse.Y)
		If Not lviSelected Is Nothing Then
			lviSelected.Selected = True

			Dim dateiInfoItem As Allgemein.DateiInfo = CType(lviSelected.Tag, Allgemein.DateiInfo)
			If ((dateiInfoItem.Attribute And IO.FileAttributes.Directory) = IO.FileAttributes.Directory) Then
				RaiseEvent VerzeichnisWechsel(dateiInfoItem.sName)
			End If
		End If
	End Sub

	Public Event VerzeichnisWechsel(ByVal sVerzeichnis As String)
End Class
