' Keeps the FTP packages of a backup definition in a CollectionBase list and finds which package
' owns a given server or file entry. EintragLoeschen and PaketErmitteln walk the packages in list
' order and compare with Is, so they match only the exact instances held in the list, never an
' equal copy. NachXML and VonXML wrap the packages in an FTP element of FTPPackage children, each
' package writing and reading its own content through FTPPaket.
Option Strict On
Option Explicit On

Imports System.Net.Mail
Imports System.Collections
Imports System.Xml

''' <summary>
''' Klasse zur Verwaltung aller FTP-Archivierungspakete</summary>
Public Class FTPPakete
    Inherits CollectionBase

    '####################################################################################
    ' Konstruktor
    Public Sub New()
    End Sub

    '####################################################################################
    ' Objekt hinzufügen
    Public Function Add(ByVal oFTPPaket As FTPPaket) As FTPPaket
        Me.InnerList.Add(oFTPPaket)
        Return oFTPPaket
    End Function

    '####################################################################################
    ' Liste sortieren
    Public Sub Sortieren()
        ' InnerList.Sort calls each FTPPaket's CompareTo, so the packages end up ordered by server
        ' Bezeichnung, which is the address.
        Me.InnerList.Sort()
    End Sub

    '####################################################################################
    ' Index holen
    Public Function IndexOf(ByVal oFTPPaket As FTPPaket) As Integer
        Return Me.InnerList.IndexOf(oFTPPaket)
    End Function

    '####################################################################################
    ' Objekt als Item auslesen
    Public Function Item(ByVal nIndex As Integer) As FTPPaket
        ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException from the underlying
        ' ArrayList.
        Item = CType(Me.InnerList.Item(nIndex), FTPPaket)
    End Function

    '####################################################################################
    ' Objekt entfernen
    Public Sub Remove(ByVal oFTPPaket As FTPPaket)
        Me.InnerList.Remove(oFTPPaket)
    End Sub

    '####################################################################################
    ' Item entfernen
    Public Sub RemoveAt(ByVal nIndex As Integer)
        Dim oFTPPaket As FTPPaket

        ' The package is read by index but removed by value. ArrayList.Remove drops the first
        ' occurrence, so if the same instance sits in the list twice, the earlier position is
        ' removed.
        oFTPPaket = CType(Me.InnerList.Item(nIndex), FTPPaket)
        If Not oFTPPaket Is Nothing Then Me.InnerList.Remove(oFTPPaket)
    End Sub

    '####################################################################################
    ' Einen Eintrag löschen und true zurückgeben, falls erfolgreich
    ' oEintrag      - Zu löschender Eintrag - Backupvorlageneintrag oder FTP-Server
    ' rückgabe      - Wahr falls Eintrag gelöscht wurde, falsch, falls nicht
    Public Function EintragLoeschen(ByVal oEintrag As Object) As Boolean
        Dim oFTPPaket As FTPPaket
        Dim oPaketEintrag As BackupVorlageEintrag
        Dim bErfolg As Boolean

        bErfolg = False
        ' A match on the server removes the whole package with all its entries. Otherwise only the
        ' one matching entry is removed from that package. Each removal is followed at once by
        ' Exit For, so no enumeration continues over a changed collection.
        For Each oFTPPaket In Me
            If oFTPPaket.oFTPServer Is oEintrag Then
                ' FTP-Server löschen
                Call Me.Remove(oFTPPaket)
                bErfolg = True
                Exit For
            Else
                ' Dateien durchsuchen
                For Each oPaketEintrag In oFTPPaket.oDateien
                    If oPaketEintrag Is oEintrag Then
                        ' Eintrag löschen
                        oFTPPaket.oDateien.Remove(oPaketEintrag)
                        bErfolg = True
                        Exit For
                    End If
                Next oPaketEintrag
            End If
            ' Exit For in the inner loop leaves only that loop; this line stops the outer loop as
            ' well once an entry was deleted.
            If bErfolg Then Exit For
        Next oFTPPaket
        Return bErfolg
    End Function

    '####################################################################################
    ' Das Paket ermitteln, zu dem das übergebene Objekt gehört
    ' oEintrag      - Zu suchender Eintrag - Backupvorlageneintrag oder FTP-Server
    ' rückgabe      - FTP-Paket mit Inhalt; nichts falls nicht gefunden
    Public Function PaketErmitteln(ByVal oEintrag As Object) As FTPPaket
        Dim oFTPPaket As FTPPaket
        Dim oPaketEintrag As BackupVorlageEintrag
        Dim oResult As FTPPaket
        Dim bErfolg As Boolean

        bErfolg = False
        oResult = Nothing
        ' Same search order as EintragLoeschen: the server is checked before the entries, and the
        ' first package that matches wins. The result stays Nothing when no package holds the
        ' object.
        For Each oFTPPaket In Me
            If oFTPPaket.oFTPServer Is oEintrag Then
                ' FTP-Server 
                oResult = oFTPPaket
                bErfolg = True
                Exit For
            Else
                ' Dateien durchsuchen
                For Each oPaketEintrag In oFTPPaket.oDateien
                    If oPaketEintrag Is oEintrag Then
                        ' Eintrag
                        oResult = oFTPPaket
                        bErfolg = True
                        Exit For
                    End If
                Next oPaketEintrag
            End If
            If bErfolg Then Exit For
        Next oFTPPaket
        Return oResult
    End Function

    '#####################################################################################
    ' Als XML-Element zurückgeben
    Public Function NachXML(ByVal oXMLDocument As XmlDocument) As XmlElement
        Dim oFTPBranch As XmlElement
        Dim oXMLPaketChild As XmlElement
        Dim oFTPPaket As FTPPaket

        oFTPBranch = oXMLDocument.CreateElement("FTP")

        For Each oFTPPaket In Me
            ' Pakete durchsuchen
            oXMLPaketChild = oFTPPaket.NachXML(oXMLDocument)
            oFTPBranch.AppendChild(oXMLPaketChild)
        Next oFTPPaket

        Return oFTPBranch
    End Function

    '#####################################################################################
    ' Eigenschaften laden
    Public Sub VonXML(ByVal oFTPPaketeXMLNode As XmlElement)
        Dim oFTPPaket As FTPPaket
        Dim oXMLChildElement As XmlElement

        ' New packages are appended without clearing the list first, so loading into a non-empty
        ' collection keeps the packages already there.
        For Each oXMLChildElement In oFTPPaketeXMLNode
            Select Case oXMLChildElement.Name
                Case "FTPPackage"
                    oFTPPaket = New FTPPaket()
                    oFTPPaket.VonXML(oXMLChildElement)
                    Me.Add(oFTPPaket)
            End Select
        Next oXMLChildElement
    End Sub

    '#####################################################################################
    ' Eigenschaften
    Public ReadOnly Property EnthaeltDateien() As Boolean
        Get
            Dim oFTPPaket As FTPPaket

            EnthaeltDateien = False
            ' Becomes True as soon as any package has at least one entry and stays False for an
            ' empty collection. Example: packages with 0 and then 2 entries set False, then True,
            ' and the loop stops.
            For Each oFTPPaket In Me
                EnthaeltDateien = oFTPPaket.EnthaeltDateien
                If EnthaeltDateien Then Exit For
            Next oFTPPaket
        End Get
    End Property

End Class
