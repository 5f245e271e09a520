' Stand-in for System.ServiceProcess.ServiceBase: Run starts the service, records PID and command port (127.0.0.1) in the folder of Dienstregister, and hands commands to OnCustomCommand/OnStop
Public Class ServiceBase

    Public Property ServiceName As String = ""
    Public Property CanStop As Boolean = True
    Public Property CanPauseAndContinue As Boolean
    Public Property AutoLog As Boolean = True

    Private m_oEventLog As EventLog
    Private m_sLaufDatei As String

    Public ReadOnly Property EventLog() As EventLog
        Get
            If m_oEventLog Is Nothing Then m_oEventLog = New EventLog("Application", ".", ServiceName)
            Return m_oEventLog
        End Get
    End Property

    Protected Overridable Sub OnStart(ByVal args() As String)
    End Sub

    Protected Overridable Sub OnStop()
    End Sub

    Protected Overridable Sub OnCustomCommand(ByVal command As Integer)
    End Sub

    ' Der Dienst beendet sich selbst: OnStop, Eintrag entfernen; Run kehrt danach zurück
    Public Sub [Stop]()
        OnStop()
        File.Delete(m_sLaufDatei)
    End Sub

    Public Shared Sub Run(ByVal service As ServiceBase)
        Dim sName As String = Environment.GetEnvironmentVariable("BAKBOT_SCM_NAME")
        If String.IsNullOrEmpty(sName) Then sName = service.ServiceName
        Dim oListener As New TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        service.OnStart(New String() {})
        Directory.CreateDirectory(Dienstregister.Ordner())
        service.m_sLaufDatei = Path.Combine(Dienstregister.Ordner(), sName & ".run")
        File.WriteAllText(service.m_sLaufDatei & ".tmp", String.Format("pid={0}{2}port={1}{2}", Process.GetCurrentProcess().Id, CType(oListener.LocalEndpoint, IPEndPoint).Port, vbLf))
        File.Copy(service.m_sLaufDatei & ".tmp", service.m_sLaufDatei, True)
        File.Delete(service.m_sLaufDatei & ".tmp")
        Do
            Dim sBefehl As String
            Using oClient As TcpClient = oListener.AcceptTcpClient()
                Dim oStrom = oClient.GetStream()
                sBefehl = New StreamReader(oStrom).ReadLine()
                Dim oSchreiber As New StreamWriter(oStrom)
                oSchreiber.WriteLine("ok")
                oSchreiber.Flush()
            End Using
            If sBefehl = "stop" AndAlso service.CanStop Then
                service.Stop()
                Exit Do
            ElseIf IsNumeric(sBefehl) Then
                service.OnCustomCommand(CInt(sBefehl))
            End If
        Loop
        ' Wie unter Windows endet der Prozess, wenn Main zurückgekehrt ist und die Threads des Dienstes geendet haben
        oListener.Stop()
    End Sub

End Class
