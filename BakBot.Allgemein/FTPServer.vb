' Holds the connection settings for one FTP server: constructor defaults, copying through Clone
' and CloneTo, and saving to and loading from an FTPServer XML element. The password goes through
' BakBotCrypt in both directions. The XML holds the EncryptText result, while the field holds the
' DecryptText result. Bezeichnung is simply the address, which packages also use for sorting.
Option Strict Off
Option Explicit On

Imports System.Xml

''' <summary>
''' Klasse zur FTP-Serverdefinition</summary>
Public Class FTPServer

    ' Adresse
    Public sAdresse As String
    ' Port
    Public nPort As Integer
    ' Benutzer und Passwort
    Public sBenutzer As String
    ''' <summary>
    ''' Plain text in memory; only NachXML stores it encrypted.
    ''' </summary>
    Public sPasswort As String
    ' Start-Verzeichnis
    Public sStartVerzeichnis As String
    ' Maximale Anzahl an Versuchen
    Public nVersuche As Integer ' 0 = unendlich
    ' Wartezeit zwischen zwei Versuchen in Sekunden
    Public nPause As Integer
    ' Server aktiv oder passiv ansteuern
    Public bPassiv As Boolean

    '########################################################################################
    ' Konstruktor
    Public Sub New()
        Me.sAdresse = ""
        ' 21 is the standard FTP control port.
        Me.nPort = 21
        Me.sBenutzer = ""
        Me.sPasswort = ""
        Me.sStartVerzeichnis = ""
        ' In FTPArchivierung, nVersuche = 0 means retry without limit. With 10 attempts and a 30
        ' second pause, failures 1 to 9 each wait 30 seconds, and the tenth failure throws, so a
        ' server that stays down holds the job for about 9 × 30 = 270 seconds.
        Me.nVersuche = 10
        Me.nPause = 30
        Me.bPassiv = True
    End Sub

    '########################################################################################
    ' FTP-Server kopieren
    Public Function Clone() As FTPServer
        Dim oKopie As New FTPServer()

        ' CloneTo writes into the fresh instance, so the copy shares no object with this one; all
        ' settings are strings, numbers or Booleans.
        Me.CloneTo(oKopie)

        Return oKopie
    End Function

    '########################################################################################
    ' FTP-Server in einen anderen kopieren
    Public Sub CloneTo(ByRef oFTPServer As FTPServer)
        ' The target is overwritten field by field and must not be Nothing.
        oFTPServer.sAdresse = Me.sAdresse
        oFTPServer.nPort = Me.nPort
        oFTPServer.sBenutzer = Me.sBenutzer
        oFTPServer.sPasswort = Me.sPasswort
        oFTPServer.sStartVerzeichnis = Me.sStartVerzeichnis
        oFTPServer.nVersuche = Me.nVersuche
        oFTPServer.nPause = Me.nPause
        oFTPServer.bPassiv = Me.bPassiv
    End Sub

    '########################################################################################
    ' Bezeichnung laden
    Public ReadOnly Property Bezeichnung() As String
        Get
            Return Me.sAdresse
        End Get
    End Property

    '#####################################################################################
    ' Eigenschaften als XML-Element zurückgeben
    Public Function NachXML(ByVal oXMLDocument As XmlDocument) As XmlElement
        Dim oFTPBranch As XmlElement
        Dim oCrypt As BakBotCrypt

        oCrypt = New BakBotCrypt()

        oFTPBranch = oXMLDocument.CreateElement("FTPServer")
        Call Tool.XMLAttributSetzen(oFTPBranch, "Address", Me.sAdresse)
        Call Tool.XMLAttributSetzen(oFTPBranch, "Port", Me.nPort)
        Call Tool.XMLAttributSetzen(oFTPBranch, "User", Me.sBenutzer)
        ' The password is the only attribute that is encrypted. VonXML reverses this with
        ' DecryptText, so both sides must use the same BakBotCrypt behaviour or stored passwords
        ' can no longer be read.
        Call Tool.XMLAttributSetzen(oFTPBranch, "Password", oCrypt.EncryptText(Me.sPasswort))
        Call Tool.XMLAttributSetzen(oFTPBranch, "StartFolder", Me.sStartVerzeichnis)
        Call Tool.XMLAttributSetzen(oFTPBranch, "Attempts", Me.nVersuche)
        Call Tool.XMLAttributSetzen(oFTPBranch, "Delay", Me.nPause)
        Call Tool.XMLAttributSetzen(oFTPBranch, "Passive", Me.bPassiv)

        Return oFTPBranch
    End Function

    '#####################################################################################
    ' Eigenschaften laden
    Public Sub VonXML(ByVal oFTPServerXMLNode As XmlElement)
        Dim oCrypt As BakBotCrypt

        oCrypt = New BakBotCrypt()

        Call Tool.XMLAttributLesen(oFTPServerXMLNode, "Address", Me.sAdresse)
        Call Tool.XMLAttributLesen(oFTPServerXMLNode, "Port", Me.nPort)
        Call Tool.XMLAttributLesen(oFTPServerXMLNode, "User", Me.sBenutzer)
        Call Tool.XMLAttributLesen(oFTPServerXMLNode, "Password", Me.sPasswort)
        ' The attribute is read first and decrypted afterwards, so between these two lines
        ' sPasswort holds the stored encrypted text, and this order must be kept.
        Me.sPasswort = oCrypt.DecryptText(Me.sPasswort)
        Call Tool.XMLAttributLesen(oFTPServerXMLNode, "StartFolder", Me.sStartVerzeichnis)
        Call Tool.XMLAttributLesen(oFTPServerXMLNode, "Attempts", Me.nVersuche)
        Call Tool.XMLAttributLesen(oFTPServerXMLNode, "Delay", Me.nPause)
        Call Tool.XMLAttributLesen(oFTPServerXMLNode, "Passive", Me.bPassiv)
    End Sub

End Class
