Imports System.Threading

''' <summary>
''' Der Dienst "BakBot": führt die Jobs nach ihrem Zeitplan aus, spiegelt Ordner und beantwortet
''' die Statusseite. Das Fenster steuert ihn über den Dienst-Manager (Start, Stop, ExecuteCommand).
''' </summary>
Public Class BakBot
    Inherits ServiceBase

    Private m_oAnwendung As BBAnwendung
    Private m_oJobThreads As JobThreads
    Private m_oSpiegelungThread As SpiegelungThread
    Private m_oStatusServerThread As StatusServerThread

    Public Sub New()
        Me.ServiceName = "BakBot"
    End Sub

    Public Shared Sub Main()
        ServiceBase.Run(New BakBot)
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        m_oAnwendung = BBAnwendung.GetInstance
        m_oAnwendung.oController.oEventLog = New EventLog("Application", ".", "BakBot")
        ' Wie das Fenster: abgelaufen und nicht registriert, so startet der Dienst nicht
        If Not m_oAnwendung.bRegistriert And m_oAnwendung.bAbgelaufen Then
            m_oAnwendung.oController.TraceEventLog(ResString("LicExpired"), EventLogEntryType.Error)
            Throw New InvalidOperationException(ResString("LicExpired"))
        End If
        m_oJobThreads = New JobThreads(m_oAnwendung.oController)
        For Each oJob As Job In m_oAnwendung.oJobs
            If oJob.oAusfuehrung.bBeimStarten Then m_oJobThreads.NeuenThreadErzeugen(oJob, Now, True)
            If oJob.bAusfuehrbar Then m_oJobThreads.NeuenThreadErzeugen(oJob, oJob.NaechsteAusfuehrungErmitteln, False)
        Next
        SpiegelungStarten()
        StatusServerStarten()
    End Sub

    Protected Overrides Sub OnStop()
        If m_oStatusServerThread IsNot Nothing Then m_oStatusServerThread.Beenden()
        m_oSpiegelungThread.Beenden()
        m_oJobThreads.AlleBeenden()
    End Sub

    Protected Overrides Sub OnCustomCommand(ByVal command As Integer)
        Select Case command
            Case modConsts.BakBotServiceBefehl.StartBackup
                ' Das Fenster speichert vor StartBackup und CopyNow, sendet aber kein SettingsChanged
                m_oAnwendung.EinstellungenLaden()
                KickDateienAusfuehren()
            Case modConsts.BakBotServiceBefehl.CopyNow
                EinstellungenUebernehmen()
                ' Ein zyklischer Spiegelungs-Thread spiegelt schon bei seinem Neustart: ein Durchgang
                If Not m_oAnwendung.oSpiegelungen.bZyklisch Then m_oSpiegelungThread.SpiegelungJetztDurchfuehren()
            Case modConsts.BakBotServiceBefehl.SettingsChanged
                EinstellungenUebernehmen()
        End Select
    End Sub

    Private Sub SpiegelungStarten()
        m_oSpiegelungThread = New SpiegelungThread(m_oAnwendung.oController, m_oAnwendung.oSpiegelungen)
        m_oSpiegelungThread.Start()
    End Sub

    ''' <summary>
    ''' Beendet einen laufenden Statusserver und startet ihn neu, wenn er eingeschaltet ist (mit dem eingestellten Port).
    ''' </summary>
    Private Sub StatusServerStarten()
        If m_oStatusServerThread IsNot Nothing Then m_oStatusServerThread.Beenden()
        m_oStatusServerThread = Nothing
        If m_oAnwendung.oConfig.bStatusServerStarten Then
            m_oStatusServerThread = New StatusServerThread(m_oAnwendung.oController)
            m_oStatusServerThread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Führt die Jobs aus, die das Fenster per Kick-Datei ("&lt;Job-Id&gt;.kick") angefordert hat.
    ''' </summary>
    Private Sub KickDateienAusfuehren()
        Dim sDatenPfad As String = Path.GetDirectoryName(m_oAnwendung.oController.sJobsStatusDatei)
        For Each sDatei As String In Directory.GetFiles(sDatenPfad, "*.kick")
            For Each oJob As Job In m_oAnwendung.oJobs
                If oJob.Id = Path.GetFileNameWithoutExtension(sDatei) Then m_oJobThreads.NeuenThreadErzeugen(oJob, Now, True)
            Next
            File.Delete(sDatei)
        Next
    End Sub

    ''' <summary>
    ''' Liest die Einstellungen neu, gibt geänderte Jobs an ihre wartenden Threads weiter, plant
    ''' neue Jobs ein und startet Spiegelung und Statusserver mit den neuen Einstellungen.
    ''' </summary>
    Private Sub EinstellungenUebernehmen()
        m_oAnwendung.EinstellungenLaden()
        ' Über eine Kopie der Liste, da Threads sich selbst entfernen; Threads gelöschter Jobs enden
        Dim oThreads As New Collections.ArrayList(m_oJobThreads)
        For Each oJobThread As JobThread In oThreads
            Dim oJob As Job = m_oAnwendung.oJobs.Cast(Of Job).FirstOrDefault(Function(o) o.Id = oJobThread.oJob.Id)
            If oJob Is Nothing Then oJobThread.Beenden() Else oJobThread.DatenAendern(oJob)
        Next
        For Each oJob As Job In m_oAnwendung.oJobs
            If oJob.bAusfuehrbar AndAlso Not oThreads.Cast(Of JobThread).Any(Function(o) o.oJob.Id = oJob.Id) Then m_oJobThreads.NeuenThreadErzeugen(oJob, oJob.NaechsteAusfuehrungErmitteln, False)
        Next
        m_oSpiegelungThread.Beenden()
        SpiegelungStarten()
        StatusServerStarten()
    End Sub

End Class
