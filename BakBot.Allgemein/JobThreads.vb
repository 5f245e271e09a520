''' <summary>
''' Liste der laufenden JobThreads. Die Worker-Threads rufen NeuenThreadErzeugen (Intervall)
''' und Remove selbst auf, daher wird jeder Zugriff auf die Liste gesperrt.
''' </summary>
Public Class JobThreads
    Inherits CollectionBase

    Private m_oController As Controller

    Public Sub New(ByVal oController As Controller)
        m_oController = oController
    End Sub

    Public Function NeuenThreadErzeugen(ByVal oJob As Job, ByVal dtAusfuehrungsdatum As Date, ByVal bNurEinmal As Boolean) As JobThread
        Dim oThread As New JobThread(m_oController, Me, oJob, dtAusfuehrungsdatum, bNurEinmal)
        SyncLock InnerList.SyncRoot
            InnerList.Add(oThread)
        End SyncLock
        oThread.Start()
        Return oThread
    End Function

    Public Sub Remove(ByVal oThread As JobThread)
        SyncLock InnerList.SyncRoot
            InnerList.Remove(oThread)
        End SyncLock
    End Sub

    Public Sub AlleBeenden()
        ' Kopie, da Beenden bis zu 2 Sekunden wartet und die Threads sich dabei selbst entfernen
        Dim oThreads() As Object
        SyncLock InnerList.SyncRoot
            oThreads = InnerList.ToArray()
            InnerList.Clear()
        End SyncLock
        For Each oThread As JobThread In oThreads
            oThread.Beenden()
        Next
    End Sub
End Class
