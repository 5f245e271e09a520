Option Strict Off
Option Explicit On

' Namespaces einbinden:
Imports System.IO
Imports Xceed.Ftp
Imports System.Collections.Specialized

''' <summary>
''' Managementklasse zur Durchführung des FTP-Archivierungsvorgangs</summary>
Public Class FTPArchivierung
    ' Referenz auf den Job
    Private m_oJob As Job
    ' Ausschlussliste
    Private m_sAusschlussListe() As Object
    ' Zielordner 
    Private m_sOrdner As String
    ' FTP-Client
    Private m_oFTPClient As FtpClient
    ' Anzahl übriger Versuche
    Private m_nVersucheUebrig As Integer
    ' Liste bereits übertragener Dateien
    Private m_oUebertrageneDateien As StringCollection

    '########################################################################################
    ' Konstruktor
    ' Parameter:    oJob - Referenz auf den Job
    Public Sub New(ByVal oJob As Job)
        MyBase.New()

        ' One instance serves a whole job. m_oUebertrageneDateien lives as long as the
        ' instance, so a local file received in an earlier package or attempt is not fetched
        ' again later.
        m_oJob = oJob
        m_oFTPClient = Nothing
        m_oUebertrageneDateien = New StringCollection
    End Sub

    '########################################################################################
    ' Such-Struktur für eine Suchliste basierend auf einem Suchmuster erstellen
    ' sMuster     - Zeichenkette mit Suchmuster
    ' Rückgabe:     String-Array - Einzelne Elemente sind jeweils Zeichenketten oder * bzw. ?
    Private Function SuchListeErstellen(ByVal sMuster As String) As String()

        ' Splits a pattern into literal runs and wildcard tokens. For example, "*.tmp" gives
        ' {"*", ".TMP"} and "a?b" gives {"A", "?", "B"}. An empty pattern gives an empty
        ' array.
        Dim sSuchListe(-1) As String
        Dim sZeichen() As Char
        Dim cZeichen As Char
        Dim sSuche As String

        '  Suchmuster in seine einzelnen Zeichen zerlegen
        sZeichen = sMuster.ToCharArray()
        sSuche = ""
        ' Für jede Zeichen...
        For Each cZeichen In sZeichen
            Select Case cZeichen
                ' Platzhalter "*"
                Case "*"
                    If sSuche <> "" Then
                        ' Bisherige Zeichenkette hinzufügen
                        Call Tool.StringHinzufuegen(sSuchListe, sSuche)
                        sSuche = ""
                    End If
                    ' Strig für Platzhalter hinzufügen
                    Call Tool.StringHinzufuegen(sSuchListe, "*")
                    ' Platzhalter "?"
                Case "?"
                    If sSuche <> "" Then
                        ' Bisherige Zeichenkette hinzufügen
                        Call Tool.StringHinzufuegen(sSuchListe, sSuche)
                        sSuche = ""
                    End If
                    ' String für Platzhalter hinzufügen
                    Call Tool.StringHinzufuegen(sSuchListe, "?")
                Case Else
                    ' Falls normales Zeichen --> Zeichen hinzufügen
                    sSuche = sSuche & Char.ToUpper(cZeichen)

            End Select
        Next cZeichen
        ' Ggf. letzten String noch hinzufügen
        If sSuche <> "" Then
            Call Tool.StringHinzufuegen(sSuchListe, sSuche)
            sSuche = ""
        End If

        SuchListeErstellen = sSuchListe

    End Function

    '########################################################################################
    ' Archivierungsliste vorbereiten.  Dabei wird pro einzelner Eintrag eine Suchliste erstellt.
    ' oFTPPaket     - zu durchsuchendes FTP-Paket 
    Private Sub ListenVorbereiten(ByVal oFTPPaket As FTPPaket)
        Dim i As Integer
        Dim oEintrag As BackupVorlageEintrag
        Dim sEintrag As String
        Dim sAusschluesse(-1) As String

        ' Ausschlussliste erstellen
        For Each oEintrag In oFTPPaket.oDateien
            ' Only exclusion entries feed this list. Entries of type Datei are handled in
            ' DateienUebertragen.
            If oEintrag.EintragTyp = BackupVorlageEintrag.BackupVorlageEintragTyp.DateiAusschluss Then
                Call Tool.StringHinzufuegen(sAusschluesse, oEintrag.sWert)
            End If
        Next oEintrag

        ' Leeres Ausschlussarray vorbereiten
        If sAusschluesse.GetLength(0) = 0 Then
            ' A zero-length array makes the loop in IstDateiAusgeschlossen run zero times, so
            ' nothing is excluded.
            ReDim m_sAusschlussListe(-1)
        Else
            ReDim m_sAusschlussListe(sAusschluesse.GetUpperBound(0))
        End If

        ' Einzelne Pfade zerlegen und Suchliste erstellen
        For i = 0 To sAusschluesse.GetUpperBound(0)
            sEintrag = sAusschluesse(i)

            ' Falls Verzeichnis --> Suchmuster anpassen
            If Directory.Exists(sEintrag) Then
                sEintrag = Path.Combine(sEintrag, "*.*")
            End If
            ' Suchliste erstellen
            m_sAusschlussListe(i) = Me.SuchListeErstellen(sEintrag)
        Next i
    End Sub

    '########################################################################################
    ' Überprüfung durchführen, ob Datei ausgeschlossen ist
    ' sDatei        - Dateiname der zu prüfenden Datei
    ' Rückgabe:     True  - Datei wird ausgeschlossen
    '               False - Datei wird nicht ausgeschlossen
    Private Function IstDateiAusgeschlossen(ByVal sDatei As String) As Boolean
        Dim bAusschluss As Boolean
        Dim sDateiName As String
        Dim sSuche As String
        Dim i As Integer
        Dim nPos As Integer
        Dim sSuchListe() As String
        Dim nLetzterIndex As Integer

        ' Literals are searched left to right. Each hit consumes the name up to the end of the
        ' found text, "?" drops one character, and a trailing "*" excludes. A literal may
        ' match anywhere after the previous one. Example: {"*", ".TMP"} on "a.tmp" consumes
        ' the whole name, so the file is excluded. On "a.tmp.bak", ".BAK" is left over, so the
        ' file is not excluded.
        bAusschluss = False
        sDatei = sDatei.ToUpper()

        ' Bestehende Ausschlussliste prüfen
        For Each sSuchListe In Me.m_sAusschlussListe
            ' Dateinamen für Vergleich laden
            sDateiName = sDatei
            i = 0
            ' This is the upper bound, -1 for an empty pattern. The inner loop then does not
            ' run, so an empty pattern never excludes anything.
            nLetzterIndex = sSuchListe.GetUpperBound(0)
            For i = 0 To nLetzterIndex
                sSuche = sSuchListe(i)
                If sSuche = "*" Then
                    ' Bei "*" im Suchmuster --> prüfen ob letzter
                    '                           Eintrag oder ob danach
                    '                           ein Muster folgt
                    If (i = nLetzterIndex) Then
                        bAusschluss = True
                        Exit For
                    End If
                Else
                    If sSuche = "?" Then
                        sDateiName = sDateiName.Substring(1)
                    Else
                        ' Nach Zeichenkette innerhalb des Dateinamens suchen
                        nPos = sDateiName.IndexOf(sSuche)
                        If nPos >= 0 Then
                            ' Bis zu Fundstelle in Dateiname "löschen" und Suche fortsetzen
                            sDateiName = sDateiName.Substring(nPos + sSuche.Length)
                        Else
                            ' Dateiname enthält Muster nicht mehr --> Pfad kann übertragen werden
                            Exit For
                        End If
                    End If
                End If
                ' The file counts as excluded as soon as the name is used up, even if pattern
                ' tokens remain. For example, {"A", "*", "B"} excludes "a".
                If sDateiName = "" Then
                    ' Dateiname komplett überprüft --> Pfad nicht übertragen
                    bAusschluss = True
                    Exit For
                End If
            Next i
            ' The first pattern that matches ends the search.
            If bAusschluss = True Then Exit For
        Next sSuchListe

        IstDateiAusgeschlossen = bAusschluss
    End Function

    '########################################################################################
    ' Archivierung durchführen
    ' sOrdner      - Ziel-Ordner der gesicherten Dateien auf den lokalen Rechner
    Public Sub Durchfuehren(ByVal sOrdner As String)
        Dim oFTPPaket As FTPPaket

        ' Ordner erstellen und für spätere Routinen zur Verfügung stellen
        m_sOrdner = sOrdner
        ' CreateDirectory also creates missing parent folders and does nothing if the folder
        ' already exists.
        Call Directory.CreateDirectory(m_sOrdner)

        ' FTP-Pakete gemäß Definition übertragen
        For Each oFTPPaket In Me.m_oJob.oBackupPaket.oFTPPakete
            ' Packages run in order. An exception from one package is not caught here, so the
            ' remaining packages are skipped.
            Me.FTPPaketDurchfuehren(oFTPPaket)
        Next oFTPPaket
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
    ' Archivierungs-Routinen für einen FTP-Server durchführen
    ' oFTPPaket     - zu durchsuchendes FTP-Paket 
    Private Sub FTPPaketDurchfuehren(ByVal oFTPPaket As FTPPaket)
        Dim sOrdner As String

        ' Listen vorbereiten
        Call Me.ListenVorbereiten(oFTPPaket)

        ' Verbindungsversuche vorbereiten
        Me.m_nVersucheUebrig = oFTPPaket.oFTPServer.nVersuche

        Do

            Try
                ' Ziel-Unterverzeichnis für dieses Paket ermitteln und anlegen
                sOrdner = System.IO.Path.Combine(Me.m_sOrdner, oFTPPaket.oFTPServer.sAdresse)
                Call Controller.OrdnerErstellen(sOrdner)

                ' Neue FTP-Instanz erstellen
                Call Me.FTPInstanzErstellen()

                ' FTP-Server verbinden und Dateien übertragen
                Call Me.ServerVerbinden(oFTPPaket.oFTPServer)
                Call Me.DateienUebertragen(oFTPPaket, sOrdner)

                'DateienUebertragen is complete without error if we get to this point.
                Exit Do

            Catch ex2 As FtpReplyException
                'Unrecoverable Exception
                Dim oExc As New BakBotException(Me.FTPFehlerText(oFTPPaket.oFTPServer.Bezeichnung, ex2), ex2)
                Throw oExc
            Catch ex As FtpException
                'Recoverable Exceptions
                Me.m_nVersucheUebrig = Me.m_nVersucheUebrig - 1
                Dim oExc As New BakBotException(Me.FTPFehlerText(oFTPPaket.oFTPServer.Bezeichnung, ex), ex)
                If Me.WeitereVersuche(oFTPPaket.oFTPServer, Me.m_nVersucheUebrig) Then
                    Me.LogFTPFehler(Me.m_oJob.sName, oExc)
                Else
                    Throw oExc
                End If
                ' nPause is in seconds, so 30 becomes 30000 ms. Values above 2147483 overflow
                ' Integer and throw.
                Call System.Threading.Thread.Sleep(oFTPPaket.oFTPServer.nPause * 1000)
                Me.FTPInstanzBeenden()
            Catch ex As Exception
                Dim oExc As New BakBotException(Me.FTPFehlerText(oFTPPaket.oFTPServer.Bezeichnung, ex), ex)
                Throw oExc
            Finally
                ' This runs after success, retry and rethrow alike. FTPInstanzBeenden does
                ' nothing once the client is Nothing.
                Call Me.FTPInstanzBeenden()
            End Try

        Loop

    End Sub

    '########################################################################################
    ' FTP-Server verbinden
    ' oFTPServer    - FTP-Server-Definition
    Private Sub ServerVerbinden(ByVal oFTPServer As FTPServer)
        Me.m_oFTPClient.PassiveTransfer = oFTPServer.bPassiv
        Me.m_oFTPClient.Connect(oFTPServer.sAdresse, oFTPServer.nPort)
        ' An empty user name logs in without credentials.
        If oFTPServer.sBenutzer = "" Then
            Me.m_oFTPClient.Login()
        Else
            Me.m_oFTPClient.Login(oFTPServer.sBenutzer, oFTPServer.sPasswort)
        End If
        ' Trim is used only for the test. The untrimmed value is passed to the server.
        If oFTPServer.sStartVerzeichnis.Trim <> "" Then
            Me.m_oFTPClient.ChangeCurrentFolder(oFTPServer.sStartVerzeichnis)
        End If
    End Sub

    '########################################################################################
    ' Test, ob weitere Versuche zulässig sind, d.h. ob die Anzahl übriger Versuche noch größer Null ist.
    ' Ist die maximale Anzahl an Versuchen Null, sind unendliche Versuche zulässig.  
    ' oFTPServer        - FTP-Server-Definition
    ' nVersucheUebrig   - Anzahl übriger Versuche
    Private Function WeitereVersuche(ByVal oFTPServer As FTPServer, ByVal nVersucheUebrig As Integer) As Boolean

        ' nVersuche = 0 always allows another attempt. Otherwise an attempt is allowed only
        ' while attempts remain, so with 1 left it returns True and with 0 it returns False.
        Return (oFTPServer.nVersuche = 0 Or (oFTPServer.nVersuche <> 0 And nVersucheUebrig > 0))

    End Function

    '########################################################################################
    ' In Verzeichnis wechseln
    ' sVerzeichnis      - Verzeichnis-Name
    ' Rückgabe:         true  - Verzeichnis wurde gewechselt
    '                   false - Verzeichnis existiert nicht bzw. kann nicht gewechselt werden
    Private Function VerzeichnisWechseln(ByVal sVerzeichnis As String) As Boolean

        ' Any error counts as "not a folder", which lets the caller tell folder entries from
        ' file entries. On success the current folder has changed, so the caller must go back.
        Try
            Me.m_oFTPClient.ChangeCurrentFolder(sVerzeichnis)
            VerzeichnisWechseln = True
        Catch ex As Exception
            VerzeichnisWechseln = False
        End Try

    End Function


    '###################################################################################
    ' Verzeichnis-Liste auf das Vorhandensein der Datei testen, die übertragen werden soll.  
    ' Parameter:        oVerzeichnis - Inhalt des aktuellen Verzeichnisses auf dem FTP-Server
    '                   sDatei - Dateiname (ohne Beachtung der Groß-/Kleinschreibung)
    ' Rückgabe:         Boolean - true, falls vorhanden.
    Private Function DateiInVerzeichnis( _
        ByVal oVerzeichnis As FtpItemInfoList, _
        ByVal sDatei As String) As Boolean

        DateiInVerzeichnis = False
        For Each oDatei As FtpItemInfo In oVerzeichnis
            ' Only files count, compared case-insensitively. A folder with the same name is
            ' ignored.
            If oDatei.Type = FtpItemType.File AndAlso String.Compare(oDatei.Name, sDatei, True) = 0 Then
                DateiInVerzeichnis = True
                Exit For ' sobald Datei gefunden, loop abbrechen.
            End If
        Next oDatei

    End Function

    '###################################################################################
    ' Dateien für ein FTP-Paket übertragen
    ' oFTPPaket     - FTP-Paket
    ' sPaketOrdner  - Lokaler Zielordner für Archivierung
    Private Sub DateienUebertragen(ByVal oFTPPaket As FTPPaket, ByVal sPaketOrdner As String)
        Dim oEintrag As BackupVorlageEintrag
        Dim oDateienListe As FtpItemInfoList
        Dim sDateiName As String                    ' Dateiname aus oDateienListe
        Dim sLokalerOrdner As String
        Dim sDatei As String                        ' Datei inkl. relativem Pfad
        Dim sVerzeichnis As String                  ' Pfad
        Dim sStartOrdner As String = Me.m_oFTPClient.GetCurrentFolder()

        ' Jeden Datei-Eintrag archivieren oder Ausschluss-Regel durchsuchen
        For Each oEintrag In oFTPPaket.oDateien
            ' Exclusions are checked only in OrdnerUebertragen. A file named explicitly here
            ' is transferred even if it matches an exclusion.
            If oEintrag.EintragTyp = BackupVorlageEintrag.BackupVorlageEintragTyp.Datei Then
                sDatei = oEintrag.sWert
                If Me.VerzeichnisWechseln(sDatei) Then
                    ' Eintrag enthält ein Verzeichnis --> komplett archivieren
                    Me.OrdnerUebertragen(sDatei, "", sPaketOrdner)

                    ' Zurück zum Ausgangsordner wechseln
                    Me.m_oFTPClient.ChangeCurrentFolder(sStartOrdner)
                Else
                    ' Verzeichnis- und Dateinamen ermitteln
                    sVerzeichnis = IO.Path.GetDirectoryName(sDatei)
                    sDateiName = IO.Path.GetFileName(sDatei)

                    ' In enthaltene Verzeichnis-Struktur wechseln
                    If sVerzeichnis <> "" Then
                        Me.m_oFTPClient.ChangeCurrentFolder(sVerzeichnis)
                    End If

                    ' Prüfen, ob Datei vorhanden (avoid: file not found error on FTP-Reply.)
                    oDateienListe = Me.m_oFTPClient.GetFolderContents()

                    If Me.DateiInVerzeichnis(oDateienListe, sDateiName) Then
                        ' Datei in den lokalen Zielordner übertragen
                        sLokalerOrdner = IO.Path.Combine(sPaketOrdner, sVerzeichnis)
                        Call Controller.OrdnerErstellen(sLokalerOrdner)
                        Me.DateiUebertragen(sDateiName, sLokalerOrdner)
                    Else
                        'Durchsuche das Verzeichnis. Nach Dateien und falls gewünscht 
                        ' Unterverzeichnissen suchen.
                        Me.OrdnerUebertragen(sVerzeichnis, sDateiName, sPaketOrdner)
                    End If


                    ' Zurück zum Ausgangsordner wechseln
                    If sVerzeichnis <> "" Then
                        ' Each entry must leave the client where it started so the next
                        ' relative entry resolves from the same folder.
                        Me.m_oFTPClient.ChangeCurrentFolder(sStartOrdner)
                    End If
                End If
            End If
        Next oEintrag

    End Sub

    '###################################################################################
    ' Dateien im aktuell eingestellten Ordner "sOrdner" auf dem FTP-Server
    ' gemäß "sFilter" in den Backup-Ziel Ordner "sLokalerPfad" auf dem lokalen PC archivieren. 
    ' Unterverzeichnisse werden bei Bedarf rekursiv bearbeitet.
    ' Parameter:
    '   sOrdner         - Ordnername auf dem FTP-Server
    '   sFilter         - Datei-Filter
    '   sLokalerPfad    - Lokaler Zielpfad
    Private Sub OrdnerUebertragen(ByVal sOrdner As String, ByVal sFilter As String, ByVal sLokalerPfad As String)
        Dim oDateienListe As FtpItemInfoList
        Dim oFTPItem As FtpItemInfo
        Dim sDateiname As String
        Dim sUnterverzeichnis As String
        Dim nDateiAnzahl As Integer

        ' Dem Lokalpfad den neuen Ordner hinzufügen
        sLokalerPfad = System.IO.Path.Combine(sLokalerPfad, sOrdner)

        ' Dateien auf Ebene sOrdner archivieren
        If sFilter = "" Then
            oDateienListe = Me.m_oFTPClient.GetFolderContents()
        Else
            oDateienListe = Me.m_oFTPClient.GetFolderContents(sFilter)
        End If

        nDateiAnzahl = 0
        For Each oFTPItem In oDateienListe

            'Es kann sowohl Unterverzeichniss also auch Dateien geben.
            If oFTPItem.Type = FtpItemType.File Then
                sDateiname = oFTPItem.Name
                ' IstEinfacherName rejects separators, ".", ".." and rooted names, which keeps
                ' every target inside sLokalerPfad.
                If Me.IstEinfacherName(sDateiname) AndAlso Not Me.IstDateiAusgeschlossen(sDateiname) Then
                    ' Zielordner auf lokalem Rechner erstellen
                    Call Controller.OrdnerErstellen(sLokalerPfad)

                    ' Datei einzeln übertragen
                    Call Me.DateiUebertragen(sDateiname, sLokalerPfad)
                    nDateiAnzahl = nDateiAnzahl + 1
                End If
            End If

        Next oFTPItem

        ' Unterverzeichnisse auf Ebene sOrdner archivieren, falls gewünscht
        If Me.m_oJob.bMitUnterverzeichnissen Then
            ' The folder is listed again without the filter so subfolders are found whatever
            ' sFilter is. The filter is then applied again inside each subfolder.
            oDateienListe = Me.m_oFTPClient.GetFolderContents()
            For Each oFTPItem In oDateienListe
                If oFTPItem.Type = FtpItemType.Folder AndAlso Me.IstEinfacherName(oFTPItem.Name) Then ' Ordner bearbeiten (Verzeichnis und Dateinamen sind getrennte Objekte)
                    sUnterverzeichnis = oFTPItem.Name
                    Me.m_oFTPClient.ChangeCurrentFolder(sUnterverzeichnis)
                    ' Recursion depth equals the remote folder depth. Each level changes into
                    ' the folder before the call and back to the parent after it.
                    Me.OrdnerUebertragen(sUnterverzeichnis, sFilter, sLokalerPfad)
                    ' Zurück zum übergeordneten Ordner wechseln
                    Me.m_oFTPClient.ChangeToParentFolder()
                End If
            Next oFTPItem
        End If
    End Sub

    '########################################################################################
    ' Prüfen, ob ein Name aus der Verzeichnisliste des Servers ein einzelner Datei- bzw. Ordnername ist
    ' sName         - Name aus der Verzeichnisliste
    ' Rückgabe:     True, falls der Name keine Pfadangabe enthält
    Private Function IstEinfacherName(ByVal sName As String) As Boolean
        ' Examples: "a.txt" is accepted, while "..", "sub/a.txt" and "C:\a.txt" are rejected.
        If String.IsNullOrEmpty(sName) OrElse sName = "." OrElse sName = ".." Then
            Return False
        End If
        If sName.IndexOfAny(New Char() {Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar}) >= 0 Then
            Return False
        End If
        Return Not Path.IsPathRooted(sName)
    End Function

    '########################################################################################
    ' Datei vom FTP-Server herunter laden.  Jede lokale Zieldatei wird dabei nur einmal übertragen;
    ' bereits übertragene Dateien werden in einer Liste vermerkt.
    ' Parameter:
    '   sDatei          - Dateiname auf dem FTP-Server
    '   sZielOrdner     - Lokaler Zielordner
    Private Sub DateiUebertragen(ByVal sDatei As String, ByVal sZielOrdner As String)
        Dim sLokalerDateiName As String

        sLokalerDateiName = System.IO.Path.Combine(sZielOrdner, sDatei)

        ' Nur übertragen, falls die Datei noch nicht übertragen wurde
        If Not Me.m_oUebertrageneDateien.Contains(sLokalerDateiName) Then
            Me.m_oFTPClient.ReceiveFile(sDatei, sLokalerDateiName, False)
            ' A path is recorded only after ReceiveFile returns, so a file that failed
            ' mid-transfer is fetched again on the next attempt.
            Me.m_oUebertrageneDateien.Add(sLokalerDateiName)
        End If

    End Sub

    '########################################################################################
    ' FTP-Fehlertext erstellen
    ' sFTPServer        - Kurzbeschreibung der FTP-Server-Adresse
    ' oException        - Transportierte Fehler-Exception
    ' Rückgabe          - Zusammengesetzter Fehlertext
    Private Function FTPFehlerText(ByVal sFTPServer As String, ByVal oException As Exception) As String
        ' The server label and the short exception text are passed as format arguments 0 and
        ' 1.
        FTPFehlerText = String.Format(ResString("LogFTPErrorGet"), sFTPServer, Controller.ExceptionInKurzBeschreibung(oException))
    End Function

    '########################################################################################
    ' FTP-Fehler loggen
    ' sJobName          - Name des Archivierungsjobs
    ' oException        - Transportierte Fehler-Exception
    Private Sub LogFTPFehler(ByVal sJobName As String, ByVal oException As Exception)
        Dim sText As String
        Dim oController As Controller

        ' Only failures that will be retried are logged here. The final failure is thrown
        ' instead.
        sText = Controller.FTPLogText(sJobName, Controller.ExceptionInKurzBeschreibung(oException))

        ' Eventlog-Eintrag erstellen
        Call TraceX.WriteLine(sText, LogEintrag.LogEintragTyp.Fehler)
        oController = BBAnwendung.GetInstance.oController
        Call oController.TraceEventLog(sText, EventLogEntryType.Error, Controller.EVENT_LOG_ID.FehlerFTPLesen)
    End Sub

End Class
