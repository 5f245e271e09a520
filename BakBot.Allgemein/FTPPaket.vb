' Pairs one FTP server definition with the list of file and exclusion entries to fetch from it,
' and converts both to and from one XML element. NachXML writes an FTPPackage element whose
' children come from the server's and the entry list's own NachXML. VonXML hands child elements
' back to them by name, so the names written there and matched here must stay in step. CompareTo
' orders packages by the server's Bezeichnung for sorting.
Option Strict On
Option Explicit On

Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Xml

''' <summary>
''' Klasse zur Verwaltung eines FTP-Archivierungspakets</summary>
Public Class FTPPaket
    Implements IComparable

    ' FTP-Server
    Public oFTPServer As FTPServer
    ' Zu kopierende Dateien inkl. Ausschlüsse
    Public oDateien As BackupVorlageEintraege

    '########################################################################################
    ' Konstruktor
    Public Sub New()
        Me.oFTPServer = New FTPServer
        Me.oDateien = New BackupVorlageEintraege
    End Sub

    '########################################################################################
    ' Eigenschaften
    Public ReadOnly Property EnthaeltDateien() As Boolean
        Get
            Return (Me.oDateien.Count > 0)
        End Get
    End Property

    '#####################################################################################
    ' Nach der Serveradresse vergleichen, für FTPPakete.Sortieren
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' obj is cast without a type check: anything other than an FTPPaket makes CType throw, and
        ' Nothing fails on the member access. String.Compare here is case-sensitive and
        ' culture-aware.
        Return String.Compare(Me.oFTPServer.Bezeichnung, CType(obj, FTPPaket).oFTPServer.Bezeichnung)
    End Function

    '#####################################################################################
    ' Als XML-Element zurückgeben
    Public Function NachXML(ByVal oXMLDocument As XmlDocument) As XmlElement
        Dim oFTPBranch As XmlElement
        Dim oXMLEntryChild As XmlElement
        Dim oXMLPackageChild As XmlElement

        oFTPBranch = oXMLDocument.CreateElement("FTPPackage")

        oXMLPackageChild = Me.oFTPServer.NachXML(oXMLDocument)
        oFTPBranch.AppendChild(oXMLPackageChild)

        oXMLEntryChild = Me.oDateien.NachXML(oXMLDocument)
        oFTPBranch.AppendChild(oXMLEntryChild)

        Return oFTPBranch
    End Function

    '#####################################################################################
    ' Eigenschaften laden
    Public Sub VonXML(ByVal oFTPPaketXMLNode As XmlElement)
        Dim oXMLChildElement As XmlElement

        ' Children with any other name are skipped, and a missing FTPServer or Entries child
        ' leaves the constructor's defaults in place.
        For Each oXMLChildElement In oFTPPaketXMLNode
            Select Case oXMLChildElement.Name
                Case "FTPServer"
                    Me.oFTPServer.VonXML(oXMLChildElement)
                Case "Entries"
                    Me.oDateien.VonXML(oXMLChildElement)
            End Select
        Next oXMLChildElement
    End Sub

End Class
