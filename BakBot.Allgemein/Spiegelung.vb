Option Explicit On

Imports System.IO

''' <summary>
''' Holds one source directory and its destination folders. It converts that state to and from a
''' "Mirror" XML element.
''' </summary>
Public Class Spiegelung

    Public sQuellverzeichnis As String
    Public oSpiegelOrdnerListe As SpiegelOrdnerListe

    ''' <summary>
    ''' The new entry copies the current sQuellverzeichnis, so a later change to the source does not
    ''' reach folders already added. During VonXML, a Destination that comes before Source gets
    ''' whatever source was set earlier, possibly Nothing.
    ''' </summary>
    Public Sub SpiegelOrdnerHinzufuegen(ByVal sSpiegelOrdner As String)
        Dim oBackupDir As SpiegelOrdner = New SpiegelOrdner
        oBackupDir.sVerzeichnis = sSpiegelOrdner
        oBackupDir.sQuellverzeichnis = Me.sQuellverzeichnis
        oSpiegelOrdnerListe.Add(oBackupDir)
    End Sub

    Public Sub New()
        oSpiegelOrdnerListe = New SpiegelOrdnerListe
    End Sub


    ''' <summary>
    ''' Child elements other than Source and Destination are ignored. Each Destination adds another
    ''' folder, so reading into an object that already has folders appends to them.
    ''' </summary>
    Public Sub VonXML(ByVal oMirrorXMLNode As Xml.XmlNode)
        ' nodes are processed in the order in which they appear in the XML file
        Dim oXMLNode As Xml.XmlNode
        For Each oXMLNode In oMirrorXMLNode
            Select Case oXMLNode.Name
                Case "Source"
                    sQuellverzeichnis = oXMLNode.InnerText
                Case "Destination"
                    SpiegelOrdnerHinzufuegen(oXMLNode.InnerText)
            End Select
        Next

    End Sub

    ''' <summary>
    ''' The element is created in the given document but not attached to it, so the caller must
    ''' append it. Source is written before all Destination elements, which lets VonXML give every
    ''' folder the right source when the XML is read back.
    ''' </summary>
    Public Function NachXML(ByVal oXMLDocument As Xml.XmlDocument) As Xml.XmlElement

        ' dim XMLElements
        Dim oMirrorXMLElement As Xml.XmlElement
        Dim oSpiegelOrdner As SpiegelOrdner
        Dim oXMLElement As Xml.XmlElement

        oMirrorXMLElement = oXMLDocument.CreateElement("Mirror")

        oXMLElement = oXMLDocument.CreateElement("Source")
        oXMLElement.InnerText = sQuellverzeichnis
        oMirrorXMLElement.AppendChild(oXMLElement)

        For Each oSpiegelOrdner In oSpiegelOrdnerListe
            oXMLElement = oXMLDocument.CreateElement("Destination")
            oXMLElement.InnerText = oSpiegelOrdner.sVerzeichnis
            oMirrorXMLElement.AppendChild(oXMLElement)
        Next

        Return oMirrorXMLElement

    End Function

End Class


''' <summary>
''' Typed collection of Spiegelung objects, plus settings that apply to the whole set.
''' </summary>
Public Class Spiegelungen
    Inherits CollectionBase

    Public bZyklisch As Boolean
    Public nIntervall As Integer
    Public bZielDateienBelassen As Boolean
    Public bLogdateiSchreiben As Boolean

    Public Sub New()
        ' Defaults are a 60-unit interval, cyclic runs, destination-only files not kept, and log
        ' writing on.
        nIntervall = 60
        bZyklisch = True
        bZielDateienBelassen = False
        bLogdateiSchreiben = True
    End Sub

    Public Function Add(ByVal Value As Spiegelung) As Spiegelung
        InnerList.Add(Value)
        Return Value
    End Function

    Public Sub Sortieren()
        InnerList.Sort()
    End Sub

    Public Function IndexOf(ByVal oSpiegelung As Spiegelung) As Integer
        Return InnerList.IndexOf(oSpiegelung)
    End Function

    Public Function Item(ByVal nIndex As Integer) As Spiegelung
        Return CType(InnerList.Item(nIndex), Spiegelung)
    End Function

    Public Sub Remove(ByVal oSpiegelung As Spiegelung)
        InnerList.Remove(oSpiegelung)
    End Sub

    ''' <summary>
    ''' Item throws for an index outside the list. Removal is by value, so if the same object was
    ''' added twice, its first occurrence is the one removed.
    ''' </summary>
    Public Sub RemoveAt(ByVal nIndex As Integer)
        Dim oMirrorDir As Spiegelung
        oMirrorDir = CType(InnerList.Item(nIndex), Spiegelung)
        If Not oMirrorDir Is Nothing Then InnerList.Remove(oMirrorDir)
    End Sub

    ''' <summary>
    ''' Compares names case-insensitively by upper-casing both sides, so "source" matches "Source".
    ''' </summary>
    Private Function IstNodeName(ByRef oXmlNode As System.Xml.XmlNode, ByVal sName As String) As Boolean
        Return (oXmlNode.Name.ToUpper() = sName.ToUpper())
    End Function

End Class
