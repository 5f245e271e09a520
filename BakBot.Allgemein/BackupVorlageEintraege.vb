' Keeps a backup template's entries (files, excluded files, registry values) in a sorted list
' without duplicates and maps it to and from an "Entries" XML element. Every insertion path ends
' in Add, which first asks EintragVorhanden; that check leaves the matching entry in
' m_oVorhandenerEintrag so Add can return it instead of inserting. Registry values compare
' ignoring case, the other types case-sensitively.
Imports System.Xml

Public Class BackupVorlageEintraege
	Inherits CollectionBase

	''' <summary>
	''' Set only as a side effect of EintragVorhanden and read right after by Add; holds the last
	''' match found.
	''' </summary>
	Private m_oVorhandenerEintrag As BackupVorlageEintrag

	''' <summary>
	''' Fügt einen Eintrag ein
	''' </summary>
	Public Function Add(ByVal Value As BackupVorlageEintrag) As BackupVorlageEintrag
		' A duplicate is not inserted; the caller gets the stored object back, so changes to the
		' returned entry affect the one in the list.
		If EintragVorhanden(Value) Then
			Return m_oVorhandenerEintrag
		Else
			Add = Value
			' The list is re-sorted after each insert, so an index taken before an Add may point
			' at a different entry afterwards.
			InnerList.Add(Value)
			'Sortieren
			InnerList.Sort()
		End If
		'Übergabeparameter zurückgeben
	End Function

	Public Function Add(ByVal sEintrag As String, ByVal EintragTyp As BackupVorlageEintrag.BackupVorlageEintragTyp) As BackupVorlageEintrag
		Dim oBackupVorlageEintrag As BackupVorlageEintrag
		oBackupVorlageEintrag = New BackupVorlageEintrag(EintragTyp)
		oBackupVorlageEintrag.sWert = sEintrag
		Return Add(oBackupVorlageEintrag)
	End Function

	''' <summary>
	''' Dateieinfträge hinzufügen
	''' </summary>
	Public Function DateiHinzufuegen(ByVal sDatei As String) As BackupVorlageEintrag
		Return Add(sDatei, BackupVorlageEintrag.BackupVorlageEintragTyp.Datei)
	End Function

	''' <summary>
	''' Ausschlussdateiteinträge hinzufügen
	''' </summary>
	Public Function AusschlussdateiHinzufuegen(ByVal sDatei As String) As BackupVorlageEintrag
		Return Add(sDatei, BackupVorlageEintrag.BackupVorlageEintragTyp.DateiAusschluss)
	End Function

	''' <summary>
	''' Registry-Einträge hinzufügen
	''' </summary>
	Public Function RegistryWertHinzufuegen(ByVal sWert As String) As BackupVorlageEintrag
		Return Add(sWert, BackupVorlageEintrag.BackupVorlageEintragTyp.Registry)
	End Function

	''' <summary>
	''' Liefert den Index eines Eintrags
	''' </summary>
	Public Function IndexOf(ByVal oBackupVorlageEintrag As BackupVorlageEintrag) As Integer
		Return InnerList.IndexOf(oBackupVorlageEintrag)
	End Function

	''' <summary>
	''' Holt einen Eintrag nach Indexwert
	''' </summary>
	Public Function Item(ByVal nIndex As Integer) As BackupVorlageEintrag
		Return CType(InnerList(nIndex), BackupVorlageEintrag)
	End Function

	''' <summary>
	'''  Remove von IList: Von der Liste es gelöschen
	''' </summary>
	Public Sub Remove(ByVal oBackupVorlageEintrag As BackupVorlageEintrag)
		InnerList.Remove(oBackupVorlageEintrag)
	End Sub

	''' <summary>
	''' RemoveAt von IList: Von der Liste an der Stelle löschen
	''' </summary>
	Public Sub RemoveAt(ByVal nIndex As Integer)
		Dim oBackupVorlageEintrag As BackupVorlageEintrag

		oBackupVorlageEintrag = CType(InnerList(nIndex), BackupVorlageEintrag)
		If Not (oBackupVorlageEintrag Is Nothing) Then
			InnerList.Remove(oBackupVorlageEintrag)
		End If
	End Sub


	Public Function EintragVorhanden(ByVal oEintrag As BackupVorlageEintrag) As Boolean
		Dim bGrossKleinBeachten As Boolean
		Dim sEintrag As String
		' Registry text is uppercased once here and each stored value in the loop, so
		' "HKLM\Software" and "hklm\software" match, while file paths differing only in case count
		' as different.
		If oEintrag.EintragTyp = BackupVorlageEintrag.BackupVorlageEintragTyp.Registry Then
			sEintrag = oEintrag.sWert.ToUpper
			bGrossKleinBeachten = False
		Else
			sEintrag = oEintrag.sWert
			bGrossKleinBeachten = True
		End If

		Dim bGefunden As Boolean = False
		Dim Eintrag As BackupVorlageEintrag
		For Each Eintrag In Me.InnerList
			' Only entries of the same type are compared, so the same text may exist once as a
			' file and once as an exclusion.
			If Eintrag.EintragTyp = oEintrag.EintragTyp Then
				If bGrossKleinBeachten Then
					If Eintrag.sWert = sEintrag Then
						bGefunden = True
						m_oVorhandenerEintrag = Eintrag
						Exit For
					End If
				Else
					If Eintrag.sWert.ToUpper = sEintrag Then
						bGefunden = True
						m_oVorhandenerEintrag = Eintrag
						Exit For
					End If
				End If
			End If
		Next
		Return bGefunden
	End Function

#Region "XML-Funktionen"
	Public Function NachXML(ByVal oXMLDocument As System.Xml.XmlDocument) As System.Xml.XmlElement
		Dim oEintraegeXMLElement, oEintrag As System.Xml.XmlElement

		oEintraegeXMLElement = oXMLDocument.CreateElement("Entries")
		Dim oBackupVorlageEintrag As BackupVorlageEintrag
		For Each oBackupVorlageEintrag In Me
			oEintrag = oXMLDocument.CreateElement("Entry")
			oEintrag.InnerText = oBackupVorlageEintrag.sWert
			' The type is stored as its integer value, which VonXML passes back to the
			' BackupVorlageEintrag constructor.
			XMLAttributSetzen(oEintrag, "Type", CInt(oBackupVorlageEintrag.EintragTyp))
			oEintraegeXMLElement.AppendChild(oEintrag)
		Next
		Return oEintraegeXMLElement
	End Function

	Public Sub VonXML(ByVal oEintraegeXMLElement As System.Xml.XmlElement)
		Dim oEintrag As BackupVorlageEintrag
		Dim oXMLElement As XmlElement
		Dim sWert As String = ""

		' Entries are appended through Add, so duplicates in the XML collapse and the list ends
		' sorted; existing entries are not cleared here.
		For Each oXMLElement In oEintraegeXMLElement	'Alle Einträge sind vom Typ "Entry"
			If oXMLElement.Name = "Entry" Then
				XMLAttributLesen(oXMLElement, "Type", sWert)
				oEintrag = New BackupVorlageEintrag(CInt(sWert))
				oEintrag.sWert = oXMLElement.InnerText
				Add(oEintrag)
			End If
		Next oXMLElement
	End Sub
#End Region


End Class
