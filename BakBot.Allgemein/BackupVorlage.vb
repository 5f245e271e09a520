''' <summary>
''' Named backup template that owns its entry collection and converts itself to and from a
''' "Template" XML element holding the name and an "Entries" child.
''' </summary>
Public Class BackupVorlage
	Private m_sName As String = ""

	''' <summary>
	''' Display name of the template
	''' </summary>
	Public Property sName() As String
		Get
			Return m_sName
		End Get
		Set(ByVal Value As String)
			m_sName = Value
		End Set
	End Property


	Private m_oEintraege As New BackupVorlageEintraege
	''' <summary>
	''' Einträge der Backupvorlage
	''' </summary>
	Public ReadOnly Property oEintraege() As BackupVorlageEintraege
		Get
			Return m_oEintraege
		End Get
	End Property

	''' <summary>
	''' Deep copy: each entry is cloned and passed through Add, so the copy shares no entry objects
	''' with the original.
	''' </summary>
	Public Function Clone() As BackupVorlage
		Dim oBackupVorlage As New BackupVorlage
		oBackupVorlage.m_sName = m_sName
		Dim oBackupVorlageEintrag As BackupVorlageEintrag
		For Each oBackupVorlageEintrag In m_oEintraege
			oBackupVorlage.m_oEintraege.Add(oBackupVorlageEintrag.Clone)
		Next
		Return oBackupVorlage
	End Function

#Region "XML-Funktionen"
	''' <summary>
	''' Erzeugt ein XMLNode für die Backupvorlage
	''' </summary>
	Public Function NachXML(ByVal oXMLDocument As System.Xml.XmlDocument) As System.Xml.XmlElement
		Dim oVorlageXMLElement As System.Xml.XmlElement
		oVorlageXMLElement = oXMLDocument.CreateElement("Template")
		oVorlageXMLElement.SetAttribute("Name", sName)
		oVorlageXMLElement.AppendChild(oEintraege.NachXML(oXMLDocument))
		Return oVorlageXMLElement
	End Function

	Public Sub VonXML(ByVal oVorlageXMLNode As System.Xml.XmlElement)
		Dim oElement As System.Xml.XmlElement

		' Clearing first makes loading replace the current entries rather than append to them.
		m_oEintraege.Clear()

		XMLAttributLesen(oVorlageXMLNode, "Name", sName)
		For Each oElement In oVorlageXMLNode
			With oElement
				Select Case .Name
					' Only the Entries child is read; any other child element is ignored.
					Case "Entries"
						m_oEintraege.VonXML(oElement)
				End Select
			End With
		Next

	End Sub
#End Region

End Class
