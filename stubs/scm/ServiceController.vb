' Stand-in for System.ServiceProcess.ServiceController: controls a service registered in the folder of Dienstregister, started under Mono, commands over 127.0.0.1
Public Enum ServiceControllerStatus
    Stopped = 1
    StartPending = 2
    StopPending = 3
    Running = 4
End Enum

Public Enum ServiceStartMode
    Automatic = 2
    Manual = 3
    Disabled = 4
End Enum

Public Class ServiceController

    Private m_sName As String

    Public Sub New(ByVal name As String)
        m_sName = name
    End Sub

    ' Status wird bei jeder Abfrage neu gelesen
    Public Sub Refresh()
    End Sub

    Private Function Eintrag() As Collections.Generic.Dictionary(Of String, String)
        Dim oEintrag = Dienstregister.Lesen(m_sName, ".conf")
        If oEintrag Is Nothing Then Throw New InvalidOperationException(String.Format("Service {0} was not found on computer '.'.", m_sName))
        Return oEintrag
    End Function

    Public ReadOnly Property Status() As ServiceControllerStatus
        Get
            Eintrag()
            ' This stub only ever reports Stopped or Running. Windows also reports StartPending
            ' and StopPending while a service starts or stops.
            If Dienstregister.Port(m_sName) = 0 Then Return ServiceControllerStatus.Stopped
            Return ServiceControllerStatus.Running
        End Get
    End Property

    Public Sub Start()
        Dim oEintrag = Eintrag()
        If CInt(oEintrag("start")) = ServiceStartMode.Disabled Then Throw New InvalidOperationException(String.Format("Cannot start service {0} on computer '.': the service is disabled.", m_sName))
        If Dienstregister.Port(m_sName) <> 0 Then Throw New InvalidOperationException(String.Format("Cannot start service {0} on computer '.': an instance of the service is already running.", m_sName))
        Dim oStart As New ProcessStartInfo("mono", """" & oEintrag("program") & """")
        oStart.UseShellExecute = False
        oStart.EnvironmentVariables("BAKBOT_SCM_NAME") = m_sName
        oStart.EnvironmentVariables("BAKBOT_SCM_DIR") = Dienstregister.Ordner()
        ' Das Ereignisprotokoll des Dienstes: Dateien im Register-Ordner, sonst verwirft Mono die Einträge
        If Environment.GetEnvironmentVariable("MONO_EVENTLOG_TYPE") Is Nothing Then oStart.EnvironmentVariables("MONO_EVENTLOG_TYPE") = "local:" & Path.Combine(Dienstregister.Ordner(), "eventlog")
        Process.Start(oStart)
    End Sub

    Public Sub [Stop]()
        Senden("stop")
    End Sub

    Public Sub ExecuteCommand(ByVal command As Integer)
        ' Any integer is sent on unchecked here. On Windows, ExecuteCommand accepts only custom
        ' command codes from 128 to 255 and throws for any other value.
        Senden(command.ToString())
    End Sub

    ' Schickt eine Zeile an den laufenden Dienst und wartet auf seine Quittung
    Private Sub Senden(ByVal sBefehl As String)
        Eintrag()
        Dim nPort As Integer = Dienstregister.Port(m_sName)
        If nPort = 0 Then Throw New InvalidOperationException(String.Format("Cannot control service {0} on computer '.': the service has not been started.", m_sName))
        Using oClient As New TcpClient()
            oClient.Connect(IPAddress.Loopback, nPort)
            Dim oStrom = oClient.GetStream()
            Dim oSchreiber As New StreamWriter(oStrom)
            oSchreiber.WriteLine(sBefehl)
            oSchreiber.Flush()
            Dim oLeser As New StreamReader(oStrom)
            oLeser.ReadLine()
        End Using
    End Sub

    Public Sub WaitForStatus(ByVal desiredStatus As ServiceControllerStatus, ByVal timeout As TimeSpan)
        Dim dEnde As Date = Date.Now + timeout
        Do Until Me.Status = desiredStatus
            ' This throws System.TimeoutException. The Windows WaitForStatus throws
            ' System.ServiceProcess.TimeoutException, which is a different type.
            If Date.Now > dEnde Then Throw New TimeoutException(String.Format("Time out has expired and the operation has not been completed (service {0}).", m_sName))
            Threading.Thread.Sleep(200)
        Loop
    End Sub

End Class
