Option Strict Off
Option Explicit On

Imports System.IO
Imports Xceed.Ftp

''' <summary>
''' Utility-Klasse zum Durchsuchen eines FTP-Servers</summary>
Public Class FTPBrowser

    ' Serverdaten
    Private m_oFTPServer As FTPServer
    ' FTP-Client
    Private m_oFTPClient As FtpClient
    ' Aktueller Ordner
    Private m_sAktuellerOrdner As String
    ' Verbundene Status
    Private m_bVerbunden As Boolean

    '########################################################################################
    ' Konstruktor
    ' oFTPServer        - Server, der durchsucht werden soll
    Public Sub New(ByVal oFTPServer As FTPServer)
        MyBase.New()

        ' Connects lazily on the first OrdnerLesen call.
        m_oFTPServer = oFTPServer
        m_sAktuellerOrdner = ""
        m_bVerbunden = False
    End Sub

    '########################################################################################
    ' Browser beenden
    Public Sub BrowserBeenden()
        ' Can be called repeatedly. Errors while disconnecting are swallowed, so this never
        ' throws.
        Call Me.FTPInstanzBeenden()
    End Sub

    '########################################################################################
    ' Browser starten und verbinden
    Private Sub Verbinden()
        ' Neue FTP-Instanz erstellen
        Call Me.FTPInstanzErstellen()

        ' FTP-Server verbinden
        Call Me.ServerVerbinden(m_oFTPServer)
    End Sub

    '########################################################################################
    ' FTP-Server verbinden
    ' oFTPServer    - FTP-Server-Definition
    Private Sub ServerVerbinden(ByVal oFTPServer As FTPServer)
        m_oFTPClient.PassiveTransfer = oFTPServer.bPassiv
        m_oFTPClient.Connect(oFTPServer.sAdresse, oFTPServer.nPort)
        If oFTPServer.sBenutzer = "" Then
            m_oFTPClient.Login()
        Else
            m_oFTPClient.Login(oFTPServer.sBenutzer, oFTPServer.sPasswort)
        End If
        If oFTPServer.sStartVerzeichnis.Trim <> "" Then
            m_oFTPClient.ChangeCurrentFolder(oFTPServer.sStartVerzeichnis)
            m_sAktuellerOrdner = m_oFTPClient.GetCurrentFolder
        End If
        m_bVerbunden = True
    End Sub

    '########################################################################################
    ' FTP-Instanz erstellen
    Private Sub FTPInstanzErstellen()
        ' FTP-Instanz schließen
        If Not m_oFTPClient Is Nothing Then
            ' Falls bestehend, Instanz schliessen
            Me.FTPInstanzBeenden()
        End If
        ' FTP-Instanz erstellen
        m_oFTPClient = New FtpClient()
    End Sub

    '########################################################################################
    ' FTP-Instanz freigeben
    Private Sub FTPInstanzBeenden()
        m_bVerbunden = False
        Try
            If Not m_oFTPClient Is Nothing Then
                If m_oFTPClient.Connected Then
                    m_oFTPClient.Disconnect()
                End If
                m_oFTPClient = Nothing
            End If
        Catch
        End Try
    End Sub

    '########################################################################################
    ' Einen Ordner auslesen
    ' sOrdner       - Explorer-Ordner, der ausgelesen werden soll (ein Level)
    ' Rückgabe      - Liste aller einz. Unterordner und Dateien
    Public Function OrdnerLesen(ByVal sOrdner As String) As DateiInfo()
        Dim oResult(-1) As DateiInfo
        Dim oUnterordnerliste As FtpItemInfoList
        Dim oItem As FtpItemInfo
        Dim oOrdner As DateiInfo

        Try
            ' Falls noch nicht verbunden, jetzt verbinden
            If Not m_bVerbunden Then
                Call Verbinden()
            End If

            ' Zum gewünschten Verzeichnis wechseln
            m_oFTPClient.ChangeCurrentFolder(sOrdner)
            ' Aktuellen Ordner ausgeben
            m_sAktuellerOrdner = m_oFTPClient.GetCurrentFolder
            ' Adds a ".." entry unless the server reports "\" or "/" as the current folder. Server
            ' items follow after it.
            If Me.m_sAktuellerOrdner <> "\" AndAlso Me.m_sAktuellerOrdner <> "/" Then
                ' Ersten Eintrag für das ..-Verzeichnis erstellen
                oOrdner = New DateiInfo()
                oOrdner.sName = ".."
                oOrdner.Attribute = FileAttributes.Directory
                oOrdner.Groesse = 0
                Call Me.OrdnerEintragHinzufuegen(oResult, oOrdner)
            End If

            ' Ordner auslesen
            oUnterordnerliste = m_oFTPClient.GetFolderContents()
            For Each oItem In oUnterordnerliste
                oOrdner = New DateiInfo()
                If oItem.Type = FtpItemType.Folder Then
                    oOrdner.Attribute = oOrdner.Attribute Or FileAttributes.Directory
                Else
                    ' Every item that is not a folder is marked Normal.
                    oOrdner.Attribute = oOrdner.Attribute Or FileAttributes.Normal
                End If
                oOrdner.sName = oItem.Name
                oOrdner.Groesse = oItem.Size
                oOrdner.Erstelldatum = oItem.DateTime
                Call OrdnerEintragHinzufuegen(oResult, oOrdner)
            Next oItem
        Catch ex As Exception
            Throw ex
        End Try
        Return oResult
    End Function

    '########################################################################################
    ' DateiInfo-Struktur in DateiInfo-Array hinzufügen
    ' oOrdner       - Zuerweiterndes Array
    ' oOrdnerEintrag    - Hinzuzufügender Datei-Info-Eintrag
    Private Sub OrdnerEintragHinzufuegen(ByRef oOrdner() As DateiInfo, ByVal oOrdnerEintrag As DateiInfo)
        Dim nUpperBound As Integer

        ' The initial bound is -1, so the first entry goes to index 0. Each call copies the
        ' whole array, so n entries cost O(n²) copying.
        nUpperBound = oOrdner.GetUpperBound(0) + 1
        ReDim Preserve oOrdner(nUpperBound)
        oOrdner(nUpperBound) = oOrdnerEintrag
    End Sub

    '########################################################################################
    ' Eigenschaften
    Public ReadOnly Property sAktuellerOrdner() As String
        Get
            Return m_sAktuellerOrdner
        End Get
    End Property

End Class
