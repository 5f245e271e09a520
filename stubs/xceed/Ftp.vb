' Stand-in for Xceed.Ftp: FtpClient, FtpItemInfo, FtpItemInfoList, FtpItemType, FtpException and FtpReplyException, built on FluentFTP
Imports System.Net
Imports System.Text.RegularExpressions
Imports FluentFTP

Namespace Xceed.Ftp

    Public Enum FtpItemType
        File
        Folder
    End Enum

    Public Class FtpItemInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property [Type] As FtpItemType
        Public ReadOnly Property Size As Long
        Public ReadOnly Property DateTime As Date

        Friend Sub New(ByVal oEintrag As FtpListItem)
            Name = oEintrag.Name
            [Type] = If(oEintrag.Type = FtpObjectType.Directory, FtpItemType.Folder, FtpItemType.File)
            Size = oEintrag.Size
            DateTime = oEintrag.Modified
        End Sub
    End Class

    Public Class FtpItemInfoList
        Inherits List(Of FtpItemInfo)
    End Class

    ' Fehler der Verbindung oder Übertragung
    Public Class FtpException
        Inherits Exception
        Public Sub New(ByVal sText As String, ByVal oUrsache As Exception)
            MyBase.New(sText, oUrsache)
        End Sub
    End Class

    ' Der Server hat einen Befehl mit einer Fehlerantwort abgelehnt
    Public Class FtpReplyException
        Inherits FtpException
        Public Sub New(ByVal sText As String, ByVal oUrsache As Exception)
            MyBase.New(sText, oUrsache)
        End Sub
    End Class

    ''' <summary>
    ''' Eine FTP-Sitzung: Connect prüft den Server, Login meldet an (ohne Benutzer anonym).
    ''' Dateinamen und Ordner gelten relativ zum aktuellen Ordner auf dem Server.
    ''' </summary>
    Public Class FtpClient
        Private m_oSitzung As FluentFTP.FtpClient
        Private m_sHost As String
        Private m_nPort As Integer

        Public Property PassiveTransfer As Boolean = True

        Public ReadOnly Property Connected As Boolean
            Get
                Return m_oSitzung IsNot Nothing AndAlso m_oSitzung.IsConnected
            End Get
        End Property

        ' Prüft, ob der Server erreichbar ist; die Sitzung beginnt mit Login
        Public Sub Connect(ByVal sHost As String, ByVal nPort As Integer)
            m_sHost = sHost
            m_nPort = nPort
            ' Xceed's Connect opens the FTP control connection, after which Connected is true.
            ' Here the test socket is closed at once, so Connected stays false until Login creates
            ' the FluentFTP session.
            Aufruf(Sub()
                       Using oVerbindung As New Sockets.TcpClient()
                           oVerbindung.Connect(sHost, nPort)
                       End Using
                   End Sub)
        End Sub

        Public Sub Login()
            Login("anonymous", "anonymous@")
        End Sub

        Public Sub Login(ByVal sBenutzer As String, ByVal sPasswort As String)
            Aufruf(Sub()
                       m_oSitzung = New FluentFTP.FtpClient(m_sHost, sBenutzer, sPasswort, m_nPort, Nothing, Nothing)
                       m_oSitzung.Config.DataConnectionType = If(PassiveTransfer, FtpDataConnectionType.PASV, FtpDataConnectionType.PORT)
                       m_oSitzung.Connect()
                   End Sub)
        End Sub

        Public Sub Disconnect()
            Aufruf(Sub() m_oSitzung.Disconnect())
        End Sub

        Public Sub ChangeCurrentFolder(ByVal sOrdner As String)
            Aufruf(Sub() m_oSitzung.SetWorkingDirectory(sOrdner))
        End Sub

        ' Wechselt in den übergeordneten Ordner des aktuellen Ordners (FluentFTP lehnt ".." ab)
        Public Sub ChangeToParentFolder()
            Aufruf(Sub()
                       Dim sOrdner As String = m_oSitzung.GetWorkingDirectory().TrimEnd("/"c)
                       m_oSitzung.SetWorkingDirectory(If(sOrdner.LastIndexOf("/"c) > 0, sOrdner.Substring(0, sOrdner.LastIndexOf("/"c)), "/"))
                   End Sub)
        End Sub

        Public Function GetCurrentFolder() As String
            Dim sOrdner As String = Nothing
            Aufruf(Sub() sOrdner = m_oSitzung.GetWorkingDirectory())
            Return sOrdner
        End Function

        ' Inhalt des aktuellen Ordners, wahlweise nur die Namen, die zur Maske (* und ?) passen
        Public Function GetFolderContents(Optional ByVal sMaske As String = "*") As FtpItemInfoList
            Dim oMuster As New Regex("^" & Regex.Escape(sMaske).Replace("\*", ".*").Replace("\?", ".") & "$", RegexOptions.IgnoreCase)
            Dim oListe As New FtpItemInfoList
            Aufruf(Sub()
                       For Each oEintrag As FtpListItem In m_oSitzung.GetListing()
                           If oMuster.IsMatch(oEintrag.Name) Then oListe.Add(New FtpItemInfo(oEintrag))
                       Next
                   End Sub)
            Return oListe
        End Function

        Public Sub ReceiveFile(ByVal sDatei As String, ByVal sLokaleDatei As String, ByVal bAnhaengen As Boolean)
            Aufruf(Sub() Pruefen(m_oSitzung.DownloadFile(sLokaleDatei, sDatei, If(bAnhaengen, FtpLocalExists.Resume, FtpLocalExists.Overwrite), FtpVerify.None, Nothing), sDatei))
        End Sub

        Public Sub SendFile(ByVal sLokaleDatei As String)
            Aufruf(Sub() Senden(sLokaleDatei, Path.GetFileName(sLokaleDatei)))
        End Sub

        ' Sendet die Dateien, die zur Maske passen ("Ordner\*.*"), wahlweise mit Unterordnern,
        ' die bei bPfadeBehalten als Ordner auf dem Server angelegt werden
        Public Sub SendMultipleFiles(ByVal sMaske As String, ByVal bRekursiv As Boolean, ByVal bPfadeBehalten As Boolean)
            Dim nTrenner As Integer = sMaske.LastIndexOfAny(New Char() {"\"c, "/"c})
            Aufruf(Sub() OrdnerSenden(sMaske.Substring(0, nTrenner), sMaske.Substring(nTrenner + 1), "", bRekursiv, bPfadeBehalten))
        End Sub

        Public Sub CreateFolder(ByVal sOrdner As String)
            Aufruf(Sub() m_oSitzung.CreateDirectory(sOrdner))
        End Sub

        Public Sub DeleteFolder(ByVal sOrdner As String, ByVal bRekursiv As Boolean)
            Aufruf(Sub()
                       If bRekursiv Then
                           m_oSitzung.DeleteDirectory(sOrdner)
                       ElseIf Not m_oSitzung.Execute("RMD " & sOrdner).Success Then
                           Throw New FtpReplyException("RMD " & sOrdner & ": " & m_oSitzung.LastReply.ErrorMessage, Nothing)
                       End If
                   End Sub)
        End Sub

        Public Sub DeleteFile(ByVal sDatei As String)
            Aufruf(Sub() m_oSitzung.DeleteFile(sDatei))
        End Sub

        Private Sub OrdnerSenden(ByVal sOrdner As String, ByVal sMuster As String, ByVal sZiel As String, ByVal bRekursiv As Boolean, ByVal bPfadeBehalten As Boolean)
            For Each sDatei As String In Directory.GetFiles(sOrdner, sMuster)
                Senden(sDatei, sZiel & Path.GetFileName(sDatei))
            Next
            If Not bRekursiv Then Return
            For Each sUnterordner As String In Directory.GetDirectories(sOrdner)
                Dim sUnterziel As String = sZiel
                If bPfadeBehalten Then
                    sUnterziel = sZiel & Path.GetFileName(sUnterordner) & "/"
                    m_oSitzung.CreateDirectory(sUnterziel.TrimEnd("/"c))
                End If
                OrdnerSenden(sUnterordner, sMuster, sUnterziel, bRekursiv, bPfadeBehalten)
            Next
        End Sub

        Private Sub Senden(ByVal sLokaleDatei As String, ByVal sZiel As String)
            Pruefen(m_oSitzung.UploadFile(sLokaleDatei, sZiel, FtpRemoteExists.Overwrite, False, FtpVerify.None, Nothing), sZiel)
        End Sub

        Private Shared Sub Pruefen(ByVal eStatus As FtpStatus, ByVal sDatei As String)
            If eStatus = FtpStatus.Failed Then Throw New FtpException("Übertragung fehlgeschlagen: " & sDatei, Nothing)
        End Sub

        ' Führt eine Aktion aus; Fehlerantworten des Servers werden zu FtpReplyException,
        ' alle anderen Fehler zu FtpException
        Private Sub Aufruf(ByVal oAktion As Action)
            Try
                oAktion()
            Catch ex As FtpException
                Throw
            Catch ex As Exception
                If TypeOf ex Is Exceptions.FtpCommandException OrElse TypeOf ex.InnerException Is Exceptions.FtpCommandException Then
                    Throw New FtpReplyException(ex.GetBaseException().Message, ex)
                End If
                Throw New FtpException(ex.GetBaseException().Message, ex)
            End Try
        End Sub
    End Class

End Namespace
