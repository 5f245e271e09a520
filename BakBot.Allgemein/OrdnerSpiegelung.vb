Imports System.IO

''' <summary>
''' Einseitige Spiegelung eines Quellordners in einen Zielordner: neue und geänderte Dateien
''' werden kopiert, im Ziel überzählige Dateien und Ordner gelöscht (außer sie sollen bleiben).
''' Gesperrte Dateien werden gezählt, statt die Spiegelung abzubrechen.
''' </summary>
Public Class OrdnerSpiegelung

    ''' <summary>
    ''' Source root of the mirror; recursion starts here and descends through its subfolders.
    ''' </summary>
    Private m_sQuelle As String
    Private m_sZiel As String
    ''' <summary>
    ''' Optional log writer; when Nothing, Log writes nothing and the mirror still runs.
    ''' </summary>
    Private m_oLog As StreamWriter

    ''' <summary>
    ''' Counters for the last Durchfuehren call only; each run resets them to zero before starting.
    ''' </summary>
    Public nAnzahlKopiert As Integer
    Public nAnzahlGeloescht As Integer
    Public nAnzahlGesperrt As Integer

    ''' <summary>
    ''' Only stores the paths and the writer; nothing touches the file system until Durchfuehren is
    ''' called.
    ''' </summary>
    Public Sub New(ByVal sQuelle As String, ByVal sZiel As String, ByVal oLog As StreamWriter)
        m_sQuelle = sQuelle
        m_sZiel = sZiel
        m_oLog = oLog
    End Sub

    ''' <summary>
    ''' True, wenn sich etwas geändert hat oder eine gesperrte Datei nicht gespiegelt werden konnte.
    ''' </summary>
    Public Function Durchfuehren(ByVal bZielDateienBelassen As Boolean) As Boolean
        nAnzahlKopiert = 0
        nAnzahlGeloescht = 0
        nAnzahlGesperrt = 0
        Log(String.Format("Spiegelung {0} -> {1}", m_sQuelle, m_sZiel))
        OrdnerSpiegeln(m_sQuelle, m_sZiel, bZielDateienBelassen)
        Log(String.Format("Kopiert: {0}, gelöscht: {1}, gesperrt: {2}", nAnzahlKopiert, nAnzahlGeloescht, nAnzahlGesperrt))
        ' A run that copied nothing, deleted nothing and met one locked file still returns True,
        ' because 0 + 0 + 1 > 0.
        Return nAnzahlKopiert + nAnzahlGeloescht + nAnzahlGesperrt > 0
    End Function

    Private Sub OrdnerSpiegeln(ByVal sQuelle As String, ByVal sZiel As String, ByVal bZielDateienBelassen As Boolean)
        ' Creates the target folder, including any missing parent folders, and does nothing if it
        ' already exists.
        Directory.CreateDirectory(sZiel)

        ' Zuerst Überzähliges löschen, damit gleichnamige Ordner/Dateien ersetzt werden können
        If Not bZielDateienBelassen Then
            For Each sDatei As String In Directory.GetFiles(sZiel)
                ' Names are compared per folder level only. File.Exists is False when the source
                ' holds a folder of that name, so such a file is deleted and the recursion below
                ' can create the folder in its place.
                If Not File.Exists(Path.Combine(sQuelle, Path.GetFileName(sDatei))) Then
                    Try
                        Controller.SchreibschutzEntfernen(sDatei)
                        File.Delete(sDatei)
                        nAnzahlGeloescht += 1
                        Log("Gelöscht: " & sDatei)
                    Catch ex As IOException
                        Gesperrt(sDatei)
                    End Try
                End If
            Next
            For Each sOrdner As String In Directory.GetDirectories(sZiel)
                ' Directory.Exists is False when the source holds a file of that name, so the
                ' folder is removed before the copy loop writes the file under the same name.
                If Not Directory.Exists(Path.Combine(sQuelle, Path.GetFileName(sOrdner))) Then
                    Try
                        Controller.OrdnerLoeschen(sOrdner)
                        nAnzahlGeloescht += 1
                        Log("Gelöscht: " & sOrdner)
                    Catch ex As IOException
                        Gesperrt(sOrdner)
                    End Try
                End If
            Next
        End If

        ' Neue und geänderte Dateien kopieren (Größe oder Änderungszeit weicht ab); Copy behält die Änderungszeit
        For Each sDatei As String In Directory.GetFiles(sQuelle)
            Dim oQuelle As New FileInfo(sDatei)
            Dim oZiel As New FileInfo(Path.Combine(sZiel, oQuelle.Name))
            ' Up to 2 seconds of timestamp difference are tolerated, which covers file systems
            ' that store write times coarsely. For example, a target at 10:00:01 against a source
            ' at 10:00:02 with equal length is not copied again.
            If Not oZiel.Exists OrElse oZiel.Length <> oQuelle.Length _
                OrElse Math.Abs((oZiel.LastWriteTimeUtc - oQuelle.LastWriteTimeUtc).TotalSeconds) > 2 Then
                Try
                    If oZiel.Exists Then Controller.SchreibschutzEntfernen(oZiel.FullName)
                    ' The second argument, True, overwrites an existing target file.
                    oQuelle.CopyTo(oZiel.FullName, True)
                    nAnzahlKopiert += 1
                    Log("Kopiert: " & sDatei)
                Catch ex As IOException
                    Gesperrt(sDatei)
                End Try
            End If
        Next

        ' Subfolders are handled after the files of this level. The flag is passed down, so with
        ' bZielDateienBelassen set, extra target entries survive at every depth.
        For Each sOrdner As String In Directory.GetDirectories(sQuelle)
            OrdnerSpiegeln(sOrdner, Path.Combine(sZiel, Path.GetFileName(sOrdner)), bZielDateienBelassen)
        Next
    End Sub

    Private Sub Gesperrt(ByVal sDatei As String)
        nAnzahlGesperrt += 1
        Log("Gesperrt: " & sDatei)
    End Sub

    Private Sub Log(ByVal sText As String)
        If m_oLog IsNot Nothing Then
            ' Each log line is the TraceX line header, a "|" separator, then the text.
            m_oLog.WriteLine(TraceX.GetLineHeader() & "|" & sText)
        End If
    End Sub
End Class
