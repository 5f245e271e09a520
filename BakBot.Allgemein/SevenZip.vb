Imports System.IO

''' <summary>
''' Verteilt die Dateien eines Jobs auf ihre Laufwerke. 7-Zip läuft je Laufwerk mit der
''' Laufwerkswurzel als Arbeitsordner, daher stehen die Pfade relativ zur Wurzel in den Listen.
''' </summary>
Public Class SevenZip

    Public oJobsLaufwerk As New JobsLaufwerk

    Public Sub Initialisieren(ByVal oJob As Job)
        oJobsLaufwerk.Clear()

        ' Zuerst die Dateien: sie legen die Laufwerke an
        For Each sDatei As String In oJob.oBackupPaket.sDateien
            Dim sRoot As String = Path.GetPathRoot(sDatei)
            ' Ohne Laufwerk gilt das Laufwerk des Programms (wie bei Zip)
            If sRoot = "" Then sRoot = Path.GetPathRoot(oJob.sApplikationsverzeichnis)
            Dim oLaufwerk As JobLaufwerk = oJobsLaufwerk.Item(sRoot)
            If oLaufwerk Is Nothing Then oLaufwerk = oJobsLaufwerk.Add(New JobLaufwerk(sRoot))
            oLaufwerk.DateiHinzufuegen(OhneRoot(sDatei))
        Next

        ' Dann die Ausschlüsse: mit Laufwerk nur für dieses, ohne (z.B. *.tmp) für alle
        For Each sDatei As String In oJob.oBackupPaket.sAusschlussDateien
            Dim sRoot As String = Path.GetPathRoot(sDatei)
            For Each oLaufwerk As JobLaufwerk In oJobsLaufwerk
                If sRoot = "" Or oLaufwerk.sRoot = sRoot.ToUpper() Then
                    oLaufwerk.AusschlussDateiHinzufuegen(OhneRoot(sDatei))
                End If
            Next
        Next
    End Sub

    Private Shared Function OhneRoot(ByVal sDatei As String) As String
        Return sDatei.Substring(Path.GetPathRoot(sDatei).Length)
    End Function
End Class
